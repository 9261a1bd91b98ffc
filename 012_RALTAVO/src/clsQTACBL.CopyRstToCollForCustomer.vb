' Copies every row of an ADODB recordset into a fresh clsCustomers collection, one customer object
' per row, and hands that collection back through rcol. Null database values are replaced with -1
' for the two key fields and with empty text for the rest. The function returns True only when the
' recordset held rows. Unknown field names are skipped, and other errors are passed up to the
' caller.
Option Strict Off
Option Explicit On

Imports ADODB
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

    Private Function CopyRstToCollForCustomer(ByRef rst As Recordset, ByRef rcol As clsCustomers) As Boolean
        On Error GoTo ErrHand
        Dim rcolCus As clsCustomers
        Dim rclsCus As New clsCustomer
        rcolCus = New clsCustomers
        With rst
            If Not .BOF Then
                ' Rewinds so all rows are copied whatever the cursor position on entry; the loop
                ' leaves the cursor at EOF for the caller.
                .MoveFirst()
                Do While Not .EOF
                    rclsCus = rcolCus.Add("")
                    If IsDBNull(.Fields("lngPKCustomer").Value) Then rclsCus.PKCustomer = -1 Else rclsCus.PKCustomer = .Fields("lngPKCustomer").Value
                    If IsDBNull(.Fields("strCustomerCode").Value) Then rclsCus.CustomerCode = "" Else rclsCus.CustomerCode = .Fields("strCustomerCode").Value
                    If IsDBNull(.Fields("strCustomerName").Value) Then rclsCus.CustomerName = "" Else rclsCus.CustomerName = .Fields("strCustomerName").Value
                    If IsDBNull(.Fields("strAddress1").Value) Then rclsCus.Address1 = "" Else rclsCus.Address1 = .Fields("strAddress1").Value
                    If IsDBNull(.Fields("strAddress2").Value) Then rclsCus.Address2 = "" Else rclsCus.Address2 = .Fields("strAddress2").Value
                    If IsDBNull(.Fields("strAddress3").Value) Then rclsCus.Address3 = "" Else rclsCus.Address3 = .Fields("strAddress3").Value
                    If IsDBNull(.Fields("strAddress4").Value) Then rclsCus.Address4 = "" Else rclsCus.Address4 = .Fields("strAddress4").Value
                    If IsDBNull(.Fields("strPostCode").Value) Then rclsCus.PostCode = "" Else rclsCus.PostCode = .Fields("strPostCode").Value
                    If IsDBNull(.Fields("strPurchaseOrderNumber").Value) Then rclsCus.PurchaseOrderNumber = "" Else rclsCus.PurchaseOrderNumber = .Fields("strPurchaseOrderNumber").Value
                    If IsDBNull(.Fields("strSpecialTerms").Value) Then rclsCus.SpecialTerms = "" Else rclsCus.SpecialTerms = .Fields("strSpecialTerms").Value
                    If IsDBNull(.Fields("lngFKCompany").Value) Then rclsCus.FKCompany = -1 Else rclsCus.FKCompany = .Fields("lngFKCompany").Value
                    .MoveNext()
                Loop
                rclsCus = Nothing
                CopyRstToCollForCustomer = True
            Else
                ' If BOF is set on entry, the recordset is treated as having no rows.
                CopyRstToCollForCustomer = False
            End If
        End With
        ' Runs in both branches, so rcol is replaced even when the new collection is empty and the
        ' result is False.
        rcol = rcolCus
        rclsCus = Nothing
        rcolCus = Nothing
        Exit Function
ErrHand:
        With Err
            ' ADO error 3265 means a named field is absent; Resume Next skips only that
            ' assignment.
            If Err.Number = 3265 Then
                Resume Next
            End If
            ' If the error's source is this application's title, it is relabelled with this
            ' method's name before being raised again.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.CopyRstToCollForCustomer"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
