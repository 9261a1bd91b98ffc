' Builds readable audit-trail entries for an employee's additions, deductions, pay history, AEOs,
' tax credits, pension funds and payment runs, and passes each to InsertAuditRecord with the
' company key, the employee key and the current user's name. Each function chooses its message by
' matching an action string. Where the passed object holds only a foreign key, the function looks
' up the descriptive name through gobjVELRERIX. The tax credit and pension update paths reload the
' stored record and compare it field by field with the passed object, so they only report
' differences while the stored record still holds the earlier values. Every function uses the same
' handler, which re-raises errors and tags them with the function's name.
Imports VELRERIX

Partial Module modMain

#Region "Audit Trail Functions"

    ''' <summary>
    ''' Writes an "Added" or "Deleted" audit line for an employee addition, naming it by the
    ''' description of its AdditionDeduction record. Returns True whenever no error is raised, so a
    ''' failure reaches the caller only as a raised error. An action other than "INSERT" or "DELETE"
    ''' writes nothing and still returns True.
    ''' </summary>
    Public Function WriteAuditAddition(ByVal vobjCompany As clsCompany, ByVal vobjEmployee As clsEmployee, ByVal vobjEmployeeAddition As clsEmployeeAdditionDeduction, ByVal vstrAuditAction As String) As Boolean
        On Error GoTo ErrLabel
        Dim blnOK As Boolean
        Dim objAdditionDeductions As clsAdditionDeductions
        Dim strAddition As String
        objAdditionDeductions = New clsAdditionDeductions()
        ' The lookup fills the collection by key, and on success its first item, at index 1,
        ' supplies the description. If the lookup fails, the line is still written with an empty
        ' name, giving text such as "Addition:  Added".
        If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", vobjEmployeeAddition.FKAdditionDeduction, objAdditionDeductions) Then
            strAddition = objAdditionDeductions(1).Description
        Else
            strAddition = ""
        End If
        Select Case vstrAuditAction
            Case "INSERT"
                ' Example: CompanyName Co1, Forenames F, Surname S and description Bonus give "***
                ' Co1 - Employee: F S - Addition: Bonus Added ***". The last argument is True here
                ' but False on the delete line.
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** " & vobjCompany.CompanyName & " - Employee: " & vobjEmployee.Forenames & " " & vobjEmployee.Surname & " - Addition: " & strAddition & " Added ***", "", "", gobjGlobalData.CurrentUser.UserName, True)
            Case "DELETE"
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** " & vobjCompany.CompanyName & " - Employee: " & vobjEmployee.Forenames & " " & vobjEmployee.Surname & " - Addition: " & strAddition & " Deleted ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
        End Select
        Return True
' Reached only when an error is raised, because the success path returns first. If the source is
' "NORSAVEL" in any letter case, it is replaced by this function's name so the caller can tell
' where the error arose. Other sources pass through unchanged, and the error is always re-raised
' rather than swallowed.
ErrLabel:
        With Err()
            If UCase(Err.Source) = ("NORSAVEL") Then
                Err.Source = ("modMain.WriteAuditAddition")
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Records an added or deleted pay history row by listing its pay rate, salary, standard hours
    ''' and start date. No lookup is needed because every value comes from the passed object, and
    ''' both branches pass False as the final argument.
    ''' </summary>
    Public Function WriteAuditPayHistory(ByVal vobjCompany As clsCompany, ByVal vobjEmployee As clsEmployee, ByVal vobjPayHistory As clsPayHistory, ByVal vstrAuditAction As String) As Boolean
        On Error GoTo ErrLabel
        Dim blnOK As Boolean
        Dim strEmpHistory As String
        ' Numbers and the date are turned into text in the current culture's formats. For example,
        ' PayRate 12.5, Salary 0 and StdHours 37.5 give "Pay Rate : 12.5 Salary: 0 Standard Hours
        ' : 37.5 Effective Date : " followed by the formatted start date.
        strEmpHistory = "Pay Rate : " & vobjPayHistory.PayRate & " Salary: " & vobjPayHistory.Salary & " Standard Hours : " & vobjPayHistory.StdHours & " Effective Date : " & vobjPayHistory.StartDate
        Select Case vstrAuditAction
            Case "INSERT"
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** " & vobjCompany.CompanyName & " - Employee: " & vobjEmployee.Forenames & " " & vobjEmployee.Surname & " - PayHistory: " & strEmpHistory & " Added ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
            Case "DELETE"
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** " & vobjCompany.CompanyName & " - Employee: " & vobjEmployee.Forenames & " " & vobjEmployee.Surname & " - PayHistory: " & strEmpHistory & " Deleted ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
        End Select
        Return True
ErrLabel:
        With Err()
            If UCase(Err.Source) = ("NORSAVEL") Then
                Err.Source = ("modMain.WriteAuditPayHistory")
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Follows the same flow as WriteAuditAddition but labels the item "Deduction:". The
    ''' description comes from the same AdditionDeduction entity, looked up through the row's
    ''' FKAdditionDeduction key.
    ''' </summary>
    Public Function WriteAuditDeduction(ByVal vobjCompany As clsCompany, ByVal vobjEmployee As clsEmployee, ByVal vobjEmployeeDeduction As clsEmployeeAdditionDeduction, ByVal strAuditAction As String) As Boolean
        On Error GoTo ErrLabel
        Dim blnOK As Boolean
        Dim objAdditionDeductions As clsAdditionDeductions
        Dim strDeduction As String
        objAdditionDeductions = New clsAdditionDeductions()
        If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", vobjEmployeeDeduction.FKAdditionDeduction, objAdditionDeductions) Then
            strDeduction = objAdditionDeductions(1).Description
        Else
            strDeduction = ""
        End If
        Select Case strAuditAction
            Case "INSERT"
                ' As with additions, the last argument is True on insert and False on delete.
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** " & vobjCompany.CompanyName & " - Employee: " & vobjEmployee.Forenames & " " & vobjEmployee.Surname & " - Deduction: " & strDeduction & " Added ***", "", "", gobjGlobalData.CurrentUser.UserName, True)
            Case "DELETE"
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** " & vobjCompany.CompanyName & " - Employee: " & vobjEmployee.Forenames & " " & vobjEmployee.Surname & " - Deduction: " & strDeduction & " Deleted ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
        End Select
        Return True
ErrLabel:
        With Err()
            If UCase(Err.Source) = ("NORSAVEL") Then
                Err.Source = ("modMain.WriteAuditDeduction")
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Applies the same pattern to an employee AEO, taking the description from the LUAEO entity
    ''' through the FKLUAEO key.
    ''' </summary>
    Public Function WriteAuditAEO(ByVal vobjCompany As clsCompany, ByVal vobjEmployee As clsEmployee, ByVal vobjEmployeeAEO As clsEmployeeAEO, ByVal strAuditAction As String) As Boolean
        On Error GoTo ErrLabel
        Dim blnOK As Boolean
        Dim objAEO As clsLUAEOs
        Dim strAEO As String
        objAEO = New clsLUAEOs()
        ' If the lookup fails, the message is still written with an empty AEO name.
        If gobjVELRERIX.TorteTecSelectEntity("LUAEO", vobjEmployeeAEO.FKLUAEO, objAEO) Then
            strAEO = objAEO(1).Description
        Else
            strAEO = ""
        End If
        Select Case strAuditAction
            Case "INSERT"
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** " & vobjCompany.CompanyName & " - Employee: " & vobjEmployee.Forenames & " " & vobjEmployee.Surname & " - AEO: " & strAEO & " Added ***", "", "", gobjGlobalData.CurrentUser.UserName, True)
            Case "DELETE"
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** " & vobjCompany.CompanyName & " - Employee: " & vobjEmployee.Forenames & " " & vobjEmployee.Surname & " - AEO: " & strAEO & " Deleted ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
        End Select
        Return True
ErrLabel:
        With Err()
            If UCase(Err.Source) = ("NORSAVEL") Then
                Err.Source = ("modMain.WriteAuditAEO")
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Handles "INSERT", "UPDATE" and "DELETE" for a tax credit. The insert text lists the start
    ''' date, daily rate and end date, and the delete text also includes the award value. In every
    ''' branch the final argument is False.
    ''' </summary>
    Public Function WriteAuditTaxCredit(ByVal vobjCompany As clsCompany, ByVal vobjEmployee As clsEmployee, ByVal strAuditAction As String, ByVal vobjTaxCredit As clsTaxCredit) As Boolean
        Dim blnOK As Boolean
        Dim objEmployeeTaxCredits As clsTaxCredits
        Dim strOldRecord As String
        Dim strNewRecord As String
        Dim objTaxCredit As clsTaxCredit
        strOldRecord = ""
        strNewRecord = ""
        On Error GoTo ErrLabel
        Select Case strAuditAction
            Case "INSERT"
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** Tax Credit Added - Start Date : " & vobjTaxCredit.StartDate & " Daily Rate : " & vobjTaxCredit.DayRate & " End date : " & vobjTaxCredit.EndDate & " ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
            Case "UPDATE"
                ' Reloads the stored tax credit by PKTaxCredit. If it is not found, no audit line
                ' is written for the update, but the function still returns True.
                objEmployeeTaxCredits = New clsTaxCredits()
                If gobjVELRERIX.TorteTecSelectEntity("TaxCredit", vobjTaxCredit.PKTaxCredit, objEmployeeTaxCredits) Then
                    objTaxCredit = objEmployeeTaxCredits(1)
                    ' Only changed fields are appended, so the old and new strings line up field
                    ' by field. Example: a stored DayRate of 2.5 against 3, with everything else
                    ' equal, gives old " Day Rate : 2.5" and new " Day Rate : 3"; both start with
                    ' a space because the start date part is absent.
                    If DateTime.Compare(objTaxCredit.StartDate, vobjTaxCredit.StartDate) <> 0 Then
                        strOldRecord = "Start Date : " & objTaxCredit.StartDate
                        strNewRecord = "Start Date : " & vobjTaxCredit.StartDate
                    End If
                    If objTaxCredit.DayRate <> vobjTaxCredit.DayRate Then
                        strOldRecord &= " Day Rate : " & objTaxCredit.DayRate
                        strNewRecord &= " Day Rate : " & vobjTaxCredit.DayRate
                    End If
                    If objTaxCredit.AwardValue <> vobjTaxCredit.AwardValue Then
                        strOldRecord &= " Award Value : " & objTaxCredit.AwardValue
                        strNewRecord &= " Award Value : " & vobjTaxCredit.AwardValue
                    End If
                    If DateTime.Compare(objTaxCredit.EndDate, vobjTaxCredit.EndDate) <> 0 Then
                        strOldRecord &= " End Date : " & objTaxCredit.EndDate
                        strNewRecord &= " End Date : " & vobjTaxCredit.EndDate
                    End If
                    objTaxCredit = Nothing
                    ' The stored values go in the fourth argument and the passed values in the
                    ' fifth. This line is written even when no field differs, in which case both
                    ' detail strings are empty.
                    blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** Tax Credit Updated ***", strOldRecord, strNewRecord, gobjGlobalData.CurrentUser.UserName, False)
                End If
            Case "DELETE"
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** Tax Credit Deleted - Start Date : " & vobjTaxCredit.StartDate & " Daily Rate : " & vobjTaxCredit.DayRate & " Award Value : " & vobjTaxCredit.AwardValue & " End date : " & vobjTaxCredit.EndDate & "***", "", "", gobjGlobalData.CurrentUser.UserName, False)
        End Select
        Return True
ErrLabel:
        With Err()
            If UCase(Err.Source) = ("NORSAVEL") Then
                Err.Source = ("modMain.WriteAuditTaxCredit")
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Audits employee pension fund rows. First it looks up the fund named by the passed row's
    ''' FKPensionFund. That fund's name and scheme reference head the insert and delete messages,
    ''' and on update they are what the stored row's fund is compared against.
    ''' </summary>
    Public Function WriteAuditPension(ByVal vobjCompany As clsCompany, ByVal vobjEmployee As clsEmployee, ByVal vobjEmployeePension As clsEmployeePensionFund, ByVal strAuditAction As String) As Boolean
        Dim blnOK As Boolean
        Dim objEmployeeEmployeePensionFunds As clsEmployeePensionFunds
        Dim objPensionFunds As clsPensionFunds
        Dim objPensionFunds1 As clsPensionFunds
        Dim objEmployeePensionFund As clsEmployeePensionFund
        Dim strOldRecordPF As String
        Dim strOldRecordPFRef As String
        Dim strNewRecord As String
        Dim strOldRecord As String
        Dim objPensionFund As clsPensionFund
        Dim strPF As String
        strOldRecordPF = ""
        strPF = ""
        strOldRecord = ""
        strNewRecord = ""
        On Error GoTo ErrLabel
        objPensionFunds = New clsPensionFunds()
        ' If the lookup fails, both strings stay empty and the messages carry only spaces where
        ' the name and reference would be.
        If gobjVELRERIX.TorteTecSelectEntity("PensionFund", vobjEmployeePension.FKPensionFund, objPensionFunds) Then
            strOldRecordPF = objPensionFunds(1).PensionFundName
            strOldRecordPFRef = objPensionFunds(1).SchemeRef
        Else
            strOldRecordPF = ""
            strOldRecordPFRef = ""
        End If
        Select Case strAuditAction
            Case "INSERT"
                ' Each side reports either its percentage or its fixed amount, depending on its
                ' own flag. Example: EmployeePercentage True with EePercent 5, and
                ' EmployerPercentage False with MPER 100, give " EE % 5 ER 100".
                With vobjEmployeePension
                    If .EmployeePercentage = True Then
                        strPF = (" EE % " & .EePercent)
                    Else
                        strPF = (" EE " & .MPEE)
                    End If
                    If .EmployerPercentage = True Then
                        strPF &= (" ER % " & .ErPercent)
                    Else
                        strPF &= (" ER " & .MPER)
                    End If
                End With
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** Pension Added: " & strOldRecordPF & " " & strOldRecordPFRef & strPF & " ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
            Case "UPDATE"
                objEmployeeEmployeePensionFunds = New clsEmployeePensionFunds()
                ' Loads every pension row for the employee and handles each one whose MainPension
                ' value equals the passed row's. If more than one row matches, more than one audit
                ' line can be written.
                If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", vobjEmployee.PKEmployee, objEmployeeEmployeePensionFunds, "") Then
                    For Each objEmployeePensionFund In objEmployeeEmployeePensionFunds.CollectionObj
                        If objEmployeePensionFund.MainPension = vobjEmployeePension.MainPension Then
                            ' The detail strings are cleared for each row so that one row's
                            ' differences do not carry into the next row's audit line.
                            strNewRecord = ""
                            strOldRecord = ""
                            objPensionFunds1 = New clsPensionFunds()
                            ' Looks up the fund of the stored row. If that lookup fails, the row
                            ' is skipped and no line is written for it.
                            If gobjVELRERIX.TorteTecSelectEntity("PensionFund", objEmployeePensionFund.FKPensionFund, objPensionFunds1) Then
                                ' The scheme name and reference are compared only when the first
                                ' fund lookup returned items. The comparison is between the stored
                                ' row's fund and the passed row's fund.
                                If objPensionFunds.Count > 0 Then
                                    objPensionFund = objPensionFunds1(1)
                                    If objPensionFund.PensionFundName <> objPensionFunds(1).PensionFundName Then
                                        ' The text reads "from" the stored row's fund name "to"
                                        ' the passed row's fund name. There is no space before
                                        ' "to", so the two names run together with it.
                                        strOldRecordPF = "Pension scheme changed from  " & objPensionFund.PensionFundName & "to " & objPensionFunds(1).PensionFundName
                                    Else
                                        strOldRecordPF = ""
                                    End If
                                    If objPensionFund.SchemeRef <> objPensionFunds(1).SchemeRef Then
                                        strOldRecordPFRef = "Pension scheme Reference changed from  " & objPensionFund.SchemeRef & "to " & objPensionFunds(1).SchemeRef
                                    Else
                                        strOldRecordPFRef = ""
                                    End If
                                    objPensionFund = Nothing
                                End If
                                ' Each differing field appends the stored row's value to
                                ' strNewRecord and the passed row's value to strOldRecord. These
                                ' strings go out as the fourth and fifth arguments, so the stored
                                ' value sits in the fourth argument here as well, just as in the
                                ' tax credit update.
                                With objEmployeePensionFund
                                    If .EePercent <> vobjEmployeePension.EePercent Then
                                        strNewRecord &= " EE % " & .EePercent
                                        strOldRecord &= " EE % " & vobjEmployeePension.EePercent
                                    End If
                                    If .MPEE <> vobjEmployeePension.MPEE Then
                                        strNewRecord &= " EE " & .MPEE
                                        strOldRecord &= " EE " & vobjEmployeePension.MPEE
                                    End If
                                    If .ErPercent <> vobjEmployeePension.ErPercent Then
                                        strNewRecord &= " ER % " & .ErPercent
                                        strOldRecord &= " ER % " & vobjEmployeePension.ErPercent
                                    End If
                                    If .MPER <> vobjEmployeePension.MPER Then
                                        strNewRecord &= " ER " & .MPER
                                        strOldRecord &= " ER " & vobjEmployeePension.MPER
                                    End If
                                    If .EmpAVCValue <> vobjEmployeePension.EmpAVCValue Then
                                        strNewRecord &= " AE AVC " & .EmpAVCValue
                                        strOldRecord &= " AE AVC  " & vobjEmployeePension.EmpAVCValue
                                    End If
                                    If .EEPerAVCValue <> vobjEmployeePension.EEPerAVCValue Then
                                        strNewRecord &= " AE AVC % " & .EEPerAVCValue
                                        strOldRecord &= " AE AVC % " & vobjEmployeePension.EEPerAVCValue
                                    End If
                                End With
                                ' Writes only when at least one of the four strings is non-empty.
                                ' For example, with the same scheme and all fields equal, the
                                ' total length is 0 and no audit line is written.
                                If Len(strNewRecord) + Len(strOldRecord) + Len(strOldRecordPF) + Len(strOldRecordPFRef) > 0 Then
                                    blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** Pension changed: " & strOldRecordPF & " " & strOldRecordPFRef & " ***", strNewRecord, strOldRecord, gobjGlobalData.CurrentUser.UserName, False)
                                End If
                            End If
                        End If
                    Next
                End If
            Case "DELETE"
                ' strPF is built only in the insert branch, so on delete it is empty and the
                ' message carries just the fund name and scheme reference.
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** Pension deleted: " & strOldRecordPF & " " & strOldRecordPFRef & strPF & " ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
        End Select
        Return True
ErrLabel:
        With Err()
            If UCase(Err.Source) = ("NORSAVEL") Then
                Err.Source = ("modMain.WriteAuditPension")
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Records a payment run either for one employee ("EMPLOYEE") or for the whole company
    ''' ("COMPANY"), stamping the message with the current date and time from Now.
    ''' vobjEmployee.PKEmployee is read in both branches, so an employee object must be supplied
    ''' even for a company run.
    ''' </summary>
    Public Function WriteAuditPayment(ByVal vobjCompany As clsCompany, ByVal vobjEmployee As clsEmployee, ByVal vstrAuditAction As String, ByVal vstrPeriod As String, ByVal vstrPKPay As String) As Boolean
        On Error GoTo ErrLabel
        Dim blnOK As Boolean
        Select Case vstrAuditAction
            Case "EMPLOYEE"
                ' Only the employee branch passes vstrPKPay, as the fifth argument, and True as
                ' the last argument; the company branch passes an empty string and False.
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** Payment run performed for " & vobjCompany.CompanyName & " - Employee: " & vobjEmployee.Forenames & " " & vobjEmployee.Surname & " " & vstrPeriod & " at " & Now & " ***", "", vstrPKPay, gobjGlobalData.CurrentUser.UserName, True)
            Case "COMPANY"
                blnOK = InsertAuditRecord(vobjCompany.PKCompany, vobjEmployee.PKEmployee, "*** Payment run performed for " & vobjCompany.CompanyName & " " & vstrPeriod & " at " & Now & " ***", "", "", gobjGlobalData.CurrentUser.UserName, False)

        End Select

        Return True
ErrLabel:
        With Err()
            If UCase(Err.Source) = ("NORSAVEL") Then
                Err.Source = ("modMain.WriteAuditPayment")
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End With
    End Function
#End Region

End Module
