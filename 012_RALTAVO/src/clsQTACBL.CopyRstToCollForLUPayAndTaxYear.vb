' Copies the rows of ADO lookup-table recordsets into typed collection objects, with one private
' function per lookup table, all built the same way. Each function rewinds the recordset and adds
' one item per row through the collection's Add method. It fills that item's properties from named
' fields, replacing database nulls with -1, False or an empty string. The filled collection is
' handed back through the ByRef parameter, and the Boolean result says whether the recordset had
' rows. Option Strict is off so the Object values from Field.Value can be assigned to typed
' properties by implicit conversion.
Option Strict Off
Option Explicit On

Imports ADODB
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Returns True when the recordset has at least one row and False when it is empty; in both
    ''' cases rcol receives a new collection, empty in the False case, so callers should test the
    ''' result rather than rcol for Nothing. If an error other than 3265 is raised, control leaves
    ''' before rcol is assigned, so the caller's reference keeps its old value.
    ''' </summary>
    Private Function CopyRstToCollForLUPayFrequency(ByRef rst As Recordset, ByRef rcol As clsLUPayFrequencys) As Boolean
        ' Unstructured handling is used because the handler relies on Resume Next, which continues
        ' at the statement after the one that raised.
        On Error GoTo ErrorHandler

        Dim col As New clsLUPayFrequencys
        ' This instance is replaced by the first col.Add result; for an empty recordset it is only
        ' released at the end.
        Dim curr As New clsLUPayFrequency

        With rst
            ' BOF is the emptiness test: a freshly opened empty recordset has BOF and EOF both
            ' True, while a non-empty one left at EOF by an earlier read still passes and is
            ' rewound by MoveFirst.
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF

                    ' Add is given an empty key, and the properties are set on the object it
                    ' returns, so each row becomes one item in recordset order.
                    curr = col.Add("")

                    ' Each field is read by name, and a null becomes -1 for numbers, False for
                    ' flags and an empty string for text, so no property receives DBNull. For
                    ' example, a row with lngPKLUPayFrequency 4 and a null lngSortOrder gives
                    ' PKLUPayFrequency 4 and SortOrder -1.
                    If IsDBNull(.Fields("lngPKLUPayFrequency").Value) Then
                        curr.PKLUPayFrequency = -1
                    Else
                        curr.PKLUPayFrequency = .Fields("lngPKLUPayFrequency").Value
                    End If
                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        curr.SortOrder = -1
                    Else
                        curr.SortOrder = .Fields("lngSortOrder").Value
                    End If
                    If IsDBNull(.Fields("blnModifiable").Value) Then
                        curr.Modifiable = False
                    Else
                        curr.Modifiable = .Fields("blnModifiable").Value
                    End If
                    If IsDBNull(.Fields("strPayFrequency").Value) Then
                        curr.PayFrequency = ""
                    Else
                        curr.PayFrequency = .Fields("strPayFrequency").Value
                    End If
                    If IsDBNull(.Fields("lngenm").Value) Then
                        curr.enm = -1
                    Else
                        curr.enm = .Fields("lngenm").Value
                    End If

                    ' Without this the loop would never reach EOF and would keep adding items for
                    ' the same row.
                    .MoveNext()
                Loop
                curr = Nothing
                CopyRstToCollForLUPayFrequency = True
            Else
                CopyRstToCollForLUPayFrequency = False
            End If
        End With

        ' Assigned after the With block so the caller gets a collection even when the recordset
        ' had no rows.
        rcol = col

        curr = Nothing
        ' Only the local references are dropped; the caller still holds the collection through
        ' rcol.
        col = Nothing

        Exit Function

ErrorHandler:
            With Err
                ' 3265 is ADO's item-not-found error, as raised for a field name the recordset
                ' does not contain; Resume Next skips the failing statement so a missing column
                ' does not abort the copy of the remaining rows.
                If Err.Number = 3265 Then
                    Resume Next
                End If

                ' The source is replaced only while it still names this application, compared
                ' without regard to case, so an error whose source names another component keeps
                ' that source.
                If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                    .Source = "clsQTACBL.CopyRstToCollForLUPayFrequency"
                End If
                ' The original number and description pass to the caller unchanged; only the
                ' source may have been narrowed to this function's name.
                .Raise(Err.Number, .Source, Err.Description)
            End With

    End Function

    ''' <summary>
    ''' Same contract and null defaults as CopyRstToCollForLUPayFrequency, with the key and text
    ''' read from lngPKLUPaymentMethod and strPaymentMethod.
    ''' </summary>
    Private Function CopyRstToCollForLUPaymentMethod(ByRef rst As Recordset, ByRef rcol As clsLUPaymentMethods) As Boolean
        On Error GoTo ErrorHandler

        Dim col As New clsLUPaymentMethods
        Dim curr As New clsLUPaymentMethod

        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF

                    curr = col.Add("")

                    ' A null key becomes -1, so callers can tell a missing key from any stored
                    ' positive key only if the table never stores -1 itself.
                    If IsDBNull(.Fields("lngPKLUPaymentMethod").Value) Then
                        curr.PKLUPaymentMethod = -1
                    Else
                        curr.PKLUPaymentMethod = .Fields("lngPKLUPaymentMethod").Value
                    End If
                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        curr.SortOrder = -1
                    Else
                        curr.SortOrder = .Fields("lngSortOrder").Value
                    End If
                    If IsDBNull(.Fields("blnModifiable").Value) Then
                        curr.Modifiable = False
                    Else
                        curr.Modifiable = .Fields("blnModifiable").Value
                    End If
                    If IsDBNull(.Fields("strPaymentMethod").Value) Then
                        curr.PaymentMethod = ""
                    Else
                        curr.PaymentMethod = .Fields("strPaymentMethod").Value
                    End If
                    If IsDBNull(.Fields("lngenm").Value) Then
                        curr.enm = -1
                    Else
                        curr.enm = .Fields("lngenm").Value
                    End If

                    .MoveNext()
                Loop
                ' Clearing curr here drops the last row's reference before the result is set; the
                ' collection still holds every added item.
                curr = Nothing
                CopyRstToCollForLUPaymentMethod = True
            Else
                CopyRstToCollForLUPaymentMethod = False
            End If
        End With

        rcol = col

        curr = Nothing
        col = Nothing

        Exit Function

ErrorHandler:
            With Err
                ' Same skip as in the other functions: a missing column is passed over and the
                ' loop carries on with later statements.
                If Err.Number = 3265 Then
                    Resume Next
                End If

                If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                    .Source = "clsQTACBL.CopyRstToCollForLUPaymentMethod"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With

    End Function

    ''' <summary>
    ''' Same contract as the other copies, reading lngPKLUPayrollStatus and strPayrollStatus along
    ''' with the shared sort, modifiable and lngenm fields.
    ''' </summary>
    Private Function CopyRstToCollForLUPayrollStatus(ByRef rst As Recordset, ByRef rcol As clsLUPayrollStatuss) As Boolean
        On Error GoTo ErrorHandler

        Dim col As New clsLUPayrollStatuss
        Dim curr As New clsLUPayrollStatus

        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF

                    curr = col.Add("")

                    If IsDBNull(.Fields("lngPKLUPayrollStatus").Value) Then
                        curr.PKLUPayrollStatus = -1
                    Else
                        curr.PKLUPayrollStatus = .Fields("lngPKLUPayrollStatus").Value
                    End If
                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        curr.SortOrder = -1
                    Else
                        curr.SortOrder = .Fields("lngSortOrder").Value
                    End If
                    If IsDBNull(.Fields("blnModifiable").Value) Then
                        curr.Modifiable = False
                    Else
                        curr.Modifiable = .Fields("blnModifiable").Value
                    End If
                    ' An empty PayrollStatus can come from either a null or an empty stored
                    ' string; the two are not told apart after the copy.
                    If IsDBNull(.Fields("strPayrollStatus").Value) Then
                        curr.PayrollStatus = ""
                    Else
                        curr.PayrollStatus = .Fields("strPayrollStatus").Value
                    End If
                    If IsDBNull(.Fields("lngenm").Value) Then
                        curr.enm = -1
                    Else
                        curr.enm = .Fields("lngenm").Value
                    End If

                    .MoveNext()
                Loop
                curr = Nothing
                CopyRstToCollForLUPayrollStatus = True
            Else
                CopyRstToCollForLUPayrollStatus = False
            End If
        End With

        rcol = col

        curr = Nothing
        col = Nothing

        Exit Function

ErrorHandler:
            With Err
                If Err.Number = 3265 Then
                    Resume Next
                End If

                If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                    .Source = "clsQTACBL.CopyRstToCollForLUPayrollStatus"
                End If
                ' Re-raised errors leave rcol unassigned, so a partial collection built before the
                ' failure is never returned.
                .Raise(Err.Number, .Source, Err.Description)
            End With

    End Function

    ''' <summary>
    ''' Reads seven fields, the most of any copy here: besides the shared ones, strDescription for
    ''' the text and two flags, blnMainPension and blnAdditionalPension.
    ''' </summary>
    Private Function CopyRstToCollForLUPensionSchemeType(ByRef rst As Recordset, ByRef rcol As clsLUPensionSchemeTypes) As Boolean
        On Error GoTo ErrorHandler

        Dim col As New clsLUPensionSchemeTypes
        Dim curr As New clsLUPensionSchemeType

        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF

                    curr = col.Add("")

                    If IsDBNull(.Fields("lngPKLUPensionSchemeType").Value) Then
                        curr.PKLUPensionSchemeType = -1
                    Else
                        curr.PKLUPensionSchemeType = .Fields("lngPKLUPensionSchemeType").Value
                    End If
                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        curr.SortOrder = -1
                    Else
                        curr.SortOrder = .Fields("lngSortOrder").Value
                    End If
                    If IsDBNull(.Fields("blnModifiable").Value) Then
                        curr.Modifiable = False
                    Else
                        curr.Modifiable = .Fields("blnModifiable").Value
                    End If
                    If IsDBNull(.Fields("strDescription").Value) Then
                        curr.Description = ""
                    Else
                        curr.Description = .Fields("strDescription").Value
                    End If
                    ' Each flag is copied on its own with False for null, so a row may come
                    ' through with both, one or neither flag set, exactly as stored.
                    If IsDBNull(.Fields("blnMainPension").Value) Then
                        curr.MainPension = False
                    Else
                        curr.MainPension = .Fields("blnMainPension").Value
                    End If
                    If IsDBNull(.Fields("blnAdditionalPension").Value) Then
                        curr.AdditionalPension = False
                    Else
                        curr.AdditionalPension = .Fields("blnAdditionalPension").Value
                    End If
                    ' lngenm follows the same -1 default as the other tables that carry it.
                    If IsDBNull(.Fields("lngenm").Value) Then
                        curr.enm = -1
                    Else
                        curr.enm = .Fields("lngenm").Value
                    End If

                    .MoveNext()
                Loop
                ' Reached only after the loop has visited every row, so True here means at least
                ' one item was added.
                curr = Nothing
                CopyRstToCollForLUPensionSchemeType = True
            Else
                CopyRstToCollForLUPensionSchemeType = False
            End If
        End With

        rcol = col

        curr = Nothing
        col = Nothing

        Exit Function

ErrorHandler:
            With Err
                If Err.Number = 3265 Then
                    Resume Next
                End If

                If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                    .Source = "clsQTACBL.CopyRstToCollForLUPensionSchemeType"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With

    End Function

    ''' <summary>
    ''' Reads only three fields, the key, lngSortOrder and strSender; there is no blnModifiable or
    ''' lngenm column to copy for this table.
    ''' </summary>
    Private Function CopyRstToCollForLUSender(ByRef rst As Recordset, ByRef rcol As clsLUSenders) As Boolean
        On Error GoTo ErrorHandler

        Dim col As New clsLUSenders
        Dim curr As New clsLUSender

        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF

                    curr = col.Add("")

                    If IsDBNull(.Fields("lngPKLUSender").Value) Then
                        curr.PKLUSender = -1
                    Else
                        curr.PKLUSender = .Fields("lngPKLUSender").Value
                    End If
                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        curr.SortOrder = -1
                    Else
                        curr.SortOrder = .Fields("lngSortOrder").Value
                    End If
                    ' A null sender name becomes an empty string, as with the text fields of the
                    ' other tables.
                    If IsDBNull(.Fields("strSender").Value) Then
                        curr.Sender = ""
                    Else
                        curr.Sender = .Fields("strSender").Value
                    End If

                    .MoveNext()
                Loop
                curr = Nothing
                CopyRstToCollForLUSender = True
            Else
                CopyRstToCollForLUSender = False
            End If
        End With

        ' As in the other copies, rcol is set even when the recordset was empty and the result is
        ' False.
        rcol = col

        curr = Nothing
        col = Nothing

        Exit Function

ErrorHandler:
            With Err
                If Err.Number = 3265 Then
                    Resume Next
                End If

                If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                    .Source = "clsQTACBL.CopyRstToCollForLUSender"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With

    End Function

    ''' <summary>
    ''' Reads four fields: the key, sort order, modifiable flag and strTaxYear, with no lngenm
    ''' column.
    ''' </summary>
    Private Function CopyRstToCollForLUTaxYear(ByRef rst As Recordset, ByRef rcol As clsLUTaxYears) As Boolean
        On Error GoTo ErrorHandler

        Dim col As New clsLUTaxYears
        Dim curr As New clsLUTaxYear

        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF

                    curr = col.Add("")

                    If IsDBNull(.Fields("lngPKLUTaxYear").Value) Then
                        curr.PKLUTaxYear = -1
                    Else
                        curr.PKLUTaxYear = .Fields("lngPKLUTaxYear").Value
                    End If
                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        curr.SortOrder = -1
                    Else
                        curr.SortOrder = .Fields("lngSortOrder").Value
                    End If
                    If IsDBNull(.Fields("blnModifiable").Value) Then
                        curr.Modifiable = False
                    Else
                        curr.Modifiable = .Fields("blnModifiable").Value
                    End If
                    ' The tax year is copied as text with no parsing, so its format is whatever
                    ' the database stores.
                    If IsDBNull(.Fields("strTaxYear").Value) Then
                        curr.TaxYear = ""
                    Else
                        curr.TaxYear = .Fields("strTaxYear").Value
                    End If

                    .MoveNext()
                Loop
                curr = Nothing
                CopyRstToCollForLUTaxYear = True
            Else
                CopyRstToCollForLUTaxYear = False
            End If
        End With

        ' The caller receives one item per row, in the order the recordset returned them.
        rcol = col

        curr = Nothing
        col = Nothing

        Exit Function

ErrorHandler:
            With Err
                If Err.Number = 3265 Then
                    Resume Next
                End If

                If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                    .Source = "clsQTACBL.CopyRstToCollForLUTaxYear"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With

    End Function

    ''' <summary>
    ''' Same contract as the other copies; here lngGender takes the place of the lngenm column.
    ''' </summary>
    Private Function CopyRstToCollForLUTitle(ByRef rst As Recordset, ByRef rcol As clsLUTitles) As Boolean
        On Error GoTo ErrorHandler

        Dim col As New clsLUTitles
        Dim curr As New clsLUTitle

        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF

                    curr = col.Add("")

                    If IsDBNull(.Fields("lngPKLUTitle").Value) Then
                        curr.PKLUTitle = -1
                    Else
                        curr.PKLUTitle = .Fields("lngPKLUTitle").Value
                    End If
                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        curr.SortOrder = -1
                    Else
                        curr.SortOrder = .Fields("lngSortOrder").Value
                    End If
                    If IsDBNull(.Fields("blnModifiable").Value) Then
                        curr.Modifiable = False
                    Else
                        curr.Modifiable = .Fields("blnModifiable").Value
                    End If
                    If IsDBNull(.Fields("strTitle").Value) Then
                        curr.Title = ""
                    Else
                        curr.Title = .Fields("strTitle").Value
                    End If
                    ' A null gender becomes -1, so a row with lngPKLUTitle 3, a stored title and a
                    ' null lngGender gives PKLUTitle 3 and Gender -1.
                    If IsDBNull(.Fields("lngGender").Value) Then
                        curr.Gender = -1
                    Else
                        curr.Gender = .Fields("lngGender").Value
                    End If

                    .MoveNext()
                Loop
                curr = Nothing
                ' Set only after a full pass over the rows, matching the other copy functions.
                CopyRstToCollForLUTitle = True
            Else
                CopyRstToCollForLUTitle = False
            End If
        End With

        rcol = col

        curr = Nothing
        col = Nothing

        Exit Function

ErrorHandler:
            With Err
                If Err.Number = 3265 Then
                    Resume Next
                End If

                If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                    .Source = "clsQTACBL.CopyRstToCollForLUTitle"
                End If
                ' The re-raise ends the function, so an error on a later row discards every item
                ' already added to the local collection.
                .Raise(Err.Number, .Source, Err.Description)
            End With

    End Function

End Class
