' Opens the current employee for a pay run and prepares the form and the shared pay state before
' any calculation. It reads the employee's pay history and decides which tax week or month
' applies, handling a change of pay frequency and new starters. It then finds that period's end
' date in the company calendar. After locking the employee and passing the start-date and calendar
' checks, it loads deductions and NI and payroll status. It deals with leavers and deceased
' employees, then picks the current, next or first pay period through PopulateEmployeesPayPeriod.
' Finally it sets the payslip date and runs the age, minimum wage and NI code checks.
Option Strict Off
Option Explicit On

Imports VELRERIX


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the result of the last data call it makes, not a combined success flag. Several
    ''' early Exit Function paths return False without reaching the final Return. Any runtime error
    ''' jumps to ErrLabel and is raised again to the caller.
    ''' </summary>
    Public Function OpenandPayEmployee() As Boolean

        Dim strMessage As String
        Dim lngPayFrequency As Integer
        Dim lngPayWMs As Integer
        Dim lngSelectedPayPeriod As qgPayPeriodEnum
        Dim blnOpenAndPay As Boolean
        Dim blnOpenandPayEmployee As Boolean
        Dim blnEmployeeLocked As Boolean
        Dim blnDeceased As Boolean
        Dim blnDeceasedLeave As Boolean
        Dim blnPayPeriodafterLeaving As Boolean
        Dim blnFinalPayment As Boolean
        Dim objWeeks As clsCompanyWeeks
        Dim objNewWeek As clsCompanyWeek
        Dim objTwoWeeks As clsCompanyTwoWeeks
        Dim objNewTwoWeek As clsCompanyTwoWeek
        Dim objFourWeeks As clsCompanyFourWeeks
        Dim objNewFourWeek As clsCompanyFourWeek
        Dim objMonths As clsCompanyMonths
        Dim objNewMonth As clsCompanyMonth
        Dim objPays As clsPays
        Dim objPayPeriods As clsPays
        Dim objEOYs As clsEoytotals
        Dim dtmCurrentEndDate As Date
        Dim dblMinWage As Double
        ' Passed to ReturnPayFrequency on both calls. It is also passed to SetNewTaxWM when the
        ' pay frequency changes.
        Dim strEmployeesNINumber As String = ""
        ' Acts as a "not found" marker for the last closed pay date of a deceased employee. The
        ' comparison against this same literal decides whether a later-than-leaving check is made
        ' at all.
        Dim objUpdateOldEmployeeStartObject As Date = #1/1/1800#
        Dim dblBasicHourlyRate As Double = 0
        Dim dtmPayslipDate As Date
        Dim objNICOdes As clsLUNICodes
        Dim objChangesForm As frmEmployeeChanges
        Dim strFullName As String
        Dim intAge As Integer
        Dim objFinalPaymentForm As frmFinalPayment
        Dim varSelected As Object
        Dim strPayNICode As String
        Dim strSelectedPayFrequency As String
        Dim intApprentice As Integer
        Dim strNEWNIC1Letter As String
        Dim strAuditMessage As String
        Dim frmNICRebateForm As frmNICRebate
        Dim lngPKEmployee As Integer
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim lngPayPeriod As Integer
        Dim intLastPayDate As Integer
        Dim blnCEVENIGroup As Boolean
        Dim strPayCode As String
        Dim intChoice As Integer
        Dim dtmTodayDate As Date
        Dim intSystemDateYear As Integer
        Dim strNINumber As String

        ' Every failure from here down goes to ErrLabel, which raises the error again rather than
        ' returning False.
        On Error GoTo ErrLabel

        lblWarning.Visible = False
        cmdRTI.Visible = False

        cmdViewNote.Visible = False

        If Len(gobjGlobalData.CurrentEmployee.Notes) > 0 And gobjGlobalData.CurrentUser.QPayMode Then
            cmdViewNote.Visible = True
        End If

        mcolEmployeePensionFunds = Nothing

        ' These module-level flags are reset for every employee opened. This stops a skip or
        ' loaded state from the previous employee carrying over, which matters most during bulk
        ' processing.
        SkipEmployee = False
        EmployeeLoaded = False

        SecondPayment = 0

        dtmTodayDate = Today

        ' Takes the first four characters of the tax year string as the calendar year. That year
        ' is used for the minimum wage lookup and for the cut-off date that sets blnKeepFTP.
        intSystemDateYear = LeftString(gobjGlobalData.TaxYear, 4)

        ' Gives the employee's current pay frequency as an integer code. When pay history exists,
        ' it is read again after SetPayfrequencyFromPayHistory so that it reflects any global
        ' settings that call changed.
        Dim lngPayFreq As Integer = ReturnPayFrequency(gobjGlobalData.CurrentEmployee.PKEmployee, strEmployeesNINumber)

        'Get last pay period from the Pay History table - this will indicate where we have got to with the employee so far
        objPays = New clsPays
        blnOpenandPayEmployee = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPays)
        If objPays.Count > 0 Then
            ' mObjPay is a module-level pay record that the rest of this method and
            ' PopulateEmployeesPayPeriod work on. Here it holds the latest period from history so
            ' its TaxWM and pay frequency can seed the globals.
            mObjPay = GetLatestPayPeriodObject(objPays)
            'QCON-483
            'Decide whether to set next pay period or current one based on BureauBulkPay and BulkProcess
            If gobjGlobalData.BureauBulkPay And gobjGlobalData.BulkProcess Then
                lngSelectedPayPeriod = qgPayPeriodEnum.qgPayPeriodnext
            Else
                lngSelectedPayPeriod = qgPayPeriodEnum.qgPayPeriodCurrent
            End If

            'Set the paye global variables for the latest pay period details .. PayWM, TaxWM, PayFrequency
            SetPayfrequencyFromPayHistory(mObjPay.TaxWM, lngSelectedPayPeriod, True)
            lngPayFreq = ReturnPayFrequency(gobjGlobalData.CurrentEmployee.PKEmployee, strEmployeesNINumber)

            objLUPayFrequencys = New clsLUPayFrequencys
            'Get the Employee's pay frequency ..
            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", mObjPay.FKLUPayFrequency, objLUPayFrequencys) Then
                ' Turns the frequency name stored on the last pay record into a code from 1 to 7,
                ' with 0 for an unknown name. The match ignores case. The week-based frequencies
                ' get 52 as their final period marker, and all others use mint_RTI_UNPAID. That
                ' marker is later compared with TaxWM to spot a leaver already paid in the last
                ' period.
                Select Case UCase(objLUPayFrequencys.Item(1).PayFrequency)
                    Case "MONTHLY"
                        lngPayFrequency = 1
                        lngPayWMs = mint_RTI_UNPAID
                    Case "WEEKLY"
                        lngPayFrequency = 2
                        lngPayWMs = 52
                    Case "2-WEEKLY"
                        lngPayFrequency = 3
                        lngPayWMs = 52
                    Case "4-WEEKLY"
                        lngPayFrequency = 4
                        lngPayWMs = 52
                    Case "QUARTERLY"
                        lngPayFrequency = 5
                        lngPayWMs = mint_RTI_UNPAID
                    Case "HALF-YEARLY"
                        lngPayFrequency = 6
                        lngPayWMs = mint_RTI_UNPAID
                    Case "ANNUAL"
                        lngPayFrequency = 7
                        lngPayWMs = mint_RTI_UNPAID
                    Case Else
                        lngPayFrequency = 0
                        lngPayWMs = mint_RTI_UNPAID
                End Select
            End If
            ' A mismatch between the frequency on the last pay record and the employee's current
            ' frequency counts as a change of frequency. This relies on the 1 to 7 codes above
            ' using the same numbering as the value ReturnPayFrequency returns.
            If lngPayFrequency <> lngPayFreq Then
                'Employee has changed pay frequency
                gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusNone
                ' After a frequency change, the period number is converted to the new frequency by
                ' SetNewTaxWM. PayWM, TaxWM and the employee's last, last-tax and start periods
                ' are all set to that one number, and the last pay status is cleared to None. The
                ' choice of period below therefore starts cleanly from the converted position.
                mObjPay.PayWM = SetNewTaxWM(mObjPay.PayWM, objLUPayFrequencys.Item(1).PayFrequency, strEmployeesNINumber)
                mObjPay.TaxWM = mObjPay.PayWM
                gobjGlobalData.CurrentEmployee.LastPayWM = mObjPay.PayWM
                gobjGlobalData.CurrentEmployee.LastTaxWM = mObjPay.PayWM
                gobjGlobalData.CurrentEmployee.StartPayWM = mObjPay.PayWM
            End If
        Else
            ' With no pay history, the frequency comes from the employee record instead. Only
            ' lngPayFrequency and lngPayWMs are set here, and mObjPay is not refreshed from any
            ' history.
            objLUPayFrequencys = New clsLUPayFrequencys
            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentEmployee.FKLUPayFrequency, objLUPayFrequencys) Then
                Select Case UCase(objLUPayFrequencys.Item(1).PayFrequency)
                    Case "MONTHLY"
                        lngPayFrequency = 1
                        lngPayWMs = mint_RTI_UNPAID
                    Case "WEEKLY"
                        lngPayFrequency = 2
                        lngPayWMs = 52
                    Case "2-WEEKLY"
                        lngPayFrequency = 3
                        lngPayWMs = 52
                    Case "4-WEEKLY"
                        lngPayFrequency = 4
                        lngPayWMs = 52
                    Case "QUARTERLY"
                        lngPayFrequency = 5
                        lngPayWMs = mint_RTI_UNPAID
                    Case "HALF-YEARLY"
                        lngPayFrequency = 6
                        lngPayWMs = mint_RTI_UNPAID
                    Case "ANNUAL"
                        lngPayFrequency = 7
                        lngPayWMs = mint_RTI_UNPAID
                    Case Else
                        lngPayFrequency = 0
                        lngPayWMs = mint_RTI_UNPAID
                End Select
            End If
        End If

        'issue-0017895 - new starters
        If CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) > CDate2Julian("06/04/2017") Then
            If gobjGlobalData.CurrentEmployee.LastTaxWM = 0 Or gobjGlobalData.CurrentEmployee.LastTaxWM = -1 Then
                If gobjGlobalData.CurrentEmployee.StartPayWM < 1 Then
                    blnCEVENIGroup = True
                End If
            Else

            End If

        End If

        'Calculate the pay period end date used as a reference point for the pay period

        Select Case lngPayFreq
            ' Each frequency branch runs the same two passes over the company calendar. The first
            ' pass sets PayWM: for a new starter it uses the period whose start and end dates
            ' contain the join date, and otherwise the period matching LastPayWM. The second pass
            ' looks up the end date of PayWM. If nothing matches, dtmCurrentEndDate keeps its
            ' default value.
            Case qgPayFrequencyEnum.qgPayFreqWeekly
                strPayCode = "W"
                objWeeks = New clsCompanyWeeks
                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objWeeks) Then
                    For Each objNewWeek In objWeeks.CollectionObj
                        ' For a new starter, the matched period also becomes TaxWM and the
                        ' employee's last and start periods. This means the first pay is taken in
                        ' the period the employee actually joined.
                        If blnCEVENIGroup Then
                            If CDate2Julian(objNewWeek.WeekStartDate) <= CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) And CDate2Julian(objNewWeek.WeekEndDate) >= CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) Then
                                mObjPay.PayWM = objNewWeek.WeekNumber
                                mObjPay.TaxWM = objNewWeek.WeekNumber
                                gobjGlobalData.CurrentEmployee.LastPayWM = objNewWeek.WeekNumber
                                gobjGlobalData.CurrentEmployee.StartPayWM = objNewWeek.WeekNumber
                                Exit For
                            End If
                        Else
                            If gobjGlobalData.CurrentEmployee.LastPayWM = objNewWeek.WeekNumber Then
                                mObjPay.PayWM = objNewWeek.WeekNumber
                                Exit For
                            End If
                        End If

                    Next objNewWeek

                    For Each objNewWeek In objWeeks.CollectionObj
                        If objNewWeek.WeekNumber = mObjPay.PayWM Then
                            dtmCurrentEndDate = objNewWeek.WeekEndDate
                            Exit For
                        End If
                    Next objNewWeek
                End If

            Case qgPayFrequencyEnum.qgPayFreqTwoWeekly
                strPayCode = "T"
                objTwoWeeks = New clsCompanyTwoWeeks
                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objTwoWeeks) Then
                    For Each objNewTwoWeek In objTwoWeeks.CollectionObj
                        If blnCEVENIGroup Then
                            If CDate2Julian(objNewTwoWeek.WeekStartDate) <= CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) And CDate2Julian(objNewTwoWeek.WeekEndDate) >= CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) Then
                                mObjPay.PayWM = objNewTwoWeek.WeekNumber
                                mObjPay.TaxWM = objNewTwoWeek.WeekNumber
                                gobjGlobalData.CurrentEmployee.LastPayWM = objNewTwoWeek.WeekNumber
                                gobjGlobalData.CurrentEmployee.StartPayWM = objNewTwoWeek.WeekNumber
                                Exit For
                            End If
                        Else
                            If gobjGlobalData.CurrentEmployee.LastPayWM = objNewTwoWeek.WeekNumber Then
                                mObjPay.PayWM = objNewTwoWeek.WeekNumber
                                Exit For
                            End If
                        End If

                    Next objNewTwoWeek

                    ' When no two-weekly period matched and PayWM is still 0, it falls back to 2.
                    ' The end-date lookup that follows then has a real period to find.
                    If mObjPay.PayWM = 0 Then
                        mObjPay.PayWM = 2
                    End If

                    For Each objNewTwoWeek In objTwoWeeks.CollectionObj
                        If objNewTwoWeek.WeekNumber = mObjPay.PayWM Then
                            dtmCurrentEndDate = objNewTwoWeek.WeekEndDate
                            Exit For
                        End If
                    Next objNewTwoWeek
                End If

            Case qgPayFrequencyEnum.qgPayFreqFourWeekly
                strPayCode = "F"
                objFourWeeks = New clsCompanyFourWeeks
                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objFourWeeks) Then
                    For Each objNewFourWeek In objFourWeeks.CollectionObj
                        If blnCEVENIGroup Then
                            If CDate2Julian(objNewFourWeek.WeekStartDate) <= CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) And CDate2Julian(objNewFourWeek.WeekEndDate) >= CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) Then
                                mObjPay.PayWM = objNewFourWeek.WeekNumber
                                mObjPay.TaxWM = objNewFourWeek.WeekNumber
                                gobjGlobalData.CurrentEmployee.LastPayWM = objNewFourWeek.WeekNumber
                                gobjGlobalData.CurrentEmployee.StartPayWM = objNewFourWeek.WeekNumber
                                Exit For
                            End If
                        Else
                            If gobjGlobalData.CurrentEmployee.LastPayWM = objNewFourWeek.WeekNumber Then
                                mObjPay.PayWM = objNewFourWeek.WeekNumber
                                Exit For
                            End If
                        End If

                    Next objNewFourWeek


                    For Each objNewFourWeek In objFourWeeks.CollectionObj
                        ' When PayWM is below 4, the first four-weekly entry in collection order
                        ' supplies the end date, whatever its week number. Otherwise only an exact
                        ' match on the week number is used.
                        If objNewFourWeek.WeekNumber = mObjPay.PayWM Or mObjPay.PayWM < 4 Then
                            dtmCurrentEndDate = objNewFourWeek.WeekEndDate
                            Exit For
                        End If
                    Next objNewFourWeek
                End If

            ' Monthly and every other frequency not listed above use the company month calendar.
            Case Else
                objMonths = New clsCompanyMonths
                strPayCode = "M"
                If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objMonths) Then

                    For Each objNewMonth In objMonths.CollectionObj
                        If blnCEVENIGroup Then
                            If CDate2Julian(objNewMonth.MonthStartDate) <= CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) And CDate2Julian(objNewMonth.MonthEndDate) >= CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) Then
                                mObjPay.PayWM = objNewMonth.MonthNumber
                                mObjPay.TaxWM = objNewMonth.MonthNumber
                                gobjGlobalData.CurrentEmployee.LastPayWM = objNewMonth.MonthNumber
                                gobjGlobalData.CurrentEmployee.StartPayWM = objNewMonth.MonthNumber
                                Exit For
                            End If
                        Else
                            ' For an employee who is not a new starter and has a start month but
                            ' no month paid yet, PayWM becomes StartPayWM. This happens on the
                            ' first pass through the loop, before LastPayWM is compared with any
                            ' month.
                            If gobjGlobalData.CurrentEmployee.StartPayWM > 0 And gobjGlobalData.CurrentEmployee.LastPayWM = 0 Then
                                mObjPay.PayWM = gobjGlobalData.CurrentEmployee.StartPayWM
                                Exit For
                            ElseIf gobjGlobalData.CurrentEmployee.LastPayWM = objNewMonth.MonthNumber Then
                                mObjPay.PayWM = objNewMonth.MonthNumber
                                Exit For
                            End If
                        End If

                    Next objNewMonth

                    For Each objNewMonth In objMonths.CollectionObj
                        If objNewMonth.MonthNumber = mObjPay.PayWM Then
                            dtmCurrentEndDate = objNewMonth.MonthEndDate
                            Exit For
                        End If
                    Next objNewMonth

                End If
        End Select

        Dim blnKeepFTP As Boolean

        ' blnKeepFTP is True when the period end date falls before a fixed day in the tax year's
        ' first calendar year. Its only use here is as an argument to GetNationalMinimumWage. The
        ' date string is parsed by CDate, so it follows the current culture's date order.
        If dtmCurrentEndDate < CDate("01/10/" & intSystemDateYear) Then
            blnKeepFTP = True
        Else
            blnKeepFTP = False
        End If


        'Defaults the Final Wage Calculation flag to FALSE when opening an employee
        mblnFinalPayment = False

        ' Marks that an open-and-pay is in progress for the rest of the form. It is set back to
        ' False just before the normal Return.
        OpenAndPaying = True

        blnEmployeeLocked = True


        ' Tries to take the employee lock with the reason "Open and Pay Employee". A False result
        ' means the employee is already locked, and the method returns False with nothing loaded.
        ' The lock is released in this method only when the pay date falls in the next tax year.
        If Not SetEmployeeLock(blnEmployeeLocked, "Open and Pay Employee") Then
            'Employee is already locked
            blnOpenandPayEmployee = False

        ElseIf CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) > CDate2Julian(dtmCurrentEndDate) And Not gobjGlobalData.BureauBulkPay And Not dtmCurrentEndDate = "#12:00:00 AM#" Then
            'employee's start date is after the pay period being accessed
            If gobjGlobalData.BulkProcess Then
                gobjGlobalData.AnomalyReport = "Employee start date after pay period."
            Else
                DisplayWarningMessage("The employee start date (" & gobjGlobalData.CurrentEmployee.JoinDate & ") is after the end of this pay period (" & strPayCode & mObjPay.PayWM & " - " & mdtmCurrentPeriodEndDate & ")." & Environment.NewLine & Environment.NewLine & "Please change your Start at Pay " & IIf(strPayCode = "M", "Month", "Week") & " within Employee Maintenance.")
                objChangesForm = New frmEmployeeChanges
                With objChangesForm
                    .StartPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                    .StartTabIndex = 4 'Set this to personal details tab
                    .ShowDialog()
                End With
            End If

            blnOpenandPayEmployee = False

        ElseIf Not gobjGlobalData.CurrentCompany.PayPeriodsAccepted And gobjGlobalData.CurrentUser.QPayMode Then
            blnOpenandPayEmployee = False
            DisplayWarningMessage("Payslip Dates and Pay Period End Dates have not been accepted" & vbCrLf & vbCrLf & "Please check then Accept all Dates in the Calendar tab of the Company maintenance form before performing a calculation")
            frmMDI.mnuCompanyMaintenance(qgCompanyTabNumberEnum.qgTabCalendar)

        Else
            'disables Calculate buttons before calculation has taken place
            DisableButtons()

            ' These resets must come before any data is loaded. Calculation mode, the NI refund
            ' code, the restart and rebate flags and the calculated flag all begin from a known
            ' state for this employee.
            CalculationMode = qgCalculationModeEnum.qgCalculationModeOpenAndPay
            NIApplicableFromPeriod = 0
            ' purge the Employee NINumber Refund code we only want the last one.
            gobjGlobalData.NICCodeforRefund = ""

            mblnRestartExistingPayPeriod = False
            mblnTaxRebateDue = False

            mlngNIRefundCode = gobjGlobalData.CurrentEmployee.FKLUNICode

            HasBeenCalculated = False

            lngPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

            'get and set the employee's AEO's
            mcolEmployeeAEOs = New clsEmployeeAEOs
            ' blnOpenandPayEmployee is overwritten by each call from here on. The value returned
            ' at the end is only the result of the last call that ran, such as the deductions
            ' select, the NI code select or the audit insert.
            blnOpenandPayEmployee = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", lngPKEmployee, mcolEmployeeAEOs)

            'populates collection of Employee's Deductions
            mcolEmployeeDeductions = New clsEmployeeAdditionDeductions
            blnOpenandPayEmployee = gobjVELRERIX.TorteTecSelectEmployeeDeductions(lngPKEmployee, mcolEmployeeDeductions)

            'deletes any Employee Ded/Adds that have no remaining balances.
            DeleteDeductionsWithNoBalance(mcolEmployeeDeductions, gobjGlobalData.CurrentEmployee, mObjPay)

            'builds the Employee's display name
            strFullName = ""
            ' Builds "Surname, Forenames", or "Surname, initials" when the company does not
            ' display forenames, or the surname alone when forenames are empty. The name is used
            ' only in the messages below.
            With gobjGlobalData.CurrentEmployee
                If .Forenames <> "" Then

                    If gobjGlobalData.CurrentCompany.DisplayForenames Then
                        strFullName = .Surname & ", " & .Forenames
                    Else
                        strFullName = .Surname & ", " & GetInitialsFromName(.Forenames)
                    End If
                Else
                    strFullName = .Surname
                End If

            End With

            ' strPayNICode is the first letter of the employee's NI code. It drives the deceased
            ' check, the retiree check and the audit text. An employee with no NI code link stops
            ' here with a warning, and the function returns False.
            If gobjGlobalData.CurrentEmployee.FKLUNICode > 0 Then
                objNICOdes = New clsLUNICodes
                blnOpenandPayEmployee = gobjVELRERIX.TorteTecSelectEntity("LUNICode", gobjGlobalData.CurrentEmployee.FKLUNICode, objNICOdes)
                strPayNICode = LeftString(objNICOdes.Item(1).NICode, 1)
            Else
                DisplayWarningMessage("Final payment after leaving should be entered in the first pay period of the following tax year")
                Exit Function
            End If

            'enumerates through the LUPayrollStatus table matching the following Status' codes
            Dim blnLeftCompany As Boolean = False
            Dim blnOnHold As Boolean = False
            Dim objPayrollStatuss As clsLUPayrollStatuss
            Dim objPayrollStatus As clsLUPayrollStatus

            objPayrollStatuss = New clsLUPayrollStatuss

            SelectLUPayrollStatusRecords(objPayrollStatuss)

            ' Status text is matched exactly against "Left", "On-hold" and "Deceased". The flag is
            ' set when the employee's status key equals that row's key.
            For Each objPayrollStatus In objPayrollStatuss.CollectionObj
                With objPayrollStatus
                    If .PayrollStatus = "Left" Then

                        If gobjGlobalData.CurrentEmployee.FKLUPayrollStatus = .PKLUPayrollStatus Then
                            blnLeftCompany = True
                        End If

                    ElseIf .PayrollStatus = "On-hold" Then

                        If gobjGlobalData.CurrentEmployee.FKLUPayrollStatus = .PKLUPayrollStatus Then
                            blnOnHold = True
                        End If

                    ElseIf .PayrollStatus = "Deceased" Then

                        If gobjGlobalData.CurrentEmployee.FKLUPayrollStatus = .PKLUPayrollStatus Then
                            blnDeceased = True
                        End If

                    End If
                End With
            Next objPayrollStatus

            If blnLeftCompany Then

                ' A leaver whose last closed pay was the final period of the year, found by
                ' comparing TaxWM with lngPayWMs, cannot be paid again this year. The method shows
                ' a warning and returns False.
                If mObjPay.TaxWM = lngPayWMs And gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusClosed Then
                    DisplayWarningMessage("Final payment after leaving should be entered in the first pay period of the following tax year")
                    Exit Function
                End If
                CheckLeaveDate(blnLeftCompany, objPays.Count)

            End If

            If blnDeceased Then

                ' A deceased employee with any P451 status, unless on NI letter X, is switched to
                ' tax code BR on a non-cumulative basis before the leave date is checked.
                If gobjGlobalData.CurrentEmployee.P451Status.Length > 0 And strPayNICode <> "X" Then
                    gobjGlobalData.CurrentEmployee.CurTaxCode = "BR"
                    gobjGlobalData.CurrentEmployee.CumulativeTaxBasis = False
                End If

                CheckLeaveDate(blnDeceasedLeave, objPays.Count)

            End If

            blnOpenAndPay = True

            mblnFinalPayment = False
            blnFinalPayment = False
            BonusArrears = False

            FinalWage = False

            ' The leaver and deceased questions are asked only outside bulk processing. In bulk
            ' runs these employees carry on with blnOpenAndPay still True.
            If (blnLeftCompany Or blnDeceased) And Not gobjGlobalData.BulkProcess Then

                'Finds out whether a pay period is being processed after leaving
                If blnDeceased And gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusOpened Then

                    objPayPeriods = New clsPays
                    If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPayPeriods) Then
                        If objPayPeriods.Count > 0 Then
                            If objPayPeriods.Item(objPays.Count).PayStatus = modEnums.qgPayStatus.qgPayStatusClosed Then
                                objUpdateOldEmployeeStartObject = objPays.Item(objPays.Count).PayDate
                            Else
                                If objPayPeriods.Count > 1 Then
                                    If objPayPeriods.Item(objPays.Count - 1).PayStatus = modEnums.qgPayStatus.qgPayStatusClosed Then
                                        objUpdateOldEmployeeStartObject = objPays.Item(objPays.Count - 1).PayDate
                                    End If
                                End If
                            End If

                        End If
                    End If

                    If Not objUpdateOldEmployeeStartObject = #1/1/1800# Then
                        If CDate2Julian(objUpdateOldEmployeeStartObject) > CDate2Julian(gobjGlobalData.CurrentEmployee.LeaveDate) Then
                            blnPayPeriodafterLeaving = True
                        End If
                    End If

                End If

                If blnPayPeriodafterLeaving Then

                    'issue-0018468 - prevent double payment
                    If MsgBox("Have you completed a P45 for this employee?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Yes Then
                        gobjGlobalData.CurrentEmployee.CumulativeTaxBasis = False

                        If gobjGlobalData.CurrentEmployee.CurTaxCode = "NT" Then
                            gobjGlobalData.CurrentEmployee.CurTaxCode = "NT"
                        Else
                            gobjGlobalData.CurrentEmployee.CurTaxCode = "0T"
                        End If

                    Else

                    End If

                    objNICOdes = New clsLUNICodes

                    ' Moves the employee to the NI code whose letter is X. The loop has no Exit
                    ' For, so if several codes start with X, the last one in the collection wins.
                    SelectLUNICodeRecords(objNICOdes)

                    For Each varSelected In objNICOdes.CollectionObj
                        If LeftString(varSelected.NICode, 1) = "X" Then
                            gobjGlobalData.CurrentEmployee.FKLUNICode = varSelected.PKLUNICode
                        End If
                    Next varSelected

                    FinalWage = True
                    blnFinalPayment = True
                    mblnFinalPayment = True
                Else
                    'issue-0018468 - prevent double payment
                    If MsgBox("Is this a Final Payment ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Yes Then

                        blnFinalPayment = True
                        mblnFinalPayment = True

                        objFinalPaymentForm = New frmFinalPayment
                        With objFinalPaymentForm
                            .ShowDialog()

                            blnOpenAndPay = Not (.CancelForm)
                            BonusArrears = .BonusArrears
                            FinalWage = .FinalWage
                            .Dispose()

                        End With

                    Else
                        blnOpenAndPay = False

                        If blnLeftCompany Then
                            strMessage = strFullName & " has left. Status must be changed to ACTIVE to process."
                        ElseIf blnDeceased Then
                            strMessage = strFullName & " is Deceased. Status must be changed to ACTIVE to process."
                        Else
                            strMessage = strFullName & " is On-Hold. Status must be changed to ACTIVE to process."
                        End If

                        DisplayInformationMessage(strMessage)

                    End If
                End If

            End If

            If blnOpenAndPay Then

                'Defaults the calculated status to false
                Calculated = False

                'recreates the Pay objects each time an employee is opened and paid.
                If Not gobjGlobalData.BureauBulkPay Then

                    If mcolPayNIs Is Nothing Then
                        mcolPayNIs = New clsPayNIs
                    Else
                        mcolPayNIs.Clear()
                    End If

                    If mcolPayAdditions Is Nothing Then
                        mcolPayAdditions = New clsPayAdditionDeductions
                    Else
                        mcolPayAdditions.Clear()
                    End If

                    If mcolPayDeductions Is Nothing Then
                        mcolPayDeductions = New clsPayAdditionDeductions
                    Else
                        mcolPayDeductions.Clear()
                    End If

                    If mcolPayPensionFunds Is Nothing Then
                        mcolPayPensionFunds = New clsPayPensionFunds
                    Else
                        mcolPayPensionFunds.Clear()
                    End If

                    If mcolPayHolidays Is Nothing Then
                        mcolPayHolidays = New clsPayHolidays
                    Else
                        mcolPayHolidays.Clear()
                    End If

                End If

                mobjPayNIRebate = Nothing

                'Gets the next pay period details when a payee is brought up
                If objPays.Count > 0 Then
                    ' mObjPay is refreshed from the history read at the start. Its FinalPayment
                    ' flag takes the answer given above before the period is chosen.
                    mObjPay = GetLatestPayPeriodObject(objPays)

                    mObjPay.FinalPayment = blnFinalPayment
                    'Flags either an existing pay to restart or first pay period to be created.
                    If mObjPay Is Nothing Then
                        PopulateEmployeesPayPeriod(qgPayPeriodEnum.qgPayPeriodFirst)
                    Else
                        'Finds out which part of the pay process has been completed
                        Select Case gobjGlobalData.CurrentEmployee.LastPayStatus
                            ' Select Case takes the first matching branch, so every status listed
                            ' here is handled in this block. Only Opened and Back Processed
                            ' reaches a later branch, where it starts from the first period.
                            Case modEnums.qgPayStatus.qgPayStatusBonusArrearWage, modEnums.qgPayStatus.qgPayStatusClosed, modEnums.qgPayStatus.qgPayStatusFinalBasicWage, modEnums.qgPayStatus.qgPayStatusNone, modEnums.qgPayStatus.qgPayStatusOpened, modEnums.qgPayStatus.qgPayStatusOpenandPaid
                                ' The last period number for each frequency is 53 weekly, 54
                                ' two-weekly, 56 four-weekly, and mint_RTI_UNPAID for the others.
                                ' An employee whose last closed pay is that period is told the
                                ' year is already paid, and no period is populated.
                                Select Case gobjGlobalData.PayFrequency
                                    Case qgPayFrequencyEnum.qgPayFreqWeekly
                                        intLastPayDate = 53
                                    Case qgPayFrequencyEnum.qgPayFreqTwoWeekly
                                        intLastPayDate = 54
                                    Case qgPayFrequencyEnum.qgPayFreqFourWeekly
                                        intLastPayDate = 56
                                    Case qgPayFrequencyEnum.qgPayFreqMonthly
                                        intLastPayDate = mint_RTI_UNPAID
                                    Case qgPayFrequencyEnum.qgPayFreqQuarterly
                                        intLastPayDate = mint_RTI_UNPAID
                                    Case qgPayFrequencyEnum.qgPayFreqHalfYearly
                                        intLastPayDate = mint_RTI_UNPAID
                                    Case qgPayFrequencyEnum.qgPayFreqYearly
                                        intLastPayDate = mint_RTI_UNPAID
                                End Select

                                If gobjGlobalData.CurrentEmployee.LastPayWM = intLastPayDate And gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusClosed Then
                                    DisplayInformationMessage(strFullName & " has already been paid for the last pay period in the current tax year")
                                Else
                                    ' Any status here other than Closed reopens the current
                                    ' period. A Closed last pay moves on to the next period.
                                    If gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusBonusArrearWage Or gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusFinalBasicWage Or _
                                        gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusNone Or gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusOpened Or gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusOpenandPaid Then
                                        PopulateEmployeesPayPeriod(qgPayPeriodEnum.qgPayPeriodCurrent)
                                    Else
                                        PopulateEmployeesPayPeriod(qgPayPeriodEnum.qgPayPeriodnext)
                                    End If
                                End If

                                ' For the extra week-based periods 53, 54 and 56,
                                ' PayDateInNextTaxYear decides whether the pay date has moved into
                                ' the next tax year. If so, the lock is released, controls are
                                ' disabled and save-and-next is cleared. Under bulk processing the
                                ' employee is also marked to be skipped.
                                If mObjPay.TaxWM = 53 Or mObjPay.TaxWM = 54 Or mObjPay.TaxWM = 56 Then
                                    mblnPayDateinNextYear = False
                                    mblnPayDateinNextYear = PayDateInNextTaxYear()

                                    If mblnPayDateinNextYear Then
                                        blnEmployeeLocked = False
                                        SetEmployeeLock(blnEmployeeLocked, "Cancel")
                                        EnableControls(False, False, False)
                                        SaveAndNext = False
                                        SaveAndNextPayPeriod = 0
                                        Calculated = False
                                        If gobjGlobalData.BulkProcess Then
                                            SkipEmployee = True
                                        End If
                                    End If
                                End If
                            Case modEnums.qgPayStatus.qgPayStatusOpened
                                'pay period has not been closed so asks if you want to start again
                                strMessage = strFullName & " has not been closed for this pay period." & vbCrLf & _
                                    "Do you want to start the pay period again for this employee ?"
                                intChoice = MsgBox(strMessage, (MsgBoxStyle.Question + MsgBoxStyle.YesNo), gobjGlobalData.CurrentVariant.ApplicationTitle)
                                If intChoice = vbYes Then
                                    'Sets the last tax week ready for restarting the employee's payroll during the same tax period.
                                    If gobjGlobalData.CurrentEmployee.LastTaxWM <> mObjPay.TaxWM Then
                                        gobjGlobalData.CurrentEmployee.LastTaxWM = mObjPay.TaxWM
                                        gobjGlobalData.CurrentEmployee.LastPayWM = mObjPay.PayWM
                                        PopulateEmployeesPayPeriod(qgPayPeriodEnum.qgPayPeriodnext)
                                    Else
                                        PopulateEmployeesPayPeriod(qgPayPeriodEnum.qgPayPeriodCurrent)
                                    End If
                                Else
                                    CalculationMode = qgCalculationModeEnum.qgCalculationModeLoad

                                    mblnRestartExistingPayPeriod = False

                                    'populates all paye variables from previous week as a default
                                    PopulateEmployeesLastPayPeriod()
                                End If

                            Case modEnums.qgPayStatus.qgPayStatusOpenedandBackProcessed
                                PopulateEmployeesPayPeriod(qgPayPeriodEnum.qgPayPeriodFirst)
                            Case modEnums.qgPayStatus.qgPayStatusClosed
                                PopulateEmployeesPayPeriod(qgPayPeriodEnum.qgPayPeriodnext)
                        End Select
                    End If
                Else
                    'If first time pay then the Open and Pay process starts here bypassing all above checks
                    PopulateEmployeesPayPeriod(qgPayPeriodEnum.qgPayPeriodFirst)
                    mObjPay.FinalPayment = blnFinalPayment
                End If

                'issue-0018300
                If Not gobjGlobalData.BulkProcess Then
                    ' A True result from NESTCalculationChecks means the checks failed. The open
                    ' and pay is abandoned: the next check is flagged as aborted, the form is
                    ' reset, and the function returns False.
                    If NESTCalculationChecks(mObjPay.PayDate, mObjPay.FKLUPayFrequency, mObjPay.TaxWM) Then
                        ' Nest checks failed so abandon the Open & Pay process
                        AbortCalculationForNextCheck = True
                        Reset_Renamed()
                        Exit Function
                    End If

                    ' Worker changes are pulled from the pension provider only when the company's
                    ' last sync is more than seven days old.
                    If gobjGlobalData.CurrentCompany.LastSyncedWithPensionProvider < System.DateTime.Now.AddDays(-7) Then
                        RetrieveWorkerChangesFromPensionSync()
                    End If
                End If

                objPays = Nothing

                ' Set when the pay date has moved into the next tax year during bulk processing.
                ' The function returns False, so the caller moves past this employee.
                If SkipEmployee Then
                    'clean up
                    objPays = Nothing
                    objNICOdes = Nothing
                    objPayrollStatus = Nothing
                    objPayrollStatuss = Nothing

                    Exit Function
                End If

                If Not gobjGlobalData.BulkProcess Then
                    If gobjGlobalData.CurrentEmployee.Subcontractor Then
                        objEOYs = New clsEoytotals
                        'get the CIS return status - only required at end of year
                        If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", gobjGlobalData.CurrentCompany.PKCompany, objEOYs) Then

                            objLUPayFrequencys = New clsLUPayFrequencys
                            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentEmployee.FKLUPayFrequency, objLUPayFrequencys) Then

                                ' Only monthly and longer frequencies give a period number for the
                                ' CIS check. Week-based frequencies leave lngPayPeriod at 0, so
                                ' the check is skipped. These names are compared with their exact
                                ' case.
                                strSelectedPayFrequency = objLUPayFrequencys.Item(1).PayFrequency

                                Select Case strSelectedPayFrequency
                                    Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                                        lngPayPeriod = mObjPay.PayWM
                                    Case "Weekly", "2-weekly", "4-weekly"
                                End Select

                            End If
                            'if zero then its week or day based
                            If lngPayPeriod > 0 Then
                                ' The end-of-year totals row at the month's position holds the CIS
                                ' monthly return status. "S" there means it has already been
                                ' submitted for the company.
                                If objEOYs.Item(lngPayPeriod).CISMRStatus = "S" Then
                                    DisplayWarningMessage("The CIS Monthly Return has already been submitted for this company.")
                                End If

                            End If
                        End If
                    End If
                End If

                Dim blnHoldPopulateMode As Boolean

                'Sets the pay period date when an employee is first opened
                blnHoldPopulateMode = Populated
                Populated = False
                'Pay Day Masked Edit Box
                If mecPayslipDate.Text = DateEmpty() Or _
                        mecPayslipDate.Text = "30/12/1899" Then
                    dtmPayslipDate = FormatString(mObjPay.PayDate, "dd/MM/yyyy")
                    mecPayslipDate.Text = FormatString(mObjPay.PayDate, "dd/MM/yyyy")

                Else
                    'issue-0017475 - prevent cross calc entering new tax year
                    dtmPayslipDate = FormatString(mecPayslipDate.Text, "dd/MM/yyyy")
                End If
                'PayslipDate in mObjPay may not be same as selected on the screen.
                If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                    mecPayslipDate.Text = FormatString(dtmTodayDate, "dd/MM/yyyy")
                    dtmPayslipDate = FormatString(mecPayslipDate.Text, "dd/MM/yyyy")
                End If

                ' Warns about retirement age only when the NI letter is none of c, C, S or X.
                ' Under bureau bulk pay the warning goes to the anomaly report instead of a
                ' message box.
                If IsEmployeeARetiree(gobjGlobalData.CurrentEmployee, dtmPayslipDate) _
                And InStr(1, "cCSX", strPayNICode) = 0 Then
                    strMessage = "Employee has reached retirement age." & vbCrLf & vbCrLf & _
                    "NI Code may need to be changed."

                    If Not gobjGlobalData.BureauBulkPay Then
                        DisplayInformationMessage(strMessage)
                    Else
                        gobjGlobalData.AnomalyReport = strMessage
                    End If

                End If

                ' In bulk processing the pay record wins when it has a real pay date. When it
                ' still holds the #1/1/1800# marker, the date is taken from the box instead.
                If gobjGlobalData.BulkProcess Then
                    If mObjPay.PayDate <> #1/1/1800# Then
                        mecPayslipDate.Text = FormatString(mObjPay.PayDate, "dd/MM/yyyy")
                    Else
                        mObjPay.PayDate = FormatString(mecPayslipDate.Text, "dd/MM/yyyy")
                    End If

                End If

                ValidateControl("mecPayslipDate")

                CheckHolCredAnniversary()

                Populated = blnHoldPopulateMode

                ' The employee's age on the pay date selects the minimum wage, along with the tax
                ' year, apprentice status, blnKeepFTP and the period end date. A basic rate that
                ' is not numeric is treated as 0 in the comparison.
                intAge = Age(gobjGlobalData.CurrentEmployee.DOB, mObjPay.PayDate, 0)
                dblMinWage = GetNationalMinimumWage(intSystemDateYear, intAge, blnKeepFTP, gobjGlobalData.CurrentEmployee.Apprentice, dtmCurrentEndDate)

                If IsNumeric(txtBasicRate.Text) Then
                    dblBasicHourlyRate = txtBasicRate.Text
                End If

                RateLessThanNMW(dblBasicHourlyRate, dblMinWage, True)

                strNINumber = ""

                ' A True result means the age-related check changed the NI code. strNEWNIC1Letter
                ' carries the new letter and intApprentice the new NI code key. The employee, the
                ' first pay NI row and the refund code are all moved to it, and an audit record
                ' notes the change.
                If ChangeAgeRelatedNICodes(strPayNICode, intApprentice, gobjGlobalData.CurrentEmployee.DOB, qgNICodeAgeCheckOperation.qgOpenAndPay, strNEWNIC1Letter, strNINumber, mObjPay.PayDate, gobjGlobalData.CurrentEmployee.Apprentice, gobjGlobalData.CurrentEmployee.ApprenticeshipEndDate) Then

                    cboNICCode.Text = strNEWNIC1Letter
                    gobjGlobalData.CurrentEmployee.FKLUNICode = intApprentice
                    'mark the employee so that the changes will be sent
                    If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                        gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate

                    End If
                    If gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee) Then

                    End If
                    'if there are NIs remaining then they need the same ni code as the employee maintenance
                    If mcolPayNIs.Count > 0 Then
                        mcolPayNIs.Item(1).FKLUNICode = intApprentice
                    End If
                    mlngNIRefundCode = gobjGlobalData.CurrentEmployee.FKLUNICode
                    strAuditMessage = "NI code letter has changed from " & strPayNICode & " to " & strNEWNIC1Letter

                    blnOpenandPayEmployee = InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, strAuditMessage, "", "", gobjGlobalData.CurrentUser.UserName, False)

                End If

                If Not gobjGlobalData.CurrentEmployee.Director Then

                    ' For a non-director on NI letter J, L, S or Z with more than one pay record,
                    ' the NI code on the latest record is compared with the current letter. When
                    ' they differ, the rebate form is created without being shown. Its Recalc(1)
                    ' fills in earnings by band and NI totals for the previous code (NICode1) and
                    ' the current one (NICode2), and these are copied into the module fields.
                    If cboNICCode.Text = "J" Or _
                        cboNICCode.Text = "L" Or cboNICCode.Text = "S" Or cboNICCode.Text = "Z" Then
                        objPays = New clsPays
                        blnOpenandPayEmployee = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPays)
                        If objPays.Count > 1 Then

                            If gobjVELRERIX.TorteTecSelectEntity("LUNICode", objPays.Item(objPays.Count).FKLUNICode, objNICOdes) Then
                                If Not objNICOdes.Item(1).NICode.StartsWith(cboNICCode.Text) Then
                                    frmNICRebateForm = New frmNICRebate
                                    With frmNICRebateForm
                                        'returns earnings and the nic values from the previous nic code used for the employee
                                        .txtNICode.Text = cboNICCode.Text
                                        .Recalc(1)

                                        mlngNICode1LUNICode = .NICode1LUNICode

                                        mdblNICode1UptoLEL = .NICode1UptoLEL
                                        mdblNICode1LELtoET = .NICode1LELtoET
                                        mdblNICode1ETtoUAP = .NICode1ETtoUAP
                                        mdblNICode1UAPtoUEL = .NICode1UAPtoUEL
                                        mdblNICode1AboveUEL = .NICode1AboveUEL

                                        mdblNICode1NIEE = .NICode1NIEE
                                        mdblNICode1NIER = .NICode1NIER
                                        mdblNICode1NITotal = .NICode1NITotal
                                        mdblNICode1LELtoST = .NICode1LELtoST
                                        mdblNICode1STtoPT = .NICode1SecTtoPriT
                                        mdblNICode1PTtoUAP = .NICode1PriTtoUAP
                                        mdblNICode1LELtoPT = .NICode1LELtoPT
                                        mdblNICode1PTtoST = .NICode1PriTtoSecT
                                        mdblNICode1STtoUEL = .NICode1SecTtoUEL

                                        mdblNICode2UptoLEL = .NICode2UptoLEL
                                        mdblNICode2LELtoET = .NICode2LELtoET
                                        mdblNICode2ETtoUAP = .NICode2ETtoUAP
                                        mdblNICode2UAPtoUEL = .NICode2UAPtoUEL
                                        mdblNICode2AboveUEL = .NICode2AboveUEL

                                        mdblNICode2NIEE = .NICode2NIEE
                                        mdblNICode2NIER = .NICode2NIER
                                        mdblNICode2NITotal = .NICode2NITotal
                                        mdblNICode2LELtoST = .NICode2LELtoST
                                        mdblNICode2STtoPT = .NICode2SecTtoPriT
                                        mdblNICode2PTtoUAP = .NICode2PriTtoUAP
                                        mdblNICode2LELtoPT = .NICode2LELtoPT
                                        mdblNICode2PTtoST = .NICode2PriTtoSecT
                                        mdblNICode2STtoUAP = .NICode2SecTtoUAP
                                        mdblNICode2LELtoPT = .NICode2LELtoPT
                                        mdblNICode2PTtoST = .NICode2PriTtoSecT
                                        mdblNICode2STtoUEL = .NICode2SecTtoUEL

                                    End With

                                End If

                            End If

                        End If

                    End If

                End If

            End If

            'Holds the original No of Pay Weeks from the Pay Screen
            mlngOriginalNoPayWksAdd = Pay.NoWksPay
            mlngOriginalNoPayWksDed = Pay.NoWksPay

            frmMDI.DisableButtons()

            objPays = Nothing
            objNICOdes = Nothing
            objPayrollStatus = Nothing
            objPayrollStatuss = Nothing
        End If

        ' Reached only on the normal path, which is where OpenAndPaying is cleared.
        OpenAndPaying = False
        Return blnOpenandPayEmployee

ErrLabel:
        ' When the error came from the NORSAVEL source, with case ignored, the source is renamed
        ' to this method before the same error number and description are raised again to the
        ' caller.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.OpenandPayEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With


    End Function

End Class
