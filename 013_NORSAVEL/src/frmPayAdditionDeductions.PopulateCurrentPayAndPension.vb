' Fills the pay additions and deductions form from the current pay record, its pension fund and
' holiday collections, and the employee's statutory sick pay qualifying days. Each routine saves
' the form's Populated flag, sets it False while writing control values, then restores it, so code
' reading Populated sees the form as unpopulated during the writes. The pension routines record in
' module-level flags whether a stored fund filled each section; zeroes and first-item selections
' are written only where none did. Any error is re-raised to the caller, with its Source renamed
' to the routine when it is just the project name.
Imports VELRERIX

Partial Friend Class frmPayAdditionDeductions
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Treats SSPQualifyingDays as a seven-bit mask, with bit i driving checkbox and label i, and
	''' enables every box and label as it sets them.
	''' </summary>
	Public Function PopulateQualifyingDays() As Boolean

		' *---------------------------------------------------------------------------------*
		' | This function sets up the form with current qualifying days information         |
		' *---------------------------------------------------------------------------------*

		On Error GoTo PopulateQualifyingDays_Error

		Dim i As Integer
		Dim lngSSPQualifyingDays As Integer

		' Copied into a local because the loop subtracts from it as it consumes bits.
		lngSSPQualifyingDays = gobjGlobalData.CurrentEmployee.SSPQualifyingDays

		' Walks from the highest bit down so each subtraction leaves only lower bits. For 21: 64
		' and 32 are too big, 16 fits (5 left), 8 doesn't, 4 fits (1 left), 2 doesn't, 1 fits, so
		' boxes 4, 2 and 0 are checked.
		For i = 6 To 0 Step -1
			chkQualifyingDays.Item(i).Enabled = True
			lblQualifyingDays.Item(i).Enabled = True
			If lngSSPQualifyingDays >= 2 ^ i Then
				chkQualifyingDays.Item(i).CheckState = CheckState.Checked
				lngSSPQualifyingDays = lngSSPQualifyingDays - (2 ^ i)
			Else
				chkQualifyingDays.Item(i).CheckState = CheckState.Unchecked
			End If
		Next i

		' Without this exit the normal path would fall into the error handler and re-raise.
		Exit Function

PopulateQualifyingDays_Error:

		With Err
			' The comparison ignores case. Only a source that is still the bare project name is
			' replaced, so a more specific source set by a deeper routine passes through
			' unchanged.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.PopulateQualifyingDays"
			End If
			' Re-raising hands the error to the caller rather than handling it here.
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Fills the auto-enrolment pension section from every fund in the collection flagged
	''' AEPension, then writes defaults if none was found.
	''' </summary>
	Private Function PopulateCurrentAEPension() As Boolean

		' Set up the form with the current weekly pension values

		On Error GoTo PopulateCurrentAEPension_Error

		Dim blnOrigPopulated As Boolean		'Remembers current setting
		Dim objPayPension As clsPayPensionFund

		blnOrigPopulated = Me.Populated
		Me.Populated = False

		' Loop through collection object for AE Pension clsPayPensionFund object
		For Each objPayPension In mcolPayPensionFunds.CollectionObj
			If objPayPension.AEPension Then
				Call PopulateAEPension(objPayPension)
				' This flag is set here but never cleared, so a True left by an earlier call also
				' skips the defaults below.
				mblnAEPensionPopulated = True
			End If
		Next objPayPension

		If Not mblnAEPensionPopulated Then
			' The first fund is selected only when the list has entries, because setting
			' SelectedIndex to 0 on an empty combo would fail.
			If cboAEFundName.Items.Count > 0 Then
				cboAEFundName.SelectedIndex = 0
			End If
			txtAEEmployeeValue.Text = "0.00"
			txtAEEmployerValue.Text = "0.00"
			txtEmployeeAVCValue.Text = "0.00"
		End If

		Me.Populated = blnOrigPopulated
		PopulateCurrentAEPension = True


AEPensionError:

		Exit Function
PopulateCurrentAEPension_Error:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.PopulateCurrentAEPension"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With


	End Function


	''' <summary>
	''' Sends each non-AE fund to one of two control slots: main pensions go to index 0 and all
	''' other non-AE funds to index 1. AE funds are left to PopulateCurrentAEPension.
	''' </summary>
	Private Function PopulateCurrentPension() As Boolean

		' *---------------------------------------------------------------------------------*
		' | This function sets up the form with the current weekly pension values           |
		' *---------------------------------------------------------------------------------*

		On Error GoTo PopulateCurrentPension_Error

		Dim blnOrigPopulated As Boolean		'Remembers current setting
		Dim objPayPension As clsPayPensionFund

		blnOrigPopulated = Me.Populated
		Me.Populated = False

		For Each objPayPension In Me.mcolPayPensionFunds.CollectionObj
			If objPayPension.MainPension Then
				Call PopulatePension(True, objPayPension)
				mblnMainPensionPopulated = True
			Else
				If Not objPayPension.AEPension Then
					Call PopulatePension(False, objPayPension)
					mblnAdditionalPensionPopulated = True
				End If
			End If
		Next objPayPension

		' Each slot that no fund filled gets zero values. The first fund and scheme type are
		' selected only when that slot's fund list has entries.
		If Not mblnMainPensionPopulated Then
			If cboFundName.Item(0).Items.Count > 0 Then
				cboFundName.Item(0).SelectedIndex = 0
				cboSchemeType.Item(0).SelectedIndex = 0
			End If
			txtEmployeeValue.Item(0).Text = "0.00"
			txtEmployerValue.Item(0).Text = "0.00"
		End If

		If Not mblnAdditionalPensionPopulated Then
			If cboFundName.Item(1).Items.Count > 0 Then
				cboFundName.Item(1).SelectedIndex = 0
				cboSchemeType.Item(1).SelectedIndex = 0
			End If
			txtEmployeeValue.Item(1).Text = "0.00"
			txtEmployerValue.Item(1).Text = "0.00"
		End If

		Me.Populated = blnOrigPopulated
		PopulateCurrentPension = True

		Exit Function

PopulateCurrentPension_Error:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.PopulateCurrentPension"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Copies the stored SSP, SMP, SPP, SAP and student loan figures into the form when the pay
	''' record has a non-zero PKPay. Otherwise it writes zeroes. In both cases it sets the new basic
	''' pay.
	''' </summary>
	Private Function PopulateCurrentPay() As Boolean

		' *---------------------------------------------------------------------------------*
		' | This function sets up the form with the current hours/days paid information     |
		' *---------------------------------------------------------------------------------*

		On Error GoTo PopulateCurrentPay_Error

		Dim blnOrigPopulated As Boolean		'Remembers current setting
		Dim objPay_Renamed As clsPay

		blnOrigPopulated = Me.Populated
		Me.Populated = False

		objPay_Renamed = Me.mObjPay

		If Me.mObjPay.PKPay Then
			' -1 and 0 both mean no stored standard days, so a default is shown: 5 outside QPay
			' mode, 0 in it.
			If objPay_Renamed.SSPStdDays = -1 Or objPay_Renamed.SSPStdDays = 0 Then
				If Not gobjGlobalData.CurrentUser.QPayMode Then
					Me.txtQualifyingDays.Text = CShort(5)
				Else
					Me.txtQualifyingDays.Text = CShort(0)
				End If
			Else
				Me.txtQualifyingDays.Text = CStr(objPay_Renamed.SSPStdDays)
			End If
			' -1 leaves the box unchecked and txtSSPValue untouched. A positive count is checked
			' and shown with no decimals. Zero or any other negative is unchecked and shown in
			' currency format.
			If objPay_Renamed.SSPDays = -1 Then
				Me.chkDays.CheckState = CheckState.Unchecked
			Else
				If objPay_Renamed.SSPDays > 0 Then
					Me.chkDays.CheckState = CheckState.Checked
					Me.txtSSPValue.Text = FormatString(CStr(objPay_Renamed.SSPDays), "0")
				Else
					Me.chkDays.CheckState = CheckState.Unchecked
					Me.txtSSPValue.Text = FormatString(CStr(objPay_Renamed.SSPDays), mstr_CURRENCY_FORMAT)
				End If
			End If
			If objPay_Renamed.SSP = 0 Then
				Me.txtSSPPaid.Text = "0.00"
			Else
				Me.txtSSPPaid.Text = FormatString(CStr(objPay_Renamed.SSP), mstr_CURRENCY_FORMAT)
			End If
			' On a first population, basic pay is copied unchanged. On a later one it is rebuilt
			' from the main form less SSP paid. For a salaried QPay employee on 24000, that is
			' 24000 / 12 = 2000, less 150.00 SSP, giving 1850.00.
			If blnOrigPopulated Then
				If gobjGlobalData.CurrentUser.QPayMode Then
					If gobjGlobalData.CurrentEmployee.Salaried Then
						Me.txtNewBasic.Text = FormatString((gobjGlobalData.CurrentEmployee.Salary / 12 - Me.txtSSPPaid.Text), mstr_CURRENCY_FORMAT)
					Else
						' For an hourly QPay employee the figure is hours times rate less SSP. For
						' example, 37.5 × 10 = 375, less 50.00, gives 325.00.
						Me.txtNewBasic.Text = FormatString((CDbl(frmMain.txtBasicHours.Text) * CDbl(frmMain.txtBasicRate.Text) - Me.txtSSPPaid.Text), mstr_CURRENCY_FORMAT)
					End If
				Else
					Me.txtNewBasic.Text = FormatString(CStr(CDbl(frmMain.txtBasicPay.Text) - CDbl(Me.txtSSPPaid.Text)), mstr_CURRENCY_FORMAT)
				End If
			Else
				Me.txtNewBasic.Text = Me.txtBasicPay.Text
			End If
			If objPay_Renamed.SMP = 0 Then
				Me.txtSMPAmount.Text = "0.00"
			Else
				Me.txtSMPAmount.Text = FormatString(CStr(objPay_Renamed.SMP), mstr_CURRENCY_FORMAT)
			End If
			If objPay_Renamed.SPP = 0 Then
				Me.txtSPPAmount.Text = "0.00"
			Else
				Me.txtSPPAmount.Text = FormatString(CStr(objPay_Renamed.SPP), mstr_CURRENCY_FORMAT)
			End If
			If objPay_Renamed.SAP = 0 Then
				Me.txtSAPAmount.Text = "0.00"
			Else
				Me.txtSAPAmount.Text = FormatString(CStr(objPay_Renamed.SAP), mstr_CURRENCY_FORMAT)
			End If

			' Automatic calculation applies only when the pay record asks for it and the loan
			' start date is both before the pay date and not the excluded placeholder value. The
			' pre-calculated deduction then shows zero.
			If objPay_Renamed.CalculateStudentLoan And gobjGlobalData.CurrentEmployee.StudentLoanStartDate < mObjPay.PayDate And gobjGlobalData.CurrentEmployee.StudentLoanStartDate <> #1/1/1800# Then
				Me.chkSLCalc.CheckState = CheckState.Checked
				Me.txtSLPreCalculated.Text = "0.00"
			Else
				Me.chkSLCalc.CheckState = CheckState.Unchecked
				If objPay_Renamed.SLoanDedn = 0 Then
					Me.txtSLPreCalculated.Text = "0.00"
				Else
					Me.txtSLPreCalculated.Text = FormatString(CStr(objPay_Renamed.SLoanDedn), mstr_CURRENCY_FORMAT)
				End If
			End If

			' The plan option is set only when the employee is not in QPay mode. Any plan type
			' other than PlanType2 selects plan 1.
			If Not gobjGlobalData.CurrentEmployee.QPayMode Then
				If gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType2 Then
					Me.optPlanType2.Checked = True
				Else
					Me.optPlanType1.Checked = True
				End If
			End If
		Else
			' With no stored pay record, every SSP and student loan field starts at zero.
			Me.txtQualifyingDays.Text = "0.00"
			Me.chkDays.CheckState = CheckState.Unchecked
			Me.txtSSPValue.Text = "0.00"
			Me.txtSSPPaid.Text = "0.00"
			If blnOrigPopulated Then
				If gobjGlobalData.CurrentUser.QPayMode Then
					If gobjGlobalData.CurrentEmployee.Salaried Then
						Me.txtNewBasic.Text = FormatString((gobjGlobalData.CurrentEmployee.PayRate / 12 - Me.txtSSPPaid.Text), mstr_CURRENCY_FORMAT)
					Else
						Me.txtNewBasic.Text = FormatString((CDbl(frmMain.txtBasicHours.Text) * CDbl(frmMain.txtBasicRate.Text) - Me.txtSSPPaid.Text), mstr_CURRENCY_FORMAT)
					End If
				Else
					Me.txtNewBasic.Text = FormatString(CStr(CDbl(frmMain.txtBasicPay.Text) - CDbl(Me.txtSSPPaid.Text)), mstr_CURRENCY_FORMAT)
				End If
			Else
				Me.txtNewBasic.Text = Me.txtBasicPay.Text
			End If
			Me.chkSLCalc.CheckState = CheckState.Unchecked
			Me.txtSLPreCalculated.Text = "0.00"
		End If

Set_PreCalculated_exit:

		' This releases only the local reference. mObjPay still holds the pay object.
		objPay_Renamed = Nothing
		Me.Populated = blnOrigPopulated
		PopulateCurrentPay = True

		Exit Function

PopulateCurrentPay_Error:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.PopulateCurrentPay"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Fills the holiday fields only when the collection holds exactly one entry that has holiday
	''' or holiday pay credits taken, or that releases credits. Otherwise the fields keep their
	''' current values.
	''' </summary>
	Private Function PopulateCurrentHoliday() As Boolean

		' *---------------------------------------------------------------------------------*
		' | This function sets up the form with the current holiday information             |
		' *---------------------------------------------------------------------------------*

		On Error GoTo PopulateCurrentHoliday_Error

		Dim blnOrigPopulated As Boolean		'Remembers current setting
		Dim objPayHoliday As clsPayHoliday

		blnOrigPopulated = Me.Populated
		Me.Populated = False
		' Items are read by index 1, so the collection is one-based.
		If mcolPayHolidays.Count = 1 Then
			If mcolPayHolidays.Item(1).HolidayTaken > 0 Or mcolPayHolidays.Item(1).HolidayPayCreditsTaken > 0 Or mcolPayHolidays.Item(1).ReleaseHolCreds Then

				objPayHoliday = mcolPayHolidays.Item(1)
				If objPayHoliday.HolidayTaken = 0 Then
					Me.txtHolidayTaken.Text = "0.00"
				Else
					Me.txtHolidayTaken.Text = CStr(objPayHoliday.HolidayTaken)
					FormatNumber_Renamed(txtHolidayTaken, 2)
				End If

				If objPayHoliday.HolidayPayCreditsTaken = 0 Then
					Me.txtHolPayCreditTaken.Text = "0.00"
				Else
					Me.txtHolPayCreditTaken.Text = CStr(objPayHoliday.HolidayPayCreditsTaken)
					FormatNumber_Renamed(txtHolPayCreditTaken, 2)
				End If

				If objPayHoliday.HolidayGPPer = 0 Then
					Me.txtHolidayGPPer.Text = "0.00"
				Else
					Me.txtHolidayGPPer.Text = CStr(objPayHoliday.HolidayGPPer)
					FormatNumber_Renamed(txtHolidayGPPer, 2)
				End If

				If objPayHoliday.BFHolidayPayCreditsAccrued + objPayHoliday.HolidayPayCreditsAccruedThisPeriod - objPayHoliday.BFHolidayPayCreditsTaken - objPayHoliday.HolidayPayCreditsTaken = 0 Then
					Me.txtHolPayCreditsBalance.Text = "0.00"
				Else
					' The balance is brought-forward accrued plus accrued this period, minus
					' brought-forward taken and taken this period. For example, 10 + 2 - 3 - 1.5 =
					' 7.5. A zero balance is shown as 0.00.
					Me.txtHolPayCreditsBalance.Text = CStr(objPayHoliday.BFHolidayPayCreditsAccrued + objPayHoliday.HolidayPayCreditsAccruedThisPeriod - objPayHoliday.BFHolidayPayCreditsTaken - objPayHoliday.HolidayPayCreditsTaken)
					FormatNumber_Renamed(txtHolPayCreditsBalance, 2)
				End If

				If objPayHoliday.HolidayCreditsAdjustment = 0 Then
					Me.txtHolCreditsAdjustment.Text = "0.00"
				Else
					Me.txtHolCreditsAdjustment.Text = CStr(objPayHoliday.HolidayCreditsAdjustment)
					FormatNumber_Renamed(txtHolCreditsAdjustment, 2)
				End If

				If objPayHoliday.ReleaseHolCreds Then
					Me.chkReleaseHolCredits.Checked = True
				Else
					Me.chkReleaseHolCredits.Checked = False
				End If
				objPayHoliday = Nothing
			End If
		End If
		' Runs even when no holiday entry was shown, so the caption is always refreshed.
		Call SetHolidayHoursDaysCaption()
		Me.Populated = blnOrigPopulated
		PopulateCurrentHoliday = True


AllDone:

		Exit Function
PopulateCurrentHoliday_Error:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.PopulateCurrentHoliday"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With


	End Function
End Class
