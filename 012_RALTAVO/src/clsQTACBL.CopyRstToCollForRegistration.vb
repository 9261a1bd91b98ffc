' Copies the rows of an ADO recordset into a clsRegistrations collection for clsQTACBL. The
' recordset is rewound and read to EOF, and each row gets one item from Add(""). The item receives
' the row's key, name, company, four PIN group strings and licence expiry date, with -1, "" or a
' fixed early date standing in for DBNull columns. The collection comes back through ByRef rcol,
' and the result is False only when the recordset was at BOF. Error 3265 is skipped one statement
' at a time, and any other error is re-raised to the caller.
Partial Public Class clsQTACBL

    ''' <summary>
    ''' used to populate a registration object
    ''' from the supplied recordset
    ''' - returns TRUE if it manages to copy records across
    ''' </summary>

    Private Function CopyRstToCollForRegistration(ByRef rst As ADODB.Recordset, ByRef rcol As clsRegistrations) As Boolean

        Const PROC_NAME     As String = "clsQTACBL.CopyRstToCollForRegistration"

        On Error GoTo PROC_ERR

        Dim colRegistration As New clsRegistrations
        Dim blnRtn          As Boolean
        Dim objRegistration As New clsRegistration

        With rst
            ' An empty recordset skips the loop, returns False and still hands back an empty
            ' collection.
            If .BOF = False Then
                .MoveFirst()
                Do While .EOF = False
                    objRegistration = colRegistration.Add("")
                    ' A row with a null lngPKRegistration and "X" in strRegistrationName gives
                    ' PKRegistration -1 and RegistrationName "X".
                    If IsDBNull(.Fields("lngPKRegistration").Value) Then objRegistration.PKRegistration = -1 Else objRegistration.PKRegistration = CInt(.Fields("lngPKRegistration").Value)
                    If IsDBNull(.Fields("strRegistrationName").Value) Then objRegistration.RegistrationName = "" Else objRegistration.RegistrationName = CStr(.Fields("strRegistrationName").Value)
                    If IsDBNull(.Fields("strRegistrationCompany").Value) Then objRegistration.RegistrationCompany = "" Else objRegistration.RegistrationCompany = CStr(.Fields("strRegistrationCompany").Value)
                    ' Each PIN group is its own column, so one null group becomes "" without
                    ' affecting the other three.
                    If IsDBNull(.Fields("strRegistrationPINGroup1").Value) Then objRegistration.RegistrationPINGroup1 = "" Else objRegistration.RegistrationPINGroup1 = CStr(.Fields("strRegistrationPINGroup1").Value)
                    If IsDBNull(.Fields("strRegistrationPINGroup2").Value) Then objRegistration.RegistrationPINGroup2 = "" Else objRegistration.RegistrationPINGroup2 = CStr(.Fields("strRegistrationPINGroup2").Value)
                    If IsDBNull(.Fields("strRegistrationPINGroup3").Value) Then objRegistration.RegistrationPINGroup3 = "" Else objRegistration.RegistrationPINGroup3 = CStr(.Fields("strRegistrationPINGroup3").Value)
                    If IsDBNull(.Fields("strRegistrationPINGroup4").Value) Then objRegistration.RegistrationPINGroup4 = "" Else objRegistration.RegistrationPINGroup4 = CStr(.Fields("strRegistrationPINGroup4").Value)
                    ' A null expiry becomes a fixed date far in the past, so LicenseExpiryDate
                    ' always holds a real Date that compares earlier than any recent one.
                    If IsDBNull(.Fields("dtmLicenseExpiryDate").Value) Then objRegistration.LicenseExpiryDate = #1/1/1800# Else objRegistration.LicenseExpiryDate = CDate(.Fields("dtmLicenseExpiryDate").Value)
                    .MoveNext()
                Loop
                objRegistration = Nothing
                blnRtn = True
            Else
                blnRtn = False
            End If
        End With

        ' On a normal exit rcol is always replaced. An error re-raised from the loop leaves it
        ' untouched.
        rcol = colRegistration

        objRegistration = Nothing
        colRegistration = Nothing
        CopyRstToCollForRegistration = blnRtn

        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        ' Error 3265 resumes after the failing statement, skipping that assignment. Other errors
        ' are relabelled with PROC_NAME when their source is the application title, then raised
        ' again.
        If Err.Number = 3265 Then Resume Next            'no action
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then objError.Source = PROC_NAME
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

End Class
