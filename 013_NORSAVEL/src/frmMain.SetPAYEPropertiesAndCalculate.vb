Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BELDAVO


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
	
	'UPGRADE_VB6: Procedure argument vdblAdditionTaxableYesNICableNo uses ByRef to ByVal conversion. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1AABEFB3-DB4A-481E-A3B9-867FA9C7949C"'
	Private Function SetPAYEProperties(ByRef robjPAYEX As PAYEX, ByVal vdblBasicPay As Double, Optional ByVal vdblAdditionTaxableYesNICableYes As Double = 0, Optional ByVal vdblAdditionTaxableYesNICableNo As Double = 0, Optional ByVal vdblAdditionTaxableNoNICableYes As Double = 0, Optional ByVal vdblAdditionTaxableNoNICableNo As Double = 0, Optional ByVal vdblDeductionTaxAllowableYesNICAllowableYes As Double = 0, Optional ByVal vdblDeductionTaxAllowableYesNICAllowableNo As Double = 0, Optional ByVal vdblDeductionTaxAllowableNoNICAllowableYes As Double = 0, Optional ByVal vdblDeductionTaxAllowableNoNICAllowableNo As Double = 0, Optional ByVal vblnClearBFNI As Boolean = False, Optional ByVal vlngCalculationType As qgCalculationTypeEnum = qgCalculationTypeEnum.qgCalculationTypeGrossToNet) As Double
		'******************************************************************
		'**
		'** Purpose:     Sets the various properties on the PAYE dll object
		'**
		'** Inputs:      vdblBasicPay
		'**    Basic pay amount
		'**
		'**              vdblAdditionTaxableYesNICableYes
		'**    Total of additions that are taxable and NIable
		'**
		'**              vdblAdditionTaxableYesNICableNo
		'**    Total of additions that are taxable and NOT NIable
		'**
		'**              vdblAdditionTaxableNoNICableYes
		'**    Total of additions that are NOT taxable and NIable
		'**
		'**              vdblAdditionTaxableNoNICableNo
		'**    Total of additions that are NOT taxable and NOT NIable
		'**
		'**              vdblDeductionTaxAllowableYesNICAllowableYes
		'**    Total of deductions that are tax allowable and NI allowable
		'**
		'**              vdblDeductionTaxAllowableYesNICAllowableNo
		'**    Total of deductions that are tax allowable and NOT NI allowable
		'**
		'**              vdblDeductionTaxAllowableNoNICAllowableYes
		'**    Total of deductions that are NOT tax allowable and NI allowable
		'**
		'**              vdblDeductionTaxAllowableNoNICAllowableNo
		'**    Total of deductions that are NOT tax allowable and NOT NI allowable
		'**
		'**
		'** Called from: CalculateGrossToNet
		'**              CalculateNetToGross
		'**              CheckTaxRebateForFOT
		'**              CalculateZeroTaxCode
		'**
		'** Returns:     numeric
		'**
		'******************************************************************
		
		'----------------------------------------------------------------------------------------------------------------------------------
		'    DESCRIPTION OF VARIABLES
		'----------------------------------------------------------------------------------------------------------------------------------
		' Var           Description
		' int_WeekCount         Week count in tax year
		'----------------------------------------------------------------------------------------------------------------------------------
		
		Dim int_WeekCount As Integer
		Dim int_CNT As Integer
		Dim dbl_DedTotal As Double
		Dim str_TaxYear As String
		Dim str_PayFreq As String
		
		On Error GoTo ErrorHandlerExit
		
		With robjPAYEX
			
			'Tax code
			.TaxCode = mObjPay.TaxCode
			
			'Tax Basis
            '** Ok so here we need to check the tax basis on the CompanyTaxCodes table (DP-1771)
            If mObjPay.CumulativeTaxBasis = True Then
                'Cumulative tax basis
                .TaxBasis = 0
            Else
                'Non-cumulative tax basis
                .TaxBasis = 1
            End If

            ' Tax Week / Month Number
            .TaxWM = mObjPay.TaxWM

            ' Get week number in tax year
            str_TaxYear = LeftString(gobjGlobalData.TaxYear, 4)
            ' This is a count of days, not weeks: the pay date minus 6 April of the tax year, plus
            ' one. For example, 6 April gives 1 and 12 April gives 7. The date string is built day
            ' first, so it only reads as 6 April under a day-month date order.
            int_WeekCount = mObjPay.PayDate.ToOADate - CDate("06" & DateSeparator() & "04" & DateSeparator() & str_TaxYear).ToOADate + 1

            ' Pay week number in year
            .PayDate = int_WeekCount

			'Basic Pay
			.BasicPay = vdblBasicPay
			
			'Get pay frequency
			str_PayFreq = LeftString(frmMDI.cboPayFrequency.Text, 1)
			
			'Check to see if the Weekly field on the pay screen has been ticked, this relates to bonus arrears
			If BonusArrears And FinalPayment And (vlngCalculationType = qgCalculationTypeEnum.qgCalculationTypeNetToGross) Then
				'Do nothing
			Else
				' Bonus arrears force a weekly frequency. Quarterly and half-yearly are run as
				' monthly over 3 or 6 periods, and every other frequency leaves PayFreq as it was.
				If BonusArrears Then
					.PayFreq = "W" 'Weekly
				Else
					If (str_PayFreq = "Q") Or (str_PayFreq = "H") Then
						.PayFreq = "M" 'Monthly
						If str_PayFreq = "Q" Then
							.PayWks = 3
						ElseIf str_PayFreq = "H" Then 
							.PayWks = 6
						End If
					End If
				End If
			End If
			
			'Comissioner's Payments
			' Cope with negative occurances (i.e. the system doesn't allow negative inputs)
			If (.BasicPay = 0) And (gobjGlobalData.CurrentEmployee.CalculationType = 2) Then
                ' When basic pay is zero and the calculation type is 2, SSP is left out of the
                ' taxable and NIable pay.
                .PayTaxNIC = vdblAdditionTaxableYesNICableYes
            Else
                ' Taxable and NIable ADDITIONS and SSP
                .PayTaxNIC = vdblAdditionTaxableYesNICableYes + mObjPay.SSP
            End If
			
			' Taxable and Not NIable ADDITIONS
            .PayTaxNoNIC = vdblAdditionTaxableYesNICableNo

            ' Not Taxable and NIable ADDITIONS
            .PayNoTaxNIC = vdblAdditionTaxableNoNICableYes

            ' Not Taxable and Not NIable ADDITIONS
            .PayNoTaxNoNIC = vdblAdditionTaxableNoNICableNo
			
            'Tax Allowable and NI Allowable Deduction
            .DedTaxNIC = vdblDeductionTaxAllowableYesNICAllowableYes

            'Tax Allowable and NOT NI Allowable Deduction
            .DedTaxNoNIC = vdblDeductionTaxAllowableYesNICAllowableNo

            ' Not Tax Allowable and NI Allowable Deduction
            .DedNoTaxNIC = vdblDeductionTaxAllowableNoNICAllowableYes

            ' Not Tax and Not NI Allowable Deduction
            .DedNoTaxNoNIC = vdblDeductionTaxAllowableNoNICAllowableNo

            'Make sure all deductions are totalled to pass to BFTaxPaid, BFTaxDue will do the same itself
            dbl_DedTotal = CDbl(.DedTaxNIC + .DedTaxNoNIC + .DedTaxNIC + .DedNoTaxNoNIC)

            'Send Student Loan Info to PAYE DLL
            If mObjPay.CalculateStudentLoan = True And (mObjPay.PayDate > gobjGlobalData.CurrentEmployee.StudentLoanStartDate) And (gobjGlobalData.CurrentEmployee.SLoanStopDate > mObjPay.PayDate Or gobjGlobalData.CurrentEmployee.SLoanStopDate = #1/1/1800# Or gobjGlobalData.CurrentEmployee.SLoanStopDate = "00:00:00" Or gobjGlobalData.CurrentEmployee.SLoanStopDate = "30/12/1899") Then
                'V1602 Student Loan Stuff.
                'Send the PAYE OX mods the student loan information for possible
                'refunds of negative repayments.
                .SLoanInd = 1
                .StudentLoanPlanType = gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType
            Else
                .SLoanInd = 0
                .SLoanDedn = mObjPay.SLoanDedn    'But pass through a negative figure if we have calculated it.
            End If
			
			
			'Gross pay taxed to date
            .BFPayTD = mObjPay.P45GP + mObjPay.BFTaxGrs - mObjPay.BFTaxableBenefit
            ' The gross is clamped at zero when the taxable benefit brought forward is larger than
            ' the pay brought forward.
            If .BFPayTD < 0 Then .BFPayTD = 0

            ' In P45 check mode the tax paid and tax due to date are both zero, so only the P45
            ' gross counts.
            If UCase(Trim(frmMDI.cboCalcType.Text)) = "P45 CHECK" Then
                .BFTaxPaid = 0
                .BFTaxDue = 0
            Else
                'Tax deducted to date
                .BFTaxPaid = mObjPay.P45Tax + mObjPay.BFTax
                ' Tax due to date is tax paid plus the brought-forward K-code tax, read straight
                ' from the pay object.
                .BFTaxDue = CDbl(.BFTaxPaid) + mObjPay.BFKTax
            End If

            ' PENSIONS TAX relief take out for now till under control
            .BFKTax = mObjPay.BFKTax

            'Pay a zero rebate on this payment
            If chkPayRebate.Visible Then
                ' A ticked box sends 0, which allows the rebate. An unticked box sends 1, which
                ' suppresses it.
                If chkPayRebate.CheckState = System.Windows.Forms.CheckState.Checked Then
                    .ZeroRebate = 0
                Else
                    .ZeroRebate = 1
                End If
            Else
                'If its a ND payment and everybody payments are generated then no rebate for this payment
                If gobjGlobalData.CurrentEmployee.Director = True And mObjPay.Director = False And gobjGlobalData.PayAllCompanies = True And mObjPay.GrossToNet = False Then
                    ' A director employee receiving a non-director, net-to-gross payment in an
                    ' all-companies run gets no rebate on this payment.
                    .ZeroRebate = 1
                Else
                    .ZeroRebate = 0
                End If
            End If

            'Director related...
            If (mObjPay.Director) Then
                .Director = -1

                'Director date based on one week in advance
                int_WeekCount = CDate(mObjPay.DirectorDate).ToOADate - CDate("06" & DateSeparator() & "04" & DateSeparator() & str_TaxYear).ToOADate
                ' The director date is the number of days since 6 April, with no plus one, and it
                ' is clamped to the range 0 to 364.
                If int_WeekCount < 0 Then int_WeekCount = 0
                If int_WeekCount > 364 Then int_WeekCount = 364
                .DirDate = int_WeekCount

                'BFNIEE - amount may need reducing by any rebate given
                If mcolPayNIs.Count > 0 Then
                    ' The brought-forward employee NI never goes below zero. For example, BFNIEE
                    ' 100 with a rebate of 30 gives 70, and a rebate of 120 gives 0.
                    If mcolPayNIs(1).BFNIEeRebate >= mcolPayNIs(1).BFNIEE Then
                        .BFNIEE = 0
                    Else
                        .BFNIEE = mcolPayNIs(1).BFNIEE - mcolPayNIs(1).BFNIEeRebate
                    End If
                End If
            Else
                .Director = 0
                .DirDate = 0
                .BFNIEE = 0
            End If

            'Only set properties if pay NIs entries exist
            If mcolPayNIs.Count > 0 Then

                'BFNIGrs - get current pay NIs gross total
                If mObjPay.Director = True Then
                    ' A director uses the first NI entry's brought-forward gross. Everyone else
                    ' uses the last entry.
                    .BFNIPayTD = CDbl(mcolPayNIs(1).BFNIGrs)
                Else
                    .BFNIPayTD = CDbl(mcolPayNIs(mcolPayNIs.Count).BFNIGrs)
                End If
            Else
                .BFNIPayTD = 0
            End If

            ' Clear BF values
            If vblnClearBFNI Then
                ' This must stay after the director and NI blocks above, because it overrides the
                ' values they set.
                .BFNIEE = 0
                .BFNIPayTD = 0
            End If

            'Pension
            .PensPay = mObjPay.PensionablePay


            ' The return type is Double, so True is stored as -1. Errors are raised rather than
            ' returned as 0.
            SetPAYEProperties = True
        End With

        Exit Function

' The source is replaced only while it still holds the project name. An inner method's name
' therefore survives as the error is raised up through its callers.
ErrorHandlerExit: 
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.SetPAYEProperties"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Calculates the pay on screen (mObjPay and its collections) through the PAYE engine and shows
    ''' the results. The calculation type picks the route: umbrella companies work the employee's
    ''' pay out of the company surplus first, net to gross solves the gross for the target net pay,
    ''' and every other type is a gross to net run. The engine results are then copied into the pay
    ''' object, with the employer holiday NI, the statutory pay reclaims and any attachment of
    ''' earnings orders. Returns True once the pay has been calculated; nothing is saved here.
    ''' </summary>
    Public Function Calculate() As Boolean

        Dim objPAYEX As PAYEX
        Dim objPAYEData As New clsPAYEData
        Dim lngCalculationType As Integer
        Dim dblStatutory As Double

        Dim dblAdditions As Double, dblAdditionsPensionable As Double, dblAdditionsGrossupable As Double
        Dim dblAdditionTaxYesNICYes As Double, dblAdditionTaxYesNICNo As Double
        Dim dblAdditionTaxNoNICYes As Double, dblAdditionTaxNoNICNo As Double
        Dim dblAdditionHolidayCredits As Double, dblAdditionNotInclusiveNo As Double, dblAdditionNotInclusiveYes As Double
        Dim dblAdditionHours As Double, dblAdditionsQualifying As Double, dblAdditionHolidayPay As Double

        Dim dblDeductions As Double, dblDeductionsPensionable As Double
        Dim dblDeductionTaxYesNICYes As Double, dblDeductionTaxYesNICNo As Double
        Dim dblDeductionTaxNoNICYes As Double, dblDeductionTaxNoNICNo As Double
        Dim dblForeignTaxDeduction As Double, dblDeductionsQualifying As Double

        Dim dblPensionablePay As Double, dblPensionablePay2 As Double, dblPensionablePay3 As Double, dblPensionablePay4 As Double
        Dim dblErPensionablePay As Double, dblErPensionablePay2 As Double, dblErPensionablePay3 As Double
        Dim dblEeMain As Double, dblErMain As Double, dblEeAdd As Double, dblErAdd As Double
        Dim dblEeNICRebate As Double, dblErNICRebate As Double
        Dim dblAEEe As Double, dblAEEr As Double, dblAVCAEEe As Double
        Dim blnAPP As Boolean, blnRefund As Boolean

        Dim dblUmbrellaBasicPay As Double, dblUmbrellaHolidayCredit As Double, dblUmbrellaEmployersNIC As Double
        Dim dblUmbrellaGrossProfit As Double, dblUmbrellaSurplusIncome As Double
        Dim dblUmbrellaMPEE As Double, dblUmbrellaMPER As Double, dblUmbrellaMPEEFirst As Double, dblUmbrellaMPEESecond As Double
        Dim dblUmbrellaNIEE As Double, dblUmbrellaNIER As Double, dblUmbrellaEmployeeEarnings As Double
        Dim enmPensionCalculationOperation As GalneRen.AutoEnrolment.Enums.PensionCalculationOperation
        Dim blnAutoEnrolled As Boolean

        Dim dblAEODeductions As Double

        On Error GoTo ErrLabel

        Calculate = False

        ' The licence, trial and employee checks come first; nothing is calculated when they fail.
        If Not ValidateAll() Then Exit Function
        If Not CheckDirStartDate(mObjPay) Then Exit Function

        lngCalculationType = ReturnCalculationType()

        If Not AnalyseAdditions(dblAdditions, dblAdditionsPensionable, dblAdditionsGrossupable, _
                                dblAdditionTaxYesNICYes, dblAdditionTaxYesNICNo, dblAdditionTaxNoNICYes, dblAdditionTaxNoNICNo, _
                                dblAdditionHolidayCredits, dblAdditionNotInclusiveNo, dblAdditionNotInclusiveYes, _
                                dblAdditionHours, dblAdditionsQualifying, dblAdditionHolidayPay) Then
            Call DisplayInformationMessage("Grossed-up additions can only be paid in a gross to net calculation.")
            Exit Function
        End If
        Call AnalyseDeductions(dblDeductions, dblDeductionsPensionable, _
                               dblDeductionTaxYesNICYes, dblDeductionTaxYesNICNo, dblDeductionTaxNoNICYes, dblDeductionTaxNoNICNo, _
                               dblForeignTaxDeduction, dblDeductionsQualifying)

        objPAYEX = New PAYEX
        objPAYEX.PIN = "100000PX8003HX01"
        objPAYEX.TaxYear = LeftString(gobjGlobalData.TaxYear, 4)

        If lngCalculationType = qgCalculationTypeEnum.qgCalculationTypeUmbrella Then
            ' The umbrella run works the employee's earnings out of the company surplus and leaves
            ' the engine set up for them.
            If Not UmbrellaCompanyCalculation(dblUmbrellaBasicPay, dblUmbrellaHolidayCredit, dblUmbrellaEmployersNIC, _
                                              dblUmbrellaGrossProfit, dblUmbrellaSurplusIncome, dblUmbrellaMPEE, dblUmbrellaMPER, _
                                              dblPensionablePay, dblErPensionablePay, dblUmbrellaMPEEFirst, dblUmbrellaMPEESecond, _
                                              enmPensionCalculationOperation, dblUmbrellaNIEE, dblUmbrellaNIER, _
                                              dblUmbrellaEmployeeEarnings, objPAYEX, blnAutoEnrolled, blnRefund) Then
                ' Auto enrolment ends the run early and has shown its own messages.
                If Not blnAutoEnrolled Then
                    Call DisplayWarningMessage("The umbrella company surplus for this period is negative.")
                End If
                Exit Function
            End If
            mObjPay.BasicPay = dblUmbrellaBasicPay
            objPAYEX.BasicPay = dblUmbrellaBasicPay
            objPAYEX.PAYE()
        Else
            dblStatutory = mObjPay.SMP + mObjPay.SPP + mObjPay.SAP + mObjPay.SharedPL + mObjPay.SSP
            mObjPay.PensionablePay = ReturnPensionablePay(dblAdditionsPensionable - dblDeductionsPensionable, mObjPay.BasicPay, dblStatutory)

            Call SetPAYEProperties(objPAYEX, mObjPay.BasicPay, _
                                   dblAdditionTaxYesNICYes, dblAdditionTaxYesNICNo, dblAdditionTaxNoNICYes, dblAdditionTaxNoNICNo, _
                                   dblDeductionTaxYesNICYes, dblDeductionTaxYesNICNo, dblDeductionTaxNoNICYes, dblDeductionTaxNoNICNo, _
                                   False, lngCalculationType)
            objPAYEX.TaxableBenefitTP = mObjPay.TaxableBenefitTP
            objPAYEX.BFTaxableBenefit = mObjPay.BFTaxableBenefit

            If Not TestPAYEDLLVersion(objPAYEX) Then Exit Function

            ' Main and additional schemes take the pensionable pay; the auto enrolment scheme takes
            ' the qualifying earnings.
            dblPensionablePay = mObjPay.PensionablePay
            dblPensionablePay2 = mObjPay.PensionablePay
            dblErPensionablePay = mObjPay.PensionablePay
            dblErPensionablePay2 = mObjPay.PensionablePay
            Call ReturnAEPensionablePay(gobjGlobalData.CurrentEmployee.PKEmployee, _
                                        mObjPay.BasicPay + dblStatutory + dblAdditionsQualifying - dblDeductionsQualifying, _
                                        dblPensionablePay3, dblPensionablePay4)
            dblErPensionablePay3 = dblPensionablePay3

            Call CalculatePensionConts(dblPensionablePay, dblPensionablePay2, dblErPensionablePay, dblErPensionablePay2, objPAYEX, _
                                       dblEeMain, dblErMain, dblEeAdd, dblErAdd, dblEeNICRebate, dblErNICRebate, blnAPP, _
                                       dblAEEe, dblAEEr, dblPensionablePay3, dblErPensionablePay3, dblAVCAEEe, blnRefund)

            If lngCalculationType = qgCalculationTypeEnum.qgCalculationTypeNetToGross Then
                Call CalculateNetToGross(objPAYEX, True)
            Else
                objPAYEX.PAYE()
            End If
        End If

        If objPAYEX.PAYErr <> 0 Then
            Err.Raise(vbObjectError + 1, "frmMain.Calculate", "Error " & objPAYEX.PAYErr & " - " & GetPAYEDLLErrorDescription(objPAYEX.PAYErr) & " occurred in PAYE DLL")
        End If

        ' Attachment of earnings orders come off the net pay the engine has worked out.
        If mcolPayAEOs.Count > 0 Then
            Call AnalyseAEOs(dblAEODeductions, objPAYEX, mObjPay, 0)
            objPAYEX.DedNoTaxNoNIC = objPAYEX.DedNoTaxNoNIC + dblAEODeductions
            objPAYEX.NetPay = objPAYEX.NetPay - dblAEODeductions
        End If

        Call CopyPAYEData(objPAYEX, objPAYEData, False, dblUmbrellaEmployersNIC)
        Call ProcessNIHoliday(objPAYEX, objPAYEData)
        Call CalculateSMPSAPSPPReclaim(objPAYEX, objPAYEData)
        Call UpdatePayObjectWithPAYEResults(objPAYEData, False)
        Call PopulateResults(objPAYEData)

        Calculated = True
        HasBeenCalculated = True
        Calculate = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.Calculate"
            DisplayErrorMessage(Err)
        End With

    End Function

    Private Function CalculateNetToGross(ByRef robjPAYEX As PAYEX, ByVal vblnCheckTaxRebateForFOT As Boolean) As Boolean
        '******************************************************************
        '**
        '** Purpose:     Calls PAYE dll to perform Net to Gross
        '**              calculation
        '**
        '** Inputs:      None
        '**
        '** Called from: CalculateNetToGross
        '**
        '** Returns:     boolean
        '**
        '******************************************************************

        Dim blnBonusArrears As Boolean
        Dim dblRebateOffset As Double = 0 ' used to hold refund of tax

        On Error GoTo ErrorHandlerExit

        With robjPAYEX

            'Check for rebate of tax due to FOT/NET&GB issue where tax refund is due 
            'and calculation would recalculate an amount the YE has already paid so offsetting the 
            'tax refund to second payment
            'only do this for payments of priot year tax repayment due
            If mObjPay.BFGP = 0 And mObjPay.BFTax = 0 And vblnCheckTaxRebateForFOT Then
                ' The rebate check runs only when nothing has been brought forward for gross pay
                ' or tax, so it applies only to a first payment.
                dblRebateOffset = CheckTaxRebateForFOT(robjPAYEX)
            End If

            'Gross pay to net pay calculation
            .TargetNetPay = mObjPay.NetPay
            .AdjPens = 1
            .BasicPay = 0 'not used in n'2g calcs, or shouldn't be

            'Calculate net to gross
            If FinalPayment And BonusArrears Then
                blnBonusArrears = True ' Bonus Arrears
            End If
            ' PayFreq must already have been set by SetPAYEProperties, because the solver receives
            ' it from the same object.
            .NET2GROSS(blnBonusArrears, robjPAYEX.PayFreq, gobjGlobalData.CurrentCompany.enmNetToGrossPensionOperation)

            'If all ok assign values to mODLL properties
            If .PAYErr = 0 Then

                ' The gross figure solved by NET2GROSS becomes the basic pay for the rest of the
                ' calculation.
                .BasicPay = .N2GPayAdj


                'adjust result to off set tax refunded
                .TaxTP = .TaxTP + dblRebateOffset
                .TargetNetPay = .TargetNetPay - dblRebateOffset
                .NetPay = .NetPay - dblRebateOffset
            Else
                'Take next action with valid processing
            End If

            ' In pension operation mode 2 the achieved net pay is written back to the target box
            ' on screen.
            If gobjGlobalData.CurrentCompany.enmNetToGrossPensionOperation = 2 Then
                'copy netpay back into target field
                txtTargetNetPay.Text = CStr(.NetPay)
            End If

        End With

        ' This returns True even when PAYErr is not zero, so callers must check robjPAYEX.PAYErr
        ' themselves.
        CalculateNetToGross = True

        Exit Function

ErrorHandlerExit: 
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CalculateNetToGross"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function CheckTaxRebateForFOT(ByRef robjPAYEX As PAYEX) As Double

        '******************************************************************
        '**
        '** Purpose:     Returns any tax rebate that is due for this
        '**              net payment.      This is to counteract the
        '**              effect of netting and gross back and forth
        '**              Check for rebate of tax due to FOT/NET&GB issue where tax refund is due 
        '**              and calculation would recalculate an amount the YE has already paid so offsetting the 
        '**              tax refund to second payment
        '**              only do this for payments of priot year tax repayment due
        '**
        '** Inputs:      None
        '**
        '** Called from: CalculateNetToGross
        '**
        '** Returns:     double
        '**
        '******************************************************************

        Dim dbltemp As Double
        Dim lngResponse As Integer
        On Error GoTo ErrorHandlerExit

        With robjPAYEX
            'using the original input netpay carry out a normal pay calculation 
            'to determin if there will be a rebate of tax comming from this payment
            'take initial working copy of basic pay so we can restore it later after 
            'any temp values have been worked with
            dbltemp = .BasicPay
            ' A trial gross-to-net run uses the target net pay as basic pay to see whether this
            ' payment would produce a refund. Tax() also changes the other outputs on the object,
            ' and only BasicPay is put back.
            .BasicPay = mObjPay.NetPay
            ' After this call TaxTP holds the trial tax for this period, and a negative value
            ' means a refund is due.
            .Tax()
            'restore basic pay back to original in case this calculations pay is used 
            'in error at some point in the  NET&GB calc
            .BasicPay = dbltemp

            If .TaxTP < 0 Then
                'tax refund due on this payment
                'prompt user to see if they want to factor this TR into the N&GB calc or off set it  
                Dim strMessage As String
                strMessage = "A tax rebate of " & FormatString(CStr(-robjPAYEX.TaxTP), mstr_CURRENCY_FORMAT) & " is due and, if this is the first payment to" & Chr(13) & Chr(10) & "the employee under an FOT Agreement, the tax must be refunded" & Chr(13) & Chr(10) & "to the employee BEFORE the Net to Gross calculation is processed." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Choose YES to refund before the Net to Gross calculation OR" & Chr(13) & Chr(10) & "choose NO to include the refund in the Net to Gross calculation."
                lngResponse = MsgBox(strMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing)
                ' Only a Yes answer returns a value, and that value is the negative TaxTP. No
                ' leaves the function at its default of 0, so no offset is applied.
                If lngResponse = MsgBoxResult.Yes Then
                    'Return Tax rebate due 
                    'record dblRebateOffset 
                    CheckTaxRebateForFOT = .TaxTP

                    ' Adding the refund (negative TaxTP) into tax paid to date makes the
                    ' net-to-gross run treat it as already refunded. For example, TaxTP -40, BFTax
                    ' 200 and P45Tax 0 give BFTaxPaid 160.
                    .BFTaxPaid = .TaxTP + mObjPay.BFTax + mObjPay.P45Tax
                    .BFTaxDue = .BFTaxPaid + .BFKTax

                End If

            End If
        End With

        Exit Function

ErrorHandlerExit: 
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CheckTaxRebateForFOT"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' The ByRef totals are added to, never reset, so callers must set them before the call.
    ''' </summary>
    Private Function ProcessGrossupableAdditions(ByRef robjPAYEX As PAYEX, ByRef rdblAdditionsTotal As Double, ByRef rdblAdditionsTotalBeforeGrossUp As Double, ByRef rdblAdditionTotalIncrease As Double, ByRef rdblGrossUpableQEIncrease As Double) As Boolean
        '******************************************************************
        '**
        '** Purpose:     Loops through all additions, calculates the value,
        '**              and grosses up where necessary
        '**
        '** Inputs:      robjPAYEX, parent PAYE object that calculations
        '**              will be passed through
        '**              rdblAddtionsTotal, total addition value (grossed-up)
        '**              rdblAddtionsTotalBeforeGrossup - total addition value
        '**                                               before GNP recalcs
        '**
        '** Called from: CalculateNetToGross
        '**
        '** Returns:     boolean
        '**
        '******************************************************************

        Dim dblGrossupableAdditionsTotal As Double '** DP-2395 - The recalc should use this value to check if GNP necessary

        On Error GoTo ErrorHandlerExit

        Dim blnSucessfullAddition As Boolean
        'GNP
        Dim objPayAddition As clsPayAdditionDeduction
        Dim spb As clsAdditionDeductions
        Dim dblCurrentAdditionValue As Double
        Dim dblOriginalHoursWorked As Double
        Dim dblAdditionIncreaseDueToGrossingUp As Double
        'GNP End

        blnSucessfullAddition = True
        'GNP
        For Each objPayAddition In mcolPayAdditions.CollectionObj
            spb = New clsAdditionDeductions
            ' Each addition's settings come from its own lookup, and a failed lookup skips that
            ' addition.
            blnSucessfullAddition = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objPayAddition.FKAdditionDeduction, spb)
            'GNP End
            If blnSucessfullAddition = True Then
                'Use specific BL objects
                '** DP-2334 : AFTER PAR-104 It is standard ( check spb.GrossUp ) ( was option in older version)
                'DP-1022... there's now 4 variaitions
                '1)Standard, gross up the addition
                '2)Grosses up the addition and increases the annual QE
                '3)Grosses up the addition and increases the annual pension contribution
                '4)Grosses up the additions and increases both the annual QE and the annual pension contribution

                'Set gross up flag and call PAYE object
                'DP-1022 - V702 to add increase pension or not...oh the fun and joy.
                '' *******Increase pesnion computation is where to increase by a nett to gross
                'of a gross up.

                If spb(1).GrossUp = True Then 'DP-2334 Next lines to without "CalcMode_To_Gross_Up" check.
                    dblCurrentAdditionValue = CalculateCurrentAdditionValue(objPayAddition)
                    'Gross up as appropriate

                    'GNP End

                    'Only gross up if there's a value
                    If dblCurrentAdditionValue = 0 Then
                    Else
                        'Add to total of additions
                        dblGrossupableAdditionsTotal = dblGrossupableAdditionsTotal + dblCurrentAdditionValue 'dp-2395
                        'Set the target to be this amount
                        robjPAYEX.TargetNetPay = robjPAYEX.NetPay + dblCurrentAdditionValue

                        'GNP
                        robjPAYEX.GrossUpableAddition = True

                        ' The target is the current net plus this addition, so N2GPayAdj is the
                        ' gross needed to deliver the addition as net pay.
                        robjPAYEX.NET2GROSS(False)
                        ' The flag is cleared straight after the run so later NET2GROSS calls on
                        ' the same object are not treated as a gross-up.
                        robjPAYEX.GrossUpableAddition = False
                        If robjPAYEX.PAYErr = 0 Then
                            'Assign our local properties after the run so it holds any increase from TBV (tentative basic value iterations !!!!)
                            'Put the value back into the pay objects addition amount
                            objPayAddition.GrossedUpAmount = CDbl(robjPAYEX.N2GPayAdj) 'PAR-149
                            ' This is the extra gross caused by grossing up. For example, an
                            ' addition of 100 grossed to 150 gives an increase of 50.
                            dblAdditionIncreaseDueToGrossingUp = CDbl(robjPAYEX.N2GPayAdj) - dblCurrentAdditionValue

                            '*** DP-1022 add increase to PAYE objects...holiday pay only (from orignial dll fn.that was called TAX())

                            If Not GrossUpableCalculate And spb(1).Pension Then
                                ' The pension and qualifying earnings increases are collected only
                                ' when GrossUpableCalculate is off.
                                rdblAdditionTotalIncrease = rdblAdditionTotalIncrease + dblAdditionIncreaseDueToGrossingUp
                            End If

                            If Not GrossUpableCalculate And spb(1).QualifyingEarnings Then
                                rdblGrossUpableQEIncrease = rdblGrossUpableQEIncrease + dblAdditionIncreaseDueToGrossingUp
                            End If

                            'Increment addition total
                            rdblAdditionsTotal = rdblAdditionsTotal + dblAdditionIncreaseDueToGrossingUp
                            'Add grossed-up total to tax and NIable additions
                            robjPAYEX.PayTaxNIC = robjPAYEX.PayTaxNIC + robjPAYEX.N2GPayAdj
                        Else
                            ' The loop stops at the first PAYErr, and the PayTaxNIC and total
                            ' changes already made for earlier additions stay in place.
                            blnSucessfullAddition = False
                            Exit For
                        End If ' End if we gross up
                    End If
                End If

            End If
        Next

        ' This is set even after an early exit, so it then covers only the additions processed
        ' before the error.
        rdblAdditionsTotalBeforeGrossUp = dblGrossupableAdditionsTotal 'PAR-166(Gross up reverse engineer)

        ProcessGrossupableAdditions = blnSucessfullAddition

        Exit Function

ErrorHandlerExit: 
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ProcessGrossupableAdditions"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    Function CalculateCurrentAdditionValue(ByVal vobjPayAddition As clsPayAdditionDeduction) As Double
        '******************************************************************
        '**
        '** Purpose:     Calculates the current value of the addition
        '**              based on the any changes made to the rate or
        '**              hours worked. For this screen it looks at
        '**              changes that may be being made in the current
        '**              employees grid.
        '**
        '** Inputs:      vobjPayAddition
        '**              The pay addition that needs to be re-evaluated
        '**
        '** Called from: CalculateNetToGross
        '**              CheckForPayRecalcs
        '**              grdPay_DblClick
        '**              grdPay_KeyDown
        '**              cmdOptionalRate_Click
        '**              cmdOptionalRateRemove_Click
        '**
        '** Returns:     double
        '**
        '******************************************************************

        Dim spb As clsAdditionDeductions
        Dim blnSucessfullAddition As Boolean

        On Error GoTo ErrorHandlerExit

        With vobjPayAddition
            spb = New clsAdditionDeductions
            blnSucessfullAddition = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", CInt(.FKAdditionDeduction), spb)

            ' No matching addition or deduction record gives a value of 0.
            If spb.Count > 0 Then
                If .Hours = True Then
                    ' For an hourly addition the rate is chosen in this order: the rate on the pay
                    ' line if above zero, then the employee's pay rate when there is no optional
                    ' rate, then the optional rate. For example, multiplier 1.5, rate 10 and 4
                    ' hours give 60. A zero multiplier gives 0.
                    If Not spb(1).Multiplier = 0 Then
                        'GNP
                        If vobjPayAddition.Rate > 0 Then
                            CalculateCurrentAdditionValue = (spb(1).Multiplier * vobjPayAddition.Rate * .NumberOfHours)
                        ElseIf spb(1).OptionalRate = 0 Then
                            CalculateCurrentAdditionValue = (spb(1).Multiplier * gobjGlobalData.CurrentEmployee.PayRate * .NumberOfHours)
                        Else
                            CalculateCurrentAdditionValue = (spb(1).Multiplier * spb(1).OptionalRate * .NumberOfHours)
                        End If
                        'GNP End
                    End If
                Else
                    ' An addition that is not hourly uses its fixed amount unchanged.
                    CalculateCurrentAdditionValue = .Amount
                End If
            End If
        End With
        spb = Nothing

        Exit Function

ErrorHandlerExit: 
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CalculateCurrentAdditionValue"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
    Private Function ProcessNIHoliday(ByVal vobjPAYEX As PAYEX, ByRef robjPAYEData As clsPAYEData) As Boolean
        '******************************************************************
        '**
        '** Purpose:     Tax treatment in checking total Employer NI amounts
        '**
        '** Inputs:      vobjPAYEX
        '**              PAYE object that the calculation is to go
        '**              through
        '**
        '**              robjPAYEData
        '**              NI Pay object hat will contain the results
        '**
        '** Called from: CalculateGrossToNet
        '**
        '** Returns:     boolean
        '**
        '******************************************************************
        
        On Error GoTo ErrorHandlerExit
        
        With vobjPAYEX
            
            'Process NI Amounts
            .NICHOLIDAY()
            
            'If all ok take values from mobjPAYEX properties
            If .PAYErr = 0 Then
                'Check total NI amounts against the required values
                'GNP remove the UEL adjustment
                robjPAYEData.NICEmployerHoliday = CDbl(.NICErHol)
            Else
                'Take next action with valid processing
            End If
        End With
        
        ' This returns True whatever PAYErr holds, and the holiday NI is left unset on error.
        ProcessNIHoliday = True

        Exit Function
        
ErrorHandlerExit: 
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ProcessNIHoliday"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        
    End Function

    Private Function CalculateSMPSAPSPPReclaim(ByVal vobjPAYEX As PAYEX, ByRef robjPAYEData As clsPAYEData) As Boolean
        '******************************************************************
        '**
        '** Purpose:     Calculates maternity, adoption and sick pay
        '**
        '** Inputs:      vobjPAYEX
        '**              PAYE object that the calculation is tp go through
        '**
        '**              robjPAYEData
        '**              NI Pay object hat will contain the results
        '**
        '***************************************************************
        Dim lngUsethisreclaimrate As Double


        On Error GoTo ErrorHandlerExit

        With vobjPAYEX

            'Check maternity, adoption and sick pay
            .SMPRATES()
            If .PAYErr = 0 Then
                ' Employer holiday NI is also refreshed here from the SMPRATES run.
                robjPAYEData.NICEmployerHoliday = CDbl(.NICErHol)
                ' With SER relief the reclaim percentage is the reclaim rate plus the NI
                ' compensation rate. Otherwise it is the plain reclaim rate.
                If gobjGlobalData.CurrentCompany.SERelief Then
                    lngUsethisreclaimrate = CDbl(.SMPSERReclaim + .SMPSERNIComp)
                Else
                    lngUsethisreclaimrate = .SMPNoSERReclaim
                End If

                ' The rates are percentages. For example, SMP of 500 at a rate of 92 reclaims 460.
                robjPAYEData.SMPReclaim = mObjPay.SMP * (lngUsethisreclaimrate / 100)
                robjPAYEData.SPPReclaim = mObjPay.SPP * (lngUsethisreclaimrate / 100)
                robjPAYEData.SAPReclaim = mObjPay.SAP * (lngUsethisreclaimrate / 100)
                robjPAYEData.SharedPLReclaim = mObjPay.SharedPL * (lngUsethisreclaimrate / 100)

            Else
                'nothing - don't really know why
            End If
        End With

        CalculateSMPSAPSPPReclaim = True

        Exit Function

ErrorHandlerExit: 
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CalculateSMPSAPSPPReclaim"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function CalculateRounding() As Boolean
        '******************************************************************
        '**
        '** Purpose:     Perform rounding if necessary
        '**
        '** Inputs:      None
        '**
        '** Called from: CalculateGrossToNet
        '**
        '** Returns:     boolean
        '**
        '******************************************************************

        Dim dblAmountToRound As Double
        Dim dblRoundingTo As Double
        Dim dblRoundedAmount As Double
        Dim lngRoundBy As Integer
		Dim objLUPayMethods As clsLUPaymentMethods
		Dim blnReturn As Boolean
		Dim blnIsCash As Boolean
		
        On Error GoTo ErrorHandlerExit
		
		'Rounding
        'DP-1900
        'Task 39.4.10.4.2.1 TALMEVIK Launch Tasks - Ticket DP-1900 – Rounding
        'Rounding is only applied when the payment method is 'CASH'
		dblRoundingTo = gobjGlobalData.CurrentCompany.Rounding


        ' A rounding setting of zero or less turns rounding off completely.
        If dblRoundingTo > 0 Then
            With mObjPay

                objLUPayMethods = New clsLUPaymentMethods
                blnReturn = gobjVELRERIX.TorteTecSelectEntity("LUPaymentMethod", gobjGlobalData.CurrentEmployee.FKLUPaymentMethod, objLUPayMethods)
                If blnReturn Then
                    ' The match is exact and case-sensitive. A failed lookup leaves the payment
                    ' treated as non-cash.
                    If objLUPayMethods(1).PaymentMethod = "Cash" Then
                        blnIsCash = True
                    Else
                        blnIsCash = False
                    End If
                End If



                'Rounding
                If blnIsCash Then
                    If dblRoundingTo = 1 Then
                        ' Rounding to 1 removes the pence. For example, 123.45 gives CFRound 0.45
                        ' and net pay 123.00.
                        .CFRound = .NetPay - Int(.NetPay)
                    Else
                        If dblRoundingTo = 5 Then
                            ' CFRound changes only when RoundPay succeeds. Otherwise it keeps its
                            ' previous value and that value is still taken off net pay below.
                            If RoundPay(.NetPay, 5, dblRoundedAmount) Then
                                .CFRound = .NetPay - dblRoundedAmount
                            End If
                        Else
                            ' Only the fractional part is rounded down to a multiple of the
                            ' setting. For example, 123.47 rounded to 0.10 gives a fraction of
                            ' 0.47, 4 steps, and CFRound 0.07. Int floors, so a net of -2.30 gives
                            ' a fraction of 0.70.
                            dblAmountToRound = .NetPay - Int(.NetPay)
                            lngRoundBy = Int(dblAmountToRound / dblRoundingTo)
                            .CFRound = dblAmountToRound - (lngRoundBy * dblRoundingTo)
                        End If
                    End If


                    ' The amount taken off is kept in CFRound on the pay object.
                    .NetPay = .NetPay - .CFRound
                End If
            End With
        End If


        CalculateRounding = True

        Exit Function

ErrorHandlerExit: 
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CalculateRounding"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function ProcessHolidayDeductions() As Boolean
        '******************************************************************
        '**
        '** Purpose:     Works out potential holiday deduction amount
        '**
        '** Inputs:      mcolPayAdditions, collection of pay deductions
        '**
        '** Called from: CalculateGrossToNet
        '**
        '** Returns:     boolean
        '**
        '******************************************************************

        Dim dbl_DedsTot As Double
        Dim spb As clsAdditionDeductions
        Dim blnSucessfullDeduction As Boolean
        Dim int_PayPeriodsInAYear As Integer

        Dim objEmplAddsDeds As clsEmployeeAdditionDeductions
        Dim objEmplAddDed As clsEmployeeAdditionDeduction
        Dim objPayDed As clsPayAdditionDeduction
        Dim blnIsHoliday As Boolean
        Dim intNoOfHolWeeksDed As Integer

        On Error GoTo ErrorHandlerExit


        blnSucessfullDeduction = True

        'Go round all pay deductions....
        '==GetEmployeeAdditionDeduction
        objEmplAddsDeds = New clsEmployeeAdditionDeductions
        gobjVELRERIX.TorteTecSelectEmployeeDeductions(gobjGlobalData.CurrentEmployee.PKEmployee, objEmplAddsDeds)
        ' The previous weeks-paid figure comes from the last call on this form and is zero before
        ' the first call.
        intNoOfHolWeeksDed = mlngOriginalNoPayWksDed

        For Each objPayDed In mcolPayDeductions.CollectionObj
            'UPGRADE_NOTE: Object spb may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            spb = New clsAdditionDeductions
            blnSucessfullDeduction = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objPayDed.FKAdditionDeduction, spb)
            '==GOT THE POSSIBLE ADDITION DEDUCTION, NOW GET THE DETAILS
            Select Case gobjGlobalData.PayFrequency
                Case 3
                    int_PayPeriodsInAYear = 2
                Case 4
                    int_PayPeriodsInAYear = 4
                Case Else
                    int_PayPeriodsInAYear = 1
            End Select

            blnIsHoliday = False
            ' A pay deduction counts as holiday only when the employee also holds a standing
            ' deduction with the same key.
            For Each objEmplAddDed In objEmplAddsDeds.CollectionObj
                If objEmplAddDed.FKAdditionDeduction = objPayDed.FKAdditionDeduction Then
                    blnIsHoliday = True
                End If
            Next
            If spb(1).Holiday And blnIsHoliday Then
                ' Zero weeks is treated as one, so the first call cannot divide by zero and leaves
                ' the amount at one week's worth.
                If intNoOfHolWeeksDed = 0 Then
                    '(not divided by number of pay periods). This is handled in mODAL
                    intNoOfHolWeeksDed = 1
                End If
                ' This turns the stored amount back into a per-week figure and then multiplies by
                ' the current weeks paid. For example, 300 stored for 3 weeks becomes 100, then
                ' 200 when NoWksPay is 2.
                objPayDed.Amount = objPayDed.Amount / intNoOfHolWeeksDed

                ' This records the weeks just applied, so a later call divides by the same weeks
                ' and the amount is not scaled twice. The divisor for this call was read once
                ' before the loop, so every deduction in one pass uses the same old week count.
                mlngOriginalNoPayWksDed = mObjPay.NoWksPay
                objPayDed.Amount = objPayDed.Amount * mObjPay.NoWksPay
            End If

            ' The total includes every deduction, not only the holiday ones.
            dbl_DedsTot = dbl_DedsTot + objPayDed.Amount
        Next

        'Dispay it here as an FYI for the holiday entitlement deduction.
        lblDeductions.Text = FormatString(CStr(dbl_DedsTot), mstr_CURRENCY_FORMAT)

        ProcessHolidayDeductions = blnSucessfullDeduction

        Exit Function

ErrorHandlerExit: 
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ProcessHolidayDeductions"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Class
