Option Strict Off
Option Explicit On
Imports System.Math
Imports VB = Microsoft.VisualBasic
Partial Public Class PAYEX

	''' <summary>
	''' This sets the SMP rates and week counts for TaxYear. A year outside 2004 to 2017 matches no
	''' case and leaves every field as it was.
	''' </summary>
	Public Sub SMPRATES()
		On Error GoTo eHandler
		Select Case TaxYear
			Case 2004 'Data up to 2004/05 tax year.
				SMPHigher = 90
				SMPLower = CDec(102.8)
				SMPSERReclaim = 100 'prior 6 April 2003
				SMPSERNIComp = CDec(4.5)
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 20
				SMPMaxKITDays = 10
			Case 2005 'Data up to 2005/06 tax year.
				SMPHigher = 90
				SMPLower = 106
				SMPSERReclaim = 100 'prior 6 April 2003
				SMPSERNIComp = CDec(4.5)
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 20
				SMPMaxKITDays = 10
			Case 2006 'Data up to 2006/07 tax year.
				SMPHigher = 90
				SMPLower = CDec(108.85)
				SMPSERReclaim = 100 'prior 6 April 2003
				SMPSERNIComp = CDec(4.5)
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				'NOTE: For Women whose Expected week of confinement (EWC) started earlier than 31/03/2007
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 20
				' Only this year sets SMPEWCLaterThan, held as text, and SMPWeeksatStandardRate2.
				' Other years leave both unchanged.
				SMPEWCLaterThan = "31/03/2007"
				'as 39 weeks
				SMPWeeksatStandardRate2 = 39
				SMPMaxKITDays = 10
			Case 2007 'Data up to 2007/08 tax year.
				SMPHigher = 90
				SMPLower = CDec(112.75)
				SMPSERReclaim = 100 'prior 6 April 2003
				SMPSERNIComp = CDec(4.5)
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				' From this year the standard-rate weeks are 39 instead of 20.
				SMPWeeksatStandardRate = 39
				SMPMaxKITDays = 10
			Case 2008 'Data up to 2008/09 tax year.

				'To 2008/09 Tax year
				'11 Apr 2005 to 05 Apr 2008 90% of average weekly earnings for first 6 weeks; Flat rate (£117.18) for remaining 20 weeks
				'06 Apr 2008 onwards 90% of average weekly earnings for first 6 weeks; Flat rate (£123.06) for remaining 33 weeks
				SMPHigher = 90
				SMPLower = CDec(117.18)
				SMPSERReclaim = 100 'prior 6 April 2003
				SMPSERNIComp = CDec(4.5)
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				'NOTE: For Women whose Expected week of confinement (EWC) started earlier than 31/03/2007
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 39
				SMPMaxKITDays = 10
			Case 2009 'Data up to 2009/10 tax year.
				SMPHigher = 90
				SMPLower = CDec(123.06)
				SMPSERReclaim = 100 'prior 6 April 2003
				SMPSERNIComp = CDec(4.5)
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				'NOTE: For Women whose Expected week of confinement (EWC) started earlier than 31/03/2007
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 39
				SMPMaxKITDays = 10
			Case 2010 'Data up to 2010/11 tax year.
				SMPHigher = 90
				SMPLower = CDec(124.88)
				SMPSERReclaim = 100 'prior 6 April 2003
				SMPSERNIComp = CDec(4.5)
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				'NOTE: For Women whose Expected week of confinement (EWC) started earlier than 31/03/2007
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 39
				SMPMaxKITDays = 10

			Case 2011 'Data up to 2011/12 tax year.
				SMPHigher = 90
				SMPLower = CDec(128.73)
				SMPSERReclaim = 100
				' From this year SMPSERNIComp is 3 instead of 4.5.
				SMPSERNIComp = 3
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				'NOTE: For Women whose Expected week of confinement (EWC) started earlier than 31/03/2007
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 39
				SMPMaxKITDays = 10

			Case 2012 'Data up to 2012/13 tax year.
				SMPHigher = 90
				SMPLower = CDec(135.45)
				SMPSERReclaim = 100
				SMPSERNIComp = 3
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				'NOTE: For Women whose Expected week of confinement (EWC) started earlier than 31/03/2007
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 39
				SMPMaxKITDays = 10
			Case 2013 'Data up to 2013/14 tax year.
				SMPHigher = 90
				SMPLower = CDec(136.78)
				SMPSERReclaim = 100
				SMPSERNIComp = 3
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				'NOTE: For Women whose Expected week of confinement (EWC) started earlier than 31/03/2007
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 39
				SMPMaxKITDays = 10

			Case 2014 'Data up to 2014/15 tax year.
				SMPHigher = 90
				SMPLower = CDec(138.18)
				SMPSERReclaim = 100
				SMPSERNIComp = 3
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				'NOTE: For Women whose Expected week of confinement (EWC) started earlier than 31/03/2007
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 39
				SMPMaxKITDays = 10
			Case 2015 'Data up to 2015/16 tax year.
				SMPHigher = 90
				SMPLower = CDec(139.58)
				SMPSERReclaim = 100
				SMPSERNIComp = 3
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				'NOTE: For Women whose Expected week of confinement (EWC) started earlier than 31/03/2007
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 39
				SMPMaxKITDays = 10
			Case 2016 'Data up to 2016/17 tax year.
				SMPHigher = 90
				SMPLower = CDec(139.58)
				SMPSERReclaim = 100
				SMPSERNIComp = 3
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				'NOTE: For Women whose Expected week of confinement (EWC) started earlier than 31/03/2007
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 39
				SMPMaxKITDays = 10
			Case 2017 'Data up to 2017/18 tax year.
				SMPHigher = 90
				SMPLower = CDec(140.98)
				SMPSERReclaim = 100
				SMPSERNIComp = 3
				SMPNoSERReclaim = 92
				SMPNoSERNIComp = 0
				'NOTE: For Women whose Expected week of confinement (EWC) started earlier than 31/03/2007
				SMPPriorWeeksofEmployment = 26
				SMPWeeksatHigherRate = 6
				SMPWeeksatStandardRate = 39
				SMPMaxKITDays = 10

		End Select
		' Zero is set even when no year matched.
		PAYErr = 0
		Exit Sub

eHandler:
		' Any runtime error in the table sets 99. Fields already assigned keep their new values.
		PAYErr = 99

	End Sub
	''' <summary>
	''' The results come back through the two ByRef arguments. COMP does not use the return value.
	''' </summary>
	Private Function CalculateCOMPPercentage(ByRef rdblEeCOMPPercentage As Double, ByRef rdblErCOMPPercentage As Double) As Double
		'Purpose : This function is used to calculate the COMP percentage.
		'Inputs  : Variables passed by reference so that changes made are reflected on the reference passed.
		'Returns : COMP percentages in the reference variables passed.
		'------------------------------------------------------------------------------------------
		PAYErr = 32767

		'Get the Primary and secondary percentages and derive the COMP percentages.
		Call NIC()
		' Each COMP percentage is the row 0 rate minus the row 6 rate, in column 10 for the
		' employee and column 27 for the employer. For example, 12 minus 10.6 gives 1.4.
		rdblEeCOMPPercentage = NICRates(0, 10) - NICRates(6, 10)
		rdblErCOMPPercentage = NICRates(0, 27) - NICRates(6, 27)

		'Succesful completion of this function.
		CalculateCOMPPercentage = True

	End Function

	Public Function CalculateCOMPEarnings(ByVal vdblEarnings As Double) As Double
		'Purpose : This function is used to calculate the COMP earnings on which the COMP percentage is applicable.
		'Inputs  : Earnings amount for which the COMP percentage is to be worked out.
		'Returns : COMP earnings.
		'------------------------------------------------------------------------------------------
		'Date Changed   Remarks
		'23.04.2004      Added functionality to CalculateCOMPEarnings.
		'------------------------------------------------------------------------------------------
		Dim dblVLEL As Double
		Dim dblVLELplusX As Double
		Dim dblCOMPEarnings As Double
		Dim dblRtVal As Double

		PAYErr = 32767

		'Get the Primary and secondary thresholds
		Call NIC()

		Select Case PayFreq
			Case "M"
				' Monthly pay that falls in the first TableM step above NICBandM(1) is returned as
				' NICBandM(1) itself, without stepping.
				If (vdblEarnings >= NICBandM(1) And vdblEarnings <= NICBandM(1) + TableM) Then
					dblVLELplusX = NICBandM(1)
					'Return the value
					dblRtVal = dblVLELplusX
				Else
					'Round up on table M timing adjustment.
					'Pay only has an 'earnings at the LEL+x rounded down to nearest whole POUND' band
					dblVLEL = NICBandM(0)
					dblVLELplusX = dblVLEL
					' Steps up from the LEL in TableM increments until reaching the whole-pound
					' part of the pay. TableM must be positive, or this loop never ends for pay
					' above the LEL. For example, LEL 100, TableM 4 and pay 109.50 step 100, 104,
					' 108, 112 and stop at 112.
					Do Until dblVLELplusX >= Int(vdblEarnings)
						dblVLELplusX += TableM
					Loop
					dblCOMPEarnings = dblVLELplusX

					If dblVLELplusX > dblVLEL Then
						'bug fix: PAYE21
						'20/09/2000 Code Added to correct the Monthly PayeForType progs
						If dblVLELplusX <> vdblEarnings Then
							' Unless pay sits exactly on a step, the midpoint of the step just
							' passed is used. For example, 112 - 4 / 2 gives 110 for pay of
							' 109.50.
							dblVLELplusX = dblCOMPEarnings - (TableM / 2)
							' The upper cap is band index 3 after 2008 and band index 7 for 2008
							' and earlier. COMP uses the same switch.
							If TaxYear > 2008 Then
								If vdblEarnings >= NICBandM(3) Then dblVLELplusX = NICBandM(3)
							Else
								If vdblEarnings >= NICBandM(7) Then dblVLELplusX = NICBandM(7)
							End If
						End If
					End If

					'Return the value
					dblRtVal = dblVLELplusX
				End If
			Case "W"
				'Round down to nearest Pound
				'Round up on table W timing adjustment. Pay only has an 'earnings at the LEL+x rounded down to nearest whole POUND' band
				dblVLEL = NICBandW(0)
				dblVLELplusX = dblVLEL
				' Weekly steps use TableW from the weekly LEL. TableW must be positive, or the
				' loop does not end.
				Do Until dblVLELplusX >= Int(vdblEarnings)
					dblVLELplusX += TableW
				Loop
				dblCOMPEarnings = dblVLELplusX

				If dblVLELplusX > dblVLEL Then
					'bug fix: PAYE21
					'20/09/2000 Code Added to correct the Monthly PayeForType progs
					If dblVLELplusX + (TableW / 2) < vdblEarnings Then '20/04/2004 changed greater-than to less-than
						dblVLELplusX = dblCOMPEarnings + (TableW / 2)
						If TaxYear > 2008 Then
							If vdblEarnings >= NICBandW(3) Then dblVLELplusX = NICBandW(3)
						Else
							If vdblEarnings >= NICBandW(7) Then dblVLELplusX = NICBandW(7)
						End If
					Else
						dblVLELplusX = dblCOMPEarnings + (TableW / 2)
						If TaxYear > 2008 Then
							If vdblEarnings >= NICBandW(3) Then dblVLELplusX = NICBandW(3)
						Else
							If vdblEarnings >= NICBandW(7) Then dblVLELplusX = NICBandW(7)
						End If
					End If
				End If

				'Return the value
				dblRtVal = dblVLELplusX
			Case "A"
				If vdblEarnings >= NICBandA(1) And vdblEarnings <= NICBandA(1) + TableM Then
					dblVLELplusX = NICBandA(1)
					'Return the value
					dblRtVal = dblVLELplusX
				Else
					dblVLEL = NICBandA(0)
					dblVLELplusX = dblVLEL
					' Annual pay stops at the first step strictly above the pay, without taking
					' the whole-pound part. Pay exactly on a step therefore moves one step further
					' before half a TableM is taken off.
					Do Until dblVLELplusX > vdblEarnings
						dblVLELplusX += TableM
					Loop
					dblCOMPEarnings = dblVLELplusX

					'bug fix: PAYE21
					'20/09/2000 Code Added to correct the Monthly PayeForType progs
					If dblVLELplusX <> vdblEarnings Then
						dblVLELplusX = dblCOMPEarnings - (TableM / 2)
						If TaxYear > 2008 Then
							If vdblEarnings >= NICBandA(3) Then dblVLELplusX = NICBandA(3)
						Else
							If vdblEarnings >= NICBandA(7) Then dblVLELplusX = NICBandA(7)
						End If
					End If

					'Return the value
					dblRtVal = dblVLELplusX
				End If
		End Select

		' A PayFreq other than M, W or A returns zero.
		CalculateCOMPEarnings = dblRtVal

	End Function

	Public Function COMP() As Boolean
		'Purpose : This function is used to calculate the COMP payment.
		'Inputs  : None
		'Returns : COMP payment and perentages in the refrence properties passed in the function.
		'------------------------------------------------------------------------------------------
		'Date Changed   Remarks
		'23.04.2004      Function Added.
		'20/05/2004      Code to set variable EePens1 and ErPens1 to zero in case of PENSPAY less than LEL added.
		'------------------------------------------------------------------------------------------
		Dim dblEarningsPayable As Double
		Dim dblLEL As Double
		Dim dblUEL As Double

		Call NIC()

		Dim dblRebate As Double
		' The rebate is read here, after NIC has run, and before any pension figure is changed.
		dblRebate = NIEeRebatePaidToEr

		PAYErr = 32767

		'Get the Primary and secondary thresholds
		Call NIC()

		'Get the LEL for appropriate pay freqs.
		Select Case PayFreq
			Case "M"
				'Get a Monthly LEL
				dblLEL = NICBandM(0)
				If TaxYear > 2008 Then dblUEL = NICBandM(3) Else dblUEL = NICBandM(7)
			Case "A"
				'Get an Annual LEL
				dblLEL = NICBandA(0)
				If TaxYear > 2008 Then dblUEL = NICBandA(3) Else dblUEL = NICBandA(7)
			Case Else
				'Get the Weekly LEL
				dblLEL = NICBandW(0)
				If TaxYear > 2008 Then dblUEL = NICBandW(3) Else dblUEL = NICBandW(7)
		End Select

		'Cap the Pensionable Pay at dblUEL
		If PensPay > dblUEL Then
			PensPay = dblUEL
		End If

		'If Penpay is below LEL then set all Pension figures to zero
		If PensPay < dblLEL Then
			EePens1 = 0
			ErPens1 = 0
		Else
			' T uses the stepped table earnings and E uses exact pay. Any other NICalc leaves
			' earnings payable at zero.
			Select Case NICalc
				Case "T"
					dblEarningsPayable = CalculateCOMPEarnings(PensPay)
				Case "E"
					dblEarningsPayable = PensPay
			End Select


			Dim dblEeCOMPPercentage As Double
			Dim dblErCOMPPercentage As Double

			'Calculate the CompPercentages.
			Call CalculateCOMPPercentage(dblEeCOMPPercentage, dblErCOMPPercentage)

			Select Case PayFreq
				Case "M"
					' The percentage applies only to earnings above the LEL. For example, earnings
					' 500, LEL 400 and 1.4% give 1.40.
					EePens1 = ((dblEarningsPayable - dblLEL) * dblEeCOMPPercentage) / 100
					ErPens1 = ((dblEarningsPayable - dblLEL) * dblErCOMPPercentage) / 100

				Case "W"
					EePens1 = ((dblEarningsPayable - dblLEL) * dblEeCOMPPercentage) / 100
					ErPens1 = ((dblEarningsPayable - dblLEL) * dblErCOMPPercentage) / 100

				Case "A"
					EePens1 = ((dblEarningsPayable - dblLEL) * dblEeCOMPPercentage) / 100
					ErPens1 = ((dblEarningsPayable - dblLEL) * dblErCOMPPercentage) / 100
			End Select

			'M/D/D/C/D Deduct the Rebate from Employee Pensions 1
			EePens1 = EePens1 - dblRebate
			EePens1 = HalfRound(EePens1)

			If EePens1 < 0 Then EePens1 = 0

			'M/D/D/C/D Add the Rebate To Employer Pensions 1
			ErPens1 = ErPens1 + dblRebate
			ErPens1 = HalfRound(ErPens1)

			If ErPens1 < 0 Then ErPens1 = 0
		End If

		COMP = True
	End Function
	Private Function CalculateEarningsUptoLEL(ByVal vdblGP As Double, ByVal vdblLEL As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal strPyFrq As String) As Double
		'Purpose : This function is used to calculate the GP upto the LEL for the given period.
		' Inputs  : vdblGP         - Gross Pay for the period.
		'           vdblLEL        - Lower Earnings Limit for the period.
		'           vlngP          - Period in weeks or months.
		'           vlngWM         - Weeks in Month based on the Table M table.
		'           strPyFrq       - Pay frequency which is used in working out the
		'                            dblEarningsUptoLEL when there are multiple NI codes
		'                            and the paymnets under the multiple NI codes differ by
		'                            one period i.e. one code is paid weekly and another is
		'                            paid monthly.
		'Returns : GP upto the LEL for the given period.
		'------------------------------------------------------------------------------------------
		'Date Changed   Remarks
		'07.07.2004      SecondDirectorNICode validations added to Functions CalculateEarningsUptoLEL, CalculateEarningsBetweenLELandET,
		'                CalculateEarningsBetweenETandUEL and CalculateEarningsBetweenUAPandUEL and variable names added.
		'08.04.2004      strPyFrq variable added to CalculateEarningsUptoLEL() funciton to account for pay freq change for MultiCodes.
		'------------------------------------------------------------------------------------------
		Dim dblLELforP As Decimal
		Dim dblEarningsUptoLEL As Double

		'Work out Monthly or Weekly LEL
		dblLELforP = vdblLEL * vlngP / vlngWM
		' The LEL is scaled to the period and rounded up. For example, an LEL of 500 with vlngP 3
		' and vlngWM 12 gives 125.
		dblEarningsUptoLEL = RoundUp(dblLELforP)

		If SecondDirectorNICode Then
			' The other code's year-to-date pay has already used the LEL. The negative amount
			' marks the band as used, and the later band functions test for values below zero.
			If PayonOtherNICodeForDirectorYTD >= dblEarningsUptoLEL Then
				dblEarningsUptoLEL = -dblEarningsUptoLEL

				' With more than two director codes the band is zero, not marked negative.
				If DirectorWithMoreThan2NICodes Then
					dblEarningsUptoLEL = 0
				End If
			Else
				' Only the part of the LEL left after the other code's pay is counted. It is
				' limited to this code's own share of the gross pay.
				dblEarningsUptoLEL = dblEarningsUptoLEL - PayonOtherNICodeForDirectorYTD
				If vdblGP < dblEarningsUptoLEL + PayonOtherNICodeForDirectorYTD Then
					dblEarningsUptoLEL = vdblGP - PayonOtherNICodeForDirectorYTD
				End If
			End If
		Else
			'S3VA calculations
			If (vdblGP - dblEarningsUptoLEL) < 0 Then
				'25/07/2005 Code to handle Multi codes when on Other codes weekly payments 
				'in excess of monthly LEL but less than monthly PT
				If strPyFrq = "D" Then
					dblEarningsUptoLEL = vdblGP
				Else
					dblEarningsUptoLEL = 0
				End If
			End If
		End If

		CalculateEarningsUptoLEL = dblEarningsUptoLEL
	End Function
	Private Function CalculateEarningsBetweenLELandET(ByVal vdblGP As Double, ByVal vdblET As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal vdblEarningsUptoLEL As Double, Optional ByRef vdblLEL As Decimal = 0) As Double
		'Purpose : This function is used to calculate the GP between LEL and ET for the given period.
		' Inputs  : vdblGP               - Gross Pay for the period.
		'           vdblET               - Employee PT for the period.
		'           vlngP                - Period in weeks or months.
		'           vlngWM               - Weeks in Month based on the Table M table.
		'           vdblEarningsUptoLEL  - Earnings upto LEL.
		'           vdblLEL              - Lower Lower Earning Limit.
		'Returns : GP between the LEL and ET.
		'------------------------------------------------------------------------------------------
		'Date Changed   Remarks
		'07.07.2004      SecondDirectorNICode validations added to Functions CalculateEarningsUptoLEL, CalculateEarningsBetweenLELandET,
		'                CalculateEarningsBetweenETandUEL and CalculateEarningsBetweenUAPandUEL and variable names added.
		'15.01.2004      Code implemented to take in the LEL value if it is passed in to the function.
		'24.07.2000      RoundUp changed to RoundNearest to take into account the period of the payment
		'20.07.2000      Functionality added to take into account directors with more than two NI codes.
		'------------------------------------------------------------------------------------------

		Dim dblEarningsLELtoET As Double

		If SecondDirectorNICode Then
			' The other code's pay is already past the ET for the period. The band is then marked
			' with a negative value (the LEL amount minus the ET amount), unless there are more
			' than two codes.
			If PayonOtherNICodeForDirectorYTD > RoundUp(vdblET * vlngP / vlngWM) Then
				dblEarningsLELtoET = -RoundUp(vdblET * vlngP / vlngWM) - (vdblEarningsUptoLEL)
				If DirectorWithMoreThan2NICodes Then
					dblEarningsLELtoET = 0
				End If
			Else
				If vdblGP < RoundUp(vdblLEL * vlngP / vlngWM) Then
					dblEarningsLELtoET = 0
				ElseIf vdblGP < RoundUp(vdblET * vlngP / vlngWM) Then
					If vdblEarningsUptoLEL <= 0 Then
						dblEarningsLELtoET = vdblGP - PayonOtherNICodeForDirectorYTD
					Else
						dblEarningsLELtoET = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsUptoLEL
					End If
				Else
					dblEarningsLELtoET = RoundUp(vdblET * vlngP / vlngWM) - PayonOtherNICodeForDirectorYTD
				End If
				' The result is capped at the width of the LEL-to-ET band for the period.
				If dblEarningsLELtoET > RoundUp(vdblET * vlngP / vlngWM) - RoundUp(vdblLEL * vlngP / vlngWM) Then
					dblEarningsLELtoET = RoundUp(vdblET * vlngP / vlngWM) - RoundUp(vdblLEL * vlngP / vlngWM)
				End If
			End If
		Else
			' A single period rounds the threshold to the nearest amount. Several periods round it
			' up.
			If vlngP = 1 Then
				dblEarningsLELtoET = vdblGP - RoundNearest(vdblET * vlngP / vlngWM)
			Else
				dblEarningsLELtoET = vdblGP - RoundUp(vdblET * vlngP / vlngWM)
			End If
			If dblEarningsLELtoET < 0 Then dblEarningsLELtoET = 0
			' The pay above the ET is taken off first, then the part up to the LEL. For example,
			' gross 700, LEL part 500 and ET 600 give 700 - 500 - 100 = 100.
			dblEarningsLELtoET = vdblGP - vdblEarningsUptoLEL - dblEarningsLELtoET
			If dblEarningsLELtoET < 0 Then dblEarningsLELtoET = 0
		End If

		CalculateEarningsBetweenLELandET = dblEarningsLELtoET
	End Function

	Private Function CalculateEarningsBetweenETandUEL(ByVal vdblGP As Double, ByVal vdblUEL As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal vdblET As Double, Optional ByVal vdblEarningsLELtoET As Double = 0, Optional ByVal vdblEarningsUptoLEL As Double = 0, Optional ByVal vdblTotalGPonBothNICodes As Double = 0) As Double
		'Purpose : This function is used to calculate the GP between ET and UEL for the given period.
		' Inputs  : vdblGP               - Gross Pay for the period.
		'           vdblET               - Employee PT for the period.
		'           vlngP                - Period in weeks or months.
		'           vlngWM               - Weeks in Month based on the Table M table.
		'           vdblEarningsLELtoET  - Earnings between LEL and ET.
		'           vdblEarningsUptoLEL  - Earnings up to LEL.
		'Returns : GP between the ET and UEL.
		'------------------------------------------------------------------------------------------
		'Date Changed   Remarks
		'07.07.2004      SecondDirectorNICode validations added to Functions CalculateEarningsUptoLEL, CalculateEarningsBetweenLELandET,
		'                CalculateEarningsBetweenETandUEL and CalculateEarningsBetweenUAPandUEL and variable names added.
		'15.01.2004      Code added to take in the EarningsUptoLEL variable in the calculations for multiple NI code, earings within UEL.
		'24.07.2000      RoundUp changed to RoundNearest to take into account the period of the payment
		'20.07.2000      Functionality added to take into acccount directors with more than two ni codes.
		'------------------------------------------------------------------------------------------

		Dim dblEarningsETtoUEL As Double
		Dim dblEarningsUpto_UEL As Double

		' This is the pay above the UEL for the period, which never counts in this band.
		dblEarningsUpto_UEL = vdblGP - RoundUp(vdblUEL * vlngP / vlngWM)
		If dblEarningsUpto_UEL < 0 Then dblEarningsUpto_UEL = 0

		If SecondDirectorNICode Then
			If PayonOtherNICodeForDirectorYTD > RoundUp(vdblET * vlngP / vlngWM) Then
				dblEarningsETtoUEL = vdblGP - PayonOtherNICodeForDirectorYTD - dblEarningsUpto_UEL
			ElseIf vdblEarningsUptoLEL < 0 And vdblEarningsLELtoET <= 0 Then
				dblEarningsETtoUEL = vdblGP - PayonOtherNICodeForDirectorYTD - (vdblET + vdblEarningsLELtoET + vdblEarningsUptoLEL) - dblEarningsUpto_UEL
			ElseIf vdblEarningsUptoLEL < 0 And vdblEarningsLELtoET > 0 Then
				dblEarningsETtoUEL = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsLELtoET - dblEarningsUpto_UEL
			Else
				dblEarningsETtoUEL = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsLELtoET - vdblEarningsUptoLEL - dblEarningsUpto_UEL
			End If
		Else
			If vlngP = 1 Then
				' For example, gross 5000, ET 700 and UEL 4000 give 5000 - 700 - 1000 = 3300.
				dblEarningsETtoUEL = vdblGP - RoundNearest(vdblET * vlngP / vlngWM) - dblEarningsUpto_UEL
			Else
				dblEarningsETtoUEL = vdblGP - RoundUp(vdblET * vlngP / vlngWM) - dblEarningsUpto_UEL
			End If
		End If
		If dblEarningsETtoUEL < 0 Then dblEarningsETtoUEL = 0
		CalculateEarningsBetweenETandUEL = dblEarningsETtoUEL
	End Function

	Private Function CalculateEarningsBetweenETandUAP(ByVal vdblGP As Double, ByVal vdblUAP As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal vdblET As Double, Optional ByVal vdblEarningsUptoLEL As Double = 0, Optional ByVal vdblEarningsLELtoET As Double = 0, Optional ByVal vdblEarningsBetweenETandUAP As Double = 0, Optional ByVal vdblTotalGPonBothNICodes As Double = 0) As Double
		'Purpose : This function is used to calculate the GP between ET and UAP for the given period.
		' Inputs  : vdblGP                        - Gross Pay for the period.
		'           vdblET                        - Employee PT for the period.
		'           vlngP                         - Period in weeks or months.
		'           vlngWM                        - Weeks in Month based on the Table M table.
		'           vdblUAP                       - Employment UAP for the period.
		'           vdblEarningsUptoLEL           - Earnings up to LEL.
		'           vdblEarningsLELtoET           - Earnings between LEL and ET.
		'           vdblEarningsBetweenETandUAP   - Earnings between ET and UAP.
		'Returns : GP between the ET and UAP.
		'------------------------------------------------------------------------------------------
		'Date Changed   Remarks
		'07.07.2004      SecondDirectorNICode validations added to Functions CalculateEarningsUptoLEL, CalculateEarningsBetweenLELandET,
		'                CalculateEarningsBetweenETandUEL and CalculateEarningsBetweenUAPandUEL and variable names added.
		'15.01.2004      Code added to take in the EarningsUptoLEL and related earnings in the calculations for multiple NI code, earings within UAP.
		'24.07.2000      RoundUp changed to RoundNearest to take into account the period of the payment
		'------------------------------------------------------------------------------------------

		Dim dblEarningsETtoUAP As Double
		Dim dblEarningsUpto_ET As Double
		Dim dblEarningsUpto_UAP As Double

		dblEarningsUpto_ET = vdblGP - RoundUp(vdblET * vlngP / vlngWM)
		If dblEarningsUpto_ET < 0 Then dblEarningsUpto_ET = 0

		dblEarningsUpto_UAP = vdblGP - RoundUp(vdblUAP * vlngP / vlngWM)
		If dblEarningsUpto_UAP < 0 Then dblEarningsUpto_UAP = 0

		If SecondDirectorNICode Then
			' The earlier bands are used up when the other code's pay passes the UAP. The band is
			' then marked with a negative sum, unless there are more than two codes.
			If PayonOtherNICodeForDirectorYTD > RoundUp(vdblUAP * vlngP / vlngWM) Then
				dblEarningsETtoUAP = vdblGP - PayonOtherNICodeForDirectorYTD - dblEarningsUpto_UAP
				dblEarningsETtoUAP = -RoundUp(vdblUAP * vlngP / vlngWM) - (vdblEarningsUptoLEL) - (vdblEarningsLELtoET) - (vdblEarningsBetweenETandUAP)
				If DirectorWithMoreThan2NICodes Then 'actually asessing total pay on both director ni codes
					dblEarningsETtoUAP = 0
				End If
			ElseIf vdblEarningsUptoLEL < 0 And vdblEarningsLELtoET <= 0 Then
				dblEarningsETtoUAP = vdblGP - PayonOtherNICodeForDirectorYTD - (vdblET + vdblEarningsLELtoET + vdblEarningsUptoLEL) - dblEarningsUpto_UAP
			ElseIf vdblEarningsUptoLEL < 0 And vdblEarningsLELtoET > 0 Then
				dblEarningsETtoUAP = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsLELtoET - dblEarningsUpto_UAP
			Else
				dblEarningsETtoUAP = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsLELtoET - vdblEarningsUptoLEL - dblEarningsUpto_UAP
			End If
		Else 'not a second director ni code
			If vlngP = 1 Then

				dblEarningsUpto_ET = vdblGP - RoundNearest(vdblET * vlngP / vlngWM)

				dblEarningsUpto_UAP = vdblGP - RoundNearest(vdblUAP * vlngP / vlngWM)

			Else

				dblEarningsUpto_ET = vdblGP - RoundUp(vdblET * vlngP / vlngWM)

				dblEarningsUpto_UAP = vdblGP - RoundUp(vdblUAP * vlngP / vlngWM)

			End If
			If dblEarningsUpto_ET < 0 Then dblEarningsUpto_ET = 0
			If dblEarningsUpto_UAP < 0 Then dblEarningsUpto_UAP = 0
			' The ET-to-UAP band is what remains after the two lower bands and any pay above the
			' UAP are taken off. It is floored at zero.
			dblEarningsETtoUAP = vdblGP - vdblEarningsUptoLEL - vdblEarningsLELtoET - dblEarningsUpto_UAP
			If dblEarningsETtoUAP < 0 Then dblEarningsETtoUAP = 0
		End If

		CalculateEarningsBetweenETandUAP = dblEarningsETtoUAP

	End Function

	Private Function CalculateEarningsBetweenUAPandUEL(ByVal vdblGP As Double, ByVal vdblUEL As Double, ByVal vlngP As Integer, ByVal vlngWM As Integer, ByVal vdblET As Double, ByVal vdblUAP As Double, Optional ByVal vdblEarningsUptoLEL As Double = 0, Optional ByVal vdblEarningsLELtoET As Double = 0, Optional ByVal vdblEarningsETtoUAP As Double = 0, Optional ByVal vdblEarningsUAPToUEL As Double = 0, Optional ByVal vdblTotalGPonBothNICodes As Double = 0) As Double
		'Purpose : This function is used to calculate the earnings between UAP And UEL for the given period.
		' Inputs  : vdblGP                    - Gross Pay for the period.
		'           vdblET                    - Employee PT for the period.
		'           vlngP                     - Period in weeks or months.
		'           vlngWM                    - Weeks in Month based on the Table M table.
		'           vdblUAP                   - Employment UAP for the period.
		'           vdblEarningsUptoLEL       - Earnings up to LEL.
		'           vdblEarningsLELtoET       - Earnings between LEL and ET.
		'           vdblEarningsETtoUAP       - Earnings between ET and UAP.
		'           vdblEarningsUAPToUEL      - Earnings between UAP and UEL.
		'Returns: Earnings between the UAP And UEL.
		'------------------------------------------------------------------------------------------
		'Date Changed   Remarks
		'07.07.2004      SecondDirectorNICode validations added to Functions CalculateEarningsUptoLEL, CalculateEarningsBetweenLELandET,
		'                CalculateEarningsBetweenETandUEL and CalculateEarningsBetweenUAPandUEL and variable names added.
		'------------------------------------------------------------------------------------------
		Dim dblEarningsUApToUEL As Double
		Dim dblEarningsUpto_UAP As Double
		Dim dblEarningsUpto_UEL As Double

		dblEarningsUpto_UAP = vdblGP - RoundNearest(vdblUAP * vlngP / vlngWM)

		If dblEarningsUpto_UAP < 0 Then dblEarningsUpto_UAP = 0

		dblEarningsUpto_UEL = vdblGP - RoundUp(vdblUEL * vlngP / vlngWM)

		If dblEarningsUpto_UEL < 0 Then dblEarningsUpto_UEL = 0

		' A single period rounds the UAP and UEL to the nearest amount. Several periods round them
		' up.
		If vlngP = 1 Then

			dblEarningsUpto_UAP = vdblGP - RoundNearest(vdblUAP * vlngP / vlngWM)

			dblEarningsUpto_UEL = vdblGP - RoundNearest(vdblUEL * vlngP / vlngWM)

		Else

			dblEarningsUpto_UAP = vdblGP - RoundUp(vdblUAP * vlngP / vlngWM)

			dblEarningsUpto_UEL = vdblGP - RoundUp(vdblUEL * vlngP / vlngWM)

		End If

		If dblEarningsUpto_UAP < 0 Then dblEarningsUpto_UAP = 0

		If dblEarningsUpto_UEL < 0 Then dblEarningsUpto_UEL = 0

		If SecondDirectorNICode Then
			If PayonOtherNICodeForDirectorYTD > RoundUp(vdblUEL * vlngP / vlngWM) Then
				dblEarningsUApToUEL = 0
				dblEarningsUApToUEL = -RoundUp(vdblUEL * vlngP / vlngWM) - (vdblEarningsUptoLEL) - (vdblEarningsLELtoET) - (vdblEarningsETtoUAP) - (vdblEarningsUAPToUEL)
				' The flagged value is capped at the width of the UAP-to-UEL slice for this pay.
				If dblEarningsUApToUEL > dblEarningsUpto_UAP - dblEarningsUpto_UEL Then
					dblEarningsUApToUEL = dblEarningsUpto_UAP - dblEarningsUpto_UEL
				End If
				If DirectorWithMoreThan2NICodes Then
					dblEarningsUApToUEL = 0
				End If
			Else
				' The UEL left after the other code's pay is the starting figure. The branches
				' below then replace it according to which lower bands were marked as used.
				dblEarningsUApToUEL = RoundUp(vdblUEL * vlngP / vlngWM) - PayonOtherNICodeForDirectorYTD
				If (vdblEarningsUptoLEL <= 0) And vdblEarningsLELtoET <= 0 And vdblEarningsETtoUAP <= 0 Then
					dblEarningsUApToUEL = vdblGP - PayonOtherNICodeForDirectorYTD - (vdblUAP + vdblEarningsUptoLEL + vdblEarningsLELtoET + vdblEarningsETtoUAP) - dblEarningsUpto_UEL
				ElseIf (vdblEarningsUptoLEL <= 0) And vdblEarningsLELtoET > 0 Then 'never from 9/99
					dblEarningsUApToUEL = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsLELtoET - vdblEarningsETtoUAP - dblEarningsUpto_UEL
				ElseIf vdblEarningsUptoLEL <= 0 And vdblEarningsLELtoET <= 0 Then
					dblEarningsUApToUEL = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsETtoUAP - dblEarningsUpto_UEL
				Else
					dblEarningsUApToUEL = vdblGP - PayonOtherNICodeForDirectorYTD - vdblEarningsUptoLEL - vdblEarningsLELtoET - vdblEarningsETtoUAP - dblEarningsUpto_UEL
				End If
			End If
		Else
			' The slice is the pay above the UAP less the pay above the UEL. For example, gross
			' 5000, UAP 3000 and UEL 4000 give 2000 - 1000 = 1000.
			dblEarningsUApToUEL = dblEarningsUpto_UAP - dblEarningsUpto_UEL
		End If
		If dblEarningsUApToUEL < 0 Then dblEarningsUApToUEL = 0
		CalculateEarningsBetweenUAPandUEL = dblEarningsUApToUEL
	End Function
End Class
