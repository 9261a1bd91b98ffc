' Holds pay-setup helpers that read and write through gobjVELRERIX and share state through
' gobjGlobalData and the open frmMain form. They build the batch addition/deduction combo, check
' an hourly rate exists for an addition, choose the pay history row in force, reset bank and
' payment-method keys to their blank records, set a pay's print flag, test company view rights,
' and build a pay holiday object of brought-forward figures. CheckRateExists depends on
' ReturnCurrentPayRatePK, and SetBankDetailstoBlank on ReturnBlankFKBankAccount.
' ReturnPayHolidayObject and UpdatePrintAssistantRecord need frmMain open, and
' ReturnPayHolidayObject also needs gobjGlobalData.CurrentEmployee set. Every function re-raises
' errors tagged with its own name.
Option Strict Off
Option Explicit On

Imports System.Reflection
Imports GalneRen1718.modGeneric
Imports GalneRen1718.modDeclarations
Imports VELRERIX.modConstants
Imports BRASAVEL.modGlobal
Imports VELRERIX
Imports VELRERIX.clsEmployee.enmPortalRowStatus


Partial Module modMain

    ''' <summary>
    ''' Fills the combo with the company's additions and deductions, then appends thirteen fixed
    ''' batch columns and hands each column's ItemData back through a ByRef argument, so the caller
    ''' can tell which column the user picked by comparing ItemData values.
    ''' </summary>
    Public Function PopulateBatchAddDedCombo(ByRef rcboAdditionDeductionShortDesc As ComboBox, ByRef rlngBasicPayItemData As Integer, ByRef rlngHolidayHoursItemData As Integer, ByRef rlngHolidayHoursPayItemData As Integer, ByRef rlngHolidayPayItemData As Integer, ByRef rlngSPPItemData As Integer, ByRef rlngSAPItemData As Integer, ByRef rlngSMPItemData As Integer, ByRef rlngTaxCodeItemData As Integer, ByRef rlngSSPItemData As Integer, ByRef rlngSalaryItemData As Integer, ByRef rlngHourlyRateItemData As Integer, ByRef rlngBankSortItemData As Integer, ByRef rlngBankAccItemData As Integer, ByRef rlngW1M1ItemData As Integer, ByRef rlngHolidayDays As Integer, ByRef rlngHours As Integer, ByRef rlngBasicThisPeriod As Integer, ByRef rlngHolAcc As Integer, ByRef rcolAdditionDeductions As clsAdditionDeductions) As Boolean

        Dim llngPCE As Integer
        On Error GoTo ErrLabel

        ' The fixed entries are numbered on from llngPCE after this call, which keeps their
        ' ItemData clear of the numbers used for the defined additions and deductions.
        Call PopulateAddDed(rcboAdditionDeductionShortDesc, llngPCE, rcolAdditionDeductions)

        With rcboAdditionDeductionShortDesc

            ' Example: with llngPCE at 40, ACC gets 41 and HOLACC gets 53. The pairing is by
            ' position, not by name: HOURS feeds rlngBasicPayItemData and STD HRS feeds rlngHours,
            ' so reorder an item only together with its assignment.
            .Items.Add(New DataItem(CStr(llngPCE + 1), "ACC"))
            rlngBankAccItemData = llngPCE + 1

            .Items.Add(New DataItem(CStr(llngPCE + 2), "HOL DAYS"))
            rlngHolidayDays = llngPCE + 2

            .Items.Add(New DataItem(CStr(llngPCE + 3), "HOL HOURS"))
            rlngHolidayHoursItemData = llngPCE + 3

            .Items.Add(New DataItem(CStr(llngPCE + 4), "HOURS"))
            rlngBasicPayItemData = llngPCE + 4

            .Items.Add(New DataItem(CStr(llngPCE + 5), "HPAY"))
            rlngHolidayPayItemData = llngPCE + 5

            .Items.Add(New DataItem(CStr(llngPCE + 6), "HRRATE"))
            rlngHourlyRateItemData = llngPCE + 6

            .Items.Add(New DataItem(CStr(llngPCE + 7), "SAL"))
            rlngSalaryItemData = llngPCE + 7

            .Items.Add(New DataItem(CStr(llngPCE + 8), "STD HRS"))
            rlngHours = llngPCE + 8

            .Items.Add(New DataItem(CStr(llngPCE + 9), "SORT"))
            rlngBankSortItemData = llngPCE + 9

            .Items.Add(New DataItem(CStr(llngPCE + 10), "TAX"))
            rlngTaxCodeItemData = llngPCE + 10

            .Items.Add(New DataItem(CStr(llngPCE + 11), "W1M1"))
            rlngW1M1ItemData = llngPCE + 11

            .Items.Add(New DataItem(CStr(llngPCE + 12), "BASIC"))
            rlngBasicThisPeriod = llngPCE + 12

            .Items.Add(New DataItem(CStr(llngPCE + 13), "HOLACC"))
            rlngHolAcc = llngPCE + 13

        End With

        PopulateBatchAddDedCombo = True

        Exit Function

ErrLabel:
        ' Errors raised with the project's own source name are relabelled with this function's
        ' name before being re-raised, while errors from elsewhere keep their original source. The
        ' caller therefore always receives the error rather than a False result.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.PopulateBatchAddDedCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Returns True when an addition can be priced for the employee and False otherwise, with
    ''' rstrErrorMsg filled only for the missing hourly rate case.
    ''' </summary>
    Public Function CheckRateExists(vobjAddition As clsAdditionDeduction, rlngPKEmployee As Integer, ByRef rstrErrorMsg As String) As Boolean

        On Error GoTo ErrLabel

        Dim lngPKCurrentPayFreq As Integer
        ' For deductions nothing runs and the function returns its default of False.
        If vobjAddition.Addition Then 'not needed for deductions?

            Dim llngPayRatePKFrom As Integer
            Dim lobjPayHistory As clsPayHistory
            Dim lcolPayHistorys As clsPayHistorys
            Dim lcolEmployees As clsEmployees
            Dim lobjEmployee As clsEmployee

            lcolEmployees = New clsEmployees
            ' The result starts as whether the employee row was found, and the first item of the
            ' collection is then taken as that employee.
            CheckRateExists = modDeclarations.gobjVELRERIX.TorteTecSelectEntity("Employee", rlngPKEmployee, lcolEmployees)
            If CheckRateExists Then
                lobjEmployee = lcolEmployees.Item(1)
                ' A salaried employee with no optional rate on the addition must have a non-zero
                ' PayRate. Non-salaried employees pass this check whatever their PayRate is.
                If vobjAddition.OptionalRate = 0 Then
                    With lobjEmployee
                        If .Salaried Then
                            If .PayRate = 0 Then
                                CheckRateExists = False
                                rstrErrorMsg = "Rate per hour must be set up for employee addition."
                                Exit Function
                            End If
                        End If
                    End With
                End If

                With lobjEmployee
                    ' On reaching this point the result is already True, so in practice this block
                    ' runs only when the addition carries an optional rate.
                    If Not CheckRateExists Or vobjAddition.OptionalRate > 0 Then

                        lcolPayHistorys = New clsPayHistorys
                        If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(lcolPayHistorys, rlngPKEmployee) Then
                            ' Picks the pay history row in force at the employee's last pay date,
                            ' and only that row's Salaried flag is then looked at.
                            llngPayRatePKFrom = ReturnCurrentPayRatePK(rlngPKEmployee, lcolPayHistorys, lngPKCurrentPayFreq, False, "")
                            For Each lobjPayHistory In lcolPayHistorys.CollectionObj
                                If lobjPayHistory.PKPayHistory = llngPayRatePKFrom Then
                                    If lobjPayHistory.Salaried Then
                                        CheckRateExists = True
                                    End If
                                End If
                            Next
                        End If
                    End If
                End With

            End If

        End If
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.CheckRateExists"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Returns the PKPayHistory of the row in force and passes back its pay frequency key. It
    ''' returns 0 when no row qualifies, and in that case rlngPKCurrentPayFreq is left as the caller
    ''' passed it.
    ''' </summary>
    Public Function ReturnCurrentPayRatePK(vlngPKEmployee As Integer, vcolPayHistorys As clsPayHistorys, ByRef rlngPKCurrentPayFreq As Integer, Optional ByVal vblnSalaryPer As Boolean = False, Optional strDeletedPKPayHistory As String = "") As Integer

        On Error GoTo ErrLabel

        Dim lintCount As Integer
        Dim ldtmPayDate As Date
        Dim ldtmLastStartDate As Date
        Dim llngPayPeriodNumber As Integer
        Dim llngPayRatePK As Integer

        With vcolPayHistorys

            ' A period number of 0 is taken to mean the employee has never been paid, so in that
            ' case only the salary-per mode goes on to pick a row.
            Call gobjVELRERIX.TorteTecSelectLatestPayDateForEmployee(vlngPKEmployee, ldtmPayDate, llngPayPeriodNumber)
            'if the employee has been paid
            If llngPayPeriodNumber > 0 Or vblnSalaryPer Then
                For lintCount = 1 To .Count
                    With .Item(lintCount)
                        ' In salary-per mode with no pay yet, every row overwrites the result, so
                        ' the last row in the collection wins.
                        If vblnSalaryPer And llngPayPeriodNumber = 0 Then
                            llngPayRatePK = vcolPayHistorys.Item(lintCount).PKPayHistory
                            rlngPKCurrentPayFreq = vcolPayHistorys.Item(lintCount).FKPayFrequency
                        Else

                            ' Only rows starting strictly before the last pay date count. Example:
                            ' rows starting on day 1 and day 20 with a last pay on day 25 give the
                            ' day-20 row, and a row starting on day 25 itself is ignored.
                            If .StartDate < ldtmPayDate Then

                                ' An unset Date equals this time-only literal, so the first
                                ' qualifying row seeds the running latest start date.
                                If ldtmLastStartDate = #12:00:00 AM# Then
                                    ldtmLastStartDate = .StartDate
                                End If
                                ' The deleted list is split on any run of characters other than
                                ' digits and minus, so "12, 15;20" excludes keys 12, 15 and 20,
                                ' and an empty string excludes nothing. Because the test is >=,
                                ' rows with equal start dates go to the later one in the
                                ' collection.
                                If .StartDate >= ldtmLastStartDate And Array.IndexOf(System.Text.RegularExpressions.Regex.Split(strDeletedPKPayHistory, "[^-\d]+"), CStr(vcolPayHistorys.Item(lintCount).PKPayHistory)) < 0 Then
                                    ldtmLastStartDate = .StartDate
                                    llngPayRatePK = vcolPayHistorys.Item(lintCount).PKPayHistory
                                    rlngPKCurrentPayFreq = vcolPayHistorys.Item(lintCount).FKPayFrequency
                                End If

                            End If
                        End If
                    End With
                Next
            End If

        End With

        Return llngPayRatePK

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnCurrentPayRatePK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Points gobjGlobalData at the bank account record flagged as blank, or at -1 when there is
    ''' none.
    ''' </summary>
    Public Function SetBankDetailstoBlank() As Boolean

        Dim lngFKBankAccount As Integer

        On Error GoTo ErrLabel

        'Fault 5133
        Call ReturnBlankFKBankAccount(lngFKBankAccount)
        gobjGlobalData.FKBankAccount = lngFKBankAccount

        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetBankDetailstoBlank"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Points gobjGlobalData at the payment method lookup whose description is N/A, found by
    ''' loading every payment method lookup first.
    ''' </summary>
    Public Function SetPaymentMethodtoBlank() As Boolean

        Dim lngFKLUPaymentMethod As Integer

        On Error GoTo ErrLabel

        Dim colLUPaymentMethods As New clsLUPaymentMethods

        'Fault 5133
        Call modLookUps.SelectLUPaymentMethodRecords(colLUPaymentMethods)
        Call modLookUps.IdentifyLUPaymentMethodRecord("N/A", colLUPaymentMethods, lngFKLUPaymentMethod)
        gobjGlobalData.FKLUPaymentMethod = lngFKLUPaymentMethod

        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetPaymentMethodtoBlank"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Looks up the bank account whose Blank flag is set. The ByRef key gets the first match or -1
    ''' when the select finds nothing, and the function itself returns True unless an error is
    ''' raised.
    ''' </summary>
    Public Function ReturnBlankFKBankAccount(ByRef rlngFKBankAccount As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim lcolBankAccounts As New clsBankAccounts

        ' -1 is the Visual Basic value of True, so this selects rows where Blank is set.
        If gobjVELRERIX.TorteTecSelectEntityBybln("BankAccount", "Blank", -1, lcolBankAccounts) Then
            rlngFKBankAccount = lcolBankAccounts.Item(1).PKBankAccount
        Else
            rlngFKBankAccount = -1
        End If


        Return True

ErrLabel:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnBlankFKBankAccount"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Sets the PrintAssistantRecord flag on the employee's latest pay and saves it. The return
    ''' value is the result of the pay select, not of the update.
    ''' </summary>
    Public Function UpdatePrintAssistantRecord(vlngPKEmployee As Integer, vblnPrintAssistantRecordValue As Boolean) As Boolean
        On Error GoTo ErrLabel

        Dim lobjForm As FormCollection = Application.OpenForms
        ' frmMain must be open, because its GetLatestPayPeriodObject decides which pay is the
        ' latest.
        Dim lfrmMain As frmMain = lobjForm.Item("frmMain")
        Dim lobjPay As clsPay
        Dim lcolPays As New clsPays

        UpdatePrintAssistantRecord = gobjVELRERIX.TorteTecSelectPayForEmployee(vlngPKEmployee, lcolPays)

        If lcolPays.Count > 0 Then
            ' The BACS-failed test looks only at the first pay in the collection, while the pay
            ' that gets updated is the one frmMain returns as latest.
            If lcolPays(1).PayStatus <> modEnums.qgPayStatus.qgPayStatusBacsFailed Then
                lobjPay = lfrmMain.GetLatestPayPeriodObject(lcolPays)
                lobjPay.PrintAssistantRecord = vblnPrintAssistantRecordValue
                gobjVELRERIX.TorteTecUpdateEntity("Pay", lobjPay)
            End If
        End If

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.UpdatePrintAssistantRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Returns the CompanyView flag of the user's link to the company. With no link, or when the
    ''' select fails, the answer is True.
    ''' </summary>
    Public Function UserHasCompanyViewPermissions(vlngPKUser As Integer, ByRef vlngPKCompany As Integer) As Boolean
        On Error GoTo ErrLabel

        Dim lcolUserCompanys As New clsUserCompanys
        UserHasCompanyViewPermissions = True

        If gobjVELRERIX.TorteTecSelectEntityByFK("UserCompany", "User", vlngPKUser, lcolUserCompanys, "") Then
            Dim lobjUserCompany As clsUserCompany
            For Each lobjUserCompany In lcolUserCompanys.CollectionObj
                If lobjUserCompany.FKCompany = vlngPKCompany Then
                    ' The first matching link decides, and the loop stops there.
                    UserHasCompanyViewPermissions = lobjUserCompany.CompanyView
                    Exit For
                End If
            Next
        End If
        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.UserHasCompanyViewPermissions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Fills robjPayHoliday with brought-forward holiday figures for gobjGlobalData.CurrentEmployee
    ''' and may save that employee along the way. The Boolean result is whichever select or update
    ''' ran last.
    ''' </summary>
    Public Function ReturnPayHolidayObject(vlngPKEmployee As Integer, ByRef robjPayHoliday As clsPayHoliday, Optional ByVal vlngPayPeriod As frmMain.qgPayPeriodEnum = frmMain.qgPayPeriodEnum.qgPayPeriodFirst) As Boolean

        Dim colPayHolidays As New clsPayHolidays

        On Error GoTo ErrLabel

        Dim lobjPayHoliday As clsPayHoliday
        Dim lobjForm As FormCollection = Application.OpenForms
        Dim lfrmMain As frmMain = lobjForm.Item("frmMain")

        ReturnPayHolidayObject = True

        ' Creates the target when the caller passes Nothing, so the caller must pass its variable
        ' ByRef to see the new object.
        If robjPayHoliday Is Nothing Then
            robjPayHoliday = New clsPayHoliday
        End If

        'Fault 5885
        Dim lcolPays As New clsPays
        ReturnPayHolidayObject = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, lcolPays)

        ' A PKPay of -1 on the form's pay is treated as a pay not yet saved, so the holiday rows
        ' come from the last pay in the collection instead. With no pays at all, the collection
        ' stays empty.
        If lfrmMain.Pay.PKPay = -1 Then
            If lcolPays.Count > 0 Then
                colPayHolidays = New clsPayHolidays
                ReturnPayHolidayObject = gobjVELRERIX.TorteTecSelectEntityByFK("PayHoliday", "Pay", lcolPays.Item(lcolPays.Count).PKPay, colPayHolidays, "")
            End If
        Else
            colPayHolidays = New clsPayHolidays
            ReturnPayHolidayObject = gobjVELRERIX.TorteTecSelectEntityByFK("PayHoliday", "Pay", lfrmMain.Pay.PKPay, colPayHolidays, "")
        End If

        ' Or evaluates both sides. A pending recalculation reseeds the object from the employee's
        ' carried-forward credit totals, which become the new brought-forward values.
        If colPayHolidays Is Nothing Or gobjGlobalData.CurrentEmployee.RecalcHolCredits Then
            'Fault 5877
            With gobjGlobalData.CurrentEmployee
                robjPayHoliday.HolidayGPPer = .HolidayGPPer
                robjPayHoliday.BFHolidayPayCreditsAccrued = .CFHolidayCreditsAccrued
                robjPayHoliday.BFHolidayPayCreditsTaken = .CFHolidayCreditsTaken
                robjPayHoliday.BFHolCreditsAdjustment = .CFHolidayCreditsAdjustment
                robjPayHoliday.HolsAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance
                robjPayHoliday.BFHolidayTaken = gobjGlobalData.CurrentEmployee.HolsTaken
                robjPayHoliday.HolidayHours = gobjGlobalData.CurrentEmployee.HolidayHours
                lfrmMain.Pay.CFHolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken
            End With
            robjPayHoliday.StartDate = DateNotDefined()
            robjPayHoliday.EndDate = DateNotDefined()
            ' The flag is cleared so later calls use the saved rows. A portal status of Sent
            ' becomes SendAndUpdate so the changed employee is sent again, and the employee is
            ' then saved.
            gobjGlobalData.CurrentEmployee.RecalcHolCredits = False
            If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
            End If
            ReturnPayHolidayObject = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
        ElseIf colPayHolidays.Count = 0 Then
            'Fault 5877
            With gobjGlobalData.CurrentEmployee
                ' With no holiday rows the object is seeded the same way. The form's CFHolsTaken
                ' is set after the save here, unlike in the branch above.
                robjPayHoliday.HolidayGPPer = .HolidayGPPer
                robjPayHoliday.BFHolidayPayCreditsAccrued = .CFHolidayCreditsAccrued
                robjPayHoliday.BFHolidayPayCreditsTaken = .CFHolidayCreditsTaken
                robjPayHoliday.BFHolCreditsAdjustment = .CFHolidayCreditsAdjustment
                robjPayHoliday.HolsAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance
                robjPayHoliday.BFHolidayTaken = gobjGlobalData.CurrentEmployee.HolsTaken
                robjPayHoliday.HolidayHours = gobjGlobalData.CurrentEmployee.HolidayHours
            End With
            robjPayHoliday.StartDate = DateNotDefined()
            robjPayHoliday.EndDate = DateNotDefined()
            gobjGlobalData.CurrentEmployee.RecalcHolCredits = False
            If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
            End If
            ReturnPayHolidayObject = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
            lfrmMain.Pay.CFHolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken
        Else
            ' Changed holiday days are pushed into the form's own PayHolidays, not into the
            ' collection loaded above, so that the form shows the new figures.
            If gobjGlobalData.CurrentEmployee.HolDaysChanged Then
                For Each lobjPayHoliday In lfrmMain.PayHolidays.CollectionObj
                    lobjPayHoliday.BFHolidayTaken = gobjGlobalData.CurrentEmployee.HolsTaken
                    lobjPayHoliday.HolsAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance
                Next
                lfrmMain.Pay.CFHolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken
            End If

            ' When credits have changed, only the form's first holiday row takes the employee's
            ' brought-forward credits, and robjPayHoliday's credit fields are left as they were.
            If gobjGlobalData.CurrentEmployee.HolCreditsChanged And colPayHolidays.Count > 0 Then
                'this shouldn't be hardcoded to 1
                With gobjGlobalData.CurrentEmployee
                    lfrmMain.PayHolidays.Item(1).BFHolidayPayCreditsTaken = .BFHolidayCreditsTaken
                    lfrmMain.PayHolidays.Item(1).BFHolCreditsAdjustment = .BFHolidayCreditsAdjustment
                    lfrmMain.PayHolidays.Item(1).BFHolidayPayCreditsAccrued = .BFHolidayCreditsAccrued
                    lfrmMain.PayHolidays.Item(1).HolidayGPPer = .HolidayGPPer
                End With
                colPayHolidays.Item(1).HolidayGPPer = gobjGlobalData.CurrentEmployee.HolidayGPPer
            ElseIf colPayHolidays.Count > 0 Then
                lobjPayHoliday = colPayHolidays.Item(1)
                With gobjGlobalData.CurrentEmployee
                    robjPayHoliday.HolidayGPPer = .HolidayGPPer
                    ' For the current period the first row's brought-forward credits are used as
                    ' stored. For any other period they are moved on by this period's movement to
                    ' give the next opening balance.
                    If vlngPayPeriod = frmMain.qgPayPeriodEnum.qgPayPeriodCurrent Then
                        robjPayHoliday.BFHolidayPayCreditsAccrued = CDbl(FormatString(CStr(lobjPayHoliday.BFHolidayPayCreditsAccrued), "################0.00"))
                        robjPayHoliday.BFHolidayPayCreditsTaken = CDbl(FormatString(CStr(lobjPayHoliday.BFHolidayPayCreditsTaken), "################0.00"))
                        robjPayHoliday.BFHolCreditsAdjustment = CDbl(FormatString(CStr(lobjPayHoliday.BFHolCreditsAdjustment), "################0.00"))
                    Else
                        ' Example: brought-forward accrued of 10.50 plus 2.25 accrued this period
                        ' gives 12.75. Each sum goes through FormatString with a two-decimal
                        ' pattern and back to Double.
                        robjPayHoliday.BFHolidayPayCreditsAccrued = CDbl(FormatString(CStr(lobjPayHoliday.BFHolidayPayCreditsAccrued + lobjPayHoliday.HolidayPayCreditsAccruedThisPeriod), "################0.00"))
                        robjPayHoliday.BFHolidayPayCreditsTaken = CDbl(FormatString(CStr(lobjPayHoliday.BFHolidayPayCreditsTaken + lobjPayHoliday.HolidayPayCreditsTaken), "################0.00"))
                        robjPayHoliday.BFHolCreditsAdjustment = CDbl(FormatString(CStr(lobjPayHoliday.BFHolCreditsAdjustment + lobjPayHoliday.HolidayCreditsAdjustment), "################0.00"))
                    End If
                End With
            End If

            If colPayHolidays.Count > 0 Then
                robjPayHoliday.HolsAllowance = colPayHolidays(1).HolsAllowance
                With gobjGlobalData.CurrentEmployee
                    ' For dormant, part-week and variable-amount statuses, the opening
                    ' holidays-taken figure of the latest pay is used instead of its closing
                    ' figure.
                    If .LastPayStatus = clsEmployee.LastPayStatusEnum.qgEmplDormant _
                                    Or .LastPayStatus = clsEmployee.LastPayStatusEnum.qgEmplPaidPartWeek _
                                    Or .LastPayStatus = clsEmployee.LastPayStatusEnum.qgEmplVariableAmounts Then
                        robjPayHoliday.BFHolidayTaken = lcolPays.Item(lcolPays.Count).BFHolsTaken
                        If gobjGlobalData.CurrentEmployee.HolDaysChanged = False Then
                            lfrmMain.Pay.CFHolsTaken = robjPayHoliday.BFHolidayTaken
                        End If
                    Else
                        If gobjGlobalData.CurrentEmployee.HolDaysChanged = False Then
                            ' A change to holiday days already set BF figures in the form rows
                            ' above, so the latest pay's closing figure is copied only when the
                            ' days are unchanged.
                            robjPayHoliday.BFHolidayTaken = lcolPays.Item(lcolPays.Count).CFHolsTaken
                        End If
                    End If
                    robjPayHoliday.HolidayHours = .HolidayHours
                    robjPayHoliday.EndDate = DateNotDefined()
                End With
            End If
        End If
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnPayHolidayObject"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Copies every holiday field from vobjPayHoliday onto the target, which must already exist, or
    ''' the call raises an error.
    ''' </summary>
    Public Function PopulatePayHolidayObject(ByRef robjPayHolidayToPopulate As clsPayHoliday, ByRef vobjPayHoliday As clsPayHoliday) As Boolean
        On Error GoTo ErrLabel

        With robjPayHolidayToPopulate
            ' The key and FKPay are copied as well, so saving the target writes to the same stored
            ' row as the source.
            .PKPayHoliday = vobjPayHoliday.PKPayHoliday
            .BFHolidayPayCreditsAccrued = vobjPayHoliday.BFHolidayPayCreditsAccrued
            .HolidayPayCreditsAccruedThisPeriod = vobjPayHoliday.HolidayPayCreditsAccruedThisPeriod
            .BFHolidayPayCreditsTaken = vobjPayHoliday.BFHolidayPayCreditsTaken
            .BFHolidayTaken = vobjPayHoliday.BFHolidayTaken
            .BFHolCreditsAdjustment = vobjPayHoliday.BFHolCreditsAdjustment
            .HolidayCreditsAdjustment = vobjPayHoliday.HolidayCreditsAdjustment
            .EndDate = vobjPayHoliday.EndDate
            .FKPay = vobjPayHoliday.FKPay
            .HolidayGPPer = vobjPayHoliday.HolidayGPPer
            .HolidayHours = vobjPayHoliday.HolidayHours
            .HolidayPayCreditsTaken = vobjPayHoliday.HolidayPayCreditsTaken
            .HolidayTaken = vobjPayHoliday.HolidayTaken
            .HolsAllowance = vobjPayHoliday.HolsAllowance
            .StartDate = vobjPayHoliday.StartDate
            .ReleaseHolCreds = vobjPayHoliday.ReleaseHolCreds
            .FKEmployeeHoliday = vobjPayHoliday.FKEmployeeHoliday
        End With

        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.PopulatePayHolidayObject"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Module
