' Duplicates an employee or a company with its dependent rows inside one transaction run through
' the global gobjVELRERIX data layer. The employee copy is inserted first. Most child collections
' are then read by the source key and re-inserted with their foreign key set to the new employee
' and their own key set to -1; brought-forward figures can also be built by the BF helpers from
' recordsets. The company path copies ledger codes first and translates old ledger keys to new
' ones through two parallel collections read by ReturnKeys. Every handler relabels errors whose
' Source is "NORSAVEL" and re-raises them; the two top-level functions roll back an open
' transaction first.
Option Strict Off
Option Explicit On

Imports ADODB

Module modDuplicate

    'this module has the functions used for Duplicating a record at Employee, Contact, Section and Company level
    Private Const mstr_MODULE_NAME As String = "modDuplicate"

    ''' <summary>
    ''' Returns the running flag lblnReturnValue, which almost every data-layer call overwrites, so
    ''' at the end it reflects the last step before the commit together with the commit itself. A
    ''' missing, duplicated or over-long source returns False before any transaction starts.
    ''' rlngPKEmployee is declared ByRef but is only read. Message boxes and the modal payroll ID
    ''' form make this a UI-thread call.
    ''' </summary>
    Public Function DuplicateEmployee(ByRef rlngPKEmployee As Integer) As Boolean

        'this Function duplicates an employee record with all required information
        Dim ls_msg As String

        Dim lblnReturnValue As Boolean
        ' Reused for two unrelated values: first the MsgBox answer that is compared with
        ' MsgBoxResult.Yes, and later the 1-based index over the bank account rows.
        Dim intCount As Long
        Dim lintFKBankAccount As Integer
        Dim lobjBankAccounts As VELRERIX.clsBankAccounts
        Dim lobjEmployees As New VELRERIX.clsEmployees
        Dim lobjEmployeeAdditionDeductions As VELRERIX.clsEmployeeAdditionDeductions
        Dim lobjEmployeeAEOs As VELRERIX.clsEmployeeAEOs
        Dim lobjEmployeePensionFunds As VELRERIX.clsEmployeePensionFunds
        Dim lobjEmployeesCopy As VELRERIX.clsEmployees
        Dim lobjTaxCredits As VELRERIX.clsTaxCredits
        Dim lobjLastYearPays As VELRERIX.clsLastYearPays
        Dim lobjLUPayrollStatuss As VELRERIX.clsLUPayrollStatuss
        Dim lobjPayHistorys As VELRERIX.clsPayHistorys
        Dim lobjPreviousEmployments As VELRERIX.clsPreviousEmployments
        Dim lobjTALMEVIKErrors As VELRERIX.clsTALMEVIKErrors

        Dim lngInsertedPKLast As Integer
        Dim lintInsertedPK As Integer
        Dim lintPKLUPayrollStatus As Integer

        Dim lblnCopyBFFigures As Boolean

        Dim lfrmDuplicateEmployeePayrollID As frmDuplicateEmployeePayrollID
        Dim lobjEmployee As VELRERIX.clsEmployee
        Dim lobjEmployeeAdditionDeduction As VELRERIX.clsEmployeeAdditionDeduction
        Dim lobjEmployeeAEO As VELRERIX.clsEmployeeAEO
        Dim lobjEmployeeBF As VELRERIX.clsEmployeeBF
        Dim lobjEmployeeBFNI As VELRERIX.clsEmployeeBFNI
        Dim lobjEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim lobjTaxCredit As VELRERIX.clsTaxCredit
        Dim lobjLastYearPay As VELRERIX.clsLastYearPay
        Dim lobjP46Declaration As VELRERIX.clsP46Declaration
        Dim lobjPayHistory As VELRERIX.clsPayHistory
        Dim lobjPreviousEmployment As VELRERIX.clsPreviousEmployment

        Dim lstrAccountNumber As String = ""
        Dim lstrAccountName As String = ""
        ' Holds the FKLUBank of the bank account row copied last; it is one of the five values
        ' compared with the newest BankAccount row to recognise the inserted copy.
        Dim lintFKIRLog As Int64
        Dim lstrBocN As String = ""
        Dim lstrOBSN As String = ""
        Dim lblnAccountFound As Boolean
        ' Filled ByRef by CreateEmployeeBF with lngTaxWM from the first BF row. It stays 0 when
        ' the BF recordset is empty, which gives the copy StartPayWM 1 and LastTaxWM 0.
        Dim lintTaxWm As Integer
        ' Keeps the source surname before the " (Duplicated)" tag is added, so that the copy can
        ' be given the untagged name.
        Dim lstrTempSurname As String = ""

        Dim strError As String
        ' True only between a successful TorteTecBeginTransaction and the commit or rollback. The
        ' error handler reads it to decide whether to roll back before re-raising.
        Dim lblnInTransaction As Boolean
        Dim lintErrNumber As Integer
        Dim lstrErrSource As String = ""
        Dim lstrErrDescription As String = ""

        On Error GoTo Err_Handler

        ' strError is filled only by a failed commit or rollback. Other failures leave it empty,
        ' so this function shows no message for them.
        strError = ""

        'create instances of business logic and data classes
        lobjEmployeesCopy = New VELRERIX.clsEmployees

        'Get the Employee data
        lblnReturnValue = gobjVELRERIX.TorteTecSelectEntity("Employee", rlngPKEmployee, lobjEmployeesCopy)

        ' The length check runs only when exactly one row came back, and before the result flag is
        ' inspected. A surname of 31 or more characters stops the duplication before any row is
        ' changed.
        If lobjEmployeesCopy.Count = 1 Then

            If lobjEmployeesCopy.Item(1).Surname.Length > 30 Then

                DisplayInformationMessage("Employee surname is too long.")
                lobjEmployeesCopy = Nothing
                lblnReturnValue = False
                ' Returns the function name's implicit result, which nothing here has set, so the
                ' caller receives False. No transaction has been started at this point, so there
                ' is nothing to roll back.
                Return DuplicateEmployee

            Else
                'Do nothing

            End If

        Else
            'Do nothing

        End If

        ' Here lblnReturnValue is the result of the Employee select. A failed select goes to the
        ' "Problem reading data" message and returns False.
        If lblnReturnValue Then

            Select Case lobjEmployeesCopy.Count

                Case 0

                    DisplayInformationMessage("There is no Employee with this ID.")

                    lblnReturnValue = False

                Case 1

                    ' The BF question is asked only for companies with RTIEnabled set. Otherwise
                    ' lblnCopyBFFigures keeps its default False, and the copy gets no
                    ' brought-forward rows.
                    If gobjGlobalData.CurrentCompany.RTIEnabled Then

                        'generate the question text
                        ls_msg = "Add BF figures?"
                        intCount = MsgBox(ls_msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjglobaldata.CurrentVariant.ApplicationTitle)
                        If intCount = MsgBoxResult.Yes Then
                            lblnCopyBFFigures = True
                        Else
                            lblnCopyBFFigures = False
                        End If

                    Else

                        'Do nothing

                    End If

                    ' lobjEmployee is taken before the source update below. The With block further
                    ' down edits it, and it is then inserted as the new employee.
                    lobjEmployee = lobjEmployeesCopy.Item(1)

                    'update the lastname
                    If lblnCopyBFFigures = True Then

                        ' With BF figures the source record is renamed: a 30-character surname
                        ' becomes 43 characters once " (Duplicated)" is appended, while
                        ' lstrTempSurname keeps the original for the copy. This source update is
                        ' made before the transaction begins at the insert.
                        lstrTempSurname = lobjEmployeesCopy.Item(1).Surname
                        lobjEmployeesCopy.Item(1).Surname = lobjEmployeesCopy.Item(1).Surname & " (Duplicated)"
                        lblnReturnValue = gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployeesCopy.Item(1))

                    Else

                        ' Without BF figures the source keeps its surname but has ActiveAEPension
                        ' switched off and saved.
                        lobjEmployeesCopy.Item(1).ActiveAEPension = False
                        lblnReturnValue = gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployeesCopy.Item(1))

                    End If

                    'set the employee payroll status to active
                    lobjLUPayrollStatuss = New VELRERIX.clsLUPayrollStatuss
                    ' lintPKLUPayrollStatus stays 0 if the lookup rows cannot be selected.
                    ' Whatever IdentifyLUPayrollStatusRecord finds for "Active" becomes the copy's
                    ' FKLUPayrollStatus.
                    If SelectLUPayrollStatusRecords(lobjLUPayrollStatuss) Then

                        IdentifyLUPayrollStatusRecord("Active", lobjLUPayrollStatuss, lintPKLUPayrollStatus)

                    Else

                        'Do Nothing

                    End If

                    'get the new employee Payroll Id if the variant dictates it
                    lfrmDuplicateEmployeePayrollID = New frmDuplicateEmployeePayrollID
                    ' The dialog is shown modally and released at once, and none of its fields are
                    ' read here. gobjGlobalData.PayrollIdSame, tested after the dialog closes,
                    ' decides whether the payroll and enrolment fields are reset.
                    With lfrmDuplicateEmployeePayrollID
                        .ShowDialog()
                    End With
                    lfrmDuplicateEmployeePayrollID = Nothing

                    'set the copy's values
                    With lobjEmployee

                        ' With BF figures the copy gets back the untagged surname. Otherwise it
                        ' gets " (Duplicate)" appended, so a 30-character surname becomes 42
                        ' characters.
                        If lblnCopyBFFigures = True Then

                            .Surname = lstrTempSurname

                        Else

                            .Surname = .Surname & " (Duplicate)"

                        End If

                        ' The copy starts with no leave date, the looked-up payroll status, and
                        ' zero last pay period, tax period and pay status. LastPIWDate gets the
                        ' same fixed date literal that is used for the cleared dates below.
                        .LeaveDate = DateNotDefined()
                        .FKLUPayrollStatus = lintPKLUPayrollStatus
                        .LastPayWM = 0
                        .LastTaxWM = 0
                        .LastPayStatus = 0
                        .LastPIWDate = CDate(#1/1/1800#)

                        ' Both the brought-forward and the carried-forward holiday credit totals
                        ' are zeroed, whether or not BF figures are copied.
                        .BFHolidayCreditsAccrued = 0.0
                        .BFHolidayCreditsAdjustment = 0.0
                        .BFHolidayCreditsTaken = 0.0
                        .CFHolidayCreditsAccrued = 0.0
                        .CFHolidayCreditsAdjustment = 0.0
                        .CFHolidayCreditsTaken = 0.0

                        ' When PayrollIdSame is False the copy gets a new IRPRNumber, and every
                        ' auto-enrolment and pension tracking field listed here is cleared. When
                        ' it is True, those fields keep the values taken from the source.
                        If gobjGlobalData.PayrollIdSame = False Then

                            ' GenerateRandomString(8, True) supplies an eight-character
                            ' identifier. Nothing here checks it against existing employees.
                            .IRPRNumber = GenerateRandomString(8, True)
                            .OldIRPRNo = ""
                            .AutoEnrolmentNotes = ""
                            .EnrolWorkersSubmissionSent = CDate(#1/1/1800#)
                            .AEEmployeeEligibleDate = CDate(#1/1/1800#)
                            .NVRCorrID = ""
                            .NVRStatus = ""
                            .AESchemeJoinDate = CDate(#1/1/1800#)
                            .NOWPensionRecordType = Nothing
                            .ContractualEnrolment = CDate(#1/1/1800#)
                            .PensionProviderNotifiedLeaver = False
                            .PostponementLetterReceived = False
                            .QualTransferToAE = False
                            .EJPostponementDate = CDate(#1/1/1800#)
                            .OptoutRef = ""
                            .AlreadyInQualifyingScheme = False
                            .DateEmpCeasedContribs = CDate(#1/1/1800#)
                            .DateEmpLastOptedOut = CDate(#1/1/1800#)
                            .EmpPostponementEndDate = CDate(#1/1/1800#)
                            .EJTriggeredDuringQualifyingPension = False
                            .AssessAfterOptIn = CDate(#1/1/1800#)
                            .EmpInQualifyingSchemePriorToStaging = False
                            .ExludedFromAE = False
                            .AECategory = Nothing
                            .OptInEnrolment = CDate(#1/1/1800#)
                            .JobholderOptOut = CDate(#1/1/1800#)
                            .WorkerPostponeDate = CDate(#1/1/1800#)

                        End If

                    End With

                    ' Everything from the employee insert to the bank account repointing happens
                    ' inside this transaction. lblnInTransaction copies the begin result so that
                    ' the handler rolls back only a transaction that was actually opened.
                    lblnReturnValue = gobjVELRERIX.TorteTecBeginTransaction()
                    lblnInTransaction = lblnReturnValue
                    ' The audit entry is written before the insert, so lintInsertedPK is not yet
                    ' known when it runs.
                    WriteAuditEmployee(gobjGlobalData.CurrentCompany, lobjEmployee, "INSERT", lngInsertedPKLast)
                    ' lintInsertedPK receives the new employee key. The P46 row, the copied child
                    ' rows and the BF rows use it as their FKEmployee.
                    lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("Employee", lobjEmployee, lintInsertedPK)

                    'If Casual Worker create a P46Declaration row and assign declaration 2
                    If lobjEmployee.CasualWorker = True Then

                        ' Only casual workers get a P46Declaration, with Declaration2 set and the
                        ' other two cleared.
                        lobjP46Declaration = New VELRERIX.clsP46Declaration

                        'initialise the copy's values
                        lobjP46Declaration.FKEmployee = lintInsertedPK
                        lobjP46Declaration.Declaration1 = False
                        lobjP46Declaration.Declaration2 = True
                        lobjP46Declaration.Declaration3 = False
                        lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("P46Declaration", lobjP46Declaration, -1)

                    Else

                        'Do nothing

                    End If

                    'collect the data to duplicate for the employee
                    lobjEmployeeAdditionDeductions = New VELRERIX.clsEmployeeAdditionDeductions
                    ' The children are selected by the source key rlngPKEmployee. Each select
                    ' overwrites lblnReturnValue, so after this run only the BankAccount select
                    ' decides whether the copying block below executes, or the BF updates do when
                    ' they run.
                    lblnReturnValue = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAdditionDeduction", "Employee", rlngPKEmployee, lobjEmployeeAdditionDeductions, "")

                    lobjEmployeePensionFunds = New VELRERIX.clsEmployeePensionFunds
                    lblnReturnValue = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", rlngPKEmployee, lobjEmployeePensionFunds, "")

                    lobjTaxCredits = New VELRERIX.clsTaxCredits
                    lblnReturnValue = gobjVELRERIX.TorteTecSelectEntityByFK("TaxCredit", "Employee", rlngPKEmployee, lobjTaxCredits, "")

                    lobjEmployeeAEOs = New VELRERIX.clsEmployeeAEOs
                    lblnReturnValue = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", rlngPKEmployee, lobjEmployeeAEOs, "")

                    lobjLastYearPays = New VELRERIX.clsLastYearPays
                    lblnReturnValue = gobjVELRERIX.TorteTecSelectEntityByFK("LastYearPay", "Employee", rlngPKEmployee, lobjLastYearPays, "")

                    lobjPreviousEmployments = New VELRERIX.clsPreviousEmployments
                    lblnReturnValue = gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", rlngPKEmployee, lobjPreviousEmployments, "")

                    lobjPayHistorys = New VELRERIX.clsPayHistorys
                    lblnReturnValue = gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", rlngPKEmployee, lobjPayHistorys, "")

                    lobjBankAccounts = New VELRERIX.clsBankAccounts
                    ' The bank account is selected by using the source employee's FKBankAccount as
                    ' a BankAccount key, not through an employee foreign key.
                    lblnReturnValue = gobjVELRERIX.TorteTecSelectEntity("BankAccount", CInt(lobjEmployee.FKBankAccount), lobjBankAccounts)

                    'Create EmployeeBF entry if necessary
                    If lblnCopyBFFigures Then

                        'Get highest TaxWM records
                        lobjEmployeeBF = New VELRERIX.clsEmployeeBF
                        lobjEmployeeBFNI = New VELRERIX.clsEmployeeBFNI
                        ' CreateEmployeeBF sets lintTaxWm ByRef and inserts one EmployeeBF row;
                        ' CreateEmployeeBFNI inserts one EmployeeBFNI row per recordset row. Both
                        ' read with the source key and write with lintInsertedPK, and their
                        ' results are not checked.
                        CreateEmployeeBF(rlngPKEmployee, lintInsertedPK, lintTaxWm, False, lobjEmployeeBF)
                        CreateEmployeeBFNI(rlngPKEmployee, lintInsertedPK, lobjEmployeeBFNI)

                        ' The new employee is read back and its period counters are set from the
                        ' BF period. Example: lintTaxWm 12 gives StartPayWM 13, LastTaxWM 12,
                        ' LastPayWM 12 and LastPayStatus 3.
                        lblnReturnValue = gobjVELRERIX.TorteTecSelectEntity("Employee", lintInsertedPK, lobjEmployees)

                        lobjEmployees.Item(1).StartPayWM = lintTaxWm + 1
                        lobjEmployees.Item(1).LastTaxWM = lintTaxWm
                        lobjEmployees.Item(1).LastPayWM = lintTaxWm
                        lobjEmployees.Item(1).LastPayStatus = 3
                        lblnReturnValue = gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployees.Item(1))

                        'store the payroll wm used against the employee record
                        lblnReturnValue = gobjVELRERIX.TorteTecSelectEntity("Employee", rlngPKEmployee, lobjEmployeesCopy)
                        lobjEmployeesCopy.Item(1).LastTaxWM = lintTaxWm
                        lobjEmployeesCopy.Item(1).LastPayWM = lintTaxWm
                        lblnReturnValue = gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployeesCopy.Item(1))

                    End If

                    ' Because the guards are nested, a false flag from any block skips every later
                    ' block. Within a block the flag is overwritten per row, so only the last
                    ' row's insert result is passed on.
                    If lblnReturnValue = True Then

                        'insert the selected data as copies

                        'EmployeeAdditionDeductions
                        If lblnReturnValue Then

                            ' Each copied addition or deduction is the selected object itself,
                            ' with its FKEmployee retargeted and its key set to -1 so that the
                            ' insert creates a new row. Afterwards the collection no longer
                            ' describes the source rows.
                            For Each lobjEmployeeAdditionDeduction In lobjEmployeeAdditionDeductions.CollectionObj

                                lobjEmployeeAdditionDeduction.FKEmployee = lintInsertedPK
                                lobjEmployeeAdditionDeduction.PKEmployeeAdditionDeduction = -1
                                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("EmployeeAdditionDeduction", lobjEmployeeAdditionDeduction, -1)

                            Next


                        Else

                            'do nothing

                        End If

                        'EmployeePensionFunds
                        If lblnReturnValue Then

                            ' Pension fund links are copied the same way, keeping every other
                            ' field of the source rows.
                            For Each lobjEmployeePensionFund In lobjEmployeePensionFunds.CollectionObj

                                lobjEmployeePensionFund.FKEmployee = lintInsertedPK
                                lobjEmployeePensionFund.PKEmployeePensionFund = -1
                                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", lobjEmployeePensionFund, -1)

                            Next


                        Else

                            'do nothing

                        End If

                        'TaxCredits
                        If lblnReturnValue Then

                            ' Tax credits follow the same pattern: a new foreign key, key -1, and
                            ' one insert per row.
                            For Each lobjTaxCredit In lobjTaxCredits.CollectionObj

                                lobjTaxCredit.FKEmployee = lintInsertedPK
                                lobjTaxCredit.PKTaxCredit = -1
                                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("TaxCredit", lobjTaxCredit, -1)

                            Next


                        Else

                            'do nothing

                        End If

                        'EmployeeAEOs
                        If lblnReturnValue Then

                            ' AEO rows are inserted one per row. The flag after this loop is the
                            ' result of the last AEO insert.
                            For Each lobjEmployeeAEO In lobjEmployeeAEOs.CollectionObj

                                lobjEmployeeAEO.FKEmployee = lintInsertedPK
                                lobjEmployeeAEO.PKEmployeeAEO = -1
                                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("EmployeeAEO", lobjEmployeeAEO, -1)

                            Next


                        Else

                            'do nothing

                        End If

                        'LastYearPays
                        If lblnReturnValue Then

                            ' Last year pay rows keep their amounts; only the owner and the key
                            ' change.
                            For Each lobjLastYearPay In lobjLastYearPays.CollectionObj

                                lobjLastYearPay.FKEmployee = lintInsertedPK
                                lobjLastYearPay.PKLastYearPay = -1
                                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("LastYearPay", lobjLastYearPay, -1)

                            Next


                        Else

                            'do nothing

                        End If

                        'PreviousEmployments
                        If lblnReturnValue Then

                            ' Previous employment rows are copied unchanged apart from the owner
                            ' and the key.
                            For Each lobjPreviousEmployment In lobjPreviousEmployments.CollectionObj

                                lobjPreviousEmployment.FKEmployee = lintInsertedPK
                                lobjPreviousEmployment.PKPreviousEmployment = -1
                                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", lobjPreviousEmployment, -1)

                            Next


                        Else

                            'do nothing

                        End If

                        'PayHistorys
                        If lblnReturnValue Then

                            ' Pay history rows get the same two-field change, so the copy starts
                            ' with the source's history.
                            For Each lobjPayHistory In lobjPayHistorys.CollectionObj

                                lobjPayHistory.FKEmployee = lintInsertedPK
                                lobjPayHistory.PKPayHistory = -1
                                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("PayHistory", lobjPayHistory, -1)

                            Next


                        Else

                            'do nothing

                        End If

                        'BankAccount and copy the first of the Employee's bank account rows
                        If lblnReturnValue Then

                            ' Every selected bank row is inserted as a new row with key -1 and no
                            ' foreign key change. The five match values are overwritten on each
                            ' pass, so after the loop they describe the row copied last.
                            For intCount = 1 To lobjBankAccounts.Count

                                lobjBankAccounts.Item(intCount).PKBankAccount = -1
                                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("BankAccount", lobjBankAccounts.Item(intCount), -1)
                                lintFKIRLog = lobjBankAccounts.Item(intCount).FKLUBank
                                lstrAccountNumber = lobjBankAccounts.Item(intCount).BankAccountNo
                                lstrAccountName = lobjBankAccounts.Item(intCount).BankAccountName
                                lstrBocN = lobjBankAccounts.Item(intCount).BSocRollNo
                                lstrOBSN = lobjBankAccounts.Item(intCount).BOBSAutopayNo

                            Next

                            'Read back the FK if the value is > 0
                            lobjBankAccounts = New VELRERIX.clsBankAccounts
                            ' The inserts pass -1 instead of a variable for the new key. The
                            ' copy's key is therefore recovered by reading the newest BankAccount
                            ' row and comparing it with the five captured values.
                            If gobjVELRERIX.TorteTecSelectEntityLatest("BankAccount", 0, lobjBankAccounts) Then

                                lblnAccountFound = False

                                ' The newest BankAccount row is used only when it matches all
                                ' five fields captured from the copied row. A miss leaves the
                                ' loop without changing the new employee's bank account. And is
                                ' used rather than AndAlso, so all five comparisons always run.
                                Do Until lblnAccountFound = True

                                    If lobjBankAccounts.Item(1).FKLUBank = lintFKIRLog _
                                        And lobjBankAccounts.Item(1).BankAccountNo = lstrAccountNumber _
                                        And lobjBankAccounts.Item(1).BankAccountName = lstrAccountName _
                                        And lobjBankAccounts.Item(1).BSocRollNo = lstrBocN _
                                        And lobjBankAccounts.Item(1).BOBSAutopayNo = lstrOBSN Then

                                        lblnAccountFound = True

                                    Else

                                        'do nothing

                                    End If

                                    If lblnAccountFound Then

                                        'do nothing

                                    Else

                                        Exit Do

                                    End If

                                Loop

                                ' Only when the last insert succeeded and the newest row matched
                                ' is the new employee re-read and its FKBankAccount replaced with
                                ' that row's key. Otherwise the copy keeps the source's
                                ' FKBankAccount.
                                If lblnReturnValue And lblnAccountFound Then

                                    'As the existing Employee.FKBankAccount value equates to the FK of the first bank account row and not the actual employee row, reset it with
                                    'the new PK value of the copied row.
                                    lobjEmployeesCopy = New VELRERIX.clsEmployees
                                    If gobjVELRERIX.TorteTecSelectEntity("Employee", lintInsertedPK, lobjEmployeesCopy) Then

                                        lobjEmployeesCopy.Item(1).FKBankAccount = lobjBankAccounts.Item(1).PKBankAccount
                                        lblnReturnValue = gobjVELRERIX.TorteTecUpdateEntity("Employee", lobjEmployeesCopy.Item(1))

                                    End If

                                Else

                                    'do nothing

                                End If

                            Else

                                'do nothing

                            End If

                        Else

                            'do nothing

                        End If

                    End If

                    ' Commit or rollback is chosen by the flag as it stands after the last step. A
                    ' failure in either call sets strError and forces False.
                    If lblnReturnValue Then

                        If gobjVELRERIX.TorteTecCommitTransaction() = False Then

                            strError = "Failed to commit transaction"
                            lblnReturnValue = False

                        End If

                    Else

                        If gobjVELRERIX.TorteTecRollbackTransaction() = False Then

                            strError = "Failed to rollback the transaction"
                            lblnReturnValue = False

                        End If

                    End If

                    ' Cleared after the commit or rollback so that an error raised later in this
                    ' function does not trigger a second rollback.
                    lblnInTransaction = False

                    ' A message is shown only for a failed commit or rollback. Other failures
                    ' return False with no message from this function.
                    If Not lblnReturnValue Then

                        If strError <> "" Then

                            DisplayInformationMessage(strError)

                        End If

                    End If

                    lobjEmployeeAdditionDeduction = Nothing
                    lobjTaxCredit = Nothing
                    lobjEmployeeAEO = Nothing
                    lobjEmployee = Nothing
                    lobjTALMEVIKErrors = Nothing

                ' Two or more rows for one key stop the duplication with False before any
                ' transaction starts.
                Case Else

                    DisplayInformationMessage("There is more than one Employee with this ID.")

                    lblnReturnValue = False

            End Select

        Else

            DisplayInformationMessage("Problem reading data.")

        End If

        lobjEmployeesCopy = Nothing

        Return lblnReturnValue

' Reached on any run-time error raised after On Error is armed. It never returns normally, because
' both of its paths end in Raise.
Err_Handler:

        'check the source of the error and tidy up
        With Err()

            ' Only errors whose Source is "NORSAVEL" (in any case) are relabelled with this
            ' procedure's name. Errors from other sources keep theirs and are re-raised to the
            ' caller.
            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.DuplicateEmployee"

            Else

                'do nothing

            End If

            ' The error details are copied into locals before the rollback call, so the re-raise
            ' reports the original error even if that call changes Err. The flag is cleared first,
            ' so the rollback is attempted only once.
            If lblnInTransaction Then

                lintErrNumber = .Number
                lstrErrSource = .Source
                lstrErrDescription = .Description
                lblnInTransaction = False
                gobjVELRERIX.TorteTecRollbackTransaction()
                .Raise(lintErrNumber, lstrErrSource, lstrErrDescription, Nothing, Nothing)

            End If

            ' Reached only when no transaction is open. The error is re-raised unchanged apart
            ' from a relabelled Source.
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' Inserts one Pay row and one PayNI row for the duplicated employee. The lookup keys, tax code
    ''' and director fields come from the last row returned for the source employee, the period
    ''' comes from rlngTaxWm, and the NI figures come from vobjEmployeeBfNI. When the source has no
    ''' pay, nothing is inserted and True is returned; otherwise the result is that of the PayNI
    ''' insert.
    ''' </summary>
    Public Function CreatePayRecord(ByVal vlngPKEmployee As Integer, ByVal vlngDuplicatedPKEmp As Integer, ByRef rlngTaxWm As Integer, vobjEmployeeBf As VELRERIX.clsEmployeeBF, vobjEmployeeBfNI As VELRERIX.clsEmployeeBFNI) As Boolean

        Dim lblnInsertOK As Boolean
        Dim llngInsertedPK As Long
        Dim lobjThisPay As VELRERIX.clsPay
        Dim lobjThisPayNI As VELRERIX.clsPayNI
        Dim lobjPays As VELRERIX.clsPays

        lobjThisPay = New VELRERIX.clsPay
        lobjThisPayNI = New VELRERIX.clsPayNI
        lobjPays = New VELRERIX.clsPays

        On Error GoTo ErrLabel

        lblnInsertOK = True

        Cursor.Current = Cursors.WaitCursor

        'Select all pay for Employee
        gobjVELRERIX.TorteTecSelectPayForEmployee(vlngPKEmployee, lobjPays)

        'If pay is found, copy the last Pay record to a new record, change the look-ups as appropriate and set the pay status
        If lobjPays.Count > 0 Then

            With lobjThisPay

                .FKEmployee = vlngDuplicatedPKEmp
                ' "Last" means Item(Count), so the row chosen depends on the order
                ' TorteTecSelectPayForEmployee returns.
                .FKLocation = lobjPays.Item(lobjPays.Count).FKLocation
                .FKDepartment = lobjPays.Item(lobjPays.Count).FKDepartment
                .FKDivision = lobjPays.Item(lobjPays.Count).FKDivision
                .FKLUNICode = lobjPays.Item(lobjPays.Count).FKLUNICode
                .FKLUPayFrequency = lobjPays.Item(lobjPays.Count).FKLUPayFrequency
                .FKLUPaymentMethod = lobjPays.Item(lobjPays.Count).FKLUPaymentMethod
                .FKLUTaxYear = lobjPays.Item(lobjPays.Count).FKLUTaxYear
                .FKPayBackProcessFirst = lobjPays.Item(lobjPays.Count).FKPayBackProcessFirst
                .FKPayBackProcessNext = lobjPays.Item(lobjPays.Count).FKPayBackProcessNext

                ' The new Pay row is given status 3 for period rlngTaxWm, as both its pay and tax
                ' period, with FKRTILog -1 and QPayMode off. For example, a tax period of 12 gives
                ' PayWM 12 and TaxWM 12.
                .PayStatus = 3
                .PayWM = rlngTaxWm
                .TaxWM = rlngTaxWm
                .FKRTILog = -1
                .TaxCode = lobjPays.Item(lobjPays.Count).TaxCode
                .CumulativeTaxBasis = lobjPays.Item(lobjPays.Count).CumulativeTaxBasis
                .Director = lobjPays.Item(lobjPays.Count).Director
                .DirectorDate = lobjPays.Item(lobjPays.Count).DirectorDate
                .QPayMode = False

            End With

            ' llngInsertedPK receives the new Pay key, which the PayNI row needs as its FKPay, so
            ' the Pay insert must come first.
            lblnInsertOK = gobjVELRERIX.TorteTecInsertEntity("Pay", lobjThisPay, llngInsertedPK)

            With lobjThisPayNI

                .FKPay = llngInsertedPK
                .FKLUNICode = lobjThisPay.FKLUNICode
                ' The PayNI fields take the brought-forward NI totals under different names, such
                ' as LELToPriTEarn from LELToPriTEarnings and UP2LELEarn from UpToLELEarnings. If
                ' vobjEmployeeBfNI is Nothing, reading it raises an error here, which ErrLabel
                ' re-raises.
                .LELToPriTEarn = vobjEmployeeBfNI.LELToPriTEarnings
                .PriTToSecTEarn = vobjEmployeeBfNI.PriTToSecTEarnings
                .SecTToUAPEarn = vobjEmployeeBfNI.SecTToUAPEarnings
                .LELToSecTEarn = vobjEmployeeBfNI.LELToSecTEarnings
                .SecTToPriTEarn = vobjEmployeeBfNI.SecTToPriTEarnings
                .PriTToUAPEarn = vobjEmployeeBfNI.PriTToUAPEarnings
                .UAP2UEL = vobjEmployeeBfNI.UAP2UEL
                .UP2LELEarn = vobjEmployeeBfNI.UpToLELEarnings
                .AboveUELEarn = vobjEmployeeBfNI.AboveUEL
                .NIGrs = vobjEmployeeBfNI.NIGross
                .NIEE = vobjEmployeeBfNI.NIEe
                .NIER = vobjEmployeeBfNI.NIEr
                .NIEeRebate = vobjEmployeeBfNI.NIEeRebate
                .NIErRebate = vobjEmployeeBfNI.NIErRebate
                .NIEarnings = vobjEmployeeBfNI.NIEarnings
                .NITotal = vobjEmployeeBfNI.NITotal

            End With

            lblnInsertOK = gobjVELRERIX.TorteTecInsertEntity("PayNI", lobjThisPayNI, -1)

        End If

        Cursor.Current = Cursors.WaitCursor

        Return lblnInsertOK

' Errors are relabelled and re-raised. No transaction is handled here, so the caller's own handler
' decides about rollback.
ErrLabel:

        'Raise error to calling procedure
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.CreatePayRecord"

            Else
                'Do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' Builds one EmployeeBF row for the duplicated employee from the first row of the source
    ''' employee's BF query. rlngTaxWm receives that row's lngTaxWM, and robjEmployeeBf is replaced
    ''' with the new object. When vblnTUPEDirector is True only the owner and period are set, so
    ''' every amount field keeps its default. With no rows nothing is inserted, rlngTaxWm is
    ''' unchanged and True is returned.
    ''' </summary>
    Public Function CreateEmployeeBF(ByVal vlngPKEmployee As Integer, ByVal vlngDuplicatedPKEmp As Integer, ByRef rlngTaxWm As Integer, vblnTUPEDirector As Boolean, ByRef robjEmployeeBf As VELRERIX.clsEmployeeBF) As Boolean

        Dim lblnInsertOK As Boolean
        Dim llngInsertedPK As Long
        Dim lrstEmployeeBF As Recordset
        Dim lobjEmployeeBFCopy As VELRERIX.clsEmployeeBF

        On Error GoTo ErrLabel

        lblnInsertOK = True

        Cursor.Current = Cursors.WaitCursor

        'Build EmployeeBF recordset
        lrstEmployeeBF = New ADODB.Recordset

        ' BuildrstEmployeeBF replaces lrstEmployeeBF through its ByRef parameter, so the recordset
        ' created just above is discarded. Its Boolean result is not checked.
        BuildrstEmployeeBF(lrstEmployeeBF, vlngPKEmployee)

        'If no Bf data, do nothing so exit, else fill the mEmployeeBF object with the data for the employee and period number
        If lrstEmployeeBF.RecordCount > 0 Then

            robjEmployeeBf = New VELRERIX.clsEmployeeBF

            lobjEmployeeBFCopy = robjEmployeeBf

            lobjEmployeeBFCopy.FKEmployee = vlngDuplicatedPKEmp
            ' Only the first row is read, so when the query returns several rows, its row order
            ' decides which period is used.
            lrstEmployeeBF.MoveFirst()

            lobjEmployeeBFCopy.TaxWM = lrstEmployeeBF.Fields("lngTaxWM").Value()
            rlngTaxWm = lobjEmployeeBFCopy.TaxWM

            If vblnTUPEDirector = False Then

                'August 2009 Release - Notification:
                'If the TUPE Director flag is checked and we create the BF figures and add them onto the employee record 
                'in the Pension Selection box then HMRC will benefactor from additional tax and NI. I'm not saying the 
                'decision will be illegal as I'm not 100% sure but if HMRC need to use the TUPE figures for anything else 
                'then I would suspect they would use them and charge penalties for inaccurate returns etc.
                lobjEmployeeBFCopy.GP = lrstEmployeeBF.Fields("dblGrossPay").Value() + lrstEmployeeBF.Fields("dblBFGP").Value()
                ' Each amount is the query's current total plus the source's own brought-forward
                ' figure. Example: dblTax 1200 and dblBFTax 300 give Tax 1500. Net pay and the two
                ' holiday values are taken without a brought-forward part.
                lobjEmployeeBFCopy.TaxGrs = lrstEmployeeBF.Fields("dblTaxGrs").Value() + lrstEmployeeBF.Fields("dblBFTaxGrs").Value()
                lobjEmployeeBFCopy.Tax = lrstEmployeeBF.Fields("dblTax").Value() + lrstEmployeeBF.Fields("dblBFTax").Value()
                lobjEmployeeBFCopy.NetPay = lrstEmployeeBF.Fields("SumOfdblNetPay").Value()
                lobjEmployeeBFCopy.SSP = lrstEmployeeBF.Fields("dblSSP").Value() + lrstEmployeeBF.Fields("dblBFSSP").Value()
                lobjEmployeeBFCopy.SMP = lrstEmployeeBF.Fields("dblSMP").Value() + lrstEmployeeBF.Fields("dblBFSMP").Value()
                lobjEmployeeBFCopy.SAP = lrstEmployeeBF.Fields("dblSAP").Value() + lrstEmployeeBF.Fields("dblBFSAP").Value()
                lobjEmployeeBFCopy.OSPP = lrstEmployeeBF.Fields("dblOSPP").Value() + lrstEmployeeBF.Fields("dblBFOSPP").Value()
                lobjEmployeeBFCopy.SLoan = lrstEmployeeBF.Fields("dblSLoanDedn").Value() + lrstEmployeeBF.Fields("dblBFSLoan").Value()
                lobjEmployeeBFCopy.HolidayAccrued = lrstEmployeeBF.Fields("dblCFHolidayCreditsAccrued").Value()
                ' HolidayCredits is filled from the carried-forward credits-taken field.
                lobjEmployeeBFCopy.HolidayCredits = lrstEmployeeBF.Fields("dblCFHolidayCreditsTaken").Value()

            End If

            ' The result returned is that of this insert.
            lblnInsertOK = gobjVELRERIX.TorteTecInsertEntity("EmployeeBF", lobjEmployeeBFCopy, -1)

        End If

        If lrstEmployeeBF.State = ObjectStateEnum.adStateOpen Then lrstEmployeeBF.Close()

        Cursor.Current = Cursors.WaitCursor

        Return lblnInsertOK

ErrLabel:

        'Raise error to calling procedure
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.EmployeeBFCSVExport"

            Else
                'Do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' Inserts one EmployeeBFNI row for the duplicated employee per row of the source's BF NI
    ''' query. robjEmployeeBFNI is replaced on each pass, so the caller is left holding the object
    ''' for the last row. The result is that of the last insert, or True when the query has no rows.
    ''' </summary>
    Public Function CreateEmployeeBFNI(ByVal vlngPKEmployee As Integer, ByVal vlngDuplicatedPKEmp As Integer, ByRef robjEmployeeBFNI As VELRERIX.clsEmployeeBFNI) As Boolean

        Dim lblnInsertOK As Boolean
        Dim lstrUpdate As String = ""
        Dim llngInsertedPK As Long
        Dim lobjEmployeeBFNICopy As VELRERIX.clsEmployeeBFNI
        Dim lobjEmployeeBFNIs As VELRERIX.clsEmployeeBFNIs
        Dim lrstEmployeeBFNI As Recordset

        On Error GoTo ErrLabel

        lblnInsertOK = True

        Cursor.Current = Cursors.WaitCursor

        'Build EmployeeBFNI recordset
        lrstEmployeeBFNI = New ADODB.Recordset

        BuildrstEmployeeBFNI(lrstEmployeeBFNI, vlngPKEmployee)

        'If no BFNI data, do nothing so exit, else fill the mEmployeeBFNI objects with the data for the employee and period number
        If lrstEmployeeBFNI.RecordCount > 0 Then

            lrstEmployeeBFNI.MoveFirst()

            ' The MoveNext at the end of the body is what advances this loop; without it the same
            ' row would be inserted again and again.
            Do While lrstEmployeeBFNI.EOF = False

                ' A fresh object per row means that fields not set on this pass, such as the band
                ' set not chosen, do not carry over from the previous row.
                robjEmployeeBFNI = New VELRERIX.clsEmployeeBFNI

                lobjEmployeeBFNICopy = robjEmployeeBFNI

                lobjEmployeeBFNICopy.FKEmployee = vlngDuplicatedPKEmp

                lobjEmployeeBFNICopy.UpToLELEarnings = lrstEmployeeBFNI.Fields("SUMOFDBLUP2LELEARN").Value()
                lobjEmployeeBFNICopy.FKLUNICode = lrstEmployeeBFNI.Fields("LNGFKLUNICODE").Value()
                ' STGreaterThanPT picks one of two band sets: LEL to PriT, PriT to SecT and SecT
                ' to UAP, or else LEL to SecT, SecT to PriT and PriT to UAP. The set not chosen
                ' keeps the new object's defaults.
                If gobjGlobalData.STGreaterThanPT = True Then

                    lobjEmployeeBFNICopy.LELToPriTEarnings = lrstEmployeeBFNI.Fields("SUMOFdblLELToPriTEarn").Value()
                    lobjEmployeeBFNICopy.PriTToSecTEarnings = lrstEmployeeBFNI.Fields("SUMOFdblPriTToSecTEarn").Value()
                    lobjEmployeeBFNICopy.SecTToUAPEarnings = lrstEmployeeBFNI.Fields("SUMOFdblSecTToUAPEarn").Value()

                Else

                    lobjEmployeeBFNICopy.LELToSecTEarnings = lrstEmployeeBFNI.Fields("SUMOFLELTOSECTEARN").Value()
                    lobjEmployeeBFNICopy.SecTToPriTEarnings = lrstEmployeeBFNI.Fields("SUMOFSECTTOPRITEARN").Value()
                    lobjEmployeeBFNICopy.PriTToUAPEarnings = lrstEmployeeBFNI.Fields("SUMOFPRITTOUAPEARN").Value()

                End If

                ' SecTToUELEarnings and the remaining totals are filled whichever band set was
                ' chosen.
                lobjEmployeeBFNICopy.SecTToUELEarnings = lrstEmployeeBFNI.Fields("SUMOFdblSecTToUELEarn").Value

                lobjEmployeeBFNICopy.UAP2UEL = lrstEmployeeBFNI.Fields("SumOfdblUAP2UEL").Value()
                lobjEmployeeBFNICopy.AboveUEL = lrstEmployeeBFNI.Fields("SUMOFDBLABOVEUELEARN").Value()
                lobjEmployeeBFNICopy.NIGross = lrstEmployeeBFNI.Fields("SumOfdblNIGrs").Value()
                lobjEmployeeBFNICopy.NIEe = lrstEmployeeBFNI.Fields("SumOfdblNIEe").Value
                lobjEmployeeBFNICopy.NIEr = lrstEmployeeBFNI.Fields("SumOfdblNIEr").Value

                lobjEmployeeBFNICopy.NIEeRebate = lrstEmployeeBFNI.Fields("SumOfdblNIEeRebate").Value
                lobjEmployeeBFNICopy.NIErRebate = lrstEmployeeBFNI.Fields("SumOfdblNIErRebate").Value
                lobjEmployeeBFNICopy.NIEarnings = lrstEmployeeBFNI.Fields("SumOfdblNIEarnings").Value
                lobjEmployeeBFNICopy.NITotal = lrstEmployeeBFNI.Fields("SumOfdblNITotal").Value

                ' Each row is inserted separately, and a failed insert does not end the loop; only
                ' the last result is returned.
                lblnInsertOK = gobjVELRERIX.TorteTecInsertEntity("EmployeeBFNI", lobjEmployeeBFNICopy, -1)

                lrstEmployeeBFNI.MoveNext()

            Loop

        End If

        If lrstEmployeeBFNI.State = ObjectStateEnum.adStateOpen Then lrstEmployeeBFNI.Close()

        Cursor.Current = Cursors.WaitCursor

        Return lblnInsertOK

ErrLabel:

        'Raise error to calling procedure
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.CreateEmployeeBFNI"

            Else
                'Do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' Builds the read-only recordset of the source employee's brought-forward NI totals. It sets
    ''' the shared gObjReportValues.EmployeeId to vlngPKEmployee and leaves it set. The result is
    ''' that of TorteTecSelectRecordset, and the recordset comes back through rrstEmployeeBFNI.
    ''' </summary>
    Private Function BuildrstEmployeeBFNI(ByRef rrstEmployeeBFNI As ADODB.Recordset, ByVal vlngPKEmployee As Integer) As Boolean

        Dim lblnReturnValue As Boolean
        Dim lstrSQL As String = ""
        Dim lstrWhereClause As String = ""
        Dim lstrOrderBy As String = ""

        On Error GoTo ErrLabel

        lblnReturnValue = False

        'Set the Employee report value
        gObjReportValues.EmployeeId = vlngPKEmployee

        'Get the SQL
        lstrSQL = GetSQL("qryExportEmployeeBFNICSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
        ' Two WHERE conditions, identified by the codes "01" and "41", are added to
        ' lstrWhereClause by BuildWhereSQL.
        BuildWhereSQL(lstrWhereClause, "01", lstrSQL)
        BuildWhereSQL(lstrWhereClause, "41", lstrSQL)
        ' The SQL is reassembled as the remaining text, then the WHERE clause, then whatever
        ' RemoveSQLClause placed in lstrOrderBy, so the filter sits ahead of the GROUP BY text.
        RemoveSQLClause(lstrOrderBy, lstrSQL, "GROUP BY")
        lstrSQL = lstrSQL & lstrWhereClause & lstrOrderBy

        'Build the unsorted recordset
        rrstEmployeeBFNI = New Recordset
        ' Read-only locking is set on the recordset and is also passed to the select.
        rrstEmployeeBFNI.LockType = LockTypeEnum.adLockReadOnly

        lblnReturnValue = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, rrstEmployeeBFNI, LockTypeEnum.adLockReadOnly)

        Return lblnReturnValue

ErrLabel:

        'Raise error to calling procedure
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.BuildrstEmployeeBFNI"

            Else
                'Do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' Built the same way as BuildrstEmployeeBFNI, but with the BF query and no GROUP BY handling:
    ''' the WHERE clause is appended to the end of the text. It also sets
    ''' gObjReportValues.EmployeeId.
    ''' </summary>
    Private Function BuildrstEmployeeBF(ByRef rrstEmployeeBF As ADODB.Recordset, ByVal vlngPKEmployee As Integer) As Boolean

        Dim lblnReturnValue As Boolean
        Dim lstrSQL As String
        Dim lstrWhereClause As String = ""

        On Error GoTo ErrLabel

        lblnReturnValue = False

        'Set the Employee report value
        gObjReportValues.EmployeeId = vlngPKEmployee

        'Get the SQL
        lstrSQL = GetSQL("qryExportEmployeeBFCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
        BuildWhereSQL(lstrWhereClause, "01", lstrSQL)
        BuildWhereSQL(lstrWhereClause, "41", lstrSQL)

        lstrSQL = lstrSQL & lstrWhereClause

        'Build the unsorted recordset
        rrstEmployeeBF = New Recordset
        rrstEmployeeBF.LockType = LockTypeEnum.adLockReadOnly

        lblnReturnValue = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, rrstEmployeeBF, LockTypeEnum.adLockReadOnly)

        Return lblnReturnValue

ErrLabel:

        'Raise error to calling procedure
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.BuildrstEmployeeBF"

            Else
                'Do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' Inserts a single EmployeePayFrequencyCurr row that pairs the employee key with the pay
    ''' frequency key, and returns the insert result. Neither key is checked here.
    ''' </summary>
    Public Function InsertEmployeePayFreqCurr(ByVal vlngFKEmployee As Integer, ByVal vlngFKLUPayFrequency As Integer) As Boolean

        'this is used to duplicate the Employee to a different Company or a record from the employer file to the Employee file

        Dim lblnReturnValue As Boolean
        Dim lobjEmployeePayFreqCurr As VELRERIX.clsEmployeePayFrequencyCurr
        Dim lobjTALMEVIKErrors As VELRERIX.clsTALMEVIKErrors

        On Error GoTo Err_Handler

        lobjEmployeePayFreqCurr = New VELRERIX.clsEmployeePayFrequencyCurr

        With lobjEmployeePayFreqCurr

            .FKEmployee = vlngFKEmployee
            .FKLUPayFrequency = vlngFKLUPayFrequency

        End With

        lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("EmployeePayFrequencyCurr", lobjEmployeePayFreqCurr, -1)

        lobjEmployeePayFreqCurr = Nothing
        lobjTALMEVIKErrors = Nothing

        Return lblnReturnValue

Err_Handler:

        'check the source of the error and tidy up
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.InsertEmployeePayFreqCurr"

            Else

                'do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' Copies the source company with its bank account and contact, ledger codes, standard ledger
    ''' mapping, extension, additions and deductions, AE groups, payment sources, pension funds,
    ''' departments, divisions, locations and four calendar tables, then inserts user company and
    ''' EOY totals records, all in one transaction. The result is True only when the guarded copying
    ''' block and the calendar chain both leave True and the commit succeeds.
    ''' </summary>
    Public Function DuplicateCompany(ByRef rlngPKCompany As Integer) As Boolean

        'this Function duplicates a company record with all required information

        Dim lblnReturnValue As Boolean
        Dim lintCounter As Integer
        Dim lintCount As Integer
        Dim lintFKGeneralLedger As Integer
        Dim llngFKBankAccount As Long
        Dim lintFKContact As Integer
        Dim lobjAdditionDeductions As VELRERIX.clsAdditionDeductions
        Dim lobjBankAccounts As VELRERIX.clsBankAccounts
        Dim lobjCompanyExtensions As VELRERIX.clsCompanyExtensions
        Dim lobjCompanyFourWeeks As VELRERIX.clsCompanyFourWeeks
        Dim lobjCompanyMonths As VELRERIX.clsCompanyMonths
        Dim lobjCompanyStandardGLs As VELRERIX.clsCompanyStandardGLs
        Dim lobjCompanyTwoWeeks As VELRERIX.clsCompanyTwoWeeks
        Dim lobjCompanyWeeks As VELRERIX.clsCompanyWeeks
        Dim lobjContacts As VELRERIX.clsContacts
        Dim lobjDepartments As VELRERIX.clsDepartments
        Dim lobjDivisions As VELRERIX.clsDivisions
        Dim lobjGeneralLedgers As VELRERIX.clsGeneralLedgers
        Dim lobjGeneralLedgersCopy As VELRERIX.clsGeneralLedgers
        ' lcolInsertedPKs and lcolVerifyPKs are filled in step: item n of the first is the old key
        ' of the n-th ledger copied, and item n of the second is the key read back after inserting
        ' it. ReturnKeys relies on the two staying aligned by position.
        Dim lcolInsertedPKs As Collection
        Dim lcolVerifyPKs As Collection
        Dim lobjLocations As VELRERIX.clsLocations
        Dim lobjPensionFunds As VELRERIX.clsPensionFunds
        Dim lrowAEGroup As DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow
        Dim lrowPaymentSource As DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow
        Dim ldtAEGroup As DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable
        Dim ldtPaymentSource As DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable

        ' lfrmCompany is never shown. It supplies InsertUserCompany and InsertEOYTotals for the
        ' new company at the end.
        Dim lfrmCompany As New frmCompany
        Dim lobjCompanys As New VELRERIX.clsCompanys
        Dim lobjAdditionDeduction As VELRERIX.clsAdditionDeduction
        Dim lobjAEGroup As BRASAVEL.clsAEGroup
        Dim lobjBankAccount As VELRERIX.clsBankAccount
        Dim lobjCompany As New VELRERIX.clsCompany
        Dim lobjCompanyExtension As VELRERIX.clsCompanyExtension
        Dim lobjCompanyLink As VELRERIX.clsCompanyLink
        Dim lobjCompanyStandardGL As VELRERIX.clsCompanyStandardGL
        Dim lobjContact As VELRERIX.clsContact
        Dim lobjDepartment As VELRERIX.clsDepartment
        Dim lobjDivision As VELRERIX.clsDivision
        Dim lobjForms As FormCollection
        Dim lobjGeneralLedger As VELRERIX.clsGeneralLedger
        Dim lobjLocation As VELRERIX.clsLocation
        Dim lobjPaymentSource As BRASAVEL.clsPaymentSource
        Dim lobjPensionFund As VELRERIX.clsPensionFund
        Dim lstrTempText As String = ""
        Dim lblnCreateOK As Boolean
        Dim lblnZeroGLFound As Boolean
        Dim lblnInsertsOK As Boolean
        Dim lblnInTransaction As Boolean
        Dim lintErrNumber As Integer
        Dim lstrErrSource As String = ""
        Dim lstrErrDescription As String = ""
        Dim lfrmMDI As frmMDI
        Dim AEGroupErr As List(Of BRASAVEL.clsBLLMessage)
        ' Receives the new key from each CreateAEGroup or CreatePaymentSource call, and is
        ' overwritten by every call.
        Dim lintPKJustInserted As Integer
        Dim lstrString As String

        'create the key collections
        lcolInsertedPKs = New Collection
        lcolVerifyPKs = New Collection

        'instantiate the Collection
        lobjPaymentSource = New BRASAVEL.clsPaymentSource
        lobjAEGroup = New BRASAVEL.clsAEGroup
        AEGroupErr = New List(Of BRASAVEL.clsBLLMessage)
        ldtPaymentSource = New DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable
        ldtAEGroup = New DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable

        On Error GoTo Err_Handler

        lobjCompanys = New VELRERIX.clsCompanys

        'Get the Company data
        lblnReturnValue = gobjVELRERIX.TorteTecSelectEntity("Company", rlngPKCompany, lobjCompanys)

        'find the Main form
        lobjForms = System.Windows.Forms.Application.OpenForms()
        lfrmMDI = CType(lobjForms.Item("frmMDI"), frmMDI)

        ' The rest of the copy runs only if the Company select succeeded. A failed select shows
        ' "Problem reading data" and returns False.
        If lblnReturnValue Then

            ' With exactly one row, a fresh clsCompany receives the copied values. In the other
            ' cases lobjCompany is the instance created at its declaration.
            Select Case lobjCompanys.Count

                Case 0

                    DisplayInformationMessage("There is no Company with this ID.")

                    lblnReturnValue = False

                Case 1

                    lobjCompany = New VELRERIX.clsCompany

                Case Else

                    'do nothing

            End Select

            'copy the table values
            lblnReturnValue = gobjVELRERIX.CopyTableObjectValues("Company", lobjCompanys.Item(1), lobjCompany)

            With lobjCompany

                .PKCompany = -1
                ' A name longer than 38 characters is cut to 38 before " (Duplicate)" is added.
                ' Example: a 45-character name becomes 50 characters and a 20-character name
                ' becomes 32. The text then goes through RemoveIllegalFileNameCharacters.
                If .CompanyName.Length > 38 Then

                    lstrString = CStr(.CompanyName.Substring(0, 38) & " (Duplicate)")

                Else

                    lstrString = CStr(.CompanyName & " (Duplicate)")

                End If

                RemoveIllegalFileNameCharacters(lstrString)
                .CompanyName = lstrString
                .BacsReportIncOpenedEmp = False
                .Closed = Nothing
                ' When client codes are enabled, every duplicate gets the same fixed client number
                ' "_Duplicate".
                If gobjGlobalData.CompanyClientCode Then
                    .ClientNumber = "_Duplicate"
                Else
                    'Do nothing
                End If

                ' GoLiveDate takes the copy's CreationDate, and the EOY, RTI and employment
                ' allowance state is reset for the new company.
                .GoLiveDate = .CreationDate
                .EOYAccepted = False
                .RTIOnboarded = False
                .FKRTILog = 0
                .EmploymentAllowance = 0

            End With

            ' The bank account and contact are fetched by the source company's foreign keys, and
            ' Item(1) of each is copied, so each select must return at least one row.
            lobjBankAccounts = New VELRERIX.clsBankAccounts
            'get atleast one bank record
            lblnReturnValue = gobjVELRERIX.TorteTecSelectEntity("BankAccount", CInt(lobjCompanys.Item(1).FKBankAccount), lobjBankAccounts)

            lobjBankAccount = New VELRERIX.clsBankAccount
            'copy the table values
            lblnReturnValue = gobjVELRERIX.CopyTableObjectValues("BankAccount", lobjBankAccounts.Item(1), lobjBankAccount)

            lobjContacts = New VELRERIX.clsContacts
            lblnReturnValue = gobjVELRERIX.TorteTecSelectEntity("Contact", CInt(lobjCompanys.Item(1).FKContact), lobjContacts)

            lobjContact = New VELRERIX.clsContact
            'copy the table values
            lblnReturnValue = gobjVELRERIX.CopyTableObjectValues("Contact", lobjContacts.Item(1), lobjContact)

            'As there is a bank account and contact record therein, update the Company.FKBankAccount and Company.FKContact values

            lblnReturnValue = gobjVELRERIX.TorteTecBeginTransaction()
            ' From here to the commit all inserts share one transaction; lblnInTransaction tells
            ' Err_Handler whether to roll back.
            lblnInTransaction = lblnReturnValue

            'create the bank account and contact records
            lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("BankAccount", lobjBankAccount, llngFKBankAccount)
            lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("Contact", lobjContact, lintFKContact)


            ' The new bank account and contact keys are set on the company before its insert, so
            ' those two inserts must come first.
            lobjCompany.FKBankAccount = llngFKBankAccount
            lobjCompany.FKContact = lintFKContact

            WriteAuditCompany(lobjCompany, "INSERT")

            ' lintCount receives the new company key, and every child row below uses it as
            ' FKCompany.
            lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("Company", lobjCompany, lintCount)

            lobjCompanyExtensions = New VELRERIX.clsCompanyExtensions
            ' The extension is selected using the source company key as its entity key.
            lblnReturnValue = gobjVELRERIX.TorteTecSelectEntity("CompanyExtension", rlngPKCompany, lobjCompanyExtensions)

            lobjAdditionDeductions = New VELRERIX.clsAdditionDeductions
            lblnReturnValue = gobjVELRERIX.TorteTecSelectAddDedsForCompany(rlngPKCompany, lobjAdditionDeductions)

            lobjPensionFunds = New VELRERIX.clsPensionFunds
            lblnReturnValue = gobjVELRERIX.TorteTecSelectCompanyPensionFunds(rlngPKCompany, lobjPensionFunds)

            lobjDepartments = New VELRERIX.clsDepartments
            lblnReturnValue = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(rlngPKCompany, lobjDepartments)

            lobjDivisions = New VELRERIX.clsDivisions
            lblnReturnValue = gobjVELRERIX.TorteTecSelectDivisionsForCompany(rlngPKCompany, lobjDivisions)

            lobjLocations = New VELRERIX.clsLocations
            lblnReturnValue = gobjVELRERIX.TorteTecSelectLocationsForCompany(rlngPKCompany, lobjLocations)

            lobjGeneralLedgers = New VELRERIX.clsGeneralLedgers
            lblnReturnValue = gobjVELRERIX.TorteTecSelectGLCodesForCompany(rlngPKCompany, lobjGeneralLedgers)

            lobjCompanyStandardGLs = New VELRERIX.clsCompanyStandardGLs
            ' The standard ledger select writes lblnCreateOK rather than lblnReturnValue. The
            ' guard below therefore reflects the ledger code select, and the standard ledger copy
            ' runs only when this select succeeds.
            lblnCreateOK = gobjVELRERIX.TorteTecSelectCompanyStandardGLCodes(rlngPKCompany, lobjCompanyStandardGLs)

            ' AE groups and payment sources are read for gobjGlobalData.CurrentCompany rather than
            ' rlngPKCompany; the two are the same when the company being duplicated is the current
            ' one.
            lobjPaymentSource.GetRowsByFKCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), ldtPaymentSource)

            lobjAEGroup.GetRowsByFKCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), ldtAEGroup)


            If lblnReturnValue Then
                'add the company link record for primary and secondary pension schemes
                lobjCompanyLink = New VELRERIX.clsCompanyLink

                'set the collection values
                lobjCompanyLink.FKCompany = lintCount
                ' The link row ties the new company to itself.
                lobjCompanyLink.FKCompanyLinkedTo = lintCount

                'insert the CompanyLink record
                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("CompanyLink", lobjCompanyLink, -1)

                If lblnReturnValue Then
                    'copy the chosen companies GL codes
                    'first get the companies GLs
                    For Each lobjGeneralLedger In lobjGeneralLedgers.CollectionObj

                        ' lintCounter starts at 0 and is increased before use, so the collection
                        ' keys run "1", "2", "3" in step with the 1-based positions.
                        lintCounter = lintCounter + 1
                        lcolInsertedPKs.Add(lobjGeneralLedger.PKGeneralLedger, CStr(lintCounter))

                        'set the copy's values
                        With lobjGeneralLedger

                            .FKCompany = lintCount
                            .PKGeneralLedger = -1

                        End With

                        ' A ledger with an empty GLCode marks that the copy already has a blank
                        ' code, so no extra blank ledger is inserted later.
                        If lobjGeneralLedger.GLCode = "" Then

                            lblnZeroGLFound = True


                        End If
                        ' The insert passes -1 for the new key, so the key is recovered by reading
                        ' the newest GeneralLedger row straight after it.
                        lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("GeneralLedger", lobjGeneralLedger, -1)

                        'need to get the PK of the GL displayed when its a duplicate as that will be a new record 
                        'so need to store the new record somewhere to get for Add/Ded GL insert
                        lobjGeneralLedgersCopy = New VELRERIX.clsGeneralLedgers

                        'only interested in reading the last row
                        If gobjVELRERIX.TorteTecSelectEntityLatest("GeneralLedger", 0, lobjGeneralLedgersCopy) Then

                            lcolVerifyPKs.Add(lobjGeneralLedgersCopy.Item(1).PKGeneralLedger, CStr(lintCounter))
                            ' Cleared so that the next readback starts from an empty collection
                            ' and Item(1) is that pass's row.
                            lobjGeneralLedgersCopy.Clear()

                        Else

                            'do nothing

                        End If

                        'set the GL code to the first GL record inserted
                        If lobjGeneralLedger.GLCode = "" Then

                            ' lintFKGeneralLedger takes the new key of the blank-code ledger, and
                            ' when several blank codes exist the last one wins. This is the ledger
                            ' that additions, deductions and pension funds are later pointed at.
                            lintFKGeneralLedger = lcolVerifyPKs.Item(lintCounter)

                        End If

                    Next

                End If

                If lblnCreateOK Then

                    ' Only the first standard ledger row is copied. Each key is translated through
                    ' ReturnKeys. Example: old ledgers 501, 502 and 503 copied as 901, 902 and 903
                    ' turn an FKBS_TaxPaid of 502 into 902, and turn a key not in the list into 0.
                    lobjCompanyStandardGL = lobjCompanyStandardGLs.Item(1)
                    With lobjCompanyStandardGL

                        .PKCompanyStandardGL = -1
                        .FKCompany = lintCount
                        .FKBS_TaxPaid = ReturnKeys(.FKBS_TaxPaid, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_NetEmployeeNI = ReturnKeys(.FKBS_NetEmployeeNI, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_NetEmployerNI = ReturnKeys(.FKBS_NetEmployerNI, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_EmployeePension = ReturnKeys(.FKBS_EmployeePension, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_EmployerPension = ReturnKeys(.FKBS_EmployerPension, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_StudentLoan = ReturnKeys(.FKBS_StudentLoan, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_NetPay = ReturnKeys(.FKBS_NetPay, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_SSPRecovery = ReturnKeys(.FKBS_SSPRecovery, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_SMPRecovery = ReturnKeys(.FKBS_SMPRecovery, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_SMPCompensation = ReturnKeys(.FKBS_SMPCompensation, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_SAPRecovery = ReturnKeys(.FKBS_SAPRecovery, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_SAPCompensation = ReturnKeys(.FKBS_SAPCompensation, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_SPPRecovery = ReturnKeys(.FKBS_SPPRecovery, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_SPPCompensation = ReturnKeys(.FKBS_SPPCompensation, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_ASPRecovery = ReturnKeys(.FKBS_ASPRecovery, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_ASPCompensation = ReturnKeys(.FKBS_ASPCompensation, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_AEODeductions = ReturnKeys(.FKBS_AEODeductions, lcolInsertedPKs, lcolVerifyPKs)
                        .FKBS_LoanDeductions = ReturnKeys(.FKBS_LoanDeductions, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_BasicPay = ReturnKeys(.FKPL_BasicPay, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_TotalGrossPay = ReturnKeys(.FKPL_TotalGrossPay, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_EmployerPension = ReturnKeys(.FKPL_EmployerPension, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_NetEmployerNI = ReturnKeys(.FKPL_NetEmployerNI, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_AEOAdminCharges = ReturnKeys(.FKPL_AEOAdminCharges, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_SSPPaid = ReturnKeys(.FKPL_SSPPaid, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_SMPPaid = ReturnKeys(.FKPL_SMPPaid, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_SAPPaid = ReturnKeys(.FKPL_SAPPaid, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_SPPPaid = ReturnKeys(.FKPL_SPPPaid, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_ASPPaid = ReturnKeys(.FKPL_ASPPaid, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_SSPRecovery = ReturnKeys(.FKPL_SSPRecovery, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_SMPRecovery = ReturnKeys(.FKPL_SMPRecovery, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_SMPCompensation = ReturnKeys(.FKPL_SMPCompensation, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_SAPRecovery = ReturnKeys(.FKPL_SAPRecovery, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_SAPCompensation = ReturnKeys(.FKPL_SAPCompensation, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_SPPRecovery = ReturnKeys(.FKPL_SPPRecovery, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_SPPCompensation = ReturnKeys(.FKPL_SPPCompensation, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_ASPRecovery = ReturnKeys(.FKPL_ASPRecovery, lcolInsertedPKs, lcolVerifyPKs)
                        .FKPL_ASPCompensation = ReturnKeys(.FKPL_ASPCompensation, lcolInsertedPKs, lcolVerifyPKs)

                    End With

                    lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("CompanyStandardGL", lobjCompanyStandardGL, -1)

                End If

                'create the company extension record if applicable
                If lblnReturnValue And lobjCompanyExtensions.Count > 0 Then

                    ' Only the first extension row is copied, pointed at the new company.
                    lobjCompanyExtension = lobjCompanyExtensions.Item(1)

                    'set the copy's values
                    With lobjCompanyExtension

                        .FKCompany = lintCount

                    End With

                    lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("CompanyExtension", lobjCompanyExtension, -1)

                Else

                    'do nothing

                End If

                'create the addition and deduction records
                If lblnReturnValue Then

                    For Each lobjAdditionDeduction In lobjAdditionDeductions.CollectionObj

                        'initialise the copy
                        With lobjAdditionDeduction

                            .FKCompany = lintCount
                            .PKAdditionDeduction = -1
                            ' If no blank-code ledger was copied, the first addition or deduction
                            ' triggers InsertBlankGeneralLedger. Setting lblnZeroGLFound then
                            ' makes later rows and the pension funds reuse that one ledger.
                            If lblnZeroGLFound = False Then
                                'insert a blank GL to link to
                                lblnReturnValue = InsertBlankGeneralLedger(lintFKGeneralLedger, lintCount)

                                If lblnReturnValue Then
                                    lblnZeroGLFound = True
                                Else

                                    'do nothing

                                End If
                            Else

                                'do nothing

                            End If

                            ' Each copied addition or deduction gets lintFKGeneralLedger, the
                            ' shared blank-code ledger key, in place of its original ledger.
                            .FKGeneralLedger = lintFKGeneralLedger
                        End With
                        lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("AdditionDeduction", lobjAdditionDeduction, -1)

                    Next

                Else

                    'Do nothing

                End If

                If lblnReturnValue Then

                    ' Every AE group row read earlier is copied to the new company;
                    ' lintPKJustInserted is overwritten each time and the results are not checked.
                    ' Payment sources are copied the same way.
                    For Each lrowExistingAEGroup As DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow In ldtAEGroup.Rows

                        CreateAEGroup(ldtAEGroup, lrowExistingAEGroup, lintPKJustInserted, lintCount, AEGroupErr)

                    Next


                    For Each lrowExistingPaymentSource As DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow In ldtPaymentSource.Rows

                        CreatePaymentSource(ldtPaymentSource, lrowExistingPaymentSource, lintPKJustInserted, lintCount, AEGroupErr)

                    Next

                Else
                    'do nothing
                End If
                'create the pension fund records
                If lblnReturnValue Then

                    ' Pension funds reuse the blank ledger, and then have their AE group and
                    ' payment source keys remapped to rows that belong to the new company.
                    For Each lobjPensionFund In lobjPensionFunds.CollectionObj

                        'initialise the copy
                        With lobjPensionFund

                            .FKCompany = lintCount
                            .PKPensionFund = -1

                            If lblnZeroGLFound = False Then

                                'insert a blank GL to link to
                                lblnReturnValue = InsertBlankGeneralLedger(lintFKGeneralLedger, lintCount)

                                If lblnReturnValue Then
                                    lblnZeroGLFound = True
                                Else

                                    'do nothing

                                End If
                            Else

                                'do nothing

                            End If

                            .FKGeneralLedger = lintFKGeneralLedger
                            ' ldtAEGroup is replaced here, so the table read earlier for the AE
                            ' group copy is no longer held after the first pension fund.
                            ldtAEGroup = New DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable
                            ' The source AE group row is fetched by the fund's FKAEGroup and then
                            ' looked up by name within the new company. When that lookup succeeds
                            ' and returns exactly one row, another group with that name is
                            ' inserted and its key is used; otherwise the key of the row at index
                            ' 1 is used.
                            If lobjAEGroup.GetAEGroupRow(CInt(.FKAEGroup), ldtAEGroup) Then
                                lrowAEGroup = DirectCast(ldtAEGroup.Rows(0), DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow)

                                If lobjAEGroup.GetAEGroupByNameForCompany(lintCount, lrowAEGroup.strAEGroup, ldtAEGroup) Then
                                    If ldtAEGroup.Count = 1 Then

                                        CreateAEGroup(ldtAEGroup, lrowAEGroup, lintPKJustInserted, lintCount, AEGroupErr)
                                        .FKAEGroup = lintPKJustInserted

                                    Else
                                        lrowAEGroup = DirectCast(ldtAEGroup.Rows(1), DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow)
                                        .FKAEGroup = lrowAEGroup.lngPKAEGroup
                                    End If

                                End If

                            End If

                            ldtPaymentSource = New DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable
                            ' Payment sources are remapped the same way: they are matched by
                            ' description within the new company, and the same count test chooses
                            ' between a fresh insert and the row at index 1.
                            If lobjPaymentSource.GetPaymentSourceRow(CInt(.FKPaymentSource), ldtPaymentSource) Then

                                lrowPaymentSource = DirectCast(ldtPaymentSource.Rows(0), DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow)

                                If lobjPaymentSource.PaymentSourceByDescriptionAndCompany(lrowPaymentSource.strPaymentSource, lintCount, ldtPaymentSource) Then

                                    If ldtPaymentSource.Count = 1 Then

                                        CreatePaymentSource(ldtPaymentSource, lrowPaymentSource, lintPKJustInserted, lintCount, AEGroupErr)
                                        .FKPaymentSource = lintPKJustInserted

                                    Else
                                        lrowPaymentSource = DirectCast(ldtPaymentSource.Rows(1), DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow)
                                        .FKPaymentSource = lrowPaymentSource.lngPKPaymentSource
                                    End If

                                End If

                            End If

                        End With

                        lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("PensionFund", lobjPensionFund, -1)

                    Next

                Else

                    'do nothing

                End If

                'create the department records
                If lblnReturnValue Then

                    ' Departments, divisions and locations are copied with the new company key and
                    ' key -1. Each block runs only if the previous one left the flag True.
                    For Each lobjDepartment In lobjDepartments.CollectionObj

                        'initialise the copy
                        With lobjDepartment

                            .FKCompany = lintCount
                            .PKDepartment = -1

                        End With

                        lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("Department", lobjDepartment, -1)

                    Next

                Else

                    'do nothing

                End If

                'create the division records
                If lblnReturnValue Then

                    For Each lobjDivision In lobjDivisions.CollectionObj

                        'initialise the copy
                        With lobjDivision

                            .FKCompany = lintCount
                            .PKDivision = -1

                        End With

                        lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("Division", lobjDivision, -1)

                    Next

                Else

                    'do nothing

                End If

                'create the location records
                If lblnReturnValue Then

                    For Each lobjLocation In lobjLocations.CollectionObj

                        'initialise the copy
                        With lobjLocation

                            .FKCompany = lintCount
                            .PKLocation = -1

                        End With

                        lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("Location", lobjLocation, -1)

                    Next

                Else

                    'do nothing

                End If

            Else

                'do nothing

            End If

            'the child entities - months, weeks, 2weeks and 4 weeks

            'get the child data
            lobjCompanyMonths = New VELRERIX.clsCompanyMonths
            ' lblnInsertsOK keeps the result of the copying block, because the calendar selects
            ' that follow overwrite lblnReturnValue.
            lblnInsertsOK = lblnReturnValue
            ' Calendar rows are read for the current company, not rlngPKCompany, and the select
            ' results are replaced by the insert chain below.
            lblnReturnValue = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), lobjCompanyMonths)

            lobjCompanyWeeks = New VELRERIX.clsCompanyWeeks
            lblnReturnValue = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), lobjCompanyWeeks)

            lobjCompanyTwoWeeks = New VELRERIX.clsCompanyTwoWeeks
            lblnReturnValue = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), lobjCompanyTwoWeeks)

            lobjCompanyFourWeeks = New VELRERIX.clsCompanyFourWeeks
            lblnReturnValue = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), lobjCompanyFourWeeks)


            'create the company months record
            If InsertCompanyMonths(lintCount, lobjCompanyMonths) Then

                ' The chain inserts month, week, two-week and four-week records, then user company
                ' and EOY totals records, in that order. The first failure stops it and leaves its
                ' text in lstrTempText for the message below.
                If InsertCompanyWeeks(lintCount, lobjCompanyWeeks) Then

                    If InsertCompanyTwoWeeks(lintCount, lobjCompanyTwoWeeks) Then

                        If InsertCompanyFourWeeks(lintCount, lobjCompanyFourWeeks) Then

                            'insert the user company records
                            If lfrmCompany.InsertUserCompany(lintCount) Then

                                'insert the EOY Totals record
                                If lfrmCompany.InsertEOYTotals(lintCount) Then

                                    lblnReturnValue = True

                                Else

                                    lstrTempText = "EOY Totals could not be inserted"
                                    lblnReturnValue = False

                                End If

                            Else
                                lstrTempText = "User Companies could not be inserted"
                                lblnReturnValue = False

                            End If

                        Else

                            lblnReturnValue = False
                            lstrTempText = "Company Four Week details could not be inserted"

                        End If

                    Else

                        lblnReturnValue = False
                        lstrTempText = "Company Two Week details could not be inserted"

                    End If

                Else

                    lblnReturnValue = False
                    lstrTempText = "Company Week details could not be inserted"

                End If

            Else

                lblnReturnValue = False
                lstrTempText = "Company Month details could not be inserted"

            End If

            ' Both parts must hold. Example: a failed department insert followed by a successful
            ' calendar chain gives False and a rollback, with no message, because lstrTempText is
            ' empty.
            lblnReturnValue = lblnReturnValue And lblnInsertsOK

            If lblnReturnValue Then

                If gobjVELRERIX.TorteTecCommitTransaction() = False Then

                    lstrTempText = "Failed to commit transaction"
                    lblnReturnValue = False

                End If

            Else

                If gobjVELRERIX.TorteTecRollbackTransaction() = False Then

                    lstrTempText = "Failed to rollback the transaction"
                    lblnReturnValue = False

                End If

            End If

            lblnInTransaction = False

            If lblnReturnValue = False Then

                If lstrTempText <> "" Then

                    DisplayInformationMessage(lstrTempText)

                End If

            End If

        Else

            DisplayInformationMessage("Problem reading data.")

        End If

        'release the forms
        lfrmMDI = Nothing

        Return lblnReturnValue

Err_Handler:

        'check the source of the error and tidy up
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.DuplicateCompany"

            Else

                'do nothing

            End If

            ' Follows the same rollback-then-raise sequence as DuplicateEmployee, keeping the
            ' original error details.
            If lblnInTransaction Then

                lintErrNumber = .Number
                lstrErrSource = .Source
                lstrErrDescription = .Description
                lblnInTransaction = False
                gobjVELRERIX.TorteTecRollbackTransaction()
                .Raise(lintErrNumber, lstrErrSource, lstrErrDescription, Nothing, Nothing)

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' Inserts one AE group for the duplicated company, copying the name and group reference from
    ''' vdrAEGroup. The new key comes back through rintPKJustInserted and any business-layer
    ''' messages through rlsBLLMessage; DuplicateCompany passes the same AEGroupErr list to every
    ''' call.
    ''' </summary>
    Public Function CreateAEGroup(ByVal vdtAEGroup As DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable, ByVal vdrAEGroup As DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow, ByRef rintPKJustInserted As Integer, ByVal vlngDuplicatedCompanyPK As Integer, ByRef rlsBLLMessage As List(Of BRASAVEL.clsBLLMessage)) As Boolean
        '===============================================================================
        'PROCEDURE: CreateAEGroup()
        'PURPOSE:
        'ARGUMENTS: vdtAEGroup As DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable
        ''         : vdrAEGroup As DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow
        ''         : rintPKJustInserted As Integer
        ''         : vlngDuplicatedCompanyPK As Integer
        ''         : rlsBLLMessage As List(Of BRASAVEL.clsBLLMessage)
        'RETURNS:   Boolean
        Const strPROCEDURE_NAME As String = "modDuplicate.CreateAEGroup()"
        '===============================================================================
        Dim lblnReturnValue As Boolean = False
        Dim lobjAEGroup As BRASAVEL.clsAEGroup

        Dim rowAEGroup As DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow
        lobjAEGroup = New BRASAVEL.clsAEGroup

        'arm the Error handler
        On Error GoTo Err_Handler

        ' NewRow gives a detached row with vdtAEGroup's schema. The row is not added to that
        ' table; only InsertRow stores it.
        rowAEGroup = DirectCast(vdtAEGroup.NewRow(), DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow)

        'copy the AE Group data from the source row
        rowAEGroup.strAEGroup = vdrAEGroup.strAEGroup
        rowAEGroup.strNestGroupReference = vdrAEGroup.strNestGroupReference
        rowAEGroup.lngFKCompany = vlngDuplicatedCompanyPK
        lobjAEGroup.InsertRow(rowAEGroup, rintPKJustInserted, rlsBLLMessage)

        Return lblnReturnValue

Err_Handler:

        'check the source of the error and tidy up
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.CreateAEGroup"

            Else

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

        'return tha status
        Return lblnReturnValue
    End Function

    ''' <summary>
    ''' The payment source counterpart of CreateAEGroup: it copies the description and payment
    ''' source reference, sets the new company key, and inserts through InsertRow, which returns the
    ''' new key in rintPKJustInserted.
    ''' </summary>
    Public Function CreatePaymentSource(ByVal vdtPaymentSource As DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable, ByVal vdrPaymentSource As DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow, ByRef rintPKJustInserted As Integer, ByVal vlngDuplicatedCompanyPK As Integer, ByRef rlsBLLMessage As List(Of BRASAVEL.clsBLLMessage)) As Boolean
        '===============================================================================
        'PROCEDURE: CreatePaymentSource()
        'PURPOSE:
        'ARGUMENTS: vdtPaymentSource As DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable:
        ''         : vdrPaymentSource As DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow
        ''         : rintPKJustInserted As Integer
        ''         : vlngDuplicatedCompanyPK As Integer
        ''         : rlsBLLMessage As List(Of BRASAVEL.clsBLLMessage)
        'RETURNS:   Boolean
        Const strPROCEDURE_NAME As String = "modDuplicate.CreatePaymentSource()"
        '===============================================================================
        Dim lblnReturnValue As Boolean = False
        Dim lobjPaymentSuorce As BRASAVEL.clsPaymentSource

        Dim rowPaymentSource As DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow
        lobjPaymentSuorce = New BRASAVEL.clsPaymentSource

        'arm the Error handler
        On Error GoTo Err_Handler

        rowPaymentSource = DirectCast(vdtPaymentSource.NewRow(), DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow)

        'copy the Payment Source data from the source row
        rowPaymentSource.strPaymentSource = vdrPaymentSource.strPaymentSource
        rowPaymentSource.strNESTPaymentSourceReference = vdrPaymentSource.strNESTPaymentSourceReference
        rowPaymentSource.lngFKCompany = vlngDuplicatedCompanyPK
        lobjPaymentSuorce.InsertRow(rowPaymentSource, rintPKJustInserted, rlsBLLMessage)

        Return lblnReturnValue

Err_Handler:

        'check the source of the error and tidy up
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.CreatePaymentSource"

            Else

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

        'return tha status
        Return lblnReturnValue
    End Function

    ''' <summary>
    ''' Translates an old key into the new one by position. It finds the first position whose value
    ''' in vcolKeys equals vlngKeyToFind and returns the item at the same position in
    ''' vcolInsertedKeys. A key that is not found returns 0.
    ''' </summary>
    Public Function ReturnKeys(ByVal vlngKeyToFind As Integer, ByVal vcolKeys As Collection, ByVal vcolInsertedKeys As Collection) As Integer

        'this function returns the primary key required 

        Dim intCount As Integer
        Dim lintReturnPK As Integer

        On Error GoTo Err_Handler

        ' Collection positions are 1-based. If vcolInsertedKeys is shorter, a match beyond its end
        ' raises an error, which the handler re-raises.
        For intCount = 1 To vcolKeys.Count()

            If vlngKeyToFind = vcolKeys.Item(intCount) Then

                lintReturnPK = CInt(vcolInsertedKeys.Item(intCount))
                Exit For

            End If

        Next

        Return lintReturnPK

Err_Handler:

        'check the source of the error and tidy up
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.ReturnKeys"

            Else

                'do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' Inserts a Contact whose only set field is the title looked up as "Mr". The new key comes
    ''' back through rlngPKContact, and the insert result is returned.
    ''' </summary>
    Public Function InsertBlankContact(ByRef rlngPKContact As Integer) As Boolean

        'this function inserts a blank Contact record

        Dim lintLUTitle As Integer
        Dim lstrSelectionList As String
        Dim lblnReturnValue As Boolean
        Dim lobjContact As VELRERIX.clsContact
        Dim lobjContacts As VELRERIX.clsContacts
        Dim lobjLUTitles As VELRERIX.clsLUTitles

        On Error GoTo ErrHandler

        lobjContact = New VELRERIX.clsContact
        lobjLUTitles = New VELRERIX.clsLUTitles

        lblnReturnValue = gobjVELRERIX.TorteTecSelectEntities("LUTitle", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.SortField, lobjLUTitles, Nothing, Nothing)

        lstrSelectionList = "Mr"
        ' IdentifyLUTitleRecord fills lintLUTitle from the sorted title list. Its result is
        ' overwritten by the insert result below.
        lblnReturnValue = IdentifyLUTitleRecord(lstrSelectionList, lobjLUTitles, lintLUTitle)

        'intialise the object
        lobjContact.FKLUTitle = lintLUTitle

        'Insert the record
        lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("Contact", lobjContact, rlngPKContact)
        lobjContact = Nothing
        lobjContacts = Nothing

        Return lblnReturnValue


ErrHandler:

        'check the source of the error and tidy up
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.InsertBlankContact"

            Else

                'do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' No row is inserted here. The Section rows are scanned for the one named "(None)", and its
    ''' key is written to rlngPKSection. With several matches the last one wins; with none,
    ''' rlngPKSection is unchanged.
    ''' </summary>
    Public Function InsertBlankSection(ByRef rlngPKSection As Integer) As Boolean

        'this function inserts a blank Section record

        Dim lblnReturnValue As Boolean
        Dim lobjSection As VELRERIX.clsSection
        Dim lobjSections As VELRERIX.clsSections

        On Error GoTo Err_Handler

        lobjSections = New VELRERIX.clsSections

        If gobjVELRERIX.TorteTecSelectEntities("Section", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.SortField, lobjSections, Nothing, Nothing) Then

            For Each lobjSection In lobjSections.CollectionObj

                If lobjSection.Section = "(None)" Then

                    rlngPKSection = lobjSection.PKSection

                End If

            Next

        End If

        lobjSection = Nothing
        lobjSections = Nothing

        Return lblnReturnValue

Err_Handler:

        'check the source of the error and tidy up
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.InsertBlankSection"

            Else

                'do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' Inserts a GeneralLedger with only the company key set and key -1, so every other field keeps
    ''' the object's defaults. DuplicateCompany uses it as the shared ledger for additions,
    ''' deductions and pension funds.
    ''' </summary>
    Public Function InsertBlankGeneralLedger(ByRef rlngPKGeneralLedger As Integer, ByVal vlngPKCompany As Integer) As Boolean

        'this function inserts a blank General Ledger record

        Dim lblnReturnValue As Boolean
        Dim lobjGeneralLedger As VELRERIX.clsGeneralLedger
        Dim lobjGeneralLedgers As VELRERIX.clsGeneralLedgers

        On Error GoTo Err_Handler

        lobjGeneralLedger = New VELRERIX.clsGeneralLedger

        'intialise the object
        lobjGeneralLedger.FKCompany = vlngPKCompany
        lobjGeneralLedger.PKGeneralLedger = -1

        'Insert the record
        lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("GeneralLedger", lobjGeneralLedger, rlngPKGeneralLedger)
        lobjGeneralLedger = Nothing
        lobjGeneralLedgers = Nothing

        Return lblnReturnValue

Err_Handler:

        'check the source of the error and tidy up
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.InsertBlankGeneralLedger"

            Else

                'do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With
    End Function

    ''' <summary>
    ''' Retargets each month row to vlngFKCompany, validates it, shows any validation errors, and
    ''' inserts it, stopping at the first failure. An empty collection returns False, which
    ''' DuplicateCompany reports as the months failing before rolling back.
    ''' </summary>
    Public Function InsertCompanyMonths(ByVal vlngFKCompany As Integer, ByVal vcolCompanyMonths As VELRERIX.clsCompanyMonths) As Boolean

        'this is used to add a list of company month records to an inserting company

        Dim lblnValidated As Boolean
        Dim lblnReturnValue As Boolean
        Dim lobjCompanyMonth As VELRERIX.clsCompanyMonth
        Dim lobjTALMEVIKErrors As New VELRERIX.clsTALMEVIKErrors

        On Error GoTo Err_Handler

        For Each lobjCompanyMonth In vcolCompanyMonths.CollectionObj

            With lobjCompanyMonth

                .FKCompany = vlngFKCompany

            End With

            ' lobjTALMEVIKErrors is one object reused across all rows, and is passed to each
            ' validation and to the display call.
            If gobjVELRERIX.TorteTecValidateCompanyMonth(lobjCompanyMonth, lobjTALMEVIKErrors) Then

                lblnValidated = True

            Else

                'report the errors
                DisplayTorteTec2ValidationErrors(lobjTALMEVIKErrors, "Insert new", lblnValidated, False, False)

            End If


            If lblnValidated = True Then

                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("CompanyMonth", lobjCompanyMonth, -1)

            Else

                lblnReturnValue = False

            End If

            ' Leaving at the first failure means later rows are neither validated nor inserted,
            ' and the False result makes DuplicateCompany roll back the whole copy.
            If lblnReturnValue = False Then

                Exit For

            End If

        Next

        'release resources
        lobjCompanyMonth = Nothing
        lobjTALMEVIKErrors = Nothing

        Return lblnReturnValue

Err_Handler:

        'check the source of the error and tidy up
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.InsertCompanyMonths"

            Else

                'do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' Follows the same sequence as InsertCompanyMonths for week rows, using the week validator and
    ''' the CompanyWeek entity; an empty list likewise returns False.
    ''' </summary>
    Public Function InsertCompanyWeeks(ByVal vlngFKCompany As Integer, ByVal vcolCompanyWeeks As VELRERIX.clsCompanyWeeks) As Boolean

        'this is used to add a list of company week records to an inserting company

        Dim lblnValidated As Boolean
        Dim lblnReturnValue As Boolean
        Dim lobjCompanyWeek As VELRERIX.clsCompanyWeek
        Dim lobjTALMEVIKErrors As New VELRERIX.clsTALMEVIKErrors

        On Error GoTo Err_Handler

        For Each lobjCompanyWeek In vcolCompanyWeeks.CollectionObj

            With lobjCompanyWeek

                .FKCompany = vlngFKCompany

            End With

            If gobjVELRERIX.TorteTecValidateCompanyWeek(lobjCompanyWeek, lobjTALMEVIKErrors) Then

                lblnValidated = True

            Else

                'report the errors
                DisplayTorteTec2ValidationErrors(lobjTALMEVIKErrors, "Insert new", lblnValidated, False, False)

            End If

            If lblnValidated = True Then

                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("CompanyWeek", lobjCompanyWeek, -1)

            Else

                lblnReturnValue = False

            End If

            If lblnReturnValue = False Then

                Exit For

            End If

        Next

        'release resources
        lobjCompanyWeek = Nothing
        lobjTALMEVIKErrors = Nothing

        Return lblnReturnValue

Err_Handler:

        'check the source of the error and tidy up
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.InsertCompanyWeeks"

            Else

                'do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' The two-week counterpart of InsertCompanyMonths, with the same stop-at-first-failure rule
    ''' and False for an empty list.
    ''' </summary>
    Public Function InsertCompanyTwoWeeks(ByVal vlngFKCompany As Integer, ByVal vcolCompanyTwoWeeks As VELRERIX.clsCompanyTwoWeeks) As Boolean

        'this is used to add a list of company biweek records to an inserting company

        Dim lblnValidated As Boolean
        Dim lblnReturnValue As Boolean
        Dim lobjCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek
        Dim lobjTALMEVIKErrors As New VELRERIX.clsTALMEVIKErrors

        On Error GoTo Err_Handler

        For Each lobjCompanyTwoWeek In vcolCompanyTwoWeeks.CollectionObj

            With lobjCompanyTwoWeek

                .FKCompany = vlngFKCompany

            End With

            If gobjVELRERIX.TorteTecValidateCompanyTwoWeek(lobjCompanyTwoWeek, lobjTALMEVIKErrors) Then

                lblnValidated = True

            Else

                'report the errors
                DisplayTorteTec2ValidationErrors(lobjTALMEVIKErrors, "Insert new", lblnValidated, False, False)

            End If

            If lblnValidated = True Then

                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("CompanyTwoWeek", lobjCompanyTwoWeek, -1)

            Else

                lblnReturnValue = False

            End If

            If lblnReturnValue = False Then

                Exit For

            End If

        Next

        'release resources
        lobjCompanyTwoWeek = Nothing
        lobjTALMEVIKErrors = Nothing

        Return lblnReturnValue

Err_Handler:

        'check the source of the error and tidy up
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.InsertCompanyTwoWeeks"

            Else

                'do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

    ''' <summary>
    ''' The four-week counterpart of InsertCompanyMonths. Its True result is what lets
    ''' DuplicateCompany go on to the user company and EOY totals inserts.
    ''' </summary>
    Public Function InsertCompanyFourWeeks(ByVal vlngFKCompany As Integer, ByVal vcolCompanyFourWeeks As VELRERIX.clsCompanyFourWeeks) As Boolean

        'this is used to add a list of company four week records to an inserting company

        Dim lblnValidated As Boolean
        Dim lblnReturnValue As Boolean
        Dim lobjCompanyFourWeek As VELRERIX.clsCompanyFourWeek
        Dim lobjTALMEVIKErrors As New VELRERIX.clsTALMEVIKErrors

        On Error GoTo Err_Handler

        For Each lobjCompanyFourWeek In vcolCompanyFourWeeks.CollectionObj

            With lobjCompanyFourWeek

                .FKCompany = vlngFKCompany

            End With

            If gobjVELRERIX.TorteTecValidateCompanyFourWeek(lobjCompanyFourWeek, lobjTALMEVIKErrors) Then

                lblnValidated = True

            Else

                'report the errors
                DisplayTorteTec2ValidationErrors(lobjTALMEVIKErrors, "Insert new", lblnValidated, False, False)

            End If

            If lblnValidated = True Then

                lblnReturnValue = gobjVELRERIX.TorteTecInsertEntity("CompanyFourWeek", lobjCompanyFourWeek, -1)

            Else

                lblnReturnValue = False

            End If

            If lblnReturnValue = False Then

                Exit For

            End If

        Next

        'release resources
        lobjCompanyFourWeek = Nothing
        lobjTALMEVIKErrors = Nothing

        Return lblnReturnValue

Err_Handler:

        'check the source of the error and tidy up
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "modDuplicate.InsertCompanyFourWeeks"

            Else

                'do nothing

            End If

            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)

        End With

    End Function

End Module
