' Copies the rows of an ADO recordset into typed pay collections, with one private function per
' kind of child record: absences, additions and deductions, and AEO entries. Each function walks
' the recordset from its first row to EOF, asks a new collection for a fresh item for every row,
' and copies each column into the matching property. Database nulls are swapped for fixed
' defaults: -1 for long keys and counts, 0 for doubles, False for flags, empty text for strings
' and 1 January 1800 for dates. The filled collection replaces the caller's variable through the
' ByRef argument, and the Boolean result reports whether copying ran. Option Strict Off is what
' lets the Object held in Field.Value be assigned straight to these typed properties.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY
Imports ADODB

Partial Public Class clsQTACBL


    ''' <summary>
    ''' Builds a clsPayAbsences from rst and hands it back through rcol. Returns True after copying
    ''' and False when BOF is set on entry, which is always so for an empty recordset; rcol still
    ''' receives a new, empty collection in that case. The recordset is left at EOF, so a caller
    ''' that reads it again must move back first.
    ''' </summary>
    Private Function CopyRstToCollForPayAbsence(ByRef rst As ADODB.Recordset, ByRef rcol As clsPayAbsences) As Boolean
        On Error GoTo PROC_ERR
        Dim RstCopiedOk As Boolean

        ' objTemp is filled locally and only handed to rcol after the loop. If a re-raised error
        ' stops the function, the caller's collection is left as it was.
        Dim objTemp As clsPayAbsences
        Dim objItem As clsPayAbsence

        objTemp = New clsPayAbsences
        objItem = New clsPayAbsence

        With rst
            ' Only BOF is tested. A recordset already sitting at EOF from an earlier pass still
            ' has rows, and MoveFirst rewinds it so all of them are copied. Example: a three-row
            ' recordset left at EOF still yields three items and True.
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    ' Add is called with an empty key, and the item it returns is the one filled
                    ' below, so each row gives one new item, added in row order.
                    objItem = objTemp.Add("")

                    ' Every column uses the same pattern: DBNull cannot go into a typed property,
                    ' so a null is replaced by a default. Null keys become -1 rather than 0.
                    If IsDBNull(.Fields("lngPKPayAbsence").Value) Then
                        objItem.PKPayAbsence = -1
                    Else
                        objItem.PKPayAbsence = .Fields("lngPKPayAbsence").Value
                    End If

                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        objItem.FKPay = -1
                    Else
                        objItem.FKPay = .Fields("lngFKPay").Value
                    End If

                    If IsDBNull(.Fields("dtmAbsenceStartDate").Value) Then
                        ' A null date is stored as 1 January 1800. An item holding that date came
                        ' from a null column, unless the table stores that exact day.
                        objItem.AbsenceStartDate = #1/1/1800#
                    Else
                        objItem.AbsenceStartDate = .Fields("dtmAbsenceStartDate").Value
                    End If

                    If IsDBNull(.Fields("dtmAbsenceEndDate").Value) Then
                        objItem.AbsenceEndDate = #1/1/1800#
                    Else
                        objItem.AbsenceEndDate = .Fields("dtmAbsenceEndDate").Value
                    End If

                    ' Null hours become -1, not 0, which keeps a null apart from a stored zero.
                    If IsDBNull(.Fields("lngAbsenceHours").Value) Then
                        objItem.AbsenceHours = -1
                    Else
                        objItem.AbsenceHours = .Fields("lngAbsenceHours").Value
                    End If

                    ' A null flag becomes False and can no longer be told apart from a stored
                    ' False.
                    If IsDBNull(.Fields("blnAbsenceAuthorised").Value) Then
                        objItem.AbsenceAuthorised = False
                    Else
                        objItem.AbsenceAuthorised = .Fields("blnAbsenceAuthorised").Value
                    End If

                    If IsDBNull(.Fields("strAbsenceDescription").Value) Then
                        objItem.AbsenceDescription = ""
                    Else
                        objItem.AbsenceDescription = .Fields("strAbsenceDescription").Value
                    End If

                    If IsDBNull(.Fields("lngFKEmployeeAbsence").Value) Then
                        objItem.FKEmployeeAbsence = -1
                    Else
                        objItem.FKEmployeeAbsence = .Fields("lngFKEmployeeAbsence").Value
                    End If

                    ' Without this step the row never changes and the loop does not end.
                    .MoveNext()
                Loop
                objItem = Nothing
                RstCopiedOk = True
            Else
                RstCopiedOk = False
            End If
        End With

        ' rcol is assigned on both the empty and the filled path, so a normal return always hands
        ' back a collection object.
        rcol = objTemp
        objItem = Nothing
        objTemp = Nothing

        CopyRstToCollForPayAbsence = RstCopiedOk
        Exit Function

PROC_ERR:
        With Err
            ' For error 3265 the handler continues with the statement after the one that failed
            ' instead of leaving the function, so the copy goes on with the remaining columns and
            ' rows.
            If Err.Number = 3265 Then
                Resume Next
            End If
            ' The source is compared to the application title ignoring case. Only errors still
            ' carrying that title are retagged with this function's name, and errors from other
            ' sources keep their own.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPayAbsence"
            End If
            ' Raising again from inside the handler passes the error to the caller with its
            ' original number and description. This happens before rcol is assigned.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same shape as the absence copy, for clsPayAdditionDeductions. It returns True after copying,
    ''' returns False when BOF is set on entry, and always replaces rcol with the new collection.
    ''' </summary>
    Private Function CopyRstToCollForPayAdditionDeduction(ByRef rst As ADODB.Recordset, ByRef rcol As clsPayAdditionDeductions) As Boolean
        On Error GoTo PROC_ERR
        Dim RstCopiedOk As Boolean

        Dim objTemp As clsPayAdditionDeductions
        Dim objItem As clsPayAdditionDeduction

        objTemp = New clsPayAdditionDeductions
        objItem = New clsPayAdditionDeduction

        With rst
            ' MoveFirst rewinds a cursor left at EOF, so every row is copied however the caller
            ' positioned it.
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    objItem = objTemp.Add("")

                    ' Keys and lookup references below default to -1 on null, while the double
                    ' amounts default to 0.
                    If IsDBNull(.Fields("lngPKPayAdditionDeduction").Value) Then
                        objItem.PKPayAdditionDeduction = -1
                    Else
                        objItem.PKPayAdditionDeduction = .Fields("lngPKPayAdditionDeduction").Value
                    End If

                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        objItem.FKPay = -1
                    Else
                        objItem.FKPay = .Fields("lngFKPay").Value
                    End If

                    If IsDBNull(.Fields("lngFKAdditionDeduction").Value) Then
                        objItem.FKAdditionDeduction = -1
                    Else
                        objItem.FKAdditionDeduction = .Fields("lngFKAdditionDeduction").Value
                    End If

                    ' blnHours is copied as a flag alongside NumberOfHours and Rate. This method
                    ' sets each of them independently and works out nothing from them.
                    If IsDBNull(.Fields("blnHours").Value) Then
                        objItem.Hours = False
                    Else
                        objItem.Hours = .Fields("blnHours").Value
                    End If

                    ' Hours, rate and the money columns default to 0 on null, so a null and a
                    ' stored zero look the same to the caller.
                    If IsDBNull(.Fields("dblNumberOfHours").Value) Then
                        objItem.NumberOfHours = 0
                    Else
                        objItem.NumberOfHours = .Fields("dblNumberOfHours").Value
                    End If

                    If IsDBNull(.Fields("dblRate").Value) Then
                        objItem.Rate = 0
                    Else
                        objItem.Rate = .Fields("dblRate").Value
                    End If

                    If IsDBNull(.Fields("dblAmount").Value) Then
                        objItem.Amount = 0
                    Else
                        objItem.Amount = .Fields("dblAmount").Value
                    End If

                    If IsDBNull(.Fields("dblGrossedUpAmount").Value) Then
                        objItem.GrossedUpAmount = 0
                    Else
                        objItem.GrossedUpAmount = .Fields("dblGrossedUpAmount").Value
                    End If

                    ' The brought-forward loan columns are read here as well as in the AEO copy
                    ' below, with the same 0 default.
                    If IsDBNull(.Fields("dblBFLoanAmount").Value) Then
                        objItem.BFLoanAmount = 0
                    Else
                        objItem.BFLoanAmount = .Fields("dblBFLoanAmount").Value
                    End If

                    If IsDBNull(.Fields("dblBFLoanDeduction").Value) Then
                        objItem.BFLoanDeduction = 0
                    Else
                        objItem.BFLoanDeduction = .Fields("dblBFLoanDeduction").Value
                    End If

                    If IsDBNull(.Fields("lngFKLUPaymentMethod").Value) Then
                        objItem.FKLUPaymentMethod = -1
                    Else
                        objItem.FKLUPaymentMethod = .Fields("lngFKLUPaymentMethod").Value
                    End If

                    If IsDBNull(.Fields("lngFKBankAccount").Value) Then
                        objItem.FKBankAccount = -1
                    Else
                        objItem.FKBankAccount = .Fields("lngFKBankAccount").Value
                    End If

                    If IsDBNull(.Fields("blnInvoice").Value) Then
                        objItem.Invoice = False
                    Else
                        objItem.Invoice = .Fields("blnInvoice").Value
                    End If

                    If IsDBNull(.Fields("blnCISDedn").Value) Then
                        objItem.CISDedn = False
                    Else
                        objItem.CISDedn = .Fields("blnCISDedn").Value
                    End If

                    If IsDBNull(.Fields("lngFKCustomer").Value) Then
                        objItem.FKCustomer = -1
                    Else
                        objItem.FKCustomer = .Fields("lngFKCustomer").Value
                    End If

                    If IsDBNull(.Fields("lngFKBillingRate").Value) Then
                        objItem.FKBillingRate = -1
                    Else
                        objItem.FKBillingRate = .Fields("lngFKBillingRate").Value
                    End If

                    ' Null text columns become empty strings, so callers never see DBNull in
                    ' string properties.
                    If IsDBNull(.Fields("strPayandBillRef").Value) Then
                        objItem.PayandBillRef = ""
                    Else
                        objItem.PayandBillRef = .Fields("strPayandBillRef").Value
                    End If

                    If IsDBNull(.Fields("blnUmbrellaExp").Value) Then
                        objItem.UmbrellaExp = False
                    Else
                        objItem.UmbrellaExp = .Fields("blnUmbrellaExp").Value
                    End If

                    ' InvoiceNumber is treated like a key: a null becomes -1.
                    If IsDBNull(.Fields("lngInvoiceNumber").Value) Then
                        objItem.InvoiceNumber = -1
                    Else
                        objItem.InvoiceNumber = .Fields("lngInvoiceNumber").Value
                    End If

                    If IsDBNull(.Fields("strVarName").Value) Then
                        objItem.VarName = ""
                    Else
                        objItem.VarName = .Fields("strVarName").Value
                    End If

                    If IsDBNull(.Fields("lngFKGeneralLedger").Value) Then
                        objItem.FKGeneralLedger = -1
                    Else
                        objItem.FKGeneralLedger = .Fields("lngFKGeneralLedger").Value
                    End If

                    If IsDBNull(.Fields("lngFKDepartment").Value) Then
                        objItem.FKDepartment = -1
                    Else
                        objItem.FKDepartment = .Fields("lngFKDepartment").Value
                    End If

                    If IsDBNull(.Fields("blnSalaryExchange").Value) Then
                        objItem.SalaryExchange = False
                    Else
                        objItem.SalaryExchange = .Fields("blnSalaryExchange").Value
                    End If

                    ' Advancing here keeps one item per row; without it the loop would never reach
                    ' EOF.
                    .MoveNext()
                Loop
                objItem = Nothing
                RstCopiedOk = True
            Else
                RstCopiedOk = False
            End If
        End With

        ' The collection is handed over even when BOF was set and nothing was added.
        rcol = objTemp
        objItem = Nothing
        objTemp = Nothing

        CopyRstToCollForPayAdditionDeduction = RstCopiedOk
        Exit Function

PROC_ERR:
        With Err
            ' Error 3265 does not stop the copy; execution picks up at the next statement.
            If Err.Number = 3265 Then
                Resume Next
            End If
            ' Retagging only errors sourced from the application title keeps the source set by any
            ' lower layer that raised them.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPayAdditionDeduction"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Copies rows into clsPayAEOs using the same pattern as the two methods above. The result is
    ''' True after copying, False when BOF is set on entry, and rcol always receives the newly built
    ''' collection.
    ''' </summary>
    Private Function CopyRstToCollForPayAEO(ByRef rst As ADODB.Recordset, ByRef rcol As clsPayAEOs) As Boolean
        On Error GoTo PROC_ERR
        Dim RstCopiedOk As Boolean

        Dim objTemp As clsPayAEOs
        Dim objItem As clsPayAEO

        objTemp = New clsPayAEOs
        objItem = New clsPayAEO

        With rst
            ' As above, MoveFirst runs only past this test, so a cursor at EOF from earlier reads
            ' is rewound before the loop.
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    objItem = objTemp.Add("")

                    If IsDBNull(.Fields("lngPKPayAEO").Value) Then
                        objItem.PKPayAEO = -1
                    Else
                        objItem.PKPayAEO = .Fields("lngPKPayAEO").Value
                    End If

                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        objItem.FKPay = -1
                    Else
                        objItem.FKPay = .Fields("lngFKPay").Value
                    End If

                    ' Both the lookup reference and the employee AEO reference get -1 on null,
                    ' matching the other key columns.
                    If IsDBNull(.Fields("lngFKLUAEO").Value) Then
                        objItem.FKLUAEO = -1
                    Else
                        objItem.FKLUAEO = .Fields("lngFKLUAEO").Value
                    End If

                    If IsDBNull(.Fields("lngFKEmployeeAEO").Value) Then
                        objItem.FKEmployeeAEO = -1
                    Else
                        objItem.FKEmployeeAEO = .Fields("lngFKEmployeeAEO").Value
                    End If

                    ' Each money column, including admin charge and the carried-forward deficit
                    ' and PER amounts, defaults to 0 on null.
                    If IsDBNull(.Fields("dblAmount").Value) Then
                        objItem.Amount = 0
                    Else
                        objItem.Amount = .Fields("dblAmount").Value
                    End If

                    If IsDBNull(.Fields("dblBFLoanAmount").Value) Then
                        objItem.BFLoanAmount = 0
                    Else
                        objItem.BFLoanAmount = .Fields("dblBFLoanAmount").Value
                    End If

                    If IsDBNull(.Fields("dblBFLoanDeduction").Value) Then
                        objItem.BFLoanDeduction = 0
                    Else
                        objItem.BFLoanDeduction = .Fields("dblBFLoanDeduction").Value
                    End If

                    If IsDBNull(.Fields("dblAdminCharge").Value) Then
                        objItem.AdminCharge = 0
                    Else
                        objItem.AdminCharge = .Fields("dblAdminCharge").Value
                    End If

                    If IsDBNull(.Fields("dblCFDeficitAmount").Value) Then
                        objItem.CFDeficitAmount = 0
                    Else
                        objItem.CFDeficitAmount = .Fields("dblCFDeficitAmount").Value
                    End If

                    If IsDBNull(.Fields("dblCFPERAmount").Value) Then
                        objItem.CFPERAmount = 0
                    Else
                        objItem.CFPERAmount = .Fields("dblCFPERAmount").Value
                    End If

                    ' A null reason becomes an empty string.
                    If IsDBNull(.Fields("strReason").Value) Then
                        objItem.Reason = ""
                    Else
                        objItem.Reason = .Fields("strReason").Value
                    End If

                    ' Null start and end dates both become 1 January 1800, the same date used for
                    ' absences. Comparing the two dates on a row where both were null gives
                    ' equality, not a gap.
                    If IsDBNull(.Fields("dtmStartDate").Value) Then
                        objItem.StartDate = #1/1/1800#
                    Else
                        objItem.StartDate = .Fields("dtmStartDate").Value
                    End If

                    If IsDBNull(.Fields("dtmEndDate").Value) Then
                        objItem.EndDate = #1/1/1800#
                    Else
                        objItem.EndDate = .Fields("dtmEndDate").Value
                    End If

                    ' Moves to the next row; after the last row EOF ends the loop.
                    .MoveNext()
                Loop
                objItem = Nothing
                RstCopiedOk = True
            Else
                RstCopiedOk = False
            End If
        End With

        ' Assigned after the With block, so both the empty and the filled path replace the
        ' caller's variable.
        rcol = objTemp
        objItem = Nothing
        objTemp = Nothing

        CopyRstToCollForPayAEO = RstCopiedOk
        Exit Function

PROC_ERR:
        With Err
            ' Error 3265 lets the copy continue rather than aborting the whole collection.
            If Err.Number = 3265 Then
                Resume Next
            End If
            ' The retagged source names this method, so callers can tell which copy routine raised
            ' the error.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPayAEO"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
