Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
    Private Function CalculateAEOByPayPeriod(ByVal vobjPayFrequency As VELRERIX.clsLUPayFrequency, ByVal vlngAEOType As modEnums.qgAEOType, ByVal vdblAttachmentEarnings As Double, ByRef rdblDeductionTaken As Double) As Boolean
        ' PURPOSE :     To calculate the deductions due based on any payfrequency
        ' INPUTS :      vobjPayFrequency -  the pay frequency of the employee's last paid date
        '               vlngAEOType -       the type of aeo being calculated (eg community charge, council tax, non priority charge etc)
        '               vdblAttachmentEarnings - the arrestable earings
        ' RETURNS :     dblDeductionTaken
        Const bln_PARTIAL_DEDUCTION_OK As Boolean = True

        Dim dbl_deduction_calculated As Double
        Dim int_results As Integer
        Dim lng_period_count As Integer
        Dim lng_pos As Long
        Dim lng_pos2 As Long
        Dim lng_pos3 As Long
        Dim int As Integer
        Dim str_pay_frequency As String = ""
        Dim int_no_periods_pay As Integer
        Dim int_months_in_year As Integer

        On Error GoTo ErrHandler

        CalculateAEOByPayPeriod = False

        ' Maps the employee's frequency onto the two lookup tables. 2-weekly and 4-weekly read the
        ' weekly bands, and quarterly, half-yearly and annual read the monthly bands.
        Select Case vobjPayFrequency.PayFrequency

            Case "Weekly"
                str_pay_frequency = "Weekly"
                int_no_periods_pay = mObjPay.NoWksPay

            Case "Monthly"
                str_pay_frequency = "Monthly"
                int_no_periods_pay = mObjPay.NoWksPay

            Case "2-weekly"
                str_pay_frequency = "Weekly"
                int_no_periods_pay = mObjPay.NoWksPay

            Case "4-weekly"
                str_pay_frequency = "Weekly"
                int_no_periods_pay = mObjPay.NoWksPay

            Case "Quarterly"
                str_pay_frequency = "Monthly"
                int_no_periods_pay = 4

            Case "Half-Yearly"
                str_pay_frequency = "Monthly"
                int_no_periods_pay = 6

            Case "Annual"
                str_pay_frequency = "Monthly"
                int_months_in_year = 12
                int_no_periods_pay = int_months_in_year

        End Select

        Dim objAEODeductions As New VELRERIX.clsLUAEODeductions
        ' If no band is found, the function returns False and rdblDeductionTaken is still set, to
        ' 0.00.
        If gobjVELRERIX.TorteTecSelectLUAEODeductionForCriteria(str_pay_frequency, vlngAEOType, vdblAttachmentEarnings, objAEODeductions) Then
            CalculateAEOByPayPeriod = True

            'calculate the deduction
            If vlngAEOType = modEnums.qgAEOType.qgAEOTypeCCAEOPreApr1992 Then

                'Calculate total amount deduction for this period
                dbl_deduction_calculated = FormatString(objAEODeductions.Item(1).DeductionAmount, mstr_CURRENCY_FORMAT)
                If objAEODeductions.Item(1).RemainderPercentage > 0 Then
                    ' A flat amount plus the remainder % above the lower earnings. Amount 5, lower
                    ' 100, 50% and earnings 120 give 5 + 20 * 0.5 = 15.00.
                    dbl_deduction_calculated = dbl_deduction_calculated + (vdblAttachmentEarnings - objAEODeductions.Item(1).LowerEarnings) * objAEODeductions.Item(1).RemainderPercentage / 100
                    dbl_deduction_calculated = VB.Format(dbl_deduction_calculated, mstr_CURRENCY_FORMAT)
                End If

            Else
                If vlngAEOType = modEnums.qgAEOType.qgAEOTypeScottishArrestment Then
                    'Calculate and format totat deduction amount for this period
                    If vdblAttachmentEarnings >= objAEODeductions.Item(1).LowerEarnings And objAEODeductions.Item(1).RemainderPercentage > 0 Then
                        If objAEODeductions.Item(1).RemainderPercentage = 19 Then
                            'calculate the deduction taking 19 % from all arrest earnings above the lower earnings value
                            dbl_deduction_calculated = vdblAttachmentEarnings - (objAEODeductions.Item(1).LowerEarnings - 0.01)
                            dbl_deduction_calculated = VB.Format(dbl_deduction_calculated * objAEODeductions.Item(1).RemainderPercentage / 100, "0.00")

                            'if both deductions are the same amount, use the minimum amount
                            'which is the same arithmetically but the DEA is not made payable to
                            'the same party (the creditor) as the AEO is.
                            If dbl_deduction_calculated < objAEODeductions.Item(1).DeductionAmount Then
                                dbl_deduction_calculated = objAEODeductions.Item(1).DeductionAmount
                            End If
                        Else
                            'calculate the deduction taking the lower earings from the arrestable
                            'earnings then calculate the remainder percentage
                            dbl_deduction_calculated = VB.Format(vdblAttachmentEarnings - (objAEODeductions.Item(1).LowerEarnings - 0.01), "0.00")
                            dbl_deduction_calculated = dbl_deduction_calculated * objAEODeductions.Item(1).RemainderPercentage / 100
                            dbl_deduction_calculated = objAEODeductions.Item(1).DeductionAmount + dbl_deduction_calculated

                        End If
                    End If

                    'now truncate any remainder to two decimal places
                    lng_pos = InStr(1, dbl_deduction_calculated, ".", CompareMethod.Text)
                    ' This rounding relies on the number turning into text with "." as the decimal
                    ' separator. Only a third decimal digit of 6 to 9 goes to FormatString to be
                    ' rounded; a digit of 5 or less is cut off, so 9.5019 becomes 9.50 and 9.505
                    ' becomes 9.50.
                    If lng_pos > 0 AndAlso Len(dbl_deduction_calculated) > lng_pos + 2 Then
                        If Mid(dbl_deduction_calculated, lng_pos + 3, 1) > 5 Then
                            dbl_deduction_calculated = FormatString(dbl_deduction_calculated, mstr_CURRENCY_FORMAT)
                        Else
                            dbl_deduction_calculated = VB.Left(dbl_deduction_calculated, lng_pos + 2)
                        End If
                    End If

                Else
                    If vlngAEOType = modEnums.qgAEOType.qgAEOTypeDEAPercentage Then
                        'Calculate deduction  amount for this period (no lower wages for percentage deductions)
                        dbl_deduction_calculated = vdblAttachmentEarnings * (objAEODeductions.Item(1).DeductionPercentage / 100)
                        lng_pos2 = InStr(1, dbl_deduction_calculated, ".", CompareMethod.Text)
                        If lng_pos2 > 0 AndAlso Len(dbl_deduction_calculated) > lng_pos2 + 2 Then
                            If Mid(dbl_deduction_calculated, lng_pos2 + 3, 1) > 5 Then
                                dbl_deduction_calculated = FormatString(dbl_deduction_calculated, mstr_CURRENCY_FORMAT)
                            Else
                                dbl_deduction_calculated = VB.Left(dbl_deduction_calculated, lng_pos2 + 2)
                            End If
                        End If
                        dbl_deduction_calculated = VB.Format(dbl_deduction_calculated, mstr_CURRENCY_FORMAT)
                    Else
                        If vlngAEOType = modEnums.qgAEOType.qgAEOTypeDEAHigherPercentage Then
                            'Calculate deduction  amount for this period (no lower wages for percentage deductions)
                            dbl_deduction_calculated = vdblAttachmentEarnings * (objAEODeductions.Item(1).DeductionPercentage / 100)
                            lng_pos3 = InStr(1, dbl_deduction_calculated, ".", CompareMethod.Text)
                            If lng_pos3 > 0 AndAlso Len(dbl_deduction_calculated) > lng_pos3 + 2 Then
                                If Mid(dbl_deduction_calculated, lng_pos3 + 3, 1) > 5 Then
                                    dbl_deduction_calculated = FormatString(dbl_deduction_calculated, mstr_CURRENCY_FORMAT)
                                Else
                                    dbl_deduction_calculated = VB.Left(dbl_deduction_calculated, lng_pos3 + 2)
                                End If
                            End If

                            dbl_deduction_calculated = VB.Format(dbl_deduction_calculated, mstr_CURRENCY_FORMAT)
                        Else
                            'Other AEO types - calc from dbl_deduction_calculated.DeductionPercentage
                            'of the arrestable dbl_earnings in excess of lower value
                            If vdblAttachmentEarnings > objAEODeductions.Item(1).LowerEarnings And objAEODeductions.Item(1).RemainderPercentage > 0 Then
                                dbl_deduction_calculated = VB.Format(objAEODeductions.Item(1).LowerEarnings * (objAEODeductions.Item(1).DeductionPercentage / 100), mstr_CURRENCY_FORMAT)
                            Else
                                'use the flat rate even if the remainder % is 0
                                dbl_deduction_calculated = VB.Format(vdblAttachmentEarnings * (objAEODeductions.Item(1).DeductionPercentage / 100), mstr_CURRENCY_FORMAT)
                            End If
                            If objAEODeductions.Item(1).RemainderPercentage > 0 Then
                                'Calculate total amount deduction for this period
                                dbl_deduction_calculated = dbl_deduction_calculated + (vdblAttachmentEarnings - objAEODeductions.Item(1).LowerEarnings) * objAEODeductions.Item(1).RemainderPercentage / 100
                                dbl_deduction_calculated = VB.Format(dbl_deduction_calculated, mstr_CURRENCY_FORMAT)
                            End If
                        End If
                    End If
                End If

            End If

        End If

        'assign the value for dbl_deduction_calculated
        rdblDeductionTaken = FormatString(dbl_deduction_calculated, mstr_CURRENCY_FORMAT)

        Exit Function

ErrHandler: 
        ' Only errors raised by this component get their source renamed to this routine. Errors
        ' from elsewhere pass up unchanged.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.CalculateAEOByPayPeriod"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
	
    Private Function CalculateCMADeduction(ByRef robjPayAEO As VELRERIX.clsPayAEO, ByRef robjEmployeeAEO As VELRERIX.clsEmployeeAEO, ByVal vdtmPayDate As Date, ByRef rdblDeductionTaken As Double, ByVal vobjLUAEO As VELRERIX.clsLUAEO, ByVal vdblArrestableEarnings As Double, ByVal vlngLUPayFrequency As Integer, ByVal vdblTotalAEODeductions As Double, ByRef rblnNotFullCMAPayment As Boolean, ByRef rdblCMAFullAmount As Double, ByRef rdblCMAEarnings As Double) As Boolean
        Dim dblDailyEarnings As Double
        Dim lngDaysInPayPeriod As Integer
        Dim objLUPayFrequency As VELRERIX.clsLUPayFrequencys
        Dim dblDailyDeduction As Double

        On Error GoTo ErrHandler

        objLUPayFrequency = New VELRERIX.clsLUPayFrequencys

        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngLUPayFrequency, objLUPayFrequency) Then
            ' The order's LoanDeduction goes in as the daily rate. dblDailyDeduction fills the
            ' daily earnings slot, which CalculateDailyCMA overwrites, so its value is never used.
            If CalculateDailyCMA(vdblArrestableEarnings, objLUPayFrequency.Item(1).PayFrequency, vdtmPayDate, dblDailyDeduction, robjEmployeeAEO.FinishDate, robjEmployeeAEO.LoanDeduction, rdblDeductionTaken, vdblTotalAEODeductions, rblnNotFullCMAPayment, rdblCMAFullAmount, rdblCMAEarnings) Then
                ' The loan balance is reduced only when CalculateDailyCMA took a deduction. When
                ' daily earnings are at or under the protected level, nothing is taken and the
                ' balance is left alone.
                CalculateDecBalance(robjEmployeeAEO.LoanAmount, robjPayAEO.BFLoanAmount, robjPayAEO.BFLoanDeduction, rdblDeductionTaken)
            End If
        End If

        ' Returns True whenever no error is raised, even if the frequency lookup failed and no
        ' deduction was set.
        Return True

ErrHandler: 
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.CalculateCMADeduction"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
	
    Private Function CalculateDailyCMA(ByVal vdblArrestableEarnings As String, ByVal vstrPayFrequency As String, ByVal vdtmPayDate As Date, ByVal vdblDailyEarnings As Double, ByVal vdtmFinishDate As Date, ByVal vdblDailyDeduction As Double, ByRef rdblDeductionTaken As Double, ByVal vdblTotalDeduction As Object, ByRef rblnNotFullCMAPayment As Boolean, ByRef rdblCMAFullAmount As Double, ByRef rdblCMAEarnings As Double) As Boolean
        Dim lngDaysInPayPeriod As Integer
        Dim dblCMAEarningsLimit As Double

        On Error GoTo ErrHandler

        Select Case vstrPayFrequency
            Case "Weekly"
                lngDaysInPayPeriod = 7
            Case "2-weekly"
                lngDaysInPayPeriod = 14
            Case "4-weekly"
                lngDaysInPayPeriod = 28
            Case "Monthly"
                lngDaysInPayPeriod = DaysInMonthlyPayPeriod(vdtmPayDate, 1, vdtmFinishDate)
            Case "Quarterly"
                lngDaysInPayPeriod = DaysInMonthlyPayPeriod(vdtmPayDate, 4, vdtmFinishDate)
            Case "Half-Yearly"
                lngDaysInPayPeriod = DaysInMonthlyPayPeriod(vdtmPayDate, 6, vdtmFinishDate)
            Case "Annual"
                lngDaysInPayPeriod = DaysInMonthlyPayPeriod(vdtmPayDate, 12, vdtmFinishDate)
        End Select

        'this is just a divison to make life easier later.  Need to divide the daily earnings
        'by the days in the pay period.
        vdblDailyEarnings = FormatString((vdblArrestableEarnings - vdblTotalDeduction) / lngDaysInPayPeriod, mstr_CURRENCY_FORMAT)

        'there is a limit on the daily earnings that can be deducted from 1st April 1999
        If vdblDailyEarnings > FormatString(13.64, mstr_CURRENCY_FORMAT) Then

            'so daily earings are more than 13.64 - find the difference
            dblCMAEarningsLimit = FormatString(vdblDailyEarnings - 13.64, mstr_CURRENCY_FORMAT)
            'as long as the rate/day is not more than the limit - 13.64 ...
            If vdblDailyDeduction > dblCMAEarningsLimit Then
                ' Continuing the example with a daily rate of 8: take 6.36 * 7 = 44.52, report a
                ' full amount of 56.00, and report earnings of 200 - 13.64 * 7 = 104.52. The
                ' reported earnings do not subtract vdblTotalDeduction.
                rdblDeductionTaken = FormatString(dblCMAEarningsLimit * lngDaysInPayPeriod, mstr_CURRENCY_FORMAT)

                'set the flag to indicate that a full Child maintenaince deduction was not taken
                rblnNotFullCMAPayment = True

                ' the captions on the pay report will display a full payment taken of
                'rate/day * days
                rdblCMAFullAmount = FormatString(vdblDailyDeduction * lngDaysInPayPeriod, mstr_CURRENCY_FORMAT)

                ' the captions on the pay report will display earnings after full payment as:
                'total earnings - ( 13.64 * number of days in the pay period)
                rdblCMAEarnings = (CDbl(vdblArrestableEarnings) - (13.64 * lngDaysInPayPeriod))
            Else
                rdblDeductionTaken = FormatString(vdblDailyDeduction * lngDaysInPayPeriod, mstr_CURRENCY_FORMAT)
                rblnNotFullCMAPayment = False
            End If

            Return True
        Else
            'do not take a deduction if earnings per day pay period less than 0
            rdblDeductionTaken = 0
            Return False
        End If

ErrHandler: 
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.CalculateDailyCMA"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Private Function DaysInMonthlyPayPeriod(ByVal vdtmPayDate As Date, ByVal vlngMonthsInPayPeriod As Integer, ByVal vdtmFinishDate As Date) As Integer
        'calculate the number of days in the pay period from the date of
        'payment.  This function calculates the days based on the technical
        'pay period ie if a Monthly pay period the pay 1/4/98 then this pay period
        'started 1/3/98 and will end 31/3/98

        On Error GoTo ErrHandler

        Dim vdtmPreviousPayDate As Date
        Dim dtmPayDate As Date
        Dim dtmPreviousPayDate As Date
        Dim daysInPayPeriod As Integer
        Dim prevNoDays As Integer

        'get the previous pay date
        dtmPreviousPayDate = VB.DateAdd(Microsoft.VisualBasic.DateInterval.Month, -vlngMonthsInPayPeriod, vdtmPayDate)

        dtmPayDate = vdtmPayDate

        'get the number of days
        daysInPayPeriod = VB.DateDiff(Microsoft.VisualBasic.DateInterval.Day, dtmPreviousPayDate, dtmPayDate)

        'Need to deduct the days not worked if end date is less than
        'payment date
        If vdtmFinishDate < vdtmPayDate Then
            prevNoDays = VB.DateDiff(Microsoft.VisualBasic.DateInterval.Day, vdtmFinishDate, vdtmPayDate)
            daysInPayPeriod = daysInPayPeriod - prevNoDays
        End If

        Return daysInPayPeriod

ErrHandler: 
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.DaysInPayPeriod"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
	
    Private Function CalculateAEODeduction(ByRef robjPayAEO As VELRERIX.clsPayAEO, ByRef robjEmployeeAEO As VELRERIX.clsEmployeeAEO, ByVal vdtmPayDate As Date, ByRef rdblDeductionTaken As Double, ByVal vobjLUAEO As VELRERIX.clsLUAEO, ByVal vdblAttachmentEarnings As Double, ByRef rdblTotalAEODeductions As Double, ByVal vlngPayFreqMultiplier As Integer, ByVal vdblSLoan As Double) As Boolean
        Dim blnVar1994Order As String
        Dim strCurrentAEORef As String
        Dim lngPriorityOrder As Integer
        Dim objEmployeeAEO As Object
        Dim dblCFDeduction As Double
        Dim dblCFDeficit As Double
        Dim dblThisPeriodDeduction As Double
        Dim dblArrestableEarnings As Double

        On Error GoTo ErrHandler

        'get any carried forward amounts for the aeos
        'Warning!!! If the total deductions are more than the arrestable earnings, then
        'set the cf deficit to what the deduciton should be this period wth any CF deduction and the
        'cf deficit balance rather than taking anyting will stay as a cf deficit, rather than add on confusion.

        'NB.  robjPayAEO copies all the bf and cf aeo amounts to robjpayaeo
        AdjustForAEOCFs(dblCFDeduction, dblCFDeficit, robjEmployeeAEO, vobjLUAEO.CFDeficit, robjPayAEO, vlngPayFreqMultiplier, vobjLUAEO.Description, vdblAttachmentEarnings, dblThisPeriodDeduction)

        ' Nothing is taken while the weekly-scaled earnings cannot cover the carried-forward
        ' deduction plus this period's amount. The function exits with False and the amount rolls
        ' forward.
        If vobjLUAEO.CFDeficit And vdblAttachmentEarnings * vlngPayFreqMultiplier < dblCFDeduction * vlngPayFreqMultiplier + dblThisPeriodDeduction Then
            ' These order types are picked out by exact description text, so renaming a lookup
            ' description changes which branch runs.
            If vobjLUAEO.Description <> "DEO 1993 or 2003 - Deduction from Earnings Order" And vobjLUAEO.Description <> "DEO 2012 - Child Maintenance Payments" And vobjLUAEO.Description <> "DEA - Fixed Value" Then
                ' Example with multiplier 1: carried-forward deduction 50, earnings 30 and this
                ' period's 20 give (50 - 30) + 20 = 40 carried forward.
                robjPayAEO.CFPERAmount = FormatString((dblCFDeduction - vdblAttachmentEarnings) * vlngPayFreqMultiplier + dblThisPeriodDeduction, mstr_CURRENCY_FORMAT)
            Else
                ' For these order types the amount is carried only when the reference has
                ' mint_RTI_OFF characters and starts with 1, 2 or 7. Otherwise CFPERAmount is not
                ' changed here.
                If (vobjLUAEO.Description = "DEO 1993 or 2003 - Deduction from Earnings Order" Or vobjLUAEO.Description = "DEO 2012 - Child Maintenance Payments" Or vobjLUAEO.Description = "DEA - Fixed Value") And Len(robjEmployeeAEO.AEOReferenceNumber) = mint_RTI_OFF And (LeftString(robjEmployeeAEO.AEOReferenceNumber, 1) = "1" Or LeftString(robjEmployeeAEO.AEOReferenceNumber, 1) = "2" Or LeftString(robjEmployeeAEO.AEOReferenceNumber, 1) = "7") Then
                    robjPayAEO.CFPERAmount = FormatString((dblCFDeduction - vdblAttachmentEarnings) * vlngPayFreqMultiplier + dblThisPeriodDeduction, mstr_CURRENCY_FORMAT)
                Else
                    'dont want to add on any new dea amount in case differenet from carried forward
                End If
            End If
            ' The deficit is scaled back from the weekly basis by NoWksPay / multiplier.
            robjPayAEO.CFDeficitAmount = FormatString(dblCFDeficit * mObjPay.NoWksPay / vlngPayFreqMultiplier, mstr_CURRENCY_FORMAT)
            Exit Function
        ElseIf vdblAttachmentEarnings < dblCFDeduction Then
            Exit Function
        Else
            'is money left after paying AEO and deducting carried forward and deficit amount
            'NB.  dblAttachmentEarnings = arrestable earnings for that pay frequency of the employer.
            'vdblTotalDeductions contains all the deductions already made to the net pay of the employee,
            'need to convert this back to a weekly amount if monthly or other.
            'will be the monthly amount if a monthly employee
            'and sLoan deduction from employees earnings for that pay frequency too.
            'At the moment this does not take into account any deductions made from the employees
            'wages in previous pay periods, so it doesnt take into account an extra pay period.
            'NB. The multiplier is used to change all the values to a period of one week
            dblArrestableEarnings = FormatString((vdblAttachmentEarnings - dblCFDeduction) * vlngPayFreqMultiplier - dblThisPeriodDeduction - rdblTotalAEODeductions * (vlngPayFreqMultiplier / mObjPay.NoWksPay) - vdblSLoan, mstr_CURRENCY_FORMAT)

            'now take away the deduction plus adjustments from NetPay
            If dblArrestableEarnings < 0 Then dblArrestableEarnings = 0

            'sets the rdblDeductionTaken variable according to the dblcf value etc.
            If vobjLUAEO.CFDeficit Then
                ' The deduction never exceeds dblCFDeficit. With 200 available against a deficit
                ' of 250, 200 is taken and 50 is carried after scaling.
                If dblArrestableEarnings < dblCFDeficit Then
                    rdblDeductionTaken = FormatString(dblArrestableEarnings, mstr_CURRENCY_FORMAT)
                    robjPayAEO.CFDeficitAmount = FormatString((dblCFDeficit - dblArrestableEarnings) * mObjPay.NoWksPay / vlngPayFreqMultiplier, mstr_CURRENCY_FORMAT)
                Else
                    rdblDeductionTaken = FormatString(dblCFDeficit, mstr_CURRENCY_FORMAT)
                End If
            Else
                ' Without the carried-forward deficit rule, a shortfall is not recorded and is
                ' simply lost.
                If dblArrestableEarnings < dblCFDeficit Then
                    If dblArrestableEarnings < 0 Then
                        rdblDeductionTaken = 0
                    Else
                        rdblDeductionTaken = FormatString(dblArrestableEarnings, mstr_CURRENCY_FORMAT)
                    End If
                Else
                    rdblDeductionTaken = FormatString(dblCFDeficit, mstr_CURRENCY_FORMAT)
                End If
            End If
            Return True
        End If

ErrHandler: 
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.CalculateAEODeduction"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
	
    Private Function TakeAdminChargeForAEO(ByRef robjPayAEO As VELRERIX.clsPayAEO, ByVal vstrOrderType As String, ByRef rdblDeductionTaken As Double, ByRef rdblAdminCharge As Double) As Boolean
        Dim dblAdminCharge As Double

        On Error GoTo ErrHandler

        Select Case vstrOrderType
            ' Order types must match this text exactly. Any other type gets an admin charge of 0,
            ' which still overwrites robjPayAEO.AdminCharge.
            Case "PAEO -Priority AEO", "CPAEO - Consolidated Priority AEO", "DEO 2012 - Child Maintenance Payments", "DEO 1993 or 2003 - Deduction from Earnings Order", "CCAEO - Community Charge AEO", "CTAEO - Council Tax AEO", "NPAEO - Non-Priority AEO", "CNPAEO - Consolidated non-priority AEO", "AE on AOS - Attachment of Earnings on an Admin Order", "FAEO - Magistrates Courts Fines", "DEA - Fixed Value", "DEA - Percentage", "DEA - Higher Rate Percentage"
                dblAdminCharge = 1
                rdblDeductionTaken = rdblDeductionTaken + 1

            Case "SCAO - Scottish Conjoined Arrestment Order", "SEA - Scottish Earnings Arrestment Order", "SCMA - Scottish Current Maintenance Arrestment Order"
                dblAdminCharge = 1
                rdblDeductionTaken = rdblDeductionTaken + 1

        End Select
        robjPayAEO.AdminCharge = dblAdminCharge
        ' A running total across orders, so the caller owns resetting it.
        rdblAdminCharge = rdblAdminCharge + dblAdminCharge

        Return True

ErrHandler: 
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.TakeAdminChargeForAEO"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Private Function CheckAEOFinishDate(ByRef robjEmployeeAEO As VELRERIX.clsEmployeeAEO, ByVal vdtmPayDate As Date) As Boolean
        On Error GoTo ErrHandler

        'set the payments finished on the aeo if the end
        'date has passed when doing the pay processing.

        If robjEmployeeAEO.FinishDate <> DateNotDefined() Then
            ' An order ending on the pay date itself is finished.
            If CDate2Julian(robjEmployeeAEO.FinishDate) <= CDate2Julian(vdtmPayDate) Then
                robjEmployeeAEO.PaymentsFinished = True
                ' The result is the save's outcome. When the order is not finished, the function
                ' returns False without saving.
                Return gobjVELRERIX.TorteTecUpdateEntity("EmployeeAEO", robjEmployeeAEO)
            End If
        End If

        Exit Function

ErrHandler: 
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMain.CheckAEOFinishDate"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
End Class
