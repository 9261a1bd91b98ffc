' Splits one pay period's gross amount for the current employee into national-minimum-wage
' basic-plus-holiday earnings, a surplus, employer NI, pension contributions and a holiday credit,
' and returns these through the ByRef parameters. The gross amount is the pay record's basic pay
' plus allowances and SSP. First it looks up the period end date in the company calendar, gets the
' minimum wage rate and analyses additions and deductions. Then a BELDAVO.PAYEX object, created
' here and handed back to the caller, is configured and run through PAYE and NIC several times.
' When employer NI from the first run is zero, a loop settles the surplus against NI and pension
' to the penny; otherwise percentage gross-up formulas against the qualifying-earnings thresholds
' are used. PensionAutoEnrolment is checked at several points, and when it reports a new enrolment
' the function sets the flag and exits, returning False with the remaining outputs unset.
Imports System.IO
Imports NORSAVEL.modEnums
Imports NORSAVEL.modConstants
Imports DORVAVO
Imports TelreNia1718
Imports VELRERIX
Imports Microsoft.Office.Interop


Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Reads its inputs from mObjPay, gobjGlobalData and the form's controls. It returns True on
    ''' success and False when the surplus income ends negative or an early exit for auto-enrolment
    ''' happens. Runtime errors are re-raised to the caller.
    ''' </summary>
    Private Function UmbrellaCompanyCalculation(ByRef rdblBasicPay As Double,
                                                ByRef rdblUmbrellaTotalHolidayCredit As Double,
                                                ByRef rdblUmbrellaTotalEmployersNIC As Double,
                                                ByRef rdblUmbrellaGrossProfit As Double,
                                                ByRef rdblUmbrellaSurplusIncome As Double,
                                                ByRef rdblUmbrellaMPEE As Double,
                                                ByRef rdblUmbrellaMPER As Double,
                                                ByRef rdblPensionablePayEE As Double,
                                                ByRef rdblPensionablePayER As Double,
                                                ByRef rdblUmbrellaMPEEFirst As Double,
                                                ByRef rdblUmbrellaMPEESecond As Double,
                                                ByRef rlngenmPensionCalculationOperation As GalneRen.AutoEnrolment.Enums.PensionCalculationOperation,
                                                ByRef rdblNIEEForUmbrellaNPA As Double,
                                                ByRef rdblNIERForUmbrellaNPA As Double,
                                                ByRef rdblUmbrellaEmployeeEarnings As Double,
                                                ByRef robjPAYEX As BELDAVO.PAYEX,
                                                ByRef rblnAutoEnrolled As Boolean,
                                                ByRef rblnRefund As Boolean) As Boolean

        ' Purpose : The results are returned through the ByRef parameters as most are
        '           required in subsequent calculations.

        Dim lblnMinimumWageApplies As Boolean
        ' Set only inside the iterative loop, when the trial PAYEX basic pay falls below the
        ' minimum-wage earnings. Later it forces the employer pension to the baseline figure and
        ' keeps the holiday credit at least as large as the uplift.
        Dim lblnBasicEarningsChoppedOut As Boolean
        Dim lblnPensionApplicable As Boolean
        ' Local enrolment state, filled by CalculatePensionConts and PensionAutoEnrolment; it is
        ' kept apart from the caller's rblnAutoEnrolled, and both are tested before each enrolment
        ' check.
        Dim lblnAutoEnrolled As Boolean
        Dim lblnEJProRata As Boolean
        Dim lblnPassed As Boolean
        Dim lblnExceeds12WeeksIn2015 As Boolean
        Dim lblnResult As Boolean

        ' Despite the "lint" prefix these working amounts are Decimal or Double, so pence survive
        ' the Math.Round(…, 2) steps used throughout.
        Dim lintTotalHolidayCredit As Decimal
        Dim lintHolidayGPPerAdjusted As Double
        Dim lintBasicAndHolidayTotalForPensionCalculation, lintBasicAndHolidayTotal, lintBasicEarnings, lintTotalAllowances As Decimal
        Dim lintBasicEarningsRemaining, lintEmployersNIBand3ForPensionCalculation, lintEmployersNIBand3, lintEarningsBand12 As Decimal
        Dim lintEmployersPensionContribution, lintAdditionalHours, lintOEBand3 As Decimal
        Dim lintEmployeesNIBand3, lintEEBand3, lintAdditionToBasicPasSupplementary, lintTaxAndNIDeducted3 As Decimal
        Dim lintTaxNIAdded3, lintTotalBand3, lintEarningsBand3, lintEmployeesNIBand3ForPensionCalculation As Decimal
        Dim lintBasicHours, lintNationalMinimumWage, lintUplift, lintBasicAndHolidayEarnings As Decimal
        Dim lintEEContributionOnLimit, lintMPEE1, lintMPER1, lintBasicPlusHolidayEarningsAdditionLimit, lintLimitOfEarnings As Decimal
        Dim lintContributionsToMakePoundForPoundEE, lintContributionsToMakePoundForPoundER As Double
        Dim lintEEContributionOnLimitStatPays, lintERContributionOnLimitStatPays As Double
        Dim lintOrigERContribution, lintNetPay, lintNIER, lintBasicNICatLEL As Decimal
        Dim lintUmbrellaGrossProfit, lintUmbrellaSurplusIncome, lintUmbrellaSurplusIncomeBefore, lintSurplusEmpEarlier As Decimal
        ' lintSurplusInst and lintSurplusEmp are the two successive surplus estimates; the loops
        ' below end only when they agree to the penny.
        Dim lintSurplusInst, lintSurplusEmp, lintAdjustmentToEmployeesNIContributions, lintActual As Decimal
        Dim lintEEContributionNew, lintERContributionNew As Decimal
        Dim lintUmbrellaMPEE, lintUmbrellaMPER, lintTotalEmployersNIC, lintUmbrellaTotalHolidayCredit, lintBasicPay As Decimal
        ' Becomes 0.01 when the NI loop settles by the one-penny rule; that penny is added to the
        ' employer pension figure at the end.
        Dim lintAdd As Double
        ' Lower and upper qualifying-earnings thresholds scaled to the number of weeks in this
        ' payment; they are used only inside the iterative branch.
        Dim lintEarningsLimit, lintUEL As Double
        Dim ldblUpperQualifyingEarnings, ldblLowerQualifyingEarnings As Double
        ' Multiplier for the thresholds in the non-iterative branch; PayWks of zero (monthly and
        ' longer) counts as one period.
        Dim ldblQualifyingPeriods As Double
        Dim ldblHolidayCreditEarnings As Double

        Dim lenmPensionCalculationOperation As GalneRen.AutoEnrolment.Enums.PensionCalculationOperation

        Dim lintMonths As Integer
        Dim lintAge As Integer
        Dim llngTaxYear As Integer
        Dim llngPayFrequencyVal As Integer
        Dim lstrPayFrequency As String = ""
        Dim ldteDateTo As Date

        Dim lobjWeeksWorked As VELRERIX.clsCompanyWeek
        Dim lobjWeeksWorkedS As VELRERIX.clsCompanyWeeks
        Dim lobjTwoWeeksWorked As VELRERIX.clsCompanyTwoWeek
        Dim lobjTwoWeeksWorkedS As VELRERIX.clsCompanyTwoWeeks
        Dim lobjFourWeeksWorked As VELRERIX.clsCompanyFourWeek
        Dim lobjFourWeeksWorkedS As VELRERIX.clsCompanyFourWeeks
        Dim lobjMonthsWorked As VELRERIX.clsCompanyMonth
        Dim lobjMonthsWorkedS As VELRERIX.clsCompanyMonths
        Dim lobjLUNICodes As VELRERIX.clsLUNICodes

        ' Stays True unless the final surplus income is negative.
        lblnPassed = True

        ' Any runtime error jumps to errHandler, which re-raises it, so ByRef outputs may be left
        ' partly written.
        On Error GoTo errHandler

        lintAdd = 0
        ' The developer message boxes appear only when a "QTAC DEV MSG" folder exists beside the
        ' executable, and each one blocks until dismissed.
        If Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
            MsgBox("Umbrella calc")
        End If
        ' Uses the first four characters of the tax year text, e.g. a TaxYear beginning "2015"
        ' gives 2015, which is used below for the minimum wage lookup, the PAYEX tax year and the
        ' date comparison.
        llngTaxYear = LeftString(gobjGlobalData.TaxYear, 4)
        ' #1/1/1800# marks a missing date of birth, in which case a fixed age is used instead of
        ' calling Age.
        If gobjGlobalData.CurrentEmployee.DOB = #1/1/1800# Then
            'default age chosen in the absence of DOB.
            lintAge = 22
        Else
            ' Age is measured at the current system date, not at the period end date.
            lintAge = Age(gobjGlobalData.CurrentEmployee.DOB, Now, lintMonths)
        End If
        ' ReturnPayFrequency gives a numeric frequency code and fills lstrPayFrequency; only codes
        ' 2, 3 and 4 are matched below, and any other code uses the monthly calendar.
        llngPayFrequencyVal = ReturnPayFrequency(gobjGlobalData.CurrentEmployee.PKEmployee, lstrPayFrequency)

        Select Case llngPayFrequencyVal
            Case 2 'qgPayFrequencyEnum.qgPayFrequencyWeekly
                lobjWeeksWorkedS = New VELRERIX.clsCompanyWeeks
                ' If the calendar lookup fails or no entry matches mObjPay.PayWM, ldteDateTo keeps
                ' the Date default of 1 January year 1, which is earlier than any tax-year date,
                ' so the flag below becomes True.
                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjWeeksWorkedS) Then
                    For Each lobjWeeksWorked In lobjWeeksWorkedS.CollectionObj
                        If lobjWeeksWorked.WeekNumber = mObjPay.PayWM Then
                            ldteDateTo = lobjWeeksWorked.WeekEndDate
                            Exit For
                        End If
                    Next
                End If
            Case 3 'qgPayFrequencyEnum.qgPayFrequency2Weekly
                lobjTwoWeeksWorkedS = New VELRERIX.clsCompanyTwoWeeks
                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjTwoWeeksWorkedS) Then
                    For Each lobjTwoWeeksWorked In lobjTwoWeeksWorkedS.CollectionObj
                        If lobjTwoWeeksWorked.WeekNumber = mObjPay.PayWM Then
                            ldteDateTo = lobjTwoWeeksWorked.WeekEndDate
                            Exit For
                        End If
                    Next
                End If
            ' Four-weekly entries are matched on the same WeekNumber/PayWM pairing as weekly and
            ' two-weekly ones.
            Case 4 'qgPayFrequencyEnum.qgPayFrequency4Weekly
                lobjFourWeeksWorkedS = New VELRERIX.clsCompanyFourWeeks
                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjFourWeeksWorkedS) Then
                    For Each lobjFourWeeksWorked In lobjFourWeeksWorkedS.CollectionObj
                        If lobjFourWeeksWorked.WeekNumber = mObjPay.PayWM Then
                            ldteDateTo = lobjFourWeeksWorked.WeekEndDate
                            Exit For
                        End If
                    Next
                End If
            ' Month entries are matched on MonthNumber and give MonthEndDate rather than
            ' WeekEndDate.
            Case Else 'Case qgPayFrequencyEnum.qgPayFrequencyMonthly ' Monthly
                lobjMonthsWorkedS = New VELRERIX.clsCompanyMonths
                If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjMonthsWorkedS) Then
                    For Each lobjMonthsWorked In lobjMonthsWorkedS.CollectionObj
                        If lobjMonthsWorked.MonthNumber = mObjPay.PayWM Then
                            ldteDateTo = lobjMonthsWorked.MonthEndDate
                            Exit For
                        End If
                    Next
                End If
        End Select

        ' Compares the period end with the date CDate parses from "01/10/" plus the tax-year
        ' start; CDate parses by the current culture, so the day/month order follows the machine's
        ' settings.
        If ldteDateTo < CDate("01/10/" & llngTaxYear) Then
            lblnExceeds12WeeksIn2015 = True
        Else
            lblnExceeds12WeeksIn2015 = False
        End If

        ' The local flag is still False here, so only the caller's flag decides. lintBasicPay is
        ' still zero, and a True result ends the function at once with a False return value.
        If lblnAutoEnrolled = False And rblnAutoEnrolled = False Then
            If PensionAutoEnrolment(lintBasicPay, lblnAutoEnrolled, gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname, gobjGlobalData.CurrentEmployee.StaffNo, lblnEJProRata, lintBasicPay, EJThisPeriod) = True Then
                rblnAutoEnrolled = True
                Exit Function
            End If
        End If

        ' The minimum wage rate depends on tax year, age, the date flag above, the apprentice flag
        ' and the period end date.
        lintNationalMinimumWage = GetNationalMinimumWage(llngTaxYear, lintAge, lblnExceeds12WeeksIn2015, gobjGlobalData.CurrentEmployee.Apprentice, ldteDateTo)
        lintBasicHours = mObjPay.BasicHrs
        ' AnalyseAdditions fills its arguments ByRef from the pay additions. They include
        ' allowances, extra hours, the total holiday credit, the employer pension contribution and
        ' the adjusted holiday percentage.
        lblnResult = AnalyseAdditions(lintBasicAndHolidayTotalForPensionCalculation, lintBasicAndHolidayTotal, lintBasicEarnings, lintTotalAllowances, lintBasicEarningsRemaining, lintEmployersNIBand3ForPensionCalculation, lintEmployersNIBand3, lintTotalHolidayCredit, lintEarningsBand12, lintEmployersPensionContribution, lintAdditionalHours, lintOEBand3, lintHolidayGPPerAdjusted)
        lintBasicHours = lintBasicHours + lintAdditionalHours
        ' Holiday uplift = hours × minimum wage × holiday percentage, rounded to pence; e.g. 37.5
        ' h × 7.20 × 12.07% = 270 × 0.1207 = 32.589, giving 32.59.
        lintUplift = Math.Round(lintBasicHours * lintNationalMinimumWage * (gobjGlobalData.CurrentEmployee.HolidayGPPer / 100), 2)
        ' Reset before AnalyseDeductions, which may set it; it is subtracted from the gross in
        ' every later residual formula.
        lintAdditionToBasicPasSupplementary = 0

        'May have to be split up for insurance brackets,pensions,etc
        lblnResult = AnalyseDeductions(lintEmployeesNIBand3, lintEEBand3, lintAdditionToBasicPasSupplementary, lintTaxAndNIDeducted3, lintTaxNIAdded3, lintTotalBand3, lintEarningsBand3, lintEmployeesNIBand3ForPensionCalculation)
        ' Basic-plus-holiday earnings: continuing the example, 270 + 32.59 = 302.59, the minimum
        ' the employee is paid before any surplus.
        lintBasicAndHolidayEarnings = lintBasicHours * lintNationalMinimumWage
        lintBasicAndHolidayEarnings = lintBasicAndHolidayEarnings + lintUplift
        lintBasicAndHolidayEarnings = Math.Round(lintBasicAndHolidayEarnings, 2)

        ' Any PAYEX the caller passed in is replaced; the new object goes back to the caller
        ' through robjPAYEX.
        robjPAYEX = New BELDAVO.PAYEX
        ' Loads the earnings, SSP as a negative amount and the tax/NI already deducted into PAYEX
        ' for a gross-to-net run.
        Call SetPAYEProperties(robjPAYEX, lintBasicAndHolidayEarnings, -mObjPay.SSP, , , , , lintTaxAndNIDeducted3, , , lblnPensionApplicable, qgCalculationTypeEnum.qgCalculationTypeGrossToNet)

        With robjPAYEX
            .PIN = "100000PX8003HX01"
            .TaxYear = llngTaxYear
            ' Called before the WorkplacePensionQualEarn threshold properties are read below.
            .WorkplacePensions()

            ' Uses gobjGlobalData.PayFrequency rather than the code from ReturnPayFrequency.
            ' Weekly thresholds are multiplied by PayWks, and two- and four-weekly ones by
            ' PayWks/2 and PayWks/4. For example, a two-weekly payment covering 4 weeks gets twice
            ' the two-weekly thresholds.
            Select Case gobjGlobalData.PayFrequency
                Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                    .PayFreq = "W"
                    .PayWks = mObjPay.NoWksPay
                    lintEarningsLimit = .WorkplacePensionQualEarnLETWeekly * .PayWks
                    lintUEL = .WorkplacePensionQualEarnUETWeekly * .PayWks
                Case qgPayFrequencyEnum.qgPayFrequency2Weekly
                    .PayFreq = "2"
                    .PayWks = mObjPay.NoWksPay
                    lintEarningsLimit = .WorkplacePensionQualEarnLET2Weekly * .PayWks / 2
                    lintUEL = .WorkplacePensionQualEarnUET2Weekly * .PayWks / 2
                Case qgPayFrequencyEnum.qgPayFrequency4Weekly
                    .PayFreq = "4"
                    .PayWks = mObjPay.NoWksPay
                    lintEarningsLimit = .WorkplacePensionQualEarnLET4Weekly * .PayWks / 4
                    lintUEL = .WorkplacePensionQualEarnUET4Weekly * .PayWks / 4
                Case qgPayFrequencyEnum.qgPayFrequencyMonthly ' Monthly
                    .PayFreq = "M"
                    ' Monthly and annual payments use the period thresholds unscaled, with PayWks
                    ' set to zero.
                    .PayWks = 0
                    lintEarningsLimit = .WorkplacePensionQualEarnLETMonthly
                    lintUEL = .WorkplacePensionQualEarnUETMonthly
                Case qgPayFrequencyEnum.qgPayFrequencyAnnually ' Annually
                    .PayFreq = "A"
                    .PayWks = 0
                    lintEarningsLimit = .WorkplacePensionQualEarnLETAnnually
                    lintUEL = .WorkplacePensionQualEarnUETAnnually
                Case Else ' use monthly
                    .PayFreq = "M"
                    .PayWks = 0
                    lintEarningsLimit = .WorkplacePensionQualEarnLETMonthly
                    lintUEL = .WorkplacePensionQualEarnUETMonthly
            End Select

            ' The NI calculation method is the first character of the MDI form's combo text.
            .NICalc = LeftString(frmMDI.cboNICalc.Text, 1)

            ' In QPay mode the NI code is the first character of the code looked up by the
            ' employee's FKLUNICode. If the lookup fails, NICode is not set here.
            If gobjGlobalData.CurrentUser.QPayMode() Then
                lobjLUNICodes = New VELRERIX.clsLUNICodes
                lblnResult = gobjVELRERIX.TorteTecSelectEntity("LUNICode", gobjGlobalData.CurrentEmployee.FKLUNICode, lobjLUNICodes)
                If lblnResult Then
                    .NICode = LeftString(lobjLUNICodes.Item(1).NICode, 1)
                End If
            Else
                .NICode = cboNICCode.Text
            End If

            ' The first pension calculation runs on basic-plus-holiday earnings alone. It gives
            ' the baseline contributions lintMPEE1/lintMPER1, the calculation operation, the
            ' contribution rate in lintBasicPlusHolidayEarningsAdditionLimit, the enrolment flag
            ' and the earnings limit.
            lintEEContributionOnLimit = lintBasicAndHolidayEarnings
            CalculatePensionConts(lintEEContributionOnLimit, 0, _
                lintEEContributionOnLimit, 0, robjPAYEX, 0, _
                0, 0, 0, 0, 0, lblnMinimumWageApplies, lintMPEE1, lintMPER1, _
                lintEEContributionOnLimit, lintEEContributionOnLimit, 0, _
                lblnAutoEnrolled, lintBasicPlusHolidayEarningsAdditionLimit, lenmPensionCalculationOperation, False, lintLimitOfEarnings)

            lintContributionsToMakePoundForPoundEE = 0
            lintContributionsToMakePoundForPoundER = 0
            lintEEContributionOnLimitStatPays = 0
            lintERContributionOnLimitStatPays = 0

            ' When enrolled, the baseline amounts move into the pound-for-pound bucket (ADDITION)
            ' or the statutory-pay bucket (top-up), with the EE bucket taking lintMPER1 and the ER
            ' bucket lintMPEE1. The baseline is then zeroed, so formulas that subtract both
            ' lintMPER1 and the buckets count it once.
            If lblnAutoEnrolled Then
                If lenmPensionCalculationOperation = GalneRen.AutoEnrolment.Enums.PensionCalculationOperation.ADDITION Then  ' AE
                    lintContributionsToMakePoundForPoundEE = lintMPER1
                    lintContributionsToMakePoundForPoundER = lintMPEE1
                Else   ' Top up
                    lintEEContributionOnLimitStatPays = lintMPER1
                    lintERContributionOnLimitStatPays = lintMPEE1
                End If
                lintMPEE1 = 0
                lintMPER1 = 0
                lintBasicPlusHolidayEarningsAdditionLimit = 0
            Else 'No auto enrolment
                ' Without enrolment, the baseline employee contribution is returned directly. The
                ' employer one is kept in lintOrigERContribution and added back in the later
                ' surplus formulas.
                rdblUmbrellaMPEE = lintMPEE1
                lintOrigERContribution = lintMPER1
            End If

            'PAYE for employee
            rdblPensionablePayEE = lintEEContributionOnLimit
            ' Pension pay figures and the student loan are cleared, so this PAYE run measures tax
            ' and NI on the earnings alone.
            robjPAYEX.PensPay3 = 0
            robjPAYEX.PensPay = 0
            robjPAYEX.EePensPay3 = 0
            robjPAYEX.ErPensPay3 = 0
            robjPAYEX.EePens3 = 0
            .SLoanInd = 0
            .SLoanDedn = 0
            .PAYE()

            ' A negative TaxTP (a tax refund) is added into the net pay figure.
            If .TaxTP < 0 Then
                lintNetPay = .NetPay + .TaxTP
            Else
                lintNetPay = .NetPay
            End If
            ' Employer NI from this run decides between the iterative branch (zero) and the
            ' gross-up branch (non-zero) below.
            lintNIER = .NIER

            ' PAYErr is set to 32767 only around this NIC call and cleared after it. The
            ' NICRates(0, 27) value read meanwhile is used below as a percentage (÷ 100) in the
            ' gross-up formulas.
            .PAYErr = 32767
            .NIC()
            lintBasicNICatLEL = .NICRates(0, 27)
            .PAYErr = 0

            ' Gross profit = basic pay + allowances + SSP − (earnings + employer NI + baseline
            ' employer pension + supplementary addition), minus the enrolment buckets when
            ' enrolled; e.g. 1000 − 302.59 = 697.41 when the other terms are zero.
            If lblnAutoEnrolled Then
                lintUmbrellaGrossProfit = Math.Round(mObjPay.BasicPay + lintTotalAllowances + mObjPay.SSP - (lintBasicAndHolidayEarnings + lintNIER + lintMPER1 + lintAdditionToBasicPasSupplementary) - (lintContributionsToMakePoundForPoundEE + lintEEContributionOnLimitStatPays), 2)
            Else
                lintUmbrellaGrossProfit = Math.Round(mObjPay.BasicPay + lintTotalAllowances + mObjPay.SSP - (lintBasicAndHolidayEarnings + lintNIER + lintMPER1 + lintAdditionToBasicPasSupplementary), 2)
            End If

            ' Surplus = gross profit − the employer pension contribution from additions.
            ' Formatting with the currency format and converting back rounds it to pence.
            lintUmbrellaSurplusIncome = Format(lintUmbrellaGrossProfit - lintEmployersPensionContribution, mstr_CURRENCY_FORMAT)

            lintUmbrellaSurplusIncomeBefore = lintUmbrellaSurplusIncome
            lintSurplusEmpEarlier = lintUmbrellaSurplusIncome

            If lintNIER = 0 Then
                ' Adjustment and new employer pension are still zero, so the first estimate equals
                ' the surplus. Because lintSurplusEmp starts at zero, the loop runs unless the
                ' surplus is zero.
                lintSurplusInst = lintUmbrellaSurplusIncome - lintAdjustmentToEmployeesNIContributions - lintERContributionNew
                If Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                    MsgBox("begin Umbrella loop")
                End If
                ' Each pass pays estimate + earnings through NIC and subtracts the resulting
                ' employer NI and pension from the surplus. It repeats until two successive
                ' estimates agree to the penny, with no cap on the number of passes.
                Do While lintSurplusInst <> lintSurplusEmp
                    .BasicPay = lintSurplusInst + lintBasicAndHolidayEarnings
                    .NIC()
                    lintAdjustmentToEmployeesNIContributions = Math.Round(robjPAYEX.NIER, 2)
                    lintSurplusEmp = Math.Round(lintUmbrellaSurplusIncome - lintAdjustmentToEmployeesNIContributions - lintERContributionNew, 2)

                    ' If the trial basic pay drops below the minimum-wage earnings, pension is
                    ' based on the earnings and the pass is marked as chopped out.
                    If .BasicPay < lintBasicAndHolidayEarnings Then
                        lintActual = lintBasicAndHolidayEarnings
                        lblnBasicEarningsChoppedOut = True
                    Else
                        lintActual = lintSurplusEmp
                        lblnBasicEarningsChoppedOut = False
                    End If

                    ' The threshold-adjusted flags are cleared before each CalculatePensionConts
                    ' call, so one call's result does not carry into the next.
                    robjPAYEX.EEPensionablePayAdjustedByQEThresholds = False
                    robjPAYEX.ERPensionablePayAdjustedByQEThresholds = False

                    ' At or below the lower limit (within £1), contributions are taken on the
                    ' whole trial basic pay and the baseline figures are zeroed.
                    If lintBasicAndHolidayEarnings < lintEarningsLimit + 1 Then
                        lintActual = .BasicPay
                        Call CalculatePensionConts(lintActual, 0, _
                            lintActual, 0, robjPAYEX, 0, _
                            0, 0, 0, 0, 0, lblnMinimumWageApplies, lintEEContributionNew, lintERContributionNew, _
                            lintActual, 0, 0, _
                            lblnAutoEnrolled, lintBasicPlusHolidayEarningsAdditionLimit, lenmPensionCalculationOperation, False, 0)
                        lintMPER1 = 0
                        lintMPEE1 = 0
                        lintOrigERContribution = 0
                    Else
                        ' Above the upper limit, contributions are taken on the whole trial basic
                        ' pay and the baseline amounts are then subtracted, leaving only the part
                        ' owed on the surplus.
                        If lintActual + lintBasicAndHolidayEarnings > lintUEL Then
                            lintActual = .BasicPay
                            Call CalculatePensionConts(lintActual, 0, _
                                lintActual, 0, robjPAYEX, 0, _
                                0, 0, 0, 0, 0, lblnMinimumWageApplies, lintEEContributionNew, lintERContributionNew, _
                                lintActual, 0, 0, _
                                lblnAutoEnrolled, lintBasicPlusHolidayEarningsAdditionLimit, lenmPensionCalculationOperation, False, 0)
                            lintERContributionNew = lintERContributionNew - lintMPER1
                            lintEEContributionNew = lintEEContributionNew - lintMPEE1
                        Else
                            ' Between the limits, the calculation uses the surplus estimate and
                            ' passes True as the final argument, unlike the other calls here.
                            Call CalculatePensionConts(lintActual, 0, _
                                lintActual, 0, robjPAYEX, 0, _
                                0, 0, 0, 0, 0, lblnMinimumWageApplies, lintEEContributionNew, lintERContributionNew, _
                                lintActual, 0, 0, _
                                lblnAutoEnrolled, lintBasicPlusHolidayEarningsAdditionLimit, lenmPensionCalculationOperation, True, 0)
                        End If
                    End If
                    ' Once enrolled, no further contributions are taken from the surplus inside
                    ' the loop.
                    If lblnAutoEnrolled Then
                        lintEEContributionNew = 0
                        lintERContributionNew = 0
                    End If

                    ' Recomputes the estimate from the latest NI and pension, then reruns NIC on
                    ' estimate + earnings to compare.
                    lintSurplusInst = Math.Round(lintUmbrellaSurplusIncome - lintAdjustmentToEmployeesNIContributions - lintERContributionNew, 2)
                    .BasicPay = lintSurplusInst + lintBasicAndHolidayEarnings

                    .NIC()
                    ' umbrella additional NIC calculation
                    If lintAdjustmentToEmployeesNIContributions = Math.Round(robjPAYEX.NIER + 0.01, 2) Then
                        robjPAYEX.NIER = lintAdjustmentToEmployeesNIContributions
                    End If
                    If lintAdjustmentToEmployeesNIContributions = Math.Round(robjPAYEX.NIER - 0.01, 2) Then
                        robjPAYEX.NIER = lintAdjustmentToEmployeesNIContributions
                    End If

                    lintAdjustmentToEmployeesNIContributions = Math.Round(robjPAYEX.NIER, 2)

                    ' With zero employer NI, an estimate that reproduces itself is accepted as
                    ' settled.
                    If lintAdjustmentToEmployeesNIContributions = "0" Then
                        If lintSurplusInst = Math.Round(lintUmbrellaSurplusIncome - lintAdjustmentToEmployeesNIContributions - lintERContributionNew, 2) Then
                            lintSurplusEmp = lintSurplusInst
                        End If
                    End If

                    ' An employee estimate exactly one penny below the recomputed one is accepted.
                    ' The penny is recorded in lintAdd and later added to the employer pension, so
                    ' the totals still balance.
                    If lintSurplusEmp = Math.Round(lintUmbrellaSurplusIncome - lintAdjustmentToEmployeesNIContributions - lintERContributionNew - 0.01, 2) Then
                        lintSurplusInst = lintSurplusEmp
                        lintAdd = 0.01
                    Else
                        lintSurplusInst = Math.Round(lintUmbrellaSurplusIncome - lintAdjustmentToEmployeesNIContributions - lintERContributionNew, 2)
                    End If
                Loop
                If Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                    MsgBox("End Umbrella loop")
                End If
                ' When chopped out, the employer pension stays at the baseline and the original
                ' employer contribution is added back to the surplus instead of the new one.
                If lblnBasicEarningsChoppedOut = True Then
                    lintUmbrellaMPER = Math.Round(lintMPER1, 2)
                    lintSurplusEmp = lintUmbrellaSurplusIncome - lintAdjustmentToEmployeesNIContributions + lintOrigERContribution
                Else
                    lintUmbrellaMPER = Math.Round(lintMPER1 + lintERContributionNew, 2)
                    lintSurplusEmp = lintUmbrellaSurplusIncome - lintAdjustmentToEmployeesNIContributions - lintERContributionNew
                End If

                ' Employer NIC is taken as the residual: everything paid in minus earnings,
                ' surplus, employer pension, supplementary addition and buckets.
                lintTotalEmployersNIC = Math.Round(mObjPay.BasicPay + lintTotalAllowances - lintBasicAndHolidayEarnings - lintMPER1 - lintSurplusEmp - lintUmbrellaMPER - lintEmployersPensionContribution - lintAdditionToBasicPasSupplementary + lintMPER1 + mObjPay.SSP - lintEEContributionOnLimitStatPays - lintContributionsToMakePoundForPoundEE, 2)
                ' Basic pay is the gross left after employer NIC, employer pension, pension
                ' contribution from additions, supplementary addition and the enrolment buckets.
                lintBasicPay = mObjPay.BasicPay + lintTotalAllowances - lintAdditionToBasicPasSupplementary - lintTotalEmployersNIC - lintUmbrellaMPER - lintEmployersPensionContribution + mObjPay.SSP - (lintContributionsToMakePoundForPoundEE + lintEEContributionOnLimitStatPays)

                robjPAYEX.EEPensionablePayAdjustedByQEThresholds = False
                robjPAYEX.ERPensionablePayAdjustedByQEThresholds = False

                ' Contributions are recomputed on the final basic pay. If the employer figure
                ' differs from lintUmbrellaMPER, basic pay absorbs the difference so the gross
                ' stays fully allocated.
                Call CalculatePensionConts(lintBasicPay, 0, _
                    lintBasicPay, 0, robjPAYEX, 0, _
                    0, 0, 0, 0, 0, lblnMinimumWageApplies, lintEEContributionNew, lintERContributionNew, _
                    lintBasicPay, 0, 0, _
                    lblnAutoEnrolled, lintBasicPlusHolidayEarningsAdditionLimit, lenmPensionCalculationOperation, False, 0)

                If lintUmbrellaMPER <> lintERContributionNew Then
                    lintBasicPay = lintBasicPay + lintUmbrellaMPER - lintERContributionNew
                End If
            Else 'No Auto Enrolment 
                ' With ERCalcAELowerAndUpper3 set, the employer pension is measured against the
                ' qualifying band thresholds for the pay frequency.
                If robjPAYEX.ERCalcAELowerAndUpper3 Then
                    Select Case gobjGlobalData.PayFrequency
                        Case qgPayFrequencyEnum.qgPayFrequencyWeekly ' Weekly
                            ldblUpperQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnUETWeekly
                            ldblLowerQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnLETWeekly
                        Case qgPayFrequencyEnum.qgPayFrequency2Weekly ' 2-Weekly
                            ldblUpperQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnUET2Weekly
                            ldblLowerQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnLET2Weekly
                        Case qgPayFrequencyEnum.qgPayFrequency4Weekly ' 4-Weekly
                            ldblUpperQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnUET4Weekly
                            ldblLowerQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnLET4Weekly
                        Case qgPayFrequencyEnum.qgPayFrequencyMonthly ' Monthly
                            ldblUpperQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnUETMonthly
                            ldblLowerQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnLETMonthly
                        Case qgPayFrequencyEnum.qgPayFrequencyQuarterly ' Quarterly
                            ldblUpperQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnUETQuarterly
                            ldblLowerQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnLETQuarterly
                        Case qgPayFrequencyEnum.qgPayFrequencyHalfYearly ' Bi-Annually
                            ldblUpperQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnUETBiannually
                            ldblLowerQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnLETBiannually
                        Case qgPayFrequencyEnum.qgPayFrequencyAnnually ' Annually
                            ldblUpperQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnUETAnnually
                            ldblLowerQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnLETAnnually
                        Case Else
                            ldblUpperQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnUETMonthly
                            ldblLowerQualifyingEarnings = robjPAYEX.WorkplacePensionQualEarnLETMonthly
                    End Select
                    ' Monthly and longer periods have PayWks of zero and count as one period.
                    ldblQualifyingPeriods = If(robjPAYEX.PayWks = 0, 1, robjPAYEX.PayWks)

                    ' Earnings plus the full surplus exceed the upper threshold, so only the band
                    ' between the thresholds attracts employer pension.
                    If lintBasicAndHolidayEarnings + lintUmbrellaSurplusIncome > ldblUpperQualifyingEarnings * ldblQualifyingPeriods Then
                        If lblnAutoEnrolled Then
                            lintERContributionNew = 0
                        Else
                            ' E.g. with thresholds of 4,000 and 500 and a 3% rate: (4000 − 500) ×
                            ' 3/100 = 105, less the baseline employer contribution already
                            ' counted.
                            lintERContributionNew = (ldblUpperQualifyingEarnings * ldblQualifyingPeriods - ldblLowerQualifyingEarnings * ldblQualifyingPeriods) * lintBasicPlusHolidayEarningsAdditionLimit / 100 - lintMPER1
                        End If
                        ' Grossing down for NI, employee surplus = (surplus − employer pension) ÷
                        ' (1 + NI rate); the + 0.005 rounds up. E.g. 500 at 13.8 gives 439.367…,
                        ' so 439.37, with NI of 60.63, totalling 500.00.
                        lintSurplusEmp = Math.Round((lintUmbrellaSurplusIncome - lintERContributionNew) * 100 / (100 + lintBasicNICatLEL) + 0.005, 2) ' max employee contribution
                        lintAdjustmentToEmployeesNIContributions = Math.Round(lintSurplusEmp * lintBasicNICatLEL / 100, 2)
                        lintUmbrellaMPER = Math.Round(lintMPER1 + lintERContributionNew, 2)
                        ' Total employer NIC is the first run's NIER plus the NI on the surplus.
                        lintTotalEmployersNIC = Math.Round(lintNIER + lintAdjustmentToEmployeesNIContributions, 2)

                        ' When the resulting pay still reaches the upper threshold, the employer
                        ' pension contribution from additions is taken off it.
                        If lintBasicAndHolidayEarnings + lintSurplusEmp >= ldblUpperQualifyingEarnings * ldblQualifyingPeriods Then
                            lintBasicPay = Math.Round(lintBasicAndHolidayEarnings + lintSurplusEmp, 2) - lintEmployersPensionContribution
                        Else
                            lintBasicPay = Math.Round(lintBasicAndHolidayEarnings + lintSurplusEmp, 2)
                        End If
                        ' Unlike the other enrolment checks, a True result here does not exit; the
                        ' flag is set and the calculation continues.
                        If PensionAutoEnrolment(lintBasicPay, lblnAutoEnrolled, gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname, gobjGlobalData.CurrentEmployee.StaffNo, lblnEJProRata, lintBasicPay, EJThisPeriod) = True Then
                            rblnAutoEnrolled = True
                        End If

                        If Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                            MsgBox("Begin Umbrella loop")
                        End If

                        ' lintSurplusInst has not been set on this path, so it is zero and the
                        ' loop runs unless basic pay rounds to zero. Each pass reruns NIC on the
                        ' residual pay and recomputes basic pay from the new NIC, stopping when
                        ' the two agree to the penny.
                        While Math.Round(lintSurplusInst, 2) <> Math.Round(lintBasicPay, 2)
                            lintSurplusInst = mObjPay.BasicPay + mObjPay.SSP - lintTotalEmployersNIC - lintAdditionToBasicPasSupplementary - lintUmbrellaMPER - lintEmployersPensionContribution + lintTotalAllowances - (lintEEContributionOnLimitStatPays + lintContributionsToMakePoundForPoundEE)
                            .BasicPay = lintSurplusInst

                            .NIC()
                            ' A one-penny rise in employer NI is ignored, so the loop can settle
                            ' instead of swinging.
                            If lintTotalEmployersNIC = Math.Round(robjPAYEX.NIER + 0.01, 2) Then
                                robjPAYEX.NIER = lintTotalEmployersNIC
                            End If
                            If lintTotalEmployersNIC = Math.Round(robjPAYEX.NIER - 0.01, 2) Then
                                robjPAYEX.NIER = lintTotalEmployersNIC + 0.01
                            End If
                            lintTotalEmployersNIC = Math.Round(robjPAYEX.NIER, 2)

                            lintBasicPay = mObjPay.BasicPay + mObjPay.SSP - lintTotalEmployersNIC - lintAdditionToBasicPasSupplementary - lintUmbrellaMPER - lintEmployersPensionContribution + lintTotalAllowances - (lintContributionsToMakePoundForPoundEE + lintEEContributionOnLimitStatPays)
                        End While
                        If Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                            MsgBox("End Umbrella loop")
                        End If

                        ' If the settled pay fell below the upper threshold, the surplus is
                        ' grossed down by NI rate plus pension rate together; e.g. 500 at 13.8 + 3
                        ' gives 428.09, with NI of 59.08.
                        If lintBasicPay < ldblUpperQualifyingEarnings * ldblQualifyingPeriods Then
                            lintSurplusEmp = Math.Round(lintUmbrellaSurplusIncome * 100 / (100 + lintBasicNICatLEL + lintBasicPlusHolidayEarningsAdditionLimit) + 0.005, 2)
                            lintAdjustmentToEmployeesNIContributions = Math.Round(lintSurplusEmp * lintBasicNICatLEL / 100, 2)
                            lintBasicPay = lintBasicAndHolidayEarnings + lintSurplusEmp
                            lintActual = lintBasicPay

                            ' A new enrolment at this pay ends the function here, returning False.
                            If rblnAutoEnrolled = False And lblnAutoEnrolled = False Then
                                If PensionAutoEnrolment(lintActual, lblnAutoEnrolled, gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname, gobjGlobalData.CurrentEmployee.StaffNo, lblnEJProRata, lintActual, EJThisPeriod) = True Then
                                    rblnAutoEnrolled = True
                                    Exit Function
                                End If
                            End If

                            robjPAYEX.EEPensionablePayAdjustedByQEThresholds = False
                            robjPAYEX.ERPensionablePayAdjustedByQEThresholds = False
                            Call CalculatePensionConts(lintActual, 0, _
                                lintActual, 0, robjPAYEX, 0, _
                                0, 0, 0, 0, 0, lblnMinimumWageApplies, lintEEContributionNew, lintERContributionNew, _
                                lintActual, 0, 0, _
                                lblnAutoEnrolled, lintBasicPlusHolidayEarningsAdditionLimit, lenmPensionCalculationOperation, False, 0)
                            ' Only the contribution beyond the baseline is charged to the surplus;
                            ' once enrolled, every contribution figure is zeroed.
                            lintERContributionNew = lintERContributionNew - lintMPER1
                            lintEEContributionNew = lintEEContributionNew - lintMPEE1
                            If lblnAutoEnrolled Then
                                lintMPER1 = 0
                                lintMPEE1 = 0
                                lintEEContributionNew = 0
                                lintERContributionNew = 0
                            End If
                            ' Surplus, employer pension and NIC are rebuilt as residuals, so basic
                            ' pay + NIC + pension + deductions equal the gross.
                            lintSurplusEmp = lintUmbrellaSurplusIncome - lintAdjustmentToEmployeesNIContributions - lintERContributionNew
                            lintUmbrellaMPER = Math.Round(lintMPER1 + lintERContributionNew, 2)
                            lintTotalEmployersNIC = Math.Round(mObjPay.BasicPay + lintTotalAllowances - (lintBasicAndHolidayEarnings + lintSurplusEmp + lintUmbrellaMPER) - (lintEmployersPensionContribution + lintAdditionToBasicPasSupplementary) + mObjPay.SSP - (lintContributionsToMakePoundForPoundEE + lintEEContributionOnLimitStatPays), 2)
                            lintBasicPay = mObjPay.BasicPay + lintTotalAllowances + mObjPay.SSP - (lintAdditionToBasicPasSupplementary + lintTotalEmployersNIC + lintUmbrellaMPER) - lintEmployersPensionContribution - (lintContributionsToMakePoundForPoundEE + lintEEContributionOnLimitStatPays)
                        End If
                    Else
                        ' Within the band, enrolled employees have only NI in the divisor; others
                        ' also have the pension rate, since their pension comes out of the
                        ' surplus.
                        If lblnAutoEnrolled Then
                            lintSurplusEmp = Math.Round(lintUmbrellaSurplusIncome * 100 / (100 + lintBasicNICatLEL) + 0.005, 2)
                            lintAdjustmentToEmployeesNIContributions = Math.Round(lintSurplusEmp * lintBasicNICatLEL / 100, 2)
                        Else
                            lintSurplusEmp = Math.Round(lintUmbrellaSurplusIncome * 100 / (100 + lintBasicNICatLEL + lintBasicPlusHolidayEarningsAdditionLimit) + 0.005, 2)
                            lintAdjustmentToEmployeesNIContributions = Math.Round(lintSurplusEmp * lintBasicNICatLEL / 100, 2)
                        End If
                        lintBasicPay = lintBasicAndHolidayEarnings + lintSurplusEmp
                        lintActual = lintBasicPay

                        If rblnAutoEnrolled = False And lblnAutoEnrolled = False Then
                            If PensionAutoEnrolment(lintActual, lblnAutoEnrolled, gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname, gobjGlobalData.CurrentEmployee.StaffNo, lblnEJProRata, lintBasicPay, EJThisPeriod) = True Then
                                rblnAutoEnrolled = True
                                Exit Function
                            End If
                        End If

                        robjPAYEX.EEPensionablePayAdjustedByQEThresholds = False
                        robjPAYEX.ERPensionablePayAdjustedByQEThresholds = False
                        Call CalculatePensionConts(lintActual, 0, _
                            lintActual, 0, robjPAYEX, 0, _
                            0, 0, 0, 0, 0, lblnMinimumWageApplies, lintEEContributionNew, lintERContributionNew, _
                            lintActual, 0, 0, _
                            lblnAutoEnrolled, lintBasicPlusHolidayEarningsAdditionLimit, lenmPensionCalculationOperation, False, 0)
                        ' The baseline is zeroed here, so the employer pension below is only the
                        ' newly calculated contribution.
                        lintMPER1 = 0
                        lintMPEE1 = 0
                        If lblnAutoEnrolled Then
                            lintEEContributionNew = 0
                            lintERContributionNew = 0
                        End If
                        ' Adds back the original baseline employer contribution that was zeroed
                        ' above.
                        lintSurplusEmp = lintUmbrellaSurplusIncome - lintAdjustmentToEmployeesNIContributions - lintERContributionNew + lintOrigERContribution
                        lintUmbrellaMPER = Math.Round(lintERContributionNew, 2)
                        lintTotalEmployersNIC = Math.Round(mObjPay.BasicPay + mObjPay.SSP + lintTotalAllowances - lintBasicAndHolidayEarnings - lintSurplusEmp - lintUmbrellaMPER - lintEmployersPensionContribution - lintAdditionToBasicPasSupplementary - (lintContributionsToMakePoundForPoundEE + lintEEContributionOnLimitStatPays), 2)
                        lintBasicPay = Math.Round(mObjPay.BasicPay + mObjPay.SSP + lintTotalAllowances - lintAdditionToBasicPasSupplementary - lintTotalEmployersNIC - lintUmbrellaMPER - lintEmployersPensionContribution - (lintContributionsToMakePoundForPoundEE + lintEEContributionOnLimitStatPays), 2)
                    End If
                Else
                    ' Without the band rule, the surplus is always grossed down by NI rate plus
                    ' pension rate, with no threshold test.
                    lintSurplusEmp = Math.Round(lintUmbrellaSurplusIncome * 100 / (100 + lintBasicNICatLEL + lintBasicPlusHolidayEarningsAdditionLimit) + 0.005, 2)
                    lintSurplusEmp = lintSurplusEmp
                    lintAdjustmentToEmployeesNIContributions = Math.Round(lintSurplusEmp * lintBasicNICatLEL / 100, 2)
                    lintBasicPay = lintBasicAndHolidayEarnings + lintSurplusEmp
                    lintActual = lintBasicPay

                    If rblnAutoEnrolled = False And lblnAutoEnrolled = False Then
                        If PensionAutoEnrolment(lintActual, lblnAutoEnrolled, gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname, gobjGlobalData.CurrentEmployee.StaffNo, lblnEJProRata, lintBasicPay, EJThisPeriod) = True Then
                            rblnAutoEnrolled = True
                            Exit Function
                        End If
                    End If

                    Call CalculatePensionConts(lintActual, 0, _
                        lintActual, 0, robjPAYEX, 0, _
                        0, 0, 0, 0, 0, lblnMinimumWageApplies, lintEEContributionNew, lintERContributionNew, _
                        lintActual, 0, 0, _
                        lblnAutoEnrolled, lintBasicPlusHolidayEarningsAdditionLimit, lenmPensionCalculationOperation, False, 0)

                    ' The chopped-out flag is set only inside the zero-NI loop, so it carries over
                    ' into this branch only as a local default.
                    If lblnBasicEarningsChoppedOut = True Then
                        lintSurplusEmp = lintUmbrellaSurplusIncome - lintAdjustmentToEmployeesNIContributions + lintOrigERContribution
                        lintUmbrellaMPER = Math.Round(lintMPER1, 2)
                        lintTotalEmployersNIC = Math.Round(mObjPay.BasicPay + lintTotalAllowances - lintBasicAndHolidayEarnings - lintSurplusEmp - lintUmbrellaMPER - lintEmployersPensionContribution - lintAdditionToBasicPasSupplementary, 2)
                    Else
                        lintMPER1 = 0
                        lintMPEE1 = 0
                        lintSurplusEmp = lintUmbrellaSurplusIncome - lintAdjustmentToEmployeesNIContributions - lintERContributionNew + lintOrigERContribution
                        lintUmbrellaMPER = Math.Round(lintMPER1 + lintERContributionNew, 2)
                        lintTotalEmployersNIC = Math.Round(mObjPay.BasicPay + lintTotalAllowances - lintBasicAndHolidayEarnings - lintSurplusEmp - lintUmbrellaMPER - lintEmployersPensionContribution - lintAdditionToBasicPasSupplementary, 2)
                    End If

                    lintBasicPay = mObjPay.BasicPay + lintTotalAllowances - lintAdditionToBasicPasSupplementary - lintTotalEmployersNIC - lintUmbrellaMPER - lintEmployersPensionContribution
                End If
            End If

            ' The company setting chooses the base for the holiday credit: the pay record's basic
            ' pay plus the total holiday credit, or the calculated basic pay.
            If gobjGlobalData.CurrentCompany.BasicPlusHolidayInUmbrellaEarnings = True Then
                ldblHolidayCreditEarnings = mObjPay.BasicPay + lintTotalHolidayCredit
            Else
                ldblHolidayCreditEarnings = lintBasicPay
            End If

            ' Section below is for HMRC credits
            If gobjGlobalData.CurrentCompany.HolCreditsIncStatPayments = True Then
                ' Holiday credit is the holiday share already contained in the base: E − E ×
                ' 100/(100 + h). E.g. E = 1120 and h = 12 gives 1120 − 1000 = 120.
                lintUmbrellaTotalHolidayCredit = Math.Round(ldblHolidayCreditEarnings - ldblHolidayCreditEarnings * 100 / (100 + gobjGlobalData.CurrentEmployee.HolidayGPPer), 2)
            Else
                ' When statutory payments are excluded, SAP, SMP, SPP and SSP are removed from the
                ' base before the same split.
                lintUmbrellaTotalHolidayCredit = Math.Round(ldblHolidayCreditEarnings - (mObjPay.SAP + mObjPay.SMP + mObjPay.SPP + mObjPay.SSP) - (ldblHolidayCreditEarnings - (mObjPay.SAP + mObjPay.SMP + mObjPay.SPP + mObjPay.SSP)) * 100 / (100 + gobjGlobalData.CurrentEmployee.HolidayGPPer), 2)
            End If

            ' A chopped-out pay still credits at least the holiday uplift worked out from the
            ' minimum wage.
            If lblnBasicEarningsChoppedOut = True Then
                If lintUmbrellaTotalHolidayCredit < lintUplift Then
                    lintUmbrellaTotalHolidayCredit = lintUplift
                End If
            End If

            ' The final basic pay becomes the pensionable amount for the last contribution
            ' calculation.
            lintSurplusInst = lintBasicPay

            ' The last auto-enrolment check, made on the final basic pay; a new enrolment exits
            ' with False and no outputs copied.
            If rblnAutoEnrolled = False And lblnAutoEnrolled = False Then
                If PensionAutoEnrolment(lintBasicPay, lblnAutoEnrolled, gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname, gobjGlobalData.CurrentEmployee.StaffNo, lblnEJProRata, lintBasicPay, EJThisPeriod) = True Then
                    rblnAutoEnrolled = True
                    Exit Function
                End If
            End If

            robjPAYEX.EEPensionablePayAdjustedByQEThresholds = False
            robjPAYEX.ERPensionablePayAdjustedByQEThresholds = False

            ' This call writes the returned employee and employer contributions directly into
            ' lintUmbrellaMPEE and lintUmbrellaMPER.
            Call CalculatePensionConts(lintSurplusInst, 0, _
                lintSurplusInst, 0, robjPAYEX, 0, _
                0, 0, 0, 0, 0, lblnMinimumWageApplies, lintUmbrellaMPEE, lintUmbrellaMPER, _
                lintSurplusInst, 0, 0, _
                lblnAutoEnrolled, lintBasicPlusHolidayEarningsAdditionLimit, lenmPensionCalculationOperation, False, 0)

            ' Adds the penny recorded when the loop settled by the one-penny rule.
            lintUmbrellaMPER = lintUmbrellaMPER + lintAdd

            ' A chopped-out calculation reports the baseline employer contribution instead.
            If lblnBasicEarningsChoppedOut = True Then
                lintUmbrellaMPER = lintMPER1
            End If

            ' Copies the results into the ByRef outputs; employee earnings equal the final basic
            ' pay.
            rdblBasicPay = lintBasicPay
            rdblUmbrellaTotalHolidayCredit = lintUmbrellaTotalHolidayCredit
            rdblUmbrellaTotalEmployersNIC = lintTotalEmployersNIC
            rdblUmbrellaMPEE = lintUmbrellaMPEE
            rdblUmbrellaMPER = lintUmbrellaMPER
            rdblUmbrellaSurplusIncome = lintUmbrellaSurplusIncome
            rdblUmbrellaGrossProfit = lintUmbrellaGrossProfit
            rlngenmPensionCalculationOperation = lenmPensionCalculationOperation
            rdblUmbrellaEmployeeEarnings = lintBasicPay
        End With

        ' Both pensionable pay outputs become the final basic pay, replacing the earnings value
        ' written to the EE output earlier.
        rdblPensionablePayEE = lintBasicPay
        rdblPensionablePayER = lintBasicPay
        ' The refund flag reports whether the employee ended up auto-enrolled.
        rblnRefund = lblnAutoEnrolled
        If Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
            MsgBox("End Umbrella Calc")
        End If
        ' A negative surplus makes the function return False, although all outputs have already
        ' been written.
        If lintUmbrellaSurplusIncome < 0 Then
            lblnPassed = False
        End If
        UmbrellaCompanyCalculation = lblnPassed
        Exit Function
' The error Source is renamed to this method when it equals the project name (ignoring case). The
' error is then re-raised with the same number and description.
errHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.UmbrellaCompanyCalculation"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
