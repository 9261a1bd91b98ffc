' Builds and adjusts the current employee's pay on the main payroll form. It covers
' salary-exchange pension additions, holiday pay totals, standard basic pay, payslip dates for
' week-based calendars, pay-week numbers, director start-date checks and reducing basic pay for
' statutory payments. ClearPayRecords and ReturnStandardBasicPay both work basic pay out from the
' pay frequency, salaried flag, standard hours, rate and pro-rata settings of
' gobjGlobalData.CurrentEmployee. ClearPayRecords writes the result into mObjPay, while
' ReturnStandardBasicPay only returns it. AdjustForStatPayments can call ReturnStandardBasicPay
' and then subtracts the statutory amounts that ClearPayRecords zeroes. Each method renames an
' error source equal to the project name to its own name, then either shows the error or raises it
' again.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Applies a salary-exchange pension amount as a pay addition. If a pay addition already points
    ''' at the company addition whose description equals vstrPensionName, its amount is overwritten.
    ''' Otherwise a company addition is created when none matched, and a new pay addition row is
    ''' appended. The function returns True even when no row was added or changed. It returns False
    ''' only after an error has been shown through DisplayErrorMessage.
    ''' </summary>
    Public Function AddSalaryExchangeAddition(ByVal vblnAddSalaryExchangePension As Boolean, ByVal vdblSalaryExchangePen As Double, ByVal vstrPensionName As String) As Boolean
        Dim lblnAddition As Boolean
        Dim llngPKSalaryExchange As Long
        Dim llngFKCustomer As Long
        Dim llngFKBillingRate As Long
        Dim llngFKDepartment As Long
        Dim llngNL As Long
        Dim lblnFound As Boolean
        Dim lobjAdditionDeduction As clsAdditionDeduction
        Dim lcolAdditionDeductions As clsAdditionDeductions
        Dim lobjPayAdd As clsPayAdditionDeduction

        On Error GoTo ErrLabel

        lobjAdditionDeduction = New clsAdditionDeduction

        lcolAdditionDeductions = New clsAdditionDeductions
        ' The first company addition flagged SalaryExchange whose Description equals the pension
        ' name exactly wins. Its key, customer, billing rate, department and ledger keys are
        ' copied for later use.
        If gobjVELRERIX.TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lcolAdditionDeductions) Then
            For Each lobjAdditionDeduction In lcolAdditionDeductions.CollectionObj
                If lobjAdditionDeduction.SalaryExchange And vstrPensionName = lobjAdditionDeduction.Description Then
                    'Is a salary exchange Addition
                    llngPKSalaryExchange = lobjAdditionDeduction.PKAdditionDeduction
                    llngFKCustomer = lobjAdditionDeduction.FKCustomer
                    llngFKBillingRate = lobjAdditionDeduction.FKBillingRate
                    llngFKDepartment = lobjAdditionDeduction.FKDepartment
                    llngNL = lobjAdditionDeduction.FKGeneralLedger
                    lblnFound = True
                    Exit For
                End If
            Next
        End If

        'SEE IF PAYADDDEDADDITION IS ALREADY APPLIED
        For Each lobjPayAdd In mcolPayAdditions.CollectionObj
            ' The test uses the company addition that matched the pension name. A pay addition
            ' that is already applied has its amount replaced, not added to.
            If lblnFound And lobjPayAdd.SalaryExchange And lobjPayAdd.FKAdditionDeduction = llngPKSalaryExchange Then
                ' The loop does not exit after a match, so every applied pay addition for that
                ' company addition gets the new amount. Setting the flag stops a second row from
                ' being added below.
                lblnAddition = True
                lobjPayAdd.Amount = vdblSalaryExchangePen
                ' The grossed-up amount is kept equal to the amount, so no grossing-up is applied
                ' to salary exchange.
                lobjPayAdd.GrossedUpAmount = lobjPayAdd.Amount
            End If
        Next
        'Else add 
        If Not lblnAddition Then
            If Not lblnFound Then
                ' The insert's Boolean result replaces the found flag, so a failed insert means no
                ' pay addition is added. The key variables passed in here are the ones copied onto
                ' the new row below.
                lblnFound = InsertSalaryExchangeAddition(vstrPensionName, vblnAddSalaryExchangePension, llngPKSalaryExchange, llngFKCustomer, llngFKBillingRate, llngFKDepartment, llngNL)
            End If

            If lblnFound Then
                ' The new row comes from PayAdditions.Add, while the duplicate check above walked
                ' mcolPayAdditions.
                lobjPayAdd = PayAdditions.Add("")
                With lobjPayAdd
                    .PKPayAdditionDeduction = -1
                    .FKAdditionDeduction = llngPKSalaryExchange

                    ' The blanking calls run before the global bank and payment-method values are
                    ' copied. Any change they make to those values is what the new row receives.
                    If gobjGlobalData.FKBankAccount = 0 Then
                        SetBankDetailstoBlank()
                    End If

                    If gobjGlobalData.FKLUPaymentMethod = 0 Then
                        SetPaymentMethodtoBlank()
                    End If

                    .FKBankAccount = gobjGlobalData.FKBankAccount
                    .FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod
                    .FKPay = Pay.PKPay

                    .Hours = False
                    .NumberOfHours = 0
                    ' Rate is held as text. With Option Strict Off the string is converted to
                    ' whatever type the property has.
                    .Rate = "0.0000"
                    .Amount = vdblSalaryExchangePen
                    .GrossedUpAmount = .Amount

                    .BFLoanAmount = 0
                    .BFLoanDeduction = 0

                    .FKCustomer = llngFKCustomer
                    .FKBillingRate = llngFKBillingRate
                    .FKDepartment = llngFKDepartment
                    .FKGeneralLedger = llngNL
                    .SalaryExchange = True

                End With
            End If
        End If

        AddSalaryExchangeAddition = True

        Exit Function

ErrLabel:

        ' Only errors whose source is the project name are renamed. Errors from other components
        ' keep their source, and the error is then shown rather than raised again.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.AddSalaryExchangeAddition"
            End If
        End With

        DisplayErrorMessage(Err)
    End Function
    ''' <summary>
    ''' Totals three figures from the current pay's additions and deductions. Holiday pay comes from
    ''' additions whose addition/deduction record is flagged HolidayPay. Holiday additions come from
    ''' additions flagged HolidayCredits. Holiday deductions come from deductions flagged
    ''' HolidayCredits. For example, additions of 100 (HolidayPay) and 50 (HolidayCredits) with a
    ''' deduction of 20 (HolidayCredits) give 100, 50 and 20.
    ''' </summary>
    Public Function ReturnHolidayPay(ByRef rdblHolidayPay As Double, ByRef rdblHolidayAdditions As Double, ByRef rdblHolidayDeductions As Double) As Boolean

        Dim lobjPayAddition As clsPayAdditionDeduction
        Dim lcolAdditionDeductions As clsAdditionDeductions
        Dim lobjPayDeduction As clsPayAdditionDeduction

        On Error GoTo ErrLabel

        ' The outputs are zeroed first so that repeated calls do not accumulate. On an error they
        ' can hold partial sums when the error is raised to the caller.
        rdblHolidayPay = 0
        rdblHolidayAdditions = 0
        rdblHolidayDeductions = 0

        For Each lobjPayAddition In mcolPayAdditions.CollectionObj

            ' A fresh collection is made for each lookup so that Item(1) always refers to this pay
            ' item's record. An item whose lookup returns False is skipped.
            lcolAdditionDeductions = New clsAdditionDeductions

            If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", lobjPayAddition.FKAdditionDeduction, lcolAdditionDeductions) Then
                ' Only the first matching addition or deduction record is checked. Holiday pay
                ' and holiday credits are both summed.
                If lcolAdditionDeductions.Item(1).HolidayPay Then
                    rdblHolidayPay = rdblHolidayPay + lobjPayAddition.Amount
                End If
                If lcolAdditionDeductions.Item(1).HolidayCredits Then
                    rdblHolidayAdditions = rdblHolidayAdditions + lobjPayAddition.Amount
                End If
            End If

        Next

        For Each lobjPayDeduction In mcolPayDeductions.CollectionObj
            lcolAdditionDeductions = New clsAdditionDeductions

            ' For deductions only the HolidayCredits flag counts. A deduction flagged HolidayPay
            ' adds nothing to any total.
            If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", lobjPayDeduction.FKAdditionDeduction, lcolAdditionDeductions) Then
                If lcolAdditionDeductions.Item(1).HolidayCredits Then
                    rdblHolidayDeductions = rdblHolidayDeductions + lobjPayDeduction.Amount
                End If
            End If

        Next

        ReturnHolidayPay = True

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.ReturnHolidayPay"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    'UPGRADE_WARNING: Event cmdPrintP45.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdPrintP45_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintP45.Click
        ' Opens report 41 in print preview with no field values. InitReport receives Nothing as
        ' its second argument. Errors are shown to the user, not raised.
        Dim lobjReportValues As clsReportValues

        On Error GoTo ErrLabel

        lobjReportValues = New clsReportValues

        lobjReportValues.ReportId = 41
        lobjReportValues.NoFields = True
        lobjReportValues.PrintPreview = True

        InitReport(lobjReportValues, Nothing)

        lobjReportValues = Nothing

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.cmdPrintP45_Click"
            End If
        End With
        DisplayErrorMessage(Err)

    End Sub
    ''' <summary>
    ''' Resets the current pay to its defaults. It zeroes the statutory amounts on mObjPay, works
    ''' out basic pay afresh, clears the absence and statutory pay collections, and resets the
    ''' auto-enrolment flags. If the pay frequency matches no case, lint_STD_PAY_WK stays 0 and
    ''' basic pay is only reformatted.
    ''' </summary>
    Public Sub ClearPayRecords()
        Dim lint_STD_PAY_WK As Integer
        Dim llngProRataCalculationTypes As Long

        On Error GoTo ErrLabel

        With mObjPay
            .SAP = 0
            .SMP = 0
            .SPP = 0
            .SSP = 0
            .SharedPL = 0
        End With

        ' Sets the divisor used below as Salary / (12 / lint_STD_PAY_WK). With a value of 1 the
        ' salary is divided by 12, with 3 by 4, and with 6 by 2; for example 24000 becomes 2000,
        ' 6000 and 12000. The annual case takes mint_RTI_UNPAID as it stands.
        Select Case gobjGlobalData.PayFrequency
            Case qgPayFrequencyEnum.qgPayFrequencyMonthly
                lint_STD_PAY_WK = 1
            Case qgPayFrequencyEnum.qgPayFrequencyFortnightly_2_Week
                lint_STD_PAY_WK = 2
            Case qgPayFrequencyEnum.qgPayFrequencyFortnightly_4_Week
                lint_STD_PAY_WK = 4
            Case qgPayFrequencyEnum.qgPayFrequencySpecifiedWeekly
                lint_STD_PAY_WK = 1
            Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                lint_STD_PAY_WK = 3
            Case qgPayFrequencyEnum.qgPayFrequencyFourWeekly
                lint_STD_PAY_WK = 6
            Case qgPayFrequencyEnum.qgPayFrequencyAnnually
                lint_STD_PAY_WK = mint_RTI_UNPAID
        End Select

        Select Case gobjGlobalData.PayFrequency
            Case qgPayFrequencyEnum.qgPayFrequencyFortnightly_2_Week, qgPayFrequencyEnum.qgPayFrequencyFortnightly_4_Week, qgPayFrequencyEnum.qgPayFrequencySpecifiedWeekly

                With gobjGlobalData.CurrentEmployee
                    If .Salaried Then
                        mObjPay.BasicHrs = 0
                        mObjPay.BasicRate = 0
                        ' Salary is multiplied by the number of weeks already on the pay record,
                        ' so a salary of 500 with NoWksPay of 2 gives 1000.
                        mObjPay.BasicPay = gobjGlobalData.CurrentEmployee.Salary * mObjPay.NoWksPay

                    Else
                        'IF ANY OTHER PAY FREQ USE MONTHLY CALCULATION
                        If gobjGlobalData.CurrentUser.QPayMode Then
                            'we no longer allow hourly employees to be changed to salaried employees, new construction at 22/02/05
                            'this code will now allow for new processing reqirements
                            mObjPay.BasicHrs = .StdHours * mObjPay.NoWksPay
                            mObjPay.BasicRate = .PayRate
                            mObjPay.BasicPay = mObjPay.BasicHrs * mObjPay.BasicRate
                        End If
                    End If
                End With
            Case qgPayFrequencyEnum.qgPayFrequencyMonthly, qgPayFrequencyEnum.qgPayFrequencyWeekly, qgPayFrequencyEnum.qgPayFrequencyAnnually, qgPayFrequencyEnum.qgPayFrequencyFourWeekly
                With gobjGlobalData.CurrentEmployee
                    If .Salaried Then
                        ' Pro-rata applies only on a monthly payroll to a salaried employee
                        ' flagged ProRataFirstPayment whose LastPayWM is below 1. VB's And
                        ' evaluates all three parts.
                        If .ProRataFirstPayment And .LastPayWM < 1 And gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly Then
                            With mObjPay
                                .BasicHrs = 0
                                .BasicRate = 0
                                llngProRataCalculationTypes = gobjGlobalData.CurrentEmployee.ProRataCalculationType

                                ' A calculation type outside 0 to 2 zeroes hours and rate but
                                ' leaves BasicPay at its previous value.
                                If llngProRataCalculationTypes >= 0 AndAlso llngProRataCalculationTypes <= 2 Then
                                    'CHECK THAT IT FALLS WITHIN THE RULES
                                    Select Case llngProRataCalculationTypes
                                        Case 0
                                            ' Type 0 pays the salary per calendar day, so 36500 /
                                            ' 365 * 10 days gives 1000.
                                            .BasicPay = ((gobjGlobalData.CurrentEmployee.Salary / 365) * gobjGlobalData.CurrentEmployee.ProRataDaysWorked)

                                        Case 1
                                            ' Type 1 divides by 261 days instead, so 26100 / 261 *
                                            ' 10 gives 1000.
                                            .BasicPay = ((gobjGlobalData.CurrentEmployee.Salary / 261) * gobjGlobalData.CurrentEmployee.ProRataDaysWorked)
                                        Case 2
                                            ' Type 2 pays a month's salary scaled by the share of
                                            ' working days, using the pay date on mObjPay. For
                                            ' example, 24000 / 12 = 2000, and 2000 * 10 / 20 gives
                                            ' 1000.
                                            .BasicPay = ((gobjGlobalData.CurrentEmployee.Salary / 12) * (gobjGlobalData.CurrentEmployee.ProRataDaysWorked / WorkingDaysInMonth(mObjPay.PayDate)))
                                    End Select
                                End If
                            End With
                        Else
                            With mObjPay
                                .BasicHrs = 0
                                .BasicRate = 0
                                .BasicPay = gobjGlobalData.CurrentEmployee.Salary / (12 / lint_STD_PAY_WK)
                            End With
                        End If

                    Else
                        'IF ANY OTHER PAY FREQ USE MONTHLY CALCULATION
                        If gobjGlobalData.CurrentUser.QPayMode Then
                            'we no longer allow hourly employees to be changed to salaried employees
                            'this code will now allow for new processing reqirements
                            mObjPay.BasicHrs = .StdHours / (12 / lint_STD_PAY_WK)
                            mObjPay.BasicRate = .PayRate
                            mObjPay.BasicPay = mObjPay.BasicHrs * mObjPay.BasicRate
                        End If
                    End If
                End With
        End Select

        With mObjPay
            ' Basic pay is passed through the currency format string and assigned back. This
            ' rounds it to that format by implicit conversion under Option Strict Off.
            .BasicPay = FormatString(.BasicPay, mstr_CURRENCY_FORMAT)
        End With

        mcolPayAbsences.Clear()
        mcolPaySAPs.Clear()
        mcolPaySicks.Clear()
        mcolPaySMPs.Clear()
        mcolPaySPPs.Clear()
        mcolPayASPPs.Clear()
        mcolPaySharedPLs.Clear()

        ' The auto-enrolment state flags are reset so that a new pay starts without earlier
        ' opt-in, opt-out or postponement decisions.
        mblnAutoEnrolEmployee = False
        mblnPostponedWorker = False
        mblnDBTransitionalPeriod = False
        mblnOptinNow = False
        mblnOptOutNow = False

        Exit Sub

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.ClearPayRecords"
            End If
        End With

        DisplayErrorMessage(Err)

    End Sub
    ''' <summary>
    ''' Works out the standard basic pay with the same rules as ClearPayRecords but without writing
    ''' to mObjPay. The differences are these. The week count comes from txtPayWeeks, falling back
    ''' to the frequency value when it is blank. Hourly pay on week-based frequencies does not
    ''' depend on QPay mode. The pro-rata month uses the payslip date on the form. The result is
    ''' formatted to currency, and a pro-rata type outside 0 to 2 returns 0.
    ''' </summary>
    Public Function ReturnStandardBasicPay() As Double
        Dim ldblBasicPay As Double
        Dim lint_STD_PAY_WK As Integer
        Dim ldblNoWks As Double
        Dim ldblPayRate As Double
        Dim llngProRataCalculationTypes As Long

        On Error GoTo ErrLabel

        Select Case gobjGlobalData.PayFrequency
            Case qgPayFrequencyEnum.qgPayFrequencyMonthly
                lint_STD_PAY_WK = 1
            Case qgPayFrequencyEnum.qgPayFrequencyFortnightly_2_Week
                lint_STD_PAY_WK = 2
            Case qgPayFrequencyEnum.qgPayFrequencyFortnightly_4_Week
                lint_STD_PAY_WK = 4
            Case qgPayFrequencyEnum.qgPayFrequencySpecifiedWeekly
                lint_STD_PAY_WK = 1
            Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                lint_STD_PAY_WK = 3
            Case qgPayFrequencyEnum.qgPayFrequencyFourWeekly
                lint_STD_PAY_WK = 6
            Case qgPayFrequencyEnum.qgPayFrequencyAnnually
                lint_STD_PAY_WK = mint_RTI_UNPAID
        End Select

        Select Case gobjGlobalData.PayFrequency
            Case qgPayFrequencyEnum.qgPayFrequencyFortnightly_2_Week, qgPayFrequencyEnum.qgPayFrequencyFortnightly_4_Week, qgPayFrequencyEnum.qgPayFrequencySpecifiedWeekly

                With gobjGlobalData.CurrentEmployee
                    If .Salaried Then
                        ldblNoWks = 0
                        ldblPayRate = 0
                        'GET NO OF WEEKS
                        If txtPayWeeks.Text = "" Then
                            ldblBasicPay = gobjGlobalData.CurrentEmployee.Salary * lint_STD_PAY_WK
                        Else
                            ' CInt rounds the typed week count to a whole number. Non-numeric text
                            ' raises an error that is passed on to the caller.
                            ldblBasicPay = gobjGlobalData.CurrentEmployee.Salary * CInt(txtPayWeeks.Text)
                        End If
                    Else
                        'GET NO OF HOURS
                        If txtPayWeeks.Text = "" Then
                            ' For hourly staff the hours are standard hours times weeks, so 37.5
                            ' hours over 2 weeks at a rate of 10 gives 750.
                            ldblNoWks = gobjGlobalData.CurrentEmployee.StdHours * lint_STD_PAY_WK
                        Else
                            ldblNoWks = gobjGlobalData.CurrentEmployee.StdHours * CInt(txtPayWeeks.Text)
                        End If
                        ldblPayRate = gobjGlobalData.CurrentEmployee.PayRate

                        ldblBasicPay = ldblNoWks * ldblPayRate
                    End If
                End With
            Case qgPayFrequencyEnum.qgPayFrequencyMonthly, qgPayFrequencyEnum.qgPayFrequencyWeekly, qgPayFrequencyEnum.qgPayFrequencyAnnually, qgPayFrequencyEnum.qgPayFrequencyFourWeekly
                With gobjGlobalData.CurrentEmployee
                    If .Salaried Then
                        'CHANGES SO THAT SALARY STARTS FROM THE CORRECT DATE
                        If .ProRataFirstPayment And .LastPayWM < 1 And gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly Then
                            ldblNoWks = 0
                            ldblPayRate = 0
                            'CHECK PRO-RATA CALC TYPE
                            llngProRataCalculationTypes = gobjGlobalData.CurrentEmployee.ProRataCalculationType

                            If llngProRataCalculationTypes >= 0 AndAlso llngProRataCalculationTypes <= 2 Then
                                'CHECK THAT IT FALLS WITHIN THE RULES
                                Select Case llngProRataCalculationTypes
                                    Case 0
                                        ldblBasicPay = ((gobjGlobalData.CurrentEmployee.Salary / 365) * gobjGlobalData.CurrentEmployee.ProRataDaysWorked)
                                    Case 1
                                        ldblBasicPay = ((gobjGlobalData.CurrentEmployee.Salary / 261) * gobjGlobalData.CurrentEmployee.ProRataDaysWorked)
                                    Case 2
                                        ' The working days come from the month of the date typed
                                        ' in the payslip date box. A box that CDate cannot parse
                                        ' raises an error.
                                        ldblBasicPay = ((gobjGlobalData.CurrentEmployee.Salary / 12) * (gobjGlobalData.CurrentEmployee.ProRataDaysWorked / WorkingDaysInMonth(CDate(mecPayslipDate.Text))))
                                End Select
                            End If
                        Else
                            'SET MONTHLY PAY
                            ldblNoWks = 0
                            ldblPayRate = 0
                            ldblBasicPay = gobjGlobalData.CurrentEmployee.Salary / (12 / lint_STD_PAY_WK)
                        End If
                    Else

                        'CORRECT FORMAT OF BASIC PAY FIELD
                        ldblNoWks = FormatString(gobjGlobalData.CurrentEmployee.StdHours / (12 / lint_STD_PAY_WK), mstr_CURRENCY_FORMAT)
                        ldblPayRate = gobjGlobalData.CurrentEmployee.PayRate

                        ldblBasicPay = ldblNoWks * ldblPayRate
                    End If
                End With
        End Select

        ldblBasicPay = FormatString(ldblBasicPay, mstr_CURRENCY_FORMAT)
        ReturnStandardBasicPay = ldblBasicPay

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.ReturnStandardBasicPay"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Looks up the pay date for a week number in the company's week, two-week or four-week
    ''' calendar and writes it into the payslip date box as day/month/year text. Any other frequency
    ''' leaves the box unchanged. The function returns True unless an error is raised.
    ''' </summary>
    Public Function SetPayslipDateByPayWM(ByVal lngPayWeek As Integer, ByVal lngPayFrequency As qgPayFrequencyEnum) As Boolean

        Dim lobjCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim lobjCompanyFourWeeks As clsCompanyFourWeeks
        Dim lobjCompanyWeeks As clsCompanyWeeks
        Dim lobjCompanyTwoWeek As clsCompanyTwoWeek
        Dim lobjCompanyFourWeek As clsCompanyFourWeek
        Dim lobjCompanyWeek As clsCompanyWeek

        On Error GoTo ErrLabel

        'ONLY NEED TO LOOK FOR A PAY DATE WHEN WE ARE DEALING WITH 2WK, 4WK OR 1WK (Not in this case)

        Select Case lngPayFrequency
            Case qgPayFrequencyEnum.qgPayFrequencySpecifiedWeekly

                lobjCompanyWeeks = New clsCompanyWeeks

                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyWeeks) Then
                    For Each lobjCompanyWeek In lobjCompanyWeeks.CollectionObj
                        ' The loop does not stop at a match, so if several rows share the week
                        ' number the last one's date is shown. No match leaves the box as it was.
                        If lobjCompanyWeek.WeekNumber = lngPayWeek Then
                            mecPayslipDate.Text = FormatString(lobjCompanyWeek.PayDate, "dd/MM/yyyy")
                        End If
                    Next
                End If

            Case qgPayFrequencyEnum.qgPayFrequencyFortnightly_2_Week

                lobjCompanyTwoWeeks = New clsCompanyTwoWeeks

                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyTwoWeeks) Then
                    For Each lobjCompanyTwoWeek In lobjCompanyTwoWeeks.CollectionObj
                        If lobjCompanyTwoWeek.WeekNumber = lngPayWeek Then
                            mecPayslipDate.Text = FormatString(lobjCompanyTwoWeek.PayDate, "dd/MM/yyyy")
                        End If
                    Next
                End If

            Case qgPayFrequencyEnum.qgPayFrequencyFortnightly_4_Week

                lobjCompanyFourWeeks = New clsCompanyFourWeeks

                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyFourWeeks) Then
                    For Each lobjCompanyFourWeek In lobjCompanyFourWeeks.CollectionObj
                        If lobjCompanyFourWeek.WeekNumber = lngPayWeek Then
                            mecPayslipDate.Text = FormatString(lobjCompanyFourWeek.PayDate, "dd/MM/yyyy")
                        End If
                    Next
                End If

        End Select

        SetPayslipDateByPayWM = True

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.SetPayslipDateByPayWM"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Only runs its check when the employee's last pay status is Left, Suspended or Rejoin, the
    ''' holiday percentage is positive, and the pay has not been calculated. The parentheses make
    ''' the three status tests one group joined to the other conditions by And. It returns True
    ''' unless an error is raised.
    ''' </summary>
    Public Function AnalyseHolidayCredits(ByVal vlngPKPay As Integer, ByVal vdblHolidayPayAccruedThisPeriod As Double) As Boolean

        Dim lobjPayHoliday As clsPayHoliday

        On Error GoTo ErrLabel

        If (gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgLastPayStatusLeft Or gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgLastPayStatusSuspended Or gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgLastPayStatusRejoin) And gobjGlobalData.CurrentEmployee.HolidayGPPer > 0 And Not HasBeenCalculated Then
            If mcolPayHolidays.Count > 0 Then
                lobjPayHoliday = mcolPayHolidays.Item(1)
                'UPGRADE_NOTE: Object lobjPayHoliday may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
                lobjPayHoliday = Nothing
            End If
        End If


        AnalyseHolidayCredits = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.AnalyseHolidayCredits"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Removes every PaySick row linked to the given pay key and returns the Boolean reported by
    ''' the delete. Errors are raised again under a renamed source.
    ''' </summary>
    Private Function DeleteExistingSickRecords(ByVal vlngFKPay As Integer) As Boolean

        On Error GoTo ErrLabel

        DeleteExistingSickRecords = gobjVELRERIX.TorteTecDeleteEntityByFK("PaySick", "Pay", vlngFKPay)

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.DeleteExistingSickPayRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Handles a director whose director start date is after the pay date. In interactive use the
    ''' user is asked to continue. If they do, the director flag and date are cleared on the pay,
    ''' the employee and the form, and the employee is saved. In bulk processing nothing is cleared
    ''' and False is returned. In every other case, including non-directors, the result is True.
    ''' </summary>
    Private Function CheckDirStartDate(ByRef robjPay As VELRERIX.clsPay) As Boolean

        Dim lblnProceed As Boolean
        Dim lblnUpdateData As Boolean
        Dim lblnProceedWithDelete As Boolean
        Dim lstrMessageToShow As String

        On Error GoTo ErrLabel

        lblnUpdateData = True
        lblnProceedWithDelete = True

        With gobjGlobalData.CurrentEmployee
            'check if director
            If .Director Then
                If CDate(.DirectorDate) > CDate(robjPay.PayDate) Then
                    If Not gobjGlobalData.BulkProcess Then
                        lstrMessageToShow = "The employee director start date is later than the payslip date. " & Chr(13) & Chr(10) & "If you continue you will need to reinstate the director information. " & Chr(13) & Chr(10) & "Do you wish to Continue?"

                        If MsgBox(lstrMessageToShow, CType(MsgBoxStyle.Information + MsgBoxStyle.OkCancel, MsgBoxStyle)) = MsgBoxResult.Ok Then
                            lblnProceedWithDelete = True
                        Else
                            lblnProceedWithDelete = False
                        End If
                    Else
                        lblnProceedWithDelete = False
                    End If

                    If lblnProceedWithDelete Then

                        robjPay.Director = False
                        ' The director date is reset to a fixed placeholder date rather than left
                        ' empty, on both the pay and the employee.
                        robjPay.DirectorDate = #1/1/1800#

                        .Director = False
                        .DirectorDate = #1/1/1800#
                        .ApplyDirectorNIRules = False

                        mecDirectorStartDate.Text = DateEmpty()
                        chkDirector.CheckState = System.Windows.Forms.CheckState.Unchecked

                        'CHANGE ROWSTATE
                        If .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If

                        lblnUpdateData = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                    End If
                End If
            End If
        End With

        CheckDirStartDate = lblnProceedWithDelete

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.CheckDirStartDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' For week-based frequencies the pay week is recalculated from the pay date. The result counts
    ''' whole weeks from 6 April of the year in the first four characters of the tax-year box, plus
    ''' one. A date 14 days after that gives Int(14 / 7) + 1 = 3, and 6 days after gives 1. Other
    ''' frequencies copy the current pay week. The function returns True unless an error is raised.
    ''' </summary>
    Private Function ValidatePayWM(ByRef rlngPayWm As Integer, ByVal vdatPayDate As Date, ByVal vlngCurrentPayWm As Integer) As Boolean

        Dim llngCurrentTaxYear As Integer

        On Error GoTo ErrLabel

        ValidatePayWM = True

        'check that the paywm is valid for the assumed paywm period
        Select Case gobjGlobalData.PayFrequency
            Case qgPayFrequencyEnum.qgPayFrequencyFortnightly_2_Week, qgPayFrequencyEnum.qgPayFrequencyFortnightly_4_Week, qgPayFrequencyEnum.qgPayFrequencySpecifiedWeekly
                llngCurrentTaxYear = CInt(LeftString(My.Forms.frmMDI.cboTaxYear.Text, 4))
                ' DateValue drops any time part before the day difference is taken. Int rounds
                ' down, so a pay date one day before 6 April gives Int(-1 / 7) + 1 = 0.
                rlngPayWm = Int((DateValue(vdatPayDate).ToOADate - DateSerial(llngCurrentTaxYear, 4, 6).ToOADate) / 7) + 1
            Case Else

                rlngPayWm = vlngCurrentPayWm

        End Select

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.ValidatePayWM"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Reduces basic pay for statutory payments and writes the result back to the basic pay box. In
    ''' interactive use the typed basic pay is taken first. The reduction runs only when a statutory
    ''' or sick collection has rows or an SAP, SMP, SPP or SSP amount is positive. After
    ''' ClearPayRecords, with nothing added back, it does not run. The function returns True unless
    ''' an error is raised.
    ''' </summary>
    Private Function AdjustForStatPayments() As Boolean

        On Error GoTo ErrLabel

        AdjustForStatPayments = True

        If Not gobjGlobalData.BulkProcess Then
            'CHECK TO SEE IF THE BASIC PAY HAS BEEN OVERWRITTEN
            mObjPay.BasicPay = txtBasicPay.Text
        End If


        'ADJUST BASIC PAY TO TAKE INTO ACCOUNT SAPS AND SMPS IF ANY
        If mcolPaySAPs.Count > 0 Or mcolPaySMPs.Count > 0 Or mcolPaySPPs.Count > 0 Or mcolPayASPPs.Count > 0 Or mcolPaySharedPLs.Count > 0 Or mcolPaySicks.Count > 0 Or _
            mObjPay.SAP > 0 Or mObjPay.SMP > 0 Or mObjPay.SPP > 0 Or mObjPay.SSP > 0 Then
            'IF STAT PAY HAS BEEN OVERWRITTEN - IGNORE THIS OR ELSE ANOMOLIES APPEAR

            Select Case BasicPayAdjustment
                ' Mode 0 subtracts all five statutory amounts, SharedPL included, and never goes
                ' below zero. In QPay mode it first resets basic pay to the standard figure. For
                ' example, a basic of 2000 with SMP 600 and SSP 100 gives 1300, while statutory
                ' pay of 2500 gives 0.00.
                Case 0
                    If gobjGlobalData.CurrentUser.QPayMode Then
                        mObjPay.BasicPay = ReturnStandardBasicPay()
                    End If

                    If mObjPay.BasicPay - (mObjPay.SAP + mObjPay.SMP + mObjPay.SPP + mObjPay.SharedPL + mObjPay.SSP) > 0 Then
                        mObjPay.BasicPay = mObjPay.BasicPay - (mObjPay.SAP + mObjPay.SMP + mObjPay.SPP + mObjPay.SharedPL + mObjPay.SSP)
                    Else
                        mObjPay.BasicPay = "0.00"
                    End If

                Case 1
                    ' Mode 1 replaces basic pay with zero whenever any statutory pay is present.
                    mObjPay.BasicPay = "0.00"
                Case 2

                    ' Mode 2 leaves basic pay as it is and only reformats the box. The line below
                    ' writes the same value again.
                    txtBasicPay.Text = FormatString(mObjPay.BasicPay, mstr_CURRENCY_FORMAT)

            End Select

        End If


        ' The box is refreshed on every path, so it always shows the formatted basic pay held on
        ' mObjPay.
        txtBasicPay.Text = FormatString(mObjPay.BasicPay, mstr_CURRENCY_FORMAT)


        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.AdjustForStatPayments"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
