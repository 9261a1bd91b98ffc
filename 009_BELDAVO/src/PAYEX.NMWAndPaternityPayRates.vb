Imports VB = Microsoft.VisualBasic

Partial Public Class PAYEX

    Private Function CalculateEmployeesNetNIC(vdblEmployeesNIC As Double, vdblEmployeesNICRebate As Double, ByRef rdblEmployeesNetNICCFBalance As Double) As Double

        'Employee's NIC is reduced by the Employee's NICRebate
        '####

        CalculateEmployeesNetNIC = vdblEmployeesNIC - vdblEmployeesNICRebate

        ' A rebate larger than the NIC is not lost. The shortfall goes into the carry-forward
        ' balance and the net NIC stops at zero. Example: NIC 10 and rebate 15 return 0 with a
        ' balance of 5.
        If CalculateEmployeesNetNIC < 0 Then
            rdblEmployeesNetNICCFBalance = Math.Abs(CalculateEmployeesNetNIC)
            CalculateEmployeesNetNIC = 0
        Else
            ' Cleared explicitly because the balance is ByRef. Without this, the caller's variable
            ' would keep whatever it held before the call.
            rdblEmployeesNetNICCFBalance = 0
        End If

    End Function

    ''' <summary>
    ''' Unlike the employee's figure, this is not floored at zero and has no carry-forward. A rebate
    ''' larger than the NIC gives a negative result.
    ''' </summary>
    Private Function CalculateEmployersNetNIC(vdblEmployersNIC As Double, vdblEmployersNICRebate As Double) As Double

        'Employers's NIC is reduced by the Employers's NICRebate
        '####

        CalculateEmployersNetNIC = vdblEmployersNIC - vdblEmployersNICRebate

    End Function

    ''' <summary>
    ''' Either argument may be negative, since the employer's net figure is not floored. The sum is
    ''' not clamped either.
    ''' </summary>
    Private Function CalculateTotalNIC(vdblEmployeesNetNIC As Double, vdblEmployersNetNIC As Double) As Double

        'Total NIC comprising Employer's Net NIC + Employee's Net NIC for a particular NIC Band
        '#####

        CalculateTotalNIC = vdblEmployeesNetNIC + vdblEmployersNetNIC

    End Function

    ''' <summary>
    ''' Digits are cut rather than rounded, so 12.349 to 2 places gives 12.34 and -1.239 gives
    ''' -1.23. The number passes through its string form and only a "." separator is searched for. A
    ''' string with none, such as a whole number, returns the original value.
    ''' </summary>
    Function Truncate(vdblNumberToTruncate As Double, vlngDecimalPlaces As Integer) As Double

        Dim lngDecimalPointPosition As Integer
        Dim strNumberToTruncate As String, lngLeftSideOfNumber As String, lngRightSideOfNumber As String

        ' The implicit Double-to-String conversion follows the current culture's format, and that
        ' decides whether a "." is there for InStr to find.
        strNumberToTruncate = vdblNumberToTruncate
        lngDecimalPointPosition = InStr(1, strNumberToTruncate, ".")

        If lngDecimalPointPosition > 0 Then
            lngLeftSideOfNumber = Left(strNumberToTruncate, lngDecimalPointPosition - 1)
            lngRightSideOfNumber = Mid(strNumberToTruncate, lngDecimalPointPosition + 1)
            ' With 0 places the text becomes "12.", which converts back to 12.
            lngRightSideOfNumber = Left(lngRightSideOfNumber, vlngDecimalPlaces)
            Truncate = lngLeftSideOfNumber & "." & lngRightSideOfNumber
        Else
            Truncate = vdblNumberToTruncate
        End If

    End Function
    Sub NMWRATES()

        '*****************************************
        '* NMW (Acts NMWA 1998: SIs 2001/0005; 2001/0006; 2001/0075; 2002/0008; 2003/0005; 2003/0013; 2004/0005; 2004/0014; 2005/0008; 2005/0011; 2006/0016; 2007/0015(SI07_1
        '*****************************************

        On Error GoTo NMW_ERR
        ' Each tax year has one rate for before October and one for after. For a TaxYear with no
        ' Case, nothing is assigned and PAYErr is still set to 0, so PAYErr does not show whether
        ' a year matched. The same holds in the other rate routines.
        Select Case TaxYear
            Case 2001
                NMWAPreOct = 3.7
                NMW1821PreOct = 3.2
                NMW1617PreOct = 0.0
                NMWAPostOct = 4.1
                NMW1821PostOct = 3.5
                NMW1617PostOct = 0
                NMWApprenticePreOct = 0
                NMWApprenticePostOct = 0
            Case 2002
                NMWAPreOct = 4.1
                NMW1821PreOct = 3.5
                NMW1617PreOct = 0
                NMWAPostOct = 4.2
                NMW1821PostOct = 3.6
                NMW1617PostOct = 0
                NMWApprenticePreOct = 0
                NMWApprenticePostOct = 0
            Case 2003
                NMWAPreOct = 4.2
                NMW1821PreOct = 3.6
                NMW1617PreOct = 0
                NMWAPostOct = 4.5
                NMW1821PostOct = 3.8
                NMW1617PostOct = 0
                NMWApprenticePreOct = 0
                NMWApprenticePostOct = 0
            Case 2004
                NMWAPreOct = 4.5
                NMW1821PreOct = 3.8
                NMW1617PreOct = 0
                NMWAPostOct = 4.85
                NMW1821PostOct = 4.1
                NMW1617PostOct = 3
                NMWApprenticePreOct = 0
                NMWApprenticePostOct = 0
            Case 2005
                NMWAPreOct = 4.85
                NMW1821PreOct = 4.1
                NMW1617PreOct = 3
                NMWAPostOct = 5.05
                NMW1821PostOct = 4.25
                NMW1617PostOct = 3
                NMWApprenticePreOct = 0
                NMWApprenticePostOct = 0
            Case 2006
                NMWAPreOct = 5.05
                NMW1821PreOct = 4.25
                NMW1617PreOct = 3
                NMWAPostOct = 5.35
                NMW1821PostOct = 4.45
                NMW1617PostOct = 3.3
                NMWApprenticePreOct = 0
                NMWApprenticePostOct = 0
            Case 2007
                NMWAPreOct = 5.35
                NMW1821PreOct = 4.45
                NMW1617PreOct = 3.3
                NMWAPostOct = 5.52
                NMW1821PostOct = 4.6
                NMW1617PostOct = 3.4
                NMWApprenticePreOct = 0
                NMWApprenticePostOct = 0
            Case 2008
                NMWAPreOct = 5.52
                NMW1821PreOct = 4.6
                NMW1617PreOct = 3.4
                NMWAPostOct = 5.73
                NMW1821PostOct = 4.77
                NMW1617PostOct = 3.53
                NMWApprenticePreOct = 0
                NMWApprenticePostOct = 0
            Case 2009
                NMWAPreOct = 5.73
                NMW1821PreOct = 4.77
                NMW1617PreOct = 3.53
                NMWAPostOct = 5.8
                NMW1821PostOct = 4.83
                NMW1617PostOct = 3.57
                NMWApprenticePreOct = 0
                NMWApprenticePostOct = 0
            Case 2010
                NMWAPreOct = 5.8
                NMW1821PreOct = 4.83
                NMW1617PreOct = 3.57
                NMWAPostOct = 5.93
                NMW1821PostOct = 4.92
                NMW1617PostOct = 3.64
                NMWApprenticePreOct = 0
                NMWApprenticePostOct = 0
            Case 2011
                NMWAPreOct = 5.93
                NMW1821PreOct = 4.92
                NMW1617PreOct = 3.64
                NMWAPostOct = 6.08
                NMW1821PostOct = 4.98
                NMW1617PostOct = 3.68
                NMWApprenticePreOct = 2.5
                NMWApprenticePostOct = 2.6
            Case 2012
                NMWAPreOct = 6.08
                NMW1821PreOct = 4.98
                NMW1617PreOct = 3.68
                NMWAPostOct = 6.19
                NMW1821PostOct = 4.98
                NMW1617PostOct = 3.68
                NMWApprenticePreOct = 2.6
                NMWApprenticePostOct = 2.65
            Case 2013
                NMWAPreOct = 6.19
                NMW1821PreOct = 4.98
                NMW1617PreOct = 3.68
                NMWAPostOct = 6.31
                NMW1821PostOct = 5.03
                NMW1617PostOct = 3.72
                NMWApprenticePreOct = 2.65
                NMWApprenticePostOct = 2.68
            Case 2014
                NMWAPreOct = 6.31
                NMW1821PreOct = 5.03
                NMW1617PreOct = 3.72
                NMWAPostOct = 6.5
                NMW1821PostOct = 5.13
                NMW1617PostOct = 3.79
                NMWApprenticePreOct = 2.68
                NMWApprenticePostOct = 2.73
            Case 2015
                NMWAPreOct = 6.5
                NMW1821PreOct = 5.13
                NMW1617PreOct = 3.79
                NMWApprenticePreOct = 2.73

                NMWAPostOct = 6.7
                NMW1821PostOct = 5.3
                NMW1617PostOct = 3.87
                NMWApprenticePostOct = 3.3

                ' NLW fields are set only for 2015 and 2016, with the same rate for both halves of
                ' the year.
                NLWPreOct = 7.2
                NLWPostOct = 7.2
            Case 2016
                NMWAPreOct = 6.7
                NMW1821PreOct = 5.3
                NMW1617PreOct = 3.87
                NMWApprenticePreOct = 3.3

                NMWAPostOct = 6.95
                NMW1821PostOct = 5.55
                NMW1617PostOct = 4
                NMWApprenticePostOct = 3.4

                NLWPreOct = 7.2
                NLWPostOct = 7.2
            ' From this year the age-band fields carry the rates. The October-split fields are
            ' zeroed so they hold 0 rather than values left from an earlier year's call. Earlier
            ' years never assign the age-band fields.
            Case 2017
                'NLW and NMW In 2016/17 tax year
                NLW = 7.5
                NMWAge25andOlder = 7.5
                NMWAge21to24 = 7.05
                NMWAge18to20 = 5.6
                NMWAgeUnder18 = 4.05
                NMWAgeApprentice = 3.5

                'NMW in pre-2016 tax years
                NMWAPreOct = 0
                NMW1821PreOct = 0
                NMW1617PreOct = 0
                NMWApprenticePreOct = 0

                NMWAPostOct = 0
                NMW1821PostOct = 0
                NMW1617PostOct = 0
                NMWApprenticePostOct = 0

                NLWPreOct = 0
                NLWPostOct = 0
        End Select
        PAYErr = 0
        Exit Sub
NMW_ERR:
        ' Any runtime error during the assignments reports 99. Values assigned before the error
        ' stay in place.
        PAYErr = 99
    End Sub
    Private Function AdjustPensionablePayByLimits(vdblPensPay As Double) As Double

        Dim lngPensLEL As Decimal, lngPensUEL As Decimal

        ' PAYErr is seeded with a nonzero value so that the test below passes only when NIC()
        ' itself sets it to 0, not because of a 0 left over from an earlier call.
        PAYErr = &H7FFF
        NIC()
        If PAYErr = 0 Then
            ' "M" and "A" use the monthly and annual bands directly. Any other PayFreq uses the
            ' weekly band multiplied by PensWks. Index 0 is taken as the lower limit and index 7
            ' as the upper.
            Select Case PayFreq
                Case "M" : lngPensLEL = NICBandM(0) : lngPensUEL = NICBandM(7)
                Case "A" : lngPensLEL = NICBandA(0) : lngPensUEL = NICBandA(7)
                Case Else : lngPensLEL = NICBandW(0) * PensWks : lngPensUEL = NICBandW(7) * PensWks
            End Select
        Else
            ' With both limits at 0, every branch below yields 0. A failed NIC() call therefore
            ' makes this function return 0 for any pay.
            lngPensLEL = 0
            lngPensUEL = 0
        End If
        ' Example with a lower limit of 500 and an upper limit of 3500: pay of 400 gives 0, pay of
        ' 2000 gives 1500, and pay of 5000 gives 3000.
        If vdblPensPay < lngPensLEL Then
            AdjustPensionablePayByLimits = 0
        ElseIf vdblPensPay > lngPensUEL Then
            AdjustPensionablePayByLimits = lngPensUEL - lngPensLEL
        Else
            AdjustPensionablePayByLimits = vdblPensPay - lngPensLEL
        End If

    End Function
    Private Function AdjustPensionablePayAboveLEL(vdblPensPay As Double) As Double

        Dim lngPensLEL As Double  'Pensionable Pay above LEL

        PAYErr = &H7FFF
        NIC()
        If PAYErr = 0 Then
            Select Case PayFreq
                Case "M" : lngPensLEL = NICBandM(0)
                Case "A" : lngPensLEL = NICBandA(0)
                Case Else : lngPensLEL = NICBandW(0) * PensWks
            End Select
        Else
            ' Unlike the other two adjustments, a failed NIC() call here leaves the LEL at 0, so
            ' any positive pay is returned in full.
            lngPensLEL = 0
        End If
        ' There is no upper cap here. Pay exactly at the LEL matches neither branch and returns
        ' the function's default of 0, which equals pay minus LEL.
        If vdblPensPay < lngPensLEL Then
            AdjustPensionablePayAboveLEL = 0
        ElseIf vdblPensPay > lngPensLEL Then
            AdjustPensionablePayAboveLEL = vdblPensPay - lngPensLEL
        End If

    End Function
    Private Function AdjustPensionablePayBetweenLELandUAP(vdblPensPay As Double) As Double

        Dim lngPensLEL As Decimal, lngPensUAP As Decimal

        PAYErr = &H7FFF
        NIC()
        If PAYErr = 0 Then
            Select Case PayFreq
                ' Index 3 is the upper point here, not index 7 as in AdjustPensionablePayByLimits.
                ' The clamping, and the zero result when NIC() fails, work the same way.
                Case "M" : lngPensLEL = NICBandM(0) : lngPensUAP = NICBandM(3)
                Case "A" : lngPensLEL = NICBandA(0) : lngPensUAP = NICBandA(3)
                Case Else : lngPensLEL = NICBandW(0) * PensWks : lngPensUAP = NICBandW(3) * PensWks
            End Select
        Else
            lngPensLEL = 0
            lngPensUAP = 0
        End If
        If vdblPensPay < lngPensLEL Then
            AdjustPensionablePayBetweenLELandUAP = 0
        ElseIf vdblPensPay > lngPensUAP Then
            AdjustPensionablePayBetweenLELandUAP = lngPensUAP - lngPensLEL
        Else
            AdjustPensionablePayBetweenLELandUAP = vdblPensPay - lngPensLEL
        End If

    End Function

    Sub ASPPRATES()

        'SI2003/0013 implements changes for 2003/04 general year
        'SI2010/0047 implements ASPP weeks for 2009/10 general year (16)

        'NB ASPP is being phased out and being replaced with SMP
        '*****************************************
        '* ASPP - Additional Statutory Paternity Pay (Acts ASPP Regs 2010 :2010/0721) (Acts ASSP Regs 2003 :2003/0013)
        '*****************************************

        On Error GoTo ASPP_ERR

        ' Years before 2004 have no Case, so they leave every ASPP field as it was.
        Select Case TaxYear
            Case 2004
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90    'Not Applicable
                ASPPLower = 102.8   'StatutoryPaternityPay Weekly Payment from 1-Apr-2003
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ASPPWeeksatStandardRate = 2   'Not Applicable
                ASPPMaxKITDays = 0    'Not Applicable

            Case 2005
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90   'Not Applicable
                ASPPLower = 106   'StatutoryPaternityPay Weekly Payment from 1-Apr-2004
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ASPPWeeksatStandardRate = 2   'Not Applicable
                ASPPMaxKITDays = 0    'Not Applicable

            Case 2006
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90   'Not Applicable
                ASPPLower = 108.85   'StatutoryPaternityPay Weekly Payment from 1-Apr-2005
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ASPPWeeksatStandardRate = 2   'Not Applicable
                ASPPMaxKITDays = 0    'Not Applicable

            Case 2007
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90   'Not Applicable
                ASPPLower = 112.75   'StatutoryPaternityPay Weekly Payment from 1-Apr-2006
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ASPPWeeksatStandardRate = 2   'Not Applicable
                ASPPMaxKITDays = 0    'Not Applicable

            Case 2008
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90   'Not Applicable
                ASPPLower = 117.18   'StatutoryPaternityPay Weekly Payment from 1-Apr-2007
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ASPPWeeksatStandardRate = 2   'Not Applicable
                ASPPMaxKITDays = 0    'Not Applicable

            Case 2009
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90   'Not Applicable
                ASPPLower = 123.06   'StatutoryPaternityPay Weekly Payment from 1-Apr-2008
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ASPPWeeksatStandardRate = 2   'Not Applicable
                ASPPMaxKITDays = 0    'Not Applicable

            Case 2010
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90   'Not Applicable
                ASPPLower = 124.88   'StatutoryPaternityPay Weekly Payment from 1-Apr-2009
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ASPPWeeksatStandardRate = 2   'Not Applicable
                ASPPMaxKITDays = 0    'Not Applicable

            Case 2011
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90   'Not Applicable
                ASPPLower = 128.73   'StatutoryPaternityPay Weekly Payment from 1-Apr-2010
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ' From 2011 the standard-rate weeks rise from 2 to 13 and KIT days from 0 to 10.
                ' OSPPRATES moves KIT days the opposite way in the same year.
                ASPPWeeksatStandardRate = 13   'Not Applicable
                ASPPMaxKITDays = 10    'Not Applicable

            Case 2012
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90   'Not Applicable
                ASPPLower = 135.45   'StatutoryPaternityPay Weekly Payment from 1-Apr-2011
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ASPPWeeksatStandardRate = 13   'Not Applicable
                ASPPMaxKITDays = 10    'Not Applicable

            Case 2013
                ASPPPriorWeeksofEmployment = 26
                ASPPHigher = 90
                ASPPLower = 136.78

                ASPPWeeksatHigherRate = 0
                ASPPWeeksatStandardRate = 13
                'Max no of days used, for additional SPP if applicable
                ASPPMaxKITDays = 10
            Case 2014
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90   'Not Applicable
                ASPPLower = 138.18   'StatutoryPaternityPay Weekly Payment from 1-Apr-2013
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ASPPWeeksatStandardRate = 13   'Not Applicable
                ASPPMaxKITDays = 10    'Not Applicable
            Case 2015
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90   'Not Applicable
                ASPPLower = 139.58   'StatutoryPaternityPay Weekly Payment from 1-Apr-2014
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ASPPWeeksatStandardRate = 13   'Not Applicable
                ASPPMaxKITDays = 10    'Not Applicable
            Case 2016
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90   'Not Applicable
                ASPPLower = 139.58   'StatutoryPaternityPay Weekly Payment from 1-Apr-2015
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ASPPWeeksatStandardRate = 13   'Not Applicable
                ASPPMaxKITDays = 10    'Not Applicable
            Case 2017
                ASPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive ASPP
                ASPPHigher = 90   'Not Applicable
                ASPPLower = 139.58   'StatutoryPaternityPay Weekly Payment from 1-Apr-2016
                ASPPWeeksatHigherRate = 0 'Not Applicable
                ASPPWeeksatStandardRate = 13   'Not Applicable
                ASPPMaxKITDays = 10    'Not Applicable
        End Select

        PAYErr = 0
        Exit Sub
ASPP_ERR:
        PAYErr = 99

    End Sub

    Sub SharedParentalPayRates()

        'SI 55/2014 implements changes for 2015/16 general year
        'SI 296/2010 implements changes for 2009/10 general year (6)
        '*****************************************
        '* Shared Parental
        '*****************************************
        On Error GoTo SharedParentalPayRates_ERR
        ' Only 2015 and 2016 have a Case. For any other TaxYear the fields keep their previous
        ' values and PAYErr is still 0.
        Select Case TaxYear
            Case 2015
                SharedParentalPayPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive SharedParentalPay
                SharedParentalPayHigher = 90   'Not Applicable
                SharedParentalPayLower = 139.58   'StatutoryPaternityPay (current policy/legislation)
                SharedParentalPayWeeksatHigherRate = 0 'Not Applicable
                SharedParentalPayWeeksatStandardRate = 13   'Not Applicable
                SharedParentalPayMaxSplitDays = 20    'Not Applicable
            Case 2016
                SharedParentalPayPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive SharedParentalPay
                SharedParentalPayHigher = 90   'Not Applicable
                SharedParentalPayLower = 139.58   'StatutoryPaternityPay (current policy/legislation)
                SharedParentalPayWeeksatHigherRate = 0 'Not Applicable
                SharedParentalPayWeeksatStandardRate = 13   'Not Applicable
                SharedParentalPayMaxSplitDays = 20    'Not Applicable
        End Select
        PAYErr = 0
        Exit Sub
SharedParentalPayRates_ERR:
        PAYErr = 99
    End Sub

    Sub OSPPRATES()

        'SI2003/0013 implements changes for 2003/04 general year

        '*****************************************
        '* OSPP (Acts OSPP Regs 2003:2003/0013)
        '*****************************************

        On Error GoTo OSPP_ERR
        Select Case TaxYear
            Case 2004
                OSPPPriorWeeksofEmployment = 26    '#Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 102.8   ': StatutoryPaternityPay Weekly Payment from 1-Apr-2003
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2   'Not Applicable
                OSPPMaxKITDays = 10   'Max no of days used, for additional SPP if applicable
            Case 2005
                OSPPPriorWeeksofEmployment = 26    '#Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 106   ': StatutoryPaternityPay Weekly Payment from 1-Apr-2004
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2   'Not Applicable
                OSPPMaxKITDays = 10   'Max no of days used, for additional SPP if applicable
            Case 2006
                OSPPPriorWeeksofEmployment = 26    '#Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 108.85   'Statutory Paternity Pay Weekly Payment from 1-Apr-2005
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2   'Not Applicable
                OSPPMaxKITDays = 10   'Max no of days used, for additional SPP if applicable

            Case 2007
                OSPPPriorWeeksofEmployment = 26    '#Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 112.75   'Statutory Paternity Pay Weekly Payment from 1-Apr-2006
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2   'Not Applicable
                OSPPMaxKITDays = 10   'Max no of days used, for additional SPP if applicable
            Case 2008
                OSPPPriorWeeksofEmployment = 26    '#Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 117.18   'Statutory Paternity Pay Weekly Payment from 1-Apr-2007
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2   'Not Applicable
                OSPPMaxKITDays = 10   'Max no of days used, for additional SPP if applicable

            Case 2009
                OSPPPriorWeeksofEmployment = 26    '#Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 123.06   'Statutory Paternity Pay Weekly Payment from 1-Apr-2008
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2   'Not Applicable
                OSPPMaxKITDays = 10   'Max no of days used, for additional SPP if applicable
            Case 2010
                OSPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 124.88   'Statutory Paternity Pay Weekly Payment from 1-Apr-2009
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2  'Not Applicable
                OSPPMaxKITDays = 10   'Max no of days used, for additional SPP if applicable
            Case 2011
                OSPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 128.73   'Statutory Paternity Pay Weekly Payment from 1-Apr-2010
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2  'Not Applicable
                ' KIT days drop from 10 to 0 here, the reverse of the ASPP change in the same
                ' year.
                OSPPMaxKITDays = 0   'Max no of days used, for additional SPP if applicable
            Case 2012
                OSPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 135.45   'Statutory Paternity Pay Weekly Payment from 1-Apr-2011
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2  'Not Applicable
                OSPPMaxKITDays = 0   'Max no of days used, for additional SPP if applicable
            Case 2013
                OSPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 136.78   'Statutory Paternity Pay Weekly Payment from 1-Apr-2012
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2  'Not Applicable
                OSPPMaxKITDays = 0   'Max no of days used, for additional SPP if applicable
            Case 2014
                OSPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 138.18   'Statutory Paternity Pay Weekly Payment from 1-Apr-2013
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2  'Not Applicable
                OSPPMaxKITDays = 0   'Max no of days used, for additional SPP if applicable
            Case 2015
                OSPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 139.58   'Statutory Paternity Pay Weekly Payment from 1-Apr-2014
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2  'Not Applicable
                OSPPMaxKITDays = 0   'Max no of days used, for additional SPP if applicable
            Case 2016
                OSPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 139.58   'Statutory Paternity Pay Weekly Payment from 1-Apr-2015
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2  'Not Applicable
                OSPPMaxKITDays = 0   'Max no of days used, for additional SPP if applicable
            Case 2017
                OSPPPriorWeeksofEmployment = 26    'Minimum weeks of Employment to receive OSPP
                OSPPHigher = 90   'Not Applicable
                OSPPLower = 140.98   'Statutory Paternity Pay Weekly Payment from 1-Apr-2016
                OSPPWeeksatHigherRate = 0 'Not Applicable
                OSPPWeeksatStandardRate = 2  'Not Applicable
                OSPPMaxKITDays = 0   'Max no of days used, for additional SPP if applicable
        End Select

        PAYErr = 0
        Exit Sub
OSPP_ERR:
        PAYErr = 99

    End Sub

    Private Function CalculateEarningsBetweenLELandSecondaryThreshold(vdblGP As Double, vdblSecThreshold As Double, vlngP As Integer, vlngWM As Integer, vdblEarningsUptoLEL As Double) As Double

        Dim dblEarningsLessSecThreshold As Double

        ' A P of 1 uses RoundNearest on the prorated threshold, and every other P uses RoundUp.
        ' vlngWM must be nonzero, because CDec cannot convert the result of dividing by zero and
        ' this function has no error handler.
        If vlngP = 1 Then
            dblEarningsLessSecThreshold = vdblGP - RoundNearest(CDec(vdblSecThreshold * vlngP / vlngWM))
        Else
            dblEarningsLessSecThreshold = vdblGP - RoundUp(CDec(vdblSecThreshold * vlngP / vlngWM))
        End If
        If dblEarningsLessSecThreshold < 0 Then
            dblEarningsLessSecThreshold = 0
        End If

        ' Example with amounts that need no rounding: threshold 5200, P 3 and WM 52 give 300.
        ' Gross of 1000 with 250 up to the LEL leaves 700 above the threshold, so the result is
        ' 1000 - 250 - 700 = 50. When gross is at or below the threshold, the result is gross less
        ' earnings up to the LEL, floored at zero.
        CalculateEarningsBetweenLELandSecondaryThreshold = vdblGP - vdblEarningsUptoLEL - dblEarningsLessSecThreshold 'Gross Y_PAY less Earnings up to LEL and Earnings above Secondary Threshold
        If CalculateEarningsBetweenLELandSecondaryThreshold < 0 Then
            CalculateEarningsBetweenLELandSecondaryThreshold = 0
        End If

    End Function

    'Call  Earnings between Lower Earnings Limit and Secondary Threshold for the pay period if:-
    'This employee has more than Two NICodes AND
    'Earnings on other code* from the beginning of the year qualifies him for more than One Rebate at Secondary Threshold, or One Rebate at LEL

    'Adjust Earnings between Lower Earnings Limit and Secondary Threshold for the pay period if:-
    'This employee has Two NICodes AND
    'Earnings on other code* from the beginning of the year qualifies him for more than the Rebate on Secondary Threshold (or LEL rebate)

    'PayonOtherNICodeForDirectorYTD is earnings on other NICodes year to date BEFORE the pay period
    Private Function CalculateEarningsBetweenLELandSecondaryThresholdDir(ByVal vdblGP As Double, ByVal vdblSecThreshold As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal vdblEarningsUptoLEL As Double, vdblLEL As Double) As Double
        ' vlngWM must be nonzero. CDec cannot convert the result of dividing by zero, and no error
        ' handler is set here, so the exception goes straight to the caller.
        Dim dblEarningsLessSecThreshold As Double

        ' The branches are tested in order and the first match wins, so the other-code test takes
        ' priority over every gross pay test. When SecondDirectorNICode is False, nothing is
        ' assigned and the function returns 0. Unlike the non-director version, the result is not
        ' floored at zero.
        If SecondDirectorNICode = True Then
            'ch14 7817
            'If the other code is larger than the secondary threshold for the pay period AND this is the only other code the director has then
            'adjust " Earnings between Lower Earnings Limit and Secondary Threshold"
            'for example, If I earn 10000 on NI letter M in pay period 2,3,4 then the director's other code is persuing SMP and there is no need to calculate "Earnings between Lower Earnings Limit and Secondary Threshold"
            If PayonOtherNICodeForDirectorYTD > RoundUp(CDec(vdblSecThreshold * vlngP / vlngWM)) Then
                ' Once the other codes' year-to-date pay is above the prorated threshold, this
                ' gives a negative figure: minus the prorated threshold, minus earnings up to the
                ' LEL. The cap below only limits the upper end, so this negative value is what
                ' gets returned, unless the director has more than two codes.
                dblEarningsLessSecThreshold = (RoundUp(CDec(vdblSecThreshold * vlngP / vlngWM)) * -1) - vdblEarningsUptoLEL
                If DirectorWithMoreThan2NICodes = True Then
                    dblEarningsLessSecThreshold = 0
                End If

                'ch14 7822
                'If Gross PAY is below the other code amount then adjust this back to 0, otherwise the player gets calculated on below ST, but, all his earnings are on the other code
            ElseIf vdblGP < RoundUp(CDec(vdblLEL * vlngP / vlngWM)) Then
                dblEarningsLessSecThreshold = 0

                'ch14 7823
                'If gross pay is less than the secondary threshold then adjust Earnings between Lower Earnings Limit and Secondary Threshold back to zero
                'In this particular situation, in affectation 2 the director only received NIClass C and would be subject to the UEL rather than the secondary ST, when the
                'C amount did not exceed that of the other code then there would be a NICClassC so Gross pay is checked for this
            ElseIf vdblGP < RoundUp(CDec(vdblEarningsUptoLEL * vlngP / vlngWM)) Then
                ' Earnings up to the LEL are subtracted only when they are positive. At zero or
                ' below, only the other-code pay is taken off gross.
                If vdblEarningsUptoLEL <= 0 Then
                    dblEarningsLessSecThreshold = vdblGP - PayonOtherNICodeForDirectorYTD
                Else
                    dblEarningsLessSecThreshold = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsUptoLEL
                End If
            ElseIf vdblGP > RoundUp(CDec(vdblSecThreshold * vlngP / vlngWM)) Then
                dblEarningsLessSecThreshold = RoundUp(CDec(vdblSecThreshold * vlngP / vlngWM)) - PayonOtherNICodeForDirectorYTD
            Else
                If vdblEarningsUptoLEL < 0 Then
                    ' vdblEarningsUptoLEL is passed ByVal, so clearing a negative value here only
                    ' affects this calculation. The caller's figure is left as it was.
                    vdblEarningsUptoLEL = 0
                End If
                dblEarningsLessSecThreshold = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsUptoLEL
            End If

            ' Caps the result at the prorated band width. Example with amounts that need no
            ' rounding: threshold 5720, LEL 5200, P 1 and WM 52 give 110 minus 100, so anything
            ' above 10 becomes 10.
            If dblEarningsLessSecThreshold > RoundUp(CDec(vdblSecThreshold * vlngP / vlngWM)) - RoundUp(CDec(vdblLEL * vlngP / vlngWM)) Then
                dblEarningsLessSecThreshold = (RoundUp(CDec(vdblSecThreshold * vlngP / vlngWM)) - RoundUp(CDec(vdblLEL * vlngP / vlngWM)))
            End If
        End If
        CalculateEarningsBetweenLELandSecondaryThresholdDir = dblEarningsLessSecThreshold
    End Function

End Class
