Partial Public Class PAYEX

    Private Sub RecalculateNetPay()
        ' NetPay uses SLoanDedn, TaxTP and NIEEPaid as they stand, so SLoan must run before this.
        ' BFNIEE is added back while NIEEPaid is taken off.
        NetPay = BasicPay + PayTaxNIC + PayTaxNoNIC + PayNoTaxNIC + PayNoTaxNoNIC - EePens1 - EePens2 - EePens3 - EePens4 - DedTaxNIC - DedTaxNoNIC - DedNoTaxNIC - DedNoTaxNoNIC + N2GPayAdj - TaxTP - NIEEPaid + BFNIEE - SLoanDedn
    End Sub

    ''' <summary>
    ''' For each scheme and each side, pensionable pay is set to N2GPayAdj when none of that side's
    ''' calculation-basis flags is set.
    ''' </summary>
    Public Sub SetPenionablePay(ByVal vblnSetPensionablePay As Boolean)
        On Error GoTo PAYERR
        ' And binds tighter than Or, so this reads as (no basis flag set for scheme 1 employee) Or
        ' vblnSetPensionablePay. Passing True therefore sets every scheme's pensionable pay to
        ' N2GPayAdj.
        If EeGrossLessBasicRateTax1 = False And EeCalcAboveLEL1 = False And EeCalcBetweenLELandUAP1 = False And EeCalcBetweenLELandUEL1 = False Or vblnSetPensionablePay = True Then
            EePensPay1 = N2GPayAdj
            ' Both scheme 1 blocks write PensPay with the same value, so their order does not
            ' matter.
            PensPay = N2GPayAdj
        End If
        If ErCalcAboveLEL1 = False And ErGrossLessBasicRateTax1 = False And ErCalcBetweenLELandUAP1 = False And ErCalcBetweenLELandUEL1 = False Or vblnSetPensionablePay = True Then
            PensPay = N2GPayAdj
            ErPensPay1 = N2GPayAdj
        End If
        If EeGrossLessBasicRateTax2 = False And EeCalcBetweenLELandUAP2 = False And EeCalcBetweenLELandUEL2 = False And EeGrossLessBasicRateTax2 = False And EeCalcBetweenLELandUAP2 = False And EeCalcBetweenLELandUEL2 = False And EeCalcAboveLEL2 = False Or vblnSetPensionablePay = True Then
            PensPay2 = N2GPayAdj
            EePensPay2 = N2GPayAdj
        End If
        If ErGrossLessBasicRateTax2 = False And ErCalcBetweenLELandUAP2 = False And ErCalcBetweenLELandUEL2 = False And ErGrossLessBasicRateTax2 = False And ErCalcBetweenLELandUAP2 = False And ErCalcBetweenLELandUEL2 = False And ErCalcAboveLEL2 = False Or vblnSetPensionablePay = True Then
            PensPay2 = N2GPayAdj
            ErPensPay2 = N2GPayAdj
        End If
        ' Scheme 3 also checks the AE lower-and-upper flag before falling back to N2GPayAdj.
        If EECalcAELowerAndUpper3 = False And EeGrossLessBasicRateTax3 = False And EeCalcBetweenLELandUAP3 = False And EeCalcBetweenLELandUEL3 = False And EeGrossLessBasicRateTax3 = False And EeCalcBetweenLELandUAP3 = False And EeCalcBetweenLELandUEL3 = False And EeCalcAboveLEL3 = False Or vblnSetPensionablePay = True Then
            PensPay3 = N2GPayAdj
            EePensPay3 = N2GPayAdj
            ' EePensPay4 has no flags of its own and follows the scheme 3 employee test.
            EePensPay4 = N2GPayAdj
        End If
        If ERCalcAELowerAndUpper3 = False And ErGrossLessBasicRateTax3 = False And ErCalcBetweenLELandUAP3 = False And ErCalcBetweenLELandUEL3 = False And ErGrossLessBasicRateTax3 = False And ErCalcBetweenLELandUAP3 = False And ErCalcBetweenLELandUEL3 = False And ErCalcAboveLEL3 = False Or vblnSetPensionablePay = True Then
            ErPensPay3 = N2GPayAdj
            PensPay3 = N2GPayAdj
        End If
        Exit Sub
PAYERR:
        ' Only failure writes PAYErr; on success it keeps whatever value it had before.
        PAYErr = 99
    End Sub

    ''' <summary>
    ''' Uses TaxYear, PayFreq, PayWks, SLoanInd and StudentLoanPlanType. It writes SLoanDedn and the
    ''' plan thresholds and rates, and reports its outcome through PAYErr.
    ''' </summary>
    Public Sub SLoan()
        'Code to calculate Student loan deduction for any employee

        Dim cnIncome As Decimal
        Dim csRemPeriod As Decimal    'Remaining income allowed in plan
        Dim SLoanPlnThin As Decimal

        Dim vsngPlnThin As Double  'Plan threshold
        Dim vsngPlnRat As Double   'Plan rate

        Dim vintNumPdDed As Integer  'Numbers of periods in plan : used to calc dedn
        Dim vintNumPdINC As Integer  'Numbers of periods in plan : used calc total income
        Dim vcPRC As String
        Dim vcPRCList As String
        Dim iAssump As Short
        Dim i As Short, p As Short, NumPd As Short

        On Error GoTo PAYERR

        SLoanDedn = 0.0#
        SLoanAnnualThreshPlan1 = 0.0#
        SLoanAnnualThreshPlan2 = 0.0#
        SLoanRecoveryRatePlan1 = 0.0#
        SLoanRecoveryRatePlan2 = 0.0#
        vcPRC = ""
        ' PAYErr of 32767 on entry switches to assumption mode. REGCHECK is skipped and only the
        ' threshold and rate for TaxYear are loaded, so SLoanDedn stays 0.
        If PAYErr <> 32767 Then
            Call REGCHECK()
            If PAYErr = 99 Then
                Exit Sub
            End If
        End If

        If PAYErr = 32767 Then
            ' iAssump is a Short, and True stores -1 in it, so the later "= True" tests match.
            iAssump = True
        End If
        ' PAYErr moves through codes so that an early Exit Sub leaves the reason behind: 1 for a
        ' tax year before 2000, 4 for a bad pay frequency and 35 for more than 52 weeks. It
        ' becomes 0 once validation passes.
        PAYErr = 1


        ' This test runs before the assumption-mode jump, so even assumption mode exits here with
        ' PAYErr 1 and no rates loaded.
        If TaxYear < 2000 Then
            Exit Sub
        End If

        If iAssump = True Then

            GoTo slastpd
        End If

        PAYErr = 4
        vcPRCList = "W24MA"

        ' Only the first letter counts, in any case, so "Monthly" gives "M". An empty PayFreq
        ' matches nothing and exits with PAYErr 4.
        vcPRC = Left(UCase(PayFreq), 1)
        For i = 1 To 5
            If vcPRC = Mid(vcPRCList, CShort(i), 1) Then Exit For
        Next i
        ' The For loop ends with i at 6 only when no letter in the list matched.
        If i = 6 Then
            Exit Sub  'Invalid pay period parameter
        End If
        PAYErr = 6
        PAYErr = 35
        If PayWks > 52 Then
            Exit Sub
        End If
        NumPd = PayWks
        ' Only NIC-able pay and deductions count here. The NoNIC items that NetPay includes are
        ' left out of student loan income.
        cnIncome = BasicPay + PayTaxNIC + PayNoTaxNIC - DedTaxNIC - DedNoTaxNIC + N2GPayAdj
        PAYErr = 0

        'If student loan not appropriate no deduction to be made

        If SLoanInd = 0 Then
            ' Not an error: PAYErr is already 0 and SLoanDedn stays at the 0 set above.
            Exit Sub
        End If

slastpd:
        'Get Student Loan Annual Threshold (PLAN1) +
        '         , Rate (PLAN1) and Annual Threshold (PLAN2) depending on year.

        Select Case TaxYear
            ' Plan 2 values are set only for 2016 and 2017. Other years keep the 0 from the reset,
            ' so plan 2 there has rate 0 and gives no deduction.
            Case 2017
                SLoanAnnualThreshPlan2 = 21000
                SLoanAnnualThreshPlan1 = 17775
                SLoanRecoveryRatePlan1 = 9
                SLoanRecoveryRatePlan2 = 9
            Case 2016
                SLoanAnnualThreshPlan2 = 21000
                SLoanAnnualThreshPlan1 = 17495
                SLoanRecoveryRatePlan1 = 9
                SLoanRecoveryRatePlan2 = 9
            Case 2015
                SLoanAnnualThreshPlan1 = 17335
                SLoanRecoveryRatePlan1 = 9
            Case 2014
                SLoanAnnualThreshPlan1 = 16910
                SLoanRecoveryRatePlan1 = 9
            Case 2013
                SLoanAnnualThreshPlan1 = 16365
                SLoanRecoveryRatePlan1 = 9
            Case 2012
                SLoanAnnualThreshPlan1 = 15795
                SLoanRecoveryRatePlan1 = 9
            Case 2005 To 2011
                SLoanAnnualThreshPlan1 = 15000
                SLoanRecoveryRatePlan1 = 9
            ' This covers 2000 to 2004 and also every year after 2017, which fall back to 10000.
            Case Else
                SLoanAnnualThreshPlan1 = 10000
                SLoanRecoveryRatePlan1 = 9
        End Select

        'Line re-written V2.33 to avoid typemismatch error
        If iAssump = True Then
            ' Assumption mode ends here with the thresholds and rates filled in and no deduction
            ' worked out.
            PAYErr = 0
            Exit Sub
        End If

        ' p multiplies the per-period threshold. A PayWks of 0 takes the default for the frequency
        ' below.
        p = NumPd

        '- Validate Pay Frequency
        '- Convert Annual Threshold to correct period
        '- Calculate annual income and to deduct SL once IncomeThreshold
        '  has been exceeded.

        If p = 0 Then
            Select Case vcPRC
                Case "W" : p = 1
                Case "2" : p = 2
                Case "4" : p = 4
                Case "M" : p = 1
                Case "A" : p = 1
            End Select
        End If

        ' Fortnightly and four-weekly use the weekly formula over p weeks, e.g. 2017 plan 1
        ' fortnightly: 17775 * 2 / 52 = 683.653... giving 683.65.
        If vcPRC = "2" Or vcPRC = "4" Then vcPRC = "W"

        'Calculate income to use for Student Loan

        csRemPeriod = cnIncome
        ' Rounds income down to whole pence, e.g. 1234.567 becomes 1234.56.
        csRemPeriod = Int(csRemPeriod * 100) / 100

        'Get plan threshold and rate from appropriate variable

        If StudentLoanPlanType = 0 Then
            vsngPlnThin = CDbl(SLoanAnnualThreshPlan1)
            vsngPlnRat = CDbl(SLoanRecoveryRatePlan1)
        Else
            vsngPlnThin = CDbl(SLoanAnnualThreshPlan2)
            vsngPlnRat = CDbl(SLoanRecoveryRatePlan2)
        End If

        Select Case vcPRC

            Case "W"

                SLoanPlnThin = vsngPlnThin * p / 52
                SLoanPlnThin = Int(SLoanPlnThin * 100) / 100

            Case "M"

                ' E.g. 2017 plan 1 monthly with p = 1: 17775 / 12 = 1481.25.
                SLoanPlnThin = vsngPlnThin * p / 12
                SLoanPlnThin = Int(SLoanPlnThin * 100) / 100

            Case "A"

                ' Annual uses the full yearly threshold, and p is ignored.
                SLoanPlnThin = CDec(vsngPlnThin)

        End Select

        'If income exceeds plan threshold then calculate
        'Student Loan Deduction

        If csRemPeriod > SLoanPlnThin Then
            ' A deduction is due only when income is strictly above the threshold; income equal to
            ' the threshold gives 0.
            SLoanDedn = CDbl(csRemPeriod - SLoanPlnThin) * vsngPlnRat / 100
            ' Rounds down to whole pounds, e.g. (2000 - 1481.25) * 9 / 100 = 46.6875 gives 46.
            SLoanDedn = Int(SLoanDedn)
        End If

        Exit Sub

PAYERR:
        ' On error SLoanDedn keeps whatever was set so far, normally the 0 from the reset.
        PAYErr = 99

    End Sub

    Public Sub SSPRATES()

        '- Check and set the rates for SSP variables required in NIC Calculation
        '- May also be required to calculate rates for Maternity Pay etc.

        On Error GoTo SSPRATESERR

        ' Years outside 2004 to 2017 match no case. Every SSP field then keeps its previous value,
        ' and PAYErr is still set to 0.
        Select Case TaxYear

            Case 2004
                SSPEarnThresh = 79 'In Parameters
                SSPWklyRate = 66.15
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                ' SSPWklyRateLastYear always equals the previous year's SSPWklyRate; keep that
                ' chain when adding a year.
                SSPWklyRateLastYear = 64.35

            Case 2005
                SSPEarnThresh = 82 'In Parameters
                SSPWklyRate = 68.2
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 66.15

            Case 2006
                SSPEarnThresh = 84 'In Parameters
                SSPWklyRate = 70.05
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 68.2

            Case 2007
                SSPEarnThresh = 87 'In Parameters
                SSPWklyRate = 72.55
                SSPReimburseThresh = 13 'hardcoded value
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 70.05

            Case 2008
                SSPEarnThresh = 90 'In Parameters
                SSPWklyRate = 75.4
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 72.55

            Case 2009
                SSPEarnThresh = 95 'In Parameters
                SSPWklyRate = 79.15
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 75.4

            Case 2010
                SSPEarnThresh = 97 'In Parameters
                SSPWklyRate = 79.15
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 79.15

            Case 2011
                SSPEarnThresh = 102 'In Parameters
                SSPWklyRate = 81.6
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 79.15

            Case 2012
                SSPEarnThresh = 107 'In Parameters
                SSPWklyRate = 85.85
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 81.6

            Case 2013
                SSPEarnThresh = 109 'In Parameters
                SSPWklyRate = 86.7
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 85.85

            Case 2014
                SSPEarnThresh = 111 'In Parameters
                SSPWklyRate = 87.55
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 86.7

            Case 2015
                SSPEarnThresh = 112 'In Parameters
                SSPWklyRate = 88.45
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 87.55

            Case 2016
                SSPEarnThresh = 112 'In Parameters
                SSPWklyRate = 88.45
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 88.45

            Case 2017
                SSPEarnThresh = 113 'In Parameters
                SSPWklyRate = 89.35
                SSPReimburseThresh = 13 'In Parameters
                SSPReclaimRate = 100 'In Parameters
                SSPPIWLinkDays = 56
                SSPWaitingDays = 3
                SSPMaxWeeksSSPPayable = 28
                SSPWklyRateLastYear = 88.45

        End Select

        ' This line is also reached for unlisted years, so PAYErr 0 does not mean rates were
        ' loaded.
        PAYErr = 0
        Exit Sub

        'Error routine
SSPRATESERR:
        ' PAYErr 99 is the only failure signal; callers have to check it after the call.
        PAYErr = 99

    End Sub

    Public Sub SAPRATES()

        '- Check and set the rates for SAP variables required in NIC Calculation
        '- May also be required to calculate rates for Maternity Pay etc.

        On Error GoTo SAPRATESERR

        ' Years outside 2004 to 2017 leave every SAP field unchanged, and PAYErr is still set to
        ' 0.
        Select Case TaxYear

            Case 2004
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90
                SAPLower = 102.8
                SAPWeeksatHigherRate = 0
                SAPWeeksatStandardRate = 26
                SAPMaxKITDays = 10

            Case 2005
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 106 'In Parameters
                SAPWeeksatHigherRate = 0
                SAPWeeksatStandardRate = 26
                SAPMaxKITDays = 10

            Case 2006
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 108.85 'In Parameters
                SAPWeeksatHigherRate = 0
                SAPWeeksatStandardRate = 26
                ' Only 2006 sets SAPEWCLaterThan and SAPWeeksatStandardRate2. Other years leave
                ' both as they were last set.
                SAPEWCLaterThan = "31/03/2007"
                SAPWeeksatStandardRate2 = 39
                SAPMaxKITDays = 10

            Case 2007
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 112.75 'In Parameters
                SAPWeeksatHigherRate = 0
                SAPWeeksatStandardRate = 39
                SAPMaxKITDays = 10

            Case 2008
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 117.18 'In Parameters
                SAPWeeksatHigherRate = 0
                SAPWeeksatStandardRate = 39
                SAPMaxKITDays = 10

            Case 2009
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 123.06 'In Parameters
                SAPWeeksatHigherRate = 0
                SAPWeeksatStandardRate = 39
                SAPMaxKITDays = 10

            Case 2010
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 124.88 'In Parameters
                SAPWeeksatHigherRate = 0
                SAPWeeksatStandardRate = 39
                SAPMaxKITDays = 10

            Case 2011
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 128.73 'In Parameters
                SAPWeeksatHigherRate = 0
                SAPWeeksatStandardRate = 39
                SAPMaxKITDays = 10

            Case 2012
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 135.45 'In Parameters
                SAPWeeksatHigherRate = 0
                SAPWeeksatStandardRate = 39
                SAPMaxKITDays = 10

            Case 2013
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 136.78 'In Parameters
                SAPWeeksatHigherRate = 0
                SAPWeeksatStandardRate = 39
                SAPMaxKITDays = 10

            Case 2014
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 138.18 'In Parameters
                SAPWeeksatHigherRate = 0
                SAPWeeksatStandardRate = 39
                SAPMaxKITDays = 10

            Case 2015
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 139.58 'In Parameters
                ' From 2015 the weeks at the higher rate become 6 instead of 0.
                SAPWeeksatHigherRate = 6
                SAPWeeksatStandardRate = 39
                SAPMaxKITDays = 10

            Case 2016
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 139.58 'In Parameters
                SAPWeeksatHigherRate = 6
                SAPWeeksatStandardRate = 39
                SAPMaxKITDays = 10

            Case 2017
                SAPPriorWeeksofEmployment = 26 'In Parameters
                SAPHigher = 90 'In Parameters
                SAPLower = 140.98 'In Parameters
                SAPWeeksatHigherRate = 6
                SAPWeeksatStandardRate = 39
                SAPMaxKITDays = 10

        End Select

        PAYErr = 0
        Exit Sub

        'Error Routine
SAPRATESERR:
        PAYErr = 99
    End Sub

    Public Sub SPPRATES()

        '- Check and set the rates for SPP variables required in NIC Calculation
        '- May also be required to calculate rates for Maternity Pay etc.

        On Error GoTo SPPRATESERR


        ' Years outside 2004 to 2017 leave every SPP field unchanged, and PAYErr is still set to
        ' 0.
        Select Case TaxYear

            Case 2004
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 102.8 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2005
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 106 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2006
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 108.85 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2007
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 112.75 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2008
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 117.18 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2009
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 123.06 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2010
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 124.88 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2011
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 128.73 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2012
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 128.73 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2013
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 128.73 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2014
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 128.73 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2015
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 139.58 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2016
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 139.58 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

            Case 2017
                SPPPriorWeeksofEmployment = 26 'In Parameters
                SPPHigher = 90 'In Parameters
                SPPLower = 140.98 'In Parameters
                SPPWeeksatHigherRate = 0
                SPPWeeksatStandardRate = 2
                SPPMaxKITDays = 10

        End Select
        ' This line is also reached for unlisted years.
        PAYErr = 0
        Exit Sub

        'Error Routine
SPPRATESERR:
        PAYErr = 99
    End Sub

    Public Sub SPPARATES()

        '- Check and set the rates for SPPA variables required in NIC Calculation
        '- May also be required to calculate rates for Maternity Pay etc.

        On Error GoTo SPPARATESERR


        ' Years outside 2004 to 2017 leave every SPPA field unchanged, and PAYErr is still set to
        ' 0.
        Select Case TaxYear
            Case 2004

                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 102.8 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2005
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 106  'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2006
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 108.85 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2007
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 112.75 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2008
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 117.18 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2009
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 123.06 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2010
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 124.88 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2011
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 128.73 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2012
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 128.73 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2013
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 128.73 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2014
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 128.73 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2015
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 128.73 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2016
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 128.73 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

            Case 2017
                SPPAPriorWeeksofEmployment = 26 'In Parameters
                SPPAHigher = 90 'In Parameters
                SPPALower = 128.73 'In Parameters
                SPPAWeeksatHigherRate = 0
                SPPAWeeksatStandardRate = 2
                SPPAMaxKITDays = 10

        End Select
        ' This line is also reached for unlisted years.
        PAYErr = 0
        Exit Sub

        'Error Routine
SPPARATESERR:
        PAYErr = 99
    End Sub

End Class
