' Saves the AEO rows for a pay run and prepares the form's pay object for the next calculation.
' SaveAEOs takes each pay AEO row and pairs it with the employee AEO it references. It stamps the
' row's period dates and a reason code, then inserts it. For employee AEOs with a loan amount, it
' calls StoreCalcValue and UpdateDecrementingBalance to swap the deduction figure and move the
' brought-forward balance, then writes the employee AEO back. PopulatePayObject fills mObjPay from
' the current employee and company and picks the tax and pay period numbers from the period type
' and pay frequency. The methods share form state such as mObjPay, Pay, HasBeenCalculated and the
' save-and-next settings, and a failed insert or employee AEO update clears the caller's commit
' flag instead of raising.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports BRASAVEL
Imports VELRERIX


Imports System.Linq
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modMain
Imports NORSAVEL.modDeclarations


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For every pay AEO row, links it to vlngPayPK, finds the employee AEO it points at that is
    ''' still open on the pay date, sets period dates and reason, and inserts it.
    ''' rblnCommitTransaction is only ever set to False here, so the caller can tell whether any
    ''' insert or update failed. vdblAdditions feeds the protected-earnings figure and
    ''' vblnFoundPayHistory adds the change-of-income reason.
    ''' </summary>
    Public Function SaveAEOs(ByRef rcolPayAEOs As clsPayAEOs, _
                                    ByRef rcolEmployeeAEOs As clsEmployeeAEOs, _
                                    ByVal vlngPayPK As Integer, _
                                    ByRef rblnCommitTransaction As Boolean, _
                                    ByVal vdblAdditions As Double, _
                                    ByVal vblnFoundPayHistory As Boolean) As Boolean

        Dim objPayAEO As VELRERIX.clsPayAEO
        Dim objEmployeeAEO As VELRERIX.clsEmployeeAEO
        Dim objLUAEOs As clsLUAEOs
        Dim colLUPayrollStatuss As clsLUPayrollStatuss
        Dim dblProtectedEarnings As Double
        Dim blnCalced As Boolean
        Dim blnCalcLoan As Boolean
        Dim blnIsLastPeriod As Boolean
        Dim dblLoanDeduction As Double
        Dim dblStoredLoanDeduction As Double
        Dim blnStoreCalcValue As Boolean
        Dim dtmStartDate As Date
        Dim dtmEndDate As Date


        ' Any runtime error jumps to PROC_ERR, which re-raises it with this method's name as
        ' source when the error came from this project.
        On Error GoTo PROC_ERR

        ' An empty pay AEO collection writes nothing.
        If rcolPayAEOs.Count > 0 Then

            For Each objPayAEO In rcolPayAEOs.CollectionObj
                ' Each row is tied to the pay being saved before it is inserted.
                objPayAEO.FKPay = vlngPayPK

                ' Reset per pay row so a loan update on an earlier row never triggers the employee
                ' AEO write for this one.
                blnCalcLoan = False

                For Each objEmployeeAEO In rcolEmployeeAEOs.CollectionObj

                    ' Only an employee AEO whose finish date is on or after the pay date counts;
                    ' both dates go through CDate2Julian so they compare as numbers. A pay row
                    ' whose order finished before the pay date is never inserted.
                    If (objEmployeeAEO.PKEmployeeAEO = objPayAEO.FKEmployeeAEO) And (CDate2Julian(objEmployeeAEO.FinishDate) >= CDate2Julian(mObjPay.PayDate)) Then

                        ' Runs before the loan step so that, for the types StoreCalcValue lists,
                        ' LoanDeduction already holds Value and the old figure is kept for
                        ' restoring at the end of the period. blnStoreCalcValue persists across
                        ' matches, so a failed type lookup leaves its previous value in place.
                        Call StoreCalcValue(blnStoreCalcValue, dblStoredLoanDeduction, objEmployeeAEO)


                        ' Balance tracking applies only when the order has a loan amount and this
                        ' pay actually deducts something.
                        If (objEmployeeAEO.LoanAmount > 0) And (objPayAEO.Amount > 0) Then

                            ' When the deductions brought forward already equal the loan amount no
                            ' further decrement is made; example: loan 300 with BFLoanDeduction
                            ' 300 skips, 250 goes on.
                            If objPayAEO.BFLoanDeduction <> objEmployeeAEO.LoanAmount Then
                                blnCalcLoan = True
                                ' Sets dblLoanDeduction and may change the pay row's BF values and
                                ' the shared HasBeenCalculated flag, both read further down.
                                Call UpdateDecrementingBalance(objEmployeeAEO, objPayAEO, dblLoanDeduction)
                            End If

                        End If

                        Dim strTaxYearRule As String = ""
                        ' Chooses which company period calendar supplies the row's dates; monthly,
                        ' quarterly and any other frequency fall to the month calendar.
                        Select Case ReturnPayFrequency(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), strTaxYearRule)
                            Case modEnums.qgPayFrequencyEnum.qgPayFrequencyWeekly

                                Dim objCompanyWeeks As New clsCompanyWeeks
                                ' Each calendar branch looks for the entry whose number equals
                                ' Pay.TaxWM; if none matches or the select fails, the dates keep
                                ' what they held from the previous match, or the default Date on
                                ' the first.
                                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(CInt(gobjGlobalData.CurrentEmployee.FKCompany), objCompanyWeeks) Then
                                    For Each objCompanyWeek As VELRERIX.clsCompanyWeek In objCompanyWeeks.CollectionObj
                                        If objCompanyWeek.WeekNumber = Pay.TaxWM Then
                                            dtmStartDate = objCompanyWeek.WeekStartDate
                                            dtmEndDate = objCompanyWeek.WeekEndDate
                                            Exit For
                                        End If
                                    Next
                                End If

                            Case modEnums.qgPayFrequencyEnum.qgPayFrequency2Weekly

                                Dim objCompanyTwoWks As New clsCompanyTwoWeeks
                                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(CInt(gobjGlobalData.CurrentEmployee.FKCompany), objCompanyTwoWks) Then
                                    For Each objCompanyTwoWk As VELRERIX.clsCompanyTwoWeek In objCompanyTwoWks.CollectionObj
                                        If objCompanyTwoWk.WeekNumber = Pay.TaxWM Then
                                            dtmStartDate = objCompanyTwoWk.WeekStartDate
                                            dtmEndDate = objCompanyTwoWk.WeekEndDate
                                            Exit For
                                        End If
                                    Next
                                End If

                            Case modEnums.qgPayFrequencyEnum.qgPayFrequency4Weekly

                                Dim objCompanyFourWks As New clsCompanyFourWeeks
                                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(CInt(gobjGlobalData.CurrentEmployee.FKCompany), objCompanyFourWks) Then
                                    For Each objCompanyFourWk As VELRERIX.clsCompanyFourWeek In objCompanyFourWks.CollectionObj
                                        If objCompanyFourWk.WeekNumber = Pay.TaxWM Then
                                            dtmStartDate = objCompanyFourWk.WeekStartDate
                                            dtmEndDate = objCompanyFourWk.WeekEndDate
                                            Exit For
                                        End If
                                    Next
                                End If

                            Case Else

                                Dim objCompanyMonths As New clsCompanyMonths
                                ' The month calendar is keyed by the current company, whereas the
                                ' week calendars use the employee's company key.
                                If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), objCompanyMonths) Then
                                    For Each objCompanyMonth As VELRERIX.clsCompanyMonth In objCompanyMonths.CollectionObj
                                        If objCompanyMonth.MonthNumber = Pay.TaxWM Then
                                            dtmStartDate = objCompanyMonth.MonthStartDate
                                            dtmEndDate = objCompanyMonth.MonthEndDate
                                            Exit For
                                        End If
                                    Next
                                End If

                        End Select

                        objPayAEO.StartDate = dtmStartDate
                        objPayAEO.EndDate = dtmEndDate


                        objLUAEOs = New clsLUAEOs
                        ' Fetches the AEO type for the pay row's own FKLUAEO; if the lookup fails
                        ' no reason is set but the row is still inserted.
                        If gobjVELRERIX.TorteTecSelectEntity("LUAEO", objPayAEO.FKLUAEO, objLUAEOs) Then
                            With objLUAEOs
                                ' Reason codes are set only for these three descriptions and only
                                ' when this pay's amount differs from the employee AEO's
                                ' LoanDeduction, which StoreCalcValue may have replaced with
                                ' Value.
                                If (.Item(1).Description = "DEO 1993 or 2003 - Deduction from Earnings Order" _
                                        Or .Item(1).Description = "DEO 2012 - Child Maintenance Payments" _
                                        Or .Item(1).Description = "DEA - Fixed Value") _
                                        And objPayAEO.Amount <> objEmployeeAEO.LoanDeduction Then

                                    colLUPayrollStatuss = New clsLUPayrollStatuss
                                    ' The payroll status row fetched here supplies the Left and
                                    ' Deceased tests below.
                                    If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", _
                                                                        gobjGlobalData.CurrentEmployee.FKLUPayrollStatus, _
                                                                        colLUPayrollStatuss) Then
                                    End If

                                    ' Protected earnings for this pay: basic pay plus SSP plus
                                    ' additions, less employee NI, tax and pension deductions,
                                    ' passed through Format with the currency format and converted
                                    ' back to Double. Example: 500 + 0 + 20 − 30 − 50 − 25 gives
                                    ' 415.
                                    dblProtectedEarnings = Format(Pay.BasicPay + Pay.SSP + vdblAdditions - Pay.NIEE - Pay.Tax - Pay.PensionDeductions, mstr_CURRENCY_FORMAT)

                                    ' Reset per row. Each test below sets its own code when it is
                                    ' the first condition met and switches to the multiple-reasons
                                    ' code once a second applies; example: SSP paid and earnings
                                    ' under the protected level gives 02, then 12 Multiple
                                    ' reasons.
                                    blnCalced = False
                                    If colLUPayrollStatuss.Item(1).PayrollStatus = "Left" Then
                                        If blnCalced Then
                                            objPayAEO.Reason = "12 Multiple reasons"
                                        Else
                                            objPayAEO.Reason = "01 Left Employment"
                                        End If
                                        blnCalced = True
                                    End If
                                    If Pay.SSP > 0 Then
                                        If blnCalced Then
                                            objPayAEO.Reason = "12 Multiple reasons"
                                        Else
                                            objPayAEO.Reason = "02 Statutory Sick Pay"
                                        End If
                                        blnCalced = True
                                    End If
                                    If Pay.SMP > 0 Then
                                        If blnCalced Then
                                            objPayAEO.Reason = "12 Multiple reasons"
                                        Else
                                            objPayAEO.Reason = "03 Statutory Maternity Pay"
                                        End If
                                        blnCalced = True
                                    End If
                                    If Pay.OSPP > 0 Then
                                        If blnCalced Then
                                            objPayAEO.Reason = "12 Multiple reasons"
                                        Else
                                            objPayAEO.Reason = "04 Statutory Paternity Pay"
                                        End If
                                        blnCalced = True
                                    End If
                                    ' Compares against the employee AEO's threshold, e.g. 415
                                    ' against 450 adds this reason.
                                    If dblProtectedEarnings < objEmployeeAEO.ProtectedEarnings Then
                                        If blnCalced Then
                                            objPayAEO.Reason = "12 Multiple reasons"
                                        Else
                                            objPayAEO.Reason = "05 Protected Earnings"
                                        End If
                                        blnCalced = True
                                    End If
                                    ' Passed in by the caller when pay history was found.
                                    If vblnFoundPayHistory Then
                                        If blnCalced Then
                                            objPayAEO.Reason = "12 Multiple reasons"
                                        Else
                                            objPayAEO.Reason = "06 NRP Change of Income"
                                        End If
                                        blnCalced = True
                                    End If
                                    If colLUPayrollStatuss.Item(1).PayrollStatus = "Deceased" Then
                                        If blnCalced Then
                                            objPayAEO.Reason = "12 Multiple reasons"
                                        Else
                                            objPayAEO.Reason = "07 Deceased"
                                        End If
                                        blnCalced = True
                                    End If
                                    If Pay.SAP > 0 Then
                                        If blnCalced Then
                                            objPayAEO.Reason = "12 Multiple reasons"
                                        Else
                                            objPayAEO.Reason = "10 Statutory Adoption Pay"
                                        End If
                                        blnCalced = True
                                    End If

                                    If Pay.SharedPL > 0 Then
                                        If blnCalced Then
                                            objPayAEO.Reason = "12 Multiple reasons"
                                        Else
                                            objPayAEO.Reason = "12 Shared Parental Pay"
                                        End If
                                        blnCalced = True
                                    End If


                                End If

                            End With
                        End If

                        ' The row is inserted whether or not a reason was set; a failed insert
                        ' clears the caller's commit flag and the loop carries on.
                        If gobjVELRERIX.TorteTecInsertEntity("PayAEO", objPayAEO, -1) Then
                        Else
                            rblnCommitTransaction = False
                        End If

                        ' The employee AEO is only written back when the loan step ran for this
                        ' row.
                        If blnCalcLoan Then

                            blnIsLastPeriod = False

                            ' UpdateDecrementingBalance moves the pay row's BF values away from
                            ' the employee AEO's when it decrements, so any difference marks this
                            ' period for writing back.
                            If objPayAEO.BFLoanAmount <> objEmployeeAEO.BFLoanAmount _
                            Or objPayAEO.BFLoanDeduction <> objEmployeeAEO.BFLoanDeduction Then

                                blnIsLastPeriod = True

                            End If

                            ' HasBeenCalculated may have just been cleared by
                            ' UpdateDecrementingBalance, so this test depends on that call running
                            ' first.
                            If HasBeenCalculated And Not EmployeeLoaded Then
                                blnIsLastPeriod = True
                            End If


                            If blnIsLastPeriod Then

                                ' Puts back the LoanDeduction saved by StoreCalcValue and zeroes
                                ' Value, undoing the swap before the record is written.
                                If blnStoreCalcValue Then
                                    objEmployeeAEO.LoanDeduction = dblStoredLoanDeduction
                                    objEmployeeAEO.Value = 0
                                End If

                                ' dblLoanDeduction is the figure UpdateDecrementingBalance worked
                                ' out for this row.
                                If UpdateEmployeeAEO(dblLoanDeduction, objEmployeeAEO) Then
                                Else
                                    rblnCommitTransaction = False
                                End If

                            End If

                        End If

                    End If
                Next

            Next
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' UCase makes the source check case-insensitive; errors from other components keep their
        ' own source.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.SaveAEOs"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT


    End Function

    ''' <summary>
    ''' Works out how much of this pay goes to the loan and moves the pay row's brought-forward
    ''' balance. The deduction is Amount minus AdminCharge, capped at the remaining balance. The
    ''' balance only moves when HasBeenCalculated is still True after the saved-pay check. Returns
    ''' True unless an error is raised.
    ''' </summary>
    Private Function UpdateDecrementingBalance(ByRef robjEmployeeAEO As VELRERIX.clsEmployeeAEO, _
                                                ByRef robjPayAEO As VELRERIX.clsPayAEO, _
                                                ByRef rdblLoanDeduction As Double) As Boolean


        Dim objPays As New clsPays
        Dim objPaysOnEntity As New clsPays
        Dim objPay As New VELRERIX.clsPay
        Dim dblCalcedBalance As Double

        On Error GoTo PROC_ERR

        ' Example: amount 51 with admin charge 1 gives 50 toward the loan.
        rdblLoanDeduction = robjPayAEO.Amount - robjPayAEO.AdminCharge

        ' Both BF values at zero means nothing has been decremented yet, so the balance starts
        ' from the employee's full loan amount.
        If robjPayAEO.BFLoanAmount = 0 And robjPayAEO.BFLoanDeduction = 0 Then
            robjPayAEO.BFLoanAmount = robjEmployeeAEO.LoanAmount
        End If

        ' Caps the deduction at what remains: balance 30 with deduction 50 gives −20, so the
        ' deduction becomes 30 and the balance reaches zero instead of going negative.
        dblCalcedBalance = robjPayAEO.BFLoanAmount - rdblLoanDeduction
        If dblCalcedBalance < 0 Then
            rdblLoanDeduction = robjPayAEO.BFLoanAmount
        End If

        ' When the employee has exactly one pay, a saved pay among the employee's pays at that
        ' same PayWM clears HasBeenCalculated, which stops the decrement below and changes the
        ' last-period test in SaveAEOs.
        If gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), objPays) Then

            With objPays

                If .Count = 1 Then

                    If gobjVELRERIX.TorteTecSelectEntityByFK("Pay", "Employee", CInt(modDeclarations.gobjGlobalData.CurrentEmployee.PKEmployee), objPaysOnEntity, "") Then

                        For Each objPay In objPaysOnEntity.CollectionObj

                            If objPay.PayStatus = modEnums.qgPayStatus.qgPayStatusSaved And objPay.PayWM = objPays.Item(1).PayWM Then

                                HasBeenCalculated = False
                                Exit For

                            End If

                        Next objPay

                    End If

                End If

            End With

        End If

        ' Without a prior calculation the BF values stay as set above, including any seeding from
        ' the loan amount.
        If Not HasBeenCalculated Then
            robjPayAEO.BFLoanAmount = robjPayAEO.BFLoanAmount
            robjPayAEO.BFLoanDeduction = robjPayAEO.BFLoanDeduction
        Else
            ' Example: BF amount 120 and BF deduction 0 with a deduction of 50 become 70 and 50.
            robjPayAEO.BFLoanAmount = robjPayAEO.BFLoanAmount - rdblLoanDeduction
            robjPayAEO.BFLoanDeduction = robjPayAEO.BFLoanDeduction + rdblLoanDeduction
        End If

        UpdateDecrementingBalance = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.UpdateDecrementingBalance"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT

    End Function

    ''' <summary>
    ''' For the AEO types listed, keeps the employee AEO's current LoanDeduction in
    ''' rdblStoredLoandeduction and replaces it with Value; other types leave both untouched. If the
    ''' type lookup fails, the flag stays as the caller passed it. Returns True unless an error is
    ''' raised.
    ''' </summary>
    Private Function StoreCalcValue(ByRef rblnStoreCalcValue As Boolean, ByRef rdblStoredLoandeduction As Double, ByRef robjEmployeeAEO As VELRERIX.clsEmployeeAEO) As Boolean


        On Error GoTo PROC_ERR

        Dim objLUAEOs As New clsLUAEOs

        If gobjVELRERIX.TorteTecSelectEntity("LUAEO", robjEmployeeAEO.FKLUAEO, objLUAEOs) Then
            With objLUAEOs
                ' Matches the description text exactly, so any change of wording moves a type into
                ' the Else branch.
                Select Case .Item(1).Description
                    Case "SEA - Scottish Earnings Arrestment Order", _
                         "CCAEO - Community Charge AEO", "CTAEO - Council Tax AEO", "FAEO - Magistrates Courts Fines", "DEA - Percentage", "DEA - Higher Rate Percentage", "SCAO - Scottish Conjoined Arrestment Order", "SCMA - Scottish Current Maintenance Arrestment Order"
                        rblnStoreCalcValue = True
                    Case Else
                        rblnStoreCalcValue = False
                End Select
            End With

            If rblnStoreCalcValue Then

                ' The old deduction must be copied out before it is overwritten on the next line.
                rdblStoredLoandeduction = robjEmployeeAEO.LoanDeduction
                robjEmployeeAEO.LoanDeduction = robjEmployeeAEO.Value

            End If

        End If

        StoreCalcValue = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.StoreCalcValue"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT


    End Function


    ''' <summary>
    ''' Fills mObjPay for the current employee. It decides whether a new pay record is started, sets
    ''' the tax and pay period numbers, copies employee and company settings, brings values forward
    ''' and zeroes the calculated totals. Returns False with SkipEmployee set when the save-and-next
    ''' rules exclude this employee, otherwise True.
    ''' </summary>
    Public Function PopulatePayObject(ByVal vlngPayPeriod As qgPayPeriodEnum) As Boolean


        Dim objEmployeePayFrequencyCurr As clsEmployeePayFrequencyCurrs
        Dim objPays As clsPays
        Dim objPreviousEmployment As clsPreviousEmployments
        Dim dtmToday As Date

        Dim lngCurrPayWM As Integer

        Dim lngPayWMIncrement As Integer

        Dim strPayFrequency As String
        Dim strStaffNo As String

        Dim lngMsgBoxRes As Integer
        Dim objPay As VELRERIX.clsPay

        strPayFrequency = ""
        strStaffNo = ""

        On Error GoTo PROC_ERR

        ' The date is read once so the system-date pay date uses the value taken at entry.
        dtmToday = Today


        With mObjPay

            ' Keeps the pay key as it stood before any reset, for AssignBFValues further down.
            lngCurrPayWM = .PKPay

            ' Bulk and next-unpaid runs start a new record by setting the key to −1; the current
            ' period keeps the existing key.
            Select Case vlngPayPeriod
                Case qgPayPeriodEnum.qgPayPeriodBureauBulk
                    .PKPay = -1
                    .FKRTILog = 0 'prevents multiple rtilogs for bulkpay

                Case qgPayPeriodEnum.qgPayPeriodNextUnpaid
                    .PKPay = -1
                    .FKRTILog = 0

                Case qgPayPeriodEnum.qgPayPeriodCurrent

            End Select

            ' A leaver always gets a new record, whatever the period type.
            If gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayrollStatus.qgNICPayrollStatusLeft Then
                .PKPay = -1
            End If

            ' Pay Advice Info
            .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
            .FKDivision = gobjGlobalData.CurrentEmployee.FKDivision
            .FKDepartment = gobjGlobalData.CurrentEmployee.FKDepartment
            .FKLocation = gobjGlobalData.CurrentEmployee.FKLocation
            .FKLUTaxYear = gobjGlobalData.PKLUTaxYear
            .FKLUPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
            .FKLUNICode = gobjGlobalData.CurrentEmployee.FKLUNICode
            .FKLUPaymentMethod = gobjGlobalData.CurrentEmployee.FKLUPaymentMethod

            .QPayMode = gobjGlobalData.CurrentUser.QPayMode

            ' Sets the period step and the word used in the save-and-next prompt: weekly 1,
            ' two-weekly 2, four-weekly 4 in weeks; monthly 1, quarterly 3, half-yearly 6 in
            ' months. An unlisted frequency leaves the step at 0.
            Select Case gobjGlobalData.PayFrequency
                Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                    lngPayWMIncrement = 1
                    strPayFrequency = "Week"

                Case qgPayFrequencyEnum.qgPayFrequency2Weekly
                    lngPayWMIncrement = 2
                    strPayFrequency = "Week"

                Case qgPayFrequencyEnum.qgPayFrequency4Weekly
                    lngPayWMIncrement = 4
                    strPayFrequency = "Week"

                Case qgPayFrequencyEnum.qgPayFrequencyMonthly
                    lngPayWMIncrement = 1
                    strPayFrequency = "Month"

                Case qgPayFrequencyEnum.qgPayFrequencyQuarterly
                    lngPayWMIncrement = 3
                    strPayFrequency = "Month"

                Case qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                    lngPayWMIncrement = 6
                    strPayFrequency = "Month"
                'rti quarterly
                Case qgPayFrequencyEnum.qgPayFrequencyQuarterly
                    lngPayWMIncrement = Me.mint_RTI_UNPAID
                    strPayFrequency = "Month" 'used to set dialog info
            End Select

            Select Case vlngPayPeriod
                Case qgPayPeriodEnum.qgPayPeriodBureauBulk

                    ' A start period on the employee wins; otherwise the first period is the step
                    ' itself, e.g. 2 for two-weekly.
                    If gobjGlobalData.CurrentEmployee.StartPayWM > 0 Then
                        .TaxWM = gobjGlobalData.CurrentEmployee.StartPayWM
                        .PayWM = gobjGlobalData.CurrentEmployee.StartPayWM
                    Else
                        .TaxWM = lngPayWMIncrement
                        .PayWM = lngPayWMIncrement
                    End If

                Case qgPayPeriodEnum.qgPayPeriodNextUnpaid
                    ' Deceased and calc-left employees stay on their last period instead of
                    ' advancing.
                    If gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayrollStatus.qgNICPayrollStatusDeceased Or _
                    gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayrollStatus.qgNICPayrollStatusCalcLeft Then
                        .TaxWM = gobjGlobalData.CurrentEmployee.LastTaxWM
                        .PayWM = gobjGlobalData.CurrentEmployee.LastPayWM
                    Else
                        ' Example: a monthly employee last at period 5 moves to 6; a two-weekly
                        ' one at 10 moves to 12.
                        .TaxWM = gobjGlobalData.CurrentEmployee.LastTaxWM + lngPayWMIncrement
                        .PayWM = gobjGlobalData.CurrentEmployee.LastPayWM + lngPayWMIncrement
                    End If

                Case qgPayPeriodEnum.qgPayPeriodCurrent
                    .TaxWM = gobjGlobalData.CurrentEmployee.LastTaxWM
                    .PayWM = gobjGlobalData.CurrentEmployee.LastPayWM
                    ' An employee with nothing recorded has 0, which is raised to period 1.
                    If .TaxWM = 0 Then
                        .TaxWM = 1
                    End If
                    If .PayWM = 0 Then
                        .PayWM = 1
                    End If
            End Select

            ' In bureau bulk pay a selected tax period overrides every branch above for both
            ' numbers.
            If gobjGlobalData.BureauBulkPay _
            And gobjGlobalData.PaySelectionTaxWm > 0 Then
                .TaxWM = gobjGlobalData.PaySelectionTaxWm
                .PayWM = gobjGlobalData.PaySelectionTaxWm
            End If


            ' The number of weeks or months covered equals the step, e.g. 4 for four-weekly.
            .NoWksPay = lngPayWMIncrement


            ' Either today's date as dd/MM/yyyy or the date GetPayDate gives for the chosen PayWM.
            If gobjGlobalData.CurrentConfiguration.UseSystemDate = True Then
                ' Use system date
                .PayDate = FormatString(CStr(dtmToday), "dd/MM/yyyy")
            Else
                .PayDate = GetPayDate(.PayWM)
            End If

            .TaxCode = gobjGlobalData.CurrentEmployee.CurTaxCode
            .CumulativeTaxBasis = gobjGlobalData.CurrentEmployee.CumulativeTaxBasis
            .Director = gobjGlobalData.CurrentEmployee.Director
            .DirectorDate = gobjGlobalData.CurrentEmployee.DirectorDate

            .P45GP = gobjGlobalData.CurrentEmployee.P45GP

            ' Get P45 Tax for P45 Code W
            objPreviousEmployment = New clsPreviousEmployments
            ' Only the first previous-employment record's P11Tax is used; with none found the P45
            ' tax is zero.
            If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), objPreviousEmployment, "") Then
                .P45Tax = objPreviousEmployment.Item(1).P11Tax

            Else
                .P45Tax = 0

            End If


            ' Brought-forward values are assigned for any new period and for leavers, using the
            ' pay key kept at entry, before PopulateBasicPay runs.
            If vlngPayPeriod <> qgPayPeriodEnum.qgPayPeriodCurrent Or gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayrollStatus.qgNICPayrollStatusLeft Then
                AssignBFValues(CInt(lngCurrPayWM))
            End If

            Call PopulateBasicPay(CInt(lngPayWMIncrement))

            ' Initialise SSP
            .ProRataDaysWorked = 0
            .ProRataDaysInPeriod = 0

            ' The statutory payment, tax and NI fields below are cleared so nothing from the
            ' previous pay carries into this calculation.
            .SSPDays = 0
            .SSPAmount = 0
            .SSPStdDays = gobjGlobalData.CurrentEmployee.SSPQualifyingDays
            .SSPBasicAdj = 0
            .SSP = 0

            .SMP = 0

            .SPP = 0
            .SharedPL = 0
            .SAP = 0
            .SMPReclaim = 0
            .SAPReclaim = 0
            .SPPReclaim = 0
            .SharedPLReclaim = 0
            .HolDays = 0

            ' Initialise Student Loan
            .CalculateStudentLoan = gobjGlobalData.CurrentEmployee.StudentLoan
            .SLoanDedn = 0

            ' Initialise Company Cars
            .NICars = 0

            ' Initialise Gross Tax Amount
            .TaxGrs = 0
            .NIEE = 0
            .NIER = 0
            .NIEeRebate = 0
            .NIErRebate = 0
            .Tax = 0
            .NIEeRefund = 0
            .NIErRefund = 0
            .NIRefundNICode = ""
            .ErNICSaving = 0
            .ErNICReinvestment = 0

            ' Calculation types 0 and 2 start with no net pay; any other type moves basic pay into
            ' NetPay and then clears BasicPay, so those two assignments must stay in this order.
            Select Case gobjGlobalData.CurrentEmployee.CalculationType
                Case 0, 2 'CalculationTypeEnum.qgEmployeeCalcTypeNetToGross, CalculationTypeEnum.qgEmployeeCalcTypeNoCalculation
                    .NetPay = 0
                Case Else
                    .NetPay = .BasicPay
                    .BasicPay = 0
            End Select

            .PayForPeriod = 0
            '*   carried forward prorata for payments only
            .PayCF = 0
            '*   carried forward number
            .CFPeriods = -1

            .KTaxUnpaid = 0
            .GrossPay = 0

            .TaxCredits = 0

            ' Runs after the switch above, which has cleared BasicPay for types other than 0 and
            ' 2.
            .PensionablePay = CalculatePensionablePay()
            .PensionDeductions = 0
            .OtherDeductions = 0

            .CFRound = 0

            ' Initialise Net to Gross
            Select Case gobjGlobalData.CurrentEmployee.CalculationType
                ' GrossToNet is True for the same types that started with zero NetPay above.
                Case 0, 2 'CalculationTypeEnum.qgEmployeeCalcTypeNetToGross, CalculationTypeEnum.qgEmployeeCalcTypeNoCalculation
                    .GrossToNet = True
                Case Else
                    .GrossToNet = False
            End Select

            ' A company NIC method of 0 selects the exact method; any other value does not.
            If gobjGlobalData.CurrentCompany.NICMethod = 0 Then
                .ExactNICMethod = True
            Else
                .ExactNICMethod = False
            End If

            .P11ComboPrinted = False
            .P11NIPrinted = False
            .P11TaxPrinted = False
            .P45Printed = False
            .PayslipPrinted = False

            .DatePayslipEmailed = #1/1/1800#

            ' Status and back-process links all start at −1 for a freshly populated pay.
            .PayStatus = -1

            .FKPayBackProcessFirst = -1
            .FKPayBackProcessPrevious = -1
            .FKPayBackProcessNext = -1

            .CreationDate = DateNotDefined()

            ' A new record ends with −1 as its RTI log key, which replaces the 0 set earlier for
            ' bulk and next-unpaid runs.
            If .PKPay = -1 Then
                .FKRTILog = -1
            End If

            ' Save-and-next compares this employee's period with the target. Behind it, the user
            ' is asked and No skips the employee; ahead of it, the employee is skipped without a
            ' prompt; equal, processing continues. Example: with target 4, an employee at 3
            ' prompts, at 5 is skipped, at 4 proceeds.
            If SaveAndNext Then
                If SaveAndNextPayPeriod > 0 Then
                    'do save and next
                    If .PayWM < SaveAndNextPayPeriod Then
                        'single employee is at 3 so user asked if they should do 3 or 4
                        If Len(gobjGlobalData.CurrentEmployee.StaffNo) > 0 Then
                            strStaffNo = " (" & gobjGlobalData.CurrentEmployee.StaffNo & ")"
                        End If
                        ' The prompt names the employee, adds the staff number in brackets when
                        ' there is one, and shows the period word and number, e.g. Month 3.
                        lngMsgBoxRes = MsgBox(gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname & strStaffNo & " is at Pay " & strPayFrequency & " " & .PayWM & vbNewLine & vbNewLine & "Do you wish to process this Employee?", MsgBoxStyle.YesNo)
                        If lngMsgBoxRes = vbNo Then
                            PopulatePayObject = False
                            Me.SkipEmployee = True
                            Exit Function
                        End If


                    Else
                        If .PayWM > SaveAndNextPayPeriod Then
                            PopulatePayObject = False
                            Me.SkipEmployee = True
                            Exit Function
                        End If
                    End If
                End If
            End If

        End With   'mobjPay

        PopulatePayObject = True

PROC_EXIT:

        ' Clears the local references before leaving.
        objEmployeePayFrequencyCurr = Nothing
        objPays = Nothing
        objPay = Nothing

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.PopulatePayObject"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT

    End Function


End Class
