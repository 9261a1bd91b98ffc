' Fills the payroll calculation form from the current pay record (mObjPay) and the current
' employee, and after a calculation writes the results back to it. PopulateCalculationControls
' chooses which controls are enabled from the employee's calculation type. It copies pay, tax,
' period, NI and director values into the input fields, changing some of them for statutory
' payments, final payments and QPay mode. PopulateResults reads the calculated mObjPay and the
' PAYE data object and shows gross pay, deductions, NIC, tax and net pay, marking rebates and
' negative net pay. Both functions pass any runtime error on to the caller, so they either return
' True or raise.
Imports NORSAVEL.modEnums
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modMain

Partial Class frmMain
	Inherits System.Windows.Forms.Form

	'*************NOV 2008      P2-Tax Refunds due
	'*************NOV 2008      P2-Tax Refunds due

	'Employee's Additions, Deductions and Pension Funds Collections

	Public Function PopulateCalculationControls() As Boolean
		' Any runtime error jumps to the handler at the end, which raises it again. The function
		' therefore returns True only when every step below completes.
		On Error GoTo l_ErrorHandler

		Dim objLUPF As VELRERIX.clsLUPayFrequencys, objLUPS As VELRERIX.clsLUPayrollStatuss
		Dim objPays As VELRERIX.clsPays, bolOK As Boolean, bolPopulated As Boolean
		Dim dblPayDeduction As Double, dblDeductionsForTaxAndNI As Double, dblAdditions As Double
		Dim dtDateDue As Date
		Dim dtLeaveStartDate As Date, frmFormToRef As frmMDI
		Dim oDataItem As DataItem
		Dim dtNI3Months As Date
		Dim lngLimit As Long
		Dim intCalculationType As Integer
		Dim colOpenForms As FormCollection = Application.OpenForms

		' The MDI form is found by name among the open forms. If it is not open, Item returns
		' Nothing and the first member access raises into the handler.
		frmFormToRef = colOpenForms.Item("frmMDI")

		' When a folder with this name exists beside the executable, diagnostic message boxes are
		' shown. The same check is repeated for each calculation type.
		If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
			MsgBox("Pre set calc controls")
		End If
		'set the data item
		If frmFormToRef.cboCalcType.Items.Count = 1 Then
			oDataItem = frmFormToRef.cboCalcType.Items.Item(0)
		Else
			oDataItem = frmFormToRef.cboCalcType.Items(frmFormToRef.cboCalcType.SelectedIndex)
		End If

		' The branch is chosen from the current employee's calculation type, not from the combo
		' item above. Types 0 and 2 are both handled as gross to net.
		intCalculationType = CInt(gobjGlobalData.CurrentEmployee.CalculationType)

		Select Case intCalculationType

			Case 0, 2 'Gross to Net

				frmMDI.PopulatePayFrequencyCombo(False)

				' The three EnableControls patterns are (True, False, False) for gross to net,
				' (True, True, False) for net to gross and (False, False, True) for the P45 check.
				' The same calls are repeated after the fields are filled.
				EnableControls(True, False, False)

				Me.AcceptButton = Me.cmdCalculate 'Set default button
				If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
					MsgBox("set calc controls for gross to net")
				End If

			Case 1 'Net to Gross (Reverse PAYE)

				frmMDI.PopulatePayFrequencyCombo(False)

				EnableControls(True, True, False)

				Me.AcceptButton = Me.cmdCalculate 'Set default button
				If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
					MsgBox("set calc controls for net to gross")
				End If

			Case 3 'Check a P45 to calculate REFUND
				' Before the combo is repopulated with True, any frequency other than monthly or
				' weekly is moved to the first entry. UCase makes the test ignore case.
				If UCase(frmMDI.cboPayFrequency.Text) <> "MONTHLY" And UCase(frmMDI.cboPayFrequency.Text) <> "WEEKLY" Then
					frmMDI.cboPayFrequency.SelectedIndex = 0
				End If

				frmMDI.PopulatePayFrequencyCombo(True)

				EnableControls(False, False, True)

				Call ResetP45Check()

				' After the P45 fields are reset, the P45 tax code comes from the tax year shown
				' on the MDI form.
				txtP45CheckTaxCode.Text = GetTaxCode(frmMDI.cboTaxYear.Text)

				txtP45CheckTaxCode.Focus()

				Me.AcceptButton = Me.cmdP45Calculate 'Set default button

		End Select

		'set pay freqeuncy
		frmMDI.cboPayFrequency.SelectedIndex = GetListIndexFromItemDataCbo(frmMDI.cboPayFrequency, gobjGlobalData.PayFrequency)

		'populate the assistant's employee details form
		With mObjPay
			' Populated is saved and set to False while the fields are written, then restored
			' after the With block.
			bolPopulated = Populated
			Populated = False

			'Basic Hours
			If (.BasicHrs) = 0 Then
				txtBasicHours.Text = "0.00"

			Else
				' This rounds BasicHrs on the pay record itself, so the record changes as well as
				' the display.
				.BasicHrs = FormatNumber(.BasicHrs, 2)
				txtBasicHours.Text = .BasicHrs
				FormatNumber_Renamed(txtBasicHours, 2)
			End If

			'Basic Rate
			If (.BasicRate) = 0 Then
				txtBasicRate.Text = "0.0000"

			Else
				txtBasicRate.Text = .BasicRate
				FormatNumber_Renamed(txtBasicRate, 4)
			End If
			'------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
			'Basic Pay
			If (.BasicPay) = 0 Then
				txtBasicPay.Text = "0.00"

			Else

				' An adjustment is considered when any statutory, sick or shared-leave collection
				' has entries, or when the record carries a positive SAP, SMP, SPP, SSP or
				' SharedPL.
				If (mcolPaySAPs.Count > 0 Or mcolPaySMPs.Count > 0 Or mcolPaySPPs.Count > 0 Or mcolPayASPPs.Count > 0 Or mcolPaySicks.Count > 0 Or mcolPaySharedPLs.Count > 0 Or (.SAP > 0 Or .SMP > 0 Or .SPP > 0 Or .SSP > 0 Or .SharedPL > 0)) Then
					' BasicPayAdjustment selects 0 to subtract, 1 to zero or 2 for no change.
					' Employees who are not salaried always get 2.
					lngLimit = BasicPayAdjustment
					If gobjGlobalData.CurrentEmployee.Salaried = False Then
						lngLimit = 2
					End If
					Select Case lngLimit
						Case 0 'Minus Any SAP, SMP, SPP, SSP and Sick

							If gobjGlobalData.CurrentUser.QPayMode = True Then
								' In QPay mode the standard basic pay replaces the record's value
								' before the subtraction.
								.BasicPay = ReturnStandardBasicPay()
							End If

							' For example, BasicPay 1000 with SMP 300 and SSP 100 shows 600. If
							' the payments total 1000 or more, pay, hours and rate are all shown
							' as zero.
							If .BasicPay - (.SAP + .SMP + .SPP + .SSP + .SharedPL) > 0 Then
								txtBasicPay.Text = FormatString(.BasicPay - (.SAP + .SMP + .SPP + .SSP + .SharedPL), mstr_CURRENCY_FORMAT)
							Else
								txtBasicPay.Text = "0.00"
								txtBasicHours.Text = "0.00"
								txtBasicRate.Text = "0.00"
							End If

						Case 1 'Zero Basic Pay

							txtBasicPay.Text = "0.00"
							txtBasicHours.Text = "0.00"
							txtBasicRate.Text = "0.00"

						Case 2 'No Adjustment

							txtBasicPay.Text = FormatString(.BasicPay, mstr_CURRENCY_FORMAT)
					End Select
				Else
					txtBasicPay.Text = FormatString(.BasicPay, mstr_CURRENCY_FORMAT)
				End If
				FormatNumber_Renamed(txtBasicPay, 2)
			End If

			' The total of deductions, pension funds and AEOs is shown as deductions.
			' dblDeductionsForTaxAndNI is passed in as well, and is then replaced by the salary
			' exchange sum whenever that sum is non-zero.
			dblPayDeduction = CalculateDeductionTotals(mcolPayDeductions, mcolPayPensionFunds, mObjPay, mcolPayAEOs, dblDeductionsForTaxAndNI)

			'Deductions
			lblDeductions.Text = FormatString(dblPayDeduction, mstr_CURRENCY_FORMAT)

			'Now Salary Exchange effects Net Pay Only
			If Not (SalaryExchangePension + SalaryExchangePenAVC = 0) Then
				dblDeductionsForTaxAndNI = SalaryExchangePension + SalaryExchangePenAVC
			End If

			' Additions are rounded to two decimals before the statutory payments are added to
			' them.
			dblAdditions = System.Math.Round(CalculateAdditionTotals(mcolPayAdditions), 2)

			'Previously, we did not take into consideration SPP if pre 2010 data
			If gobjGlobalData.CurrentEmployee.QPayMode = False And CDbl(LeftString(frmFormToRef.cboTaxYear.Text, 4)) < 2011 Then
				'Additions
				lblAdditions.Text = FormatString(dblAdditions + mObjPay.SSP + mObjPay.SMP + mObjPay.SPP + mObjPay.SAP, mstr_CURRENCY_FORMAT)
			Else
				' In the later branch SPP is copied to OSPP on the pay record before being summed.
				mObjPay.OSPP = mObjPay.SPP 'Store SPP into OSPP - included in NI and Tax
				lblAdditions.Text = FormatString(dblAdditions + mObjPay.SSP + mObjPay.SMP + mObjPay.OSPP + mObjPay.SAP + mObjPay.SharedPL, mstr_CURRENCY_FORMAT)
			End If

			' The student loan label is shown when a loan is calculated or deducted, the loan
			' started before the pay date, and the stop date is after the pay date or equals
			' either empty-date value tested here.
			If (.CalculateStudentLoan Or .SLoanDedn > 0) And gobjGlobalData.CurrentEmployee.StudentLoanStartDate < mObjPay.PayDate And (gobjGlobalData.CurrentEmployee.SLoanStopDate > mObjPay.PayDate Or gobjGlobalData.CurrentEmployee.SLoanStopDate = #1/1/1800# Or gobjGlobalData.CurrentEmployee.SLoanStopDate = CDate("00:00:00")) Then
				lblStudentLoan.Visible = True
			Else
				lblStudentLoan.Visible = False
			End If

			'Tax Credit
			If .TaxCredits > 0 Then
				lblTaxCredit.Visible = True
			Else
				lblTaxCredit.Visible = False
			End If

			'Tax Code
			If (.TaxCode = "") Then
				'Shouldn't need this check - but it's here just in case!
				If gobjGlobalData.CurrentUser.QPayMode Then
					txtTaxCode.Text = ""
				Else
					txtTaxCode.Text = GetTaxCode(gobjGlobalData.TaxYear)
				End If

			Else
				If gobjGlobalData.CurrentUser.QPayMode Then
					txtTaxCode.Text = .TaxCode
				Else
					If gobjGlobalData.LoadedAssistant Then
						txtTaxCode.Text = .TaxCode
					End If
				End If
			End If

			'W1M1
			If .CumulativeTaxBasis Then
				chkW1M1.CheckState = System.Windows.Forms.CheckState.Unchecked
			Else
				chkW1M1.CheckState = System.Windows.Forms.CheckState.Checked
			End If

			'NOTE In QPAY Tax Code will be dated at start of year and paydate may not have Tax Code.
			If gobjGlobalData.CurrentUser.QPayMode Then
				' In QPay mode a new tax code that is effective on or before the pay date replaces
				' the code and basis set above. The empty-date sentinel is excluded.
				If gobjGlobalData.CurrentEmployee.NewTaxCodeEffectiveDate <= mObjPay.PayDate And gobjGlobalData.CurrentEmployee.NewTaxCodeEffectiveDate <> #1/1/1800# Then
					txtTaxCode.Text = gobjGlobalData.CurrentEmployee.NewTaxCode
					If gobjGlobalData.CurrentEmployee.NewTaxCodeTaxBasis = True Then
						chkW1M1.CheckState = System.Windows.Forms.CheckState.Unchecked
					Else
						chkW1M1.CheckState = System.Windows.Forms.CheckState.Checked
					End If
				End If
			End If

			' A final payment overrides all of the above. It forces 0T unless the current code is
			' NT, sets a non-cumulative basis and writes these to both the form and mObjPay.
			If FinalPayment = True Then
				'Set Test code to 0T Temporary code for Standalone

				If gobjGlobalData.CurrentEmployee.CurTaxCode = "NT" Then
					txtTaxCode.Text = "NT"
					mObjPay.TaxCode = "NT"
				Else
					txtTaxCode.Text = "0T"
					mObjPay.TaxCode = "0T"
				End If

				mObjPay.CumulativeTaxBasis = False
				chkW1M1.Checked = True
				mObjPay.FinalPayment = True
			End If

			'Payslip Date
			If .PayDate = DateNotDefined() Then
				' The mask is cleared before the text so that the box can be emptied, then
				' restored.
				mecPayslipDate.Mask = ""
				mecPayslipDate.Text = ""
				mecPayslipDate.Mask = DateMask()
			Else
				mecPayslipDate.Text = FormatString(.PayDate, DateFormat())
			End If

			objPays = New VELRERIX.clsPays

			' bolOK holds the result of selecting this employee's pays. It is reused later as the
			' director flag.
			bolOK = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPays)

			'Pay Weeks (Periods)
			If gobjGlobalData.CurrentEmployee.StartPayWM > 0 And bolOK = False Then
				txtPayAtWM.Text = CStr(gobjGlobalData.CurrentEmployee.StartPayWM)
				dtDateDue = GetPayslipdateForPayPeriod(gobjGlobalData.CurrentEmployee.StartPayWM, gobjGlobalData.PayFrequency)
				mecPayslipDate.Text = FormatString(dtDateDue, DateFormat())
				txtPayWeeks.Text = CStr(.NoWksPay)

			Else
				If (.PayWM = -1) Then
					txtPayAtWM.Text = "1"
					txtPayWeeks.Text = CStr(.NoWksPay)
				Else
					txtPayAtWM.Text = CStr(.PayWM)
					txtPayWeeks.Text = CStr(.NoWksPay)
				End If
			End If

			'Tax At Week
			If gobjGlobalData.CurrentEmployee.StartPayWM > 0 And bolOK = False Then
				txtTaxAtWM.Text = CStr(gobjGlobalData.CurrentEmployee.StartPayWM)
			Else
				If (.TaxWM = -1) Then
					txtTaxAtWM.Text = "1"
				Else
					txtTaxAtWM.Text = CStr(.TaxWM)
				End If
			End If
			' The NI code is always set in QPay mode. Outside it, the code is set only when this
			' is not a multi-period calculation.
			If gobjGlobalData.CurrentUser.QPayMode Then
				cboNICCode.SelectedIndex = GetListIndexFromItemDataCbo(cboNICCode, .FKLUNICode)
			Else
				If gobjGlobalData.CurrentUser.QPayMode = False And gobjGlobalData.MultiPeriodCalc = False Then
					cboNICCode.SelectedIndex = GetListIndexFromItemDataCbo(cboNICCode, .FKLUNICode)
				End If
			End If
			If gobjGlobalData.CurrentUser.QPayMode = True Then
				ShowControlColourcbo(cboNICCode, qgControlTypeEnum.qgControlTypedisplay)
			Else
				ShowControlColourcbo(cboNICCode, qgControlTypeEnum.qgControlTypeEdit)
			End If

			'We could be clients says he's a director but reality is he arrived mid tax year and NIC has been operating on
			'LEL for first X weeks and then Director Rate. If he arrives late that year and not satisfied LEL amount is exceeded
			'we need to leave NI Code as is for rest of Year. We have this problem if doing new starts for client

			mblnCalcDirForLastPeriodNotAppDirNI = False

			If gobjGlobalData.CurrentEmployee.Director = True And gobjGlobalData.CurrentUser.QPayMode = True Then
				If gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules Then
					bolOK = True
				Else
					bolOK = False
					' Frequency codes 2, 3 and 4 need a period of 52 or more, and codes 1, 5, 6
					' and 7 need exactly 12. Any other code leaves bolOK False. Non-numeric period
					' text makes CDbl raise into the handler.
					Select Case ReturnPayFrequency(gobjGlobalData.CurrentEmployee.PKEmployee)
						Case 2, 3, 4
							If CDbl(txtPayAtWM.Text) >= 52 Then
								bolOK = True
								mblnCalcDirForLastPeriodNotAppDirNI = True
							End If

						Case 1, 5, 6, 7
							If CDbl(txtPayAtWM.Text) = 12 Then
								bolOK = True
								mblnCalcDirForLastPeriodNotAppDirNI = True
							End If

					End Select

					objLUPS = New VELRERIX.clsLUPayrollStatuss
					If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", gobjGlobalData.CurrentEmployee.FKLUPayrollStatus, objLUPS) = True Then
						' For a "Due to Leave" status, dtNI3Months is filled from the pay
						' frequency and period. The leave date is compared with it as Julian
						' numbers.
						If objLUPS.Item(1).PayrollStatus = "Due to Leave" Then
							objLUPF = New VELRERIX.clsLUPayFrequencys

							If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", mObjPay.FKLUPayFrequency, objLUPF) = True Then
								Call RetrieveLeaveStartDate(dtNI3Months, mObjPay.PayWM, objLUPF.Item(1).PayFrequency, dtLeaveStartDate)

								If CDate2Julian(gobjGlobalData.CurrentEmployee.LeaveDate) <= CDate2Julian(dtNI3Months) Then
									bolOK = True
									mblnCalcDirForLastPeriodNotAppDirNI = True
								End If

							End If

						End If

					End If
				End If

				'Director
			Else
				' Outside QPay mode the box follows the employee's director flag. A QPay employee
				' who is not a director is unchecked.
				If gobjGlobalData.CurrentUser.QPayMode = False Then
					If gobjGlobalData.CurrentEmployee.Director = True Then
						bolOK = True
					Else
						bolOK = False
					End If
				Else
					bolOK = False
				End If

			End If
			If bolOK = True Then
				chkDirector.CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkDirector.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If

			'Director's Start Date
			If .DirectorDate = DateNotDefined() Then
				mecDirectorStartDate.Mask = ""
				mecDirectorStartDate.Text = ""
				mecDirectorStartDate.Mask = DateMask()
			Else
				mecDirectorStartDate.Text = FormatString(.DirectorDate, DateFormat())
			End If

			'Previous Income from P45
			If .P45GP = 0 Then
				txtP45TaxableGross.Text = "0.00"

			Else
				txtP45TaxableGross.Text = .P45GP
				FormatNumber_Renamed(txtP45TaxableGross, 2)
			End If


			'Tax Paid to Date from P45
			If .P45Tax = 0 Then
				txtP45TaxPaid.Text = "0.00"

			Else
				txtP45TaxPaid.Text = CStr(.P45Tax)
				FormatNumber_Renamed(txtP45TaxPaid, 2)
			End If

			'Tax Paid to Date from P45		- IF available
			If .BFTaxGrs = 0 Or gobjGlobalData.CurrentEmployee.LastPayStatus = 0 Then
				txtThisEmpTaxableGross.Text = "0.00"

			Else
				txtThisEmpTaxableGross.Text = .BFTaxGrs
				FormatNumber_Renamed(txtThisEmpTaxableGross, 2)
			End If


			If .BFTax = 0 Or gobjGlobalData.CurrentEmployee.LastPayStatus = 0 Then
				txtThisEmpTaxPaid.Text = "0.00"
			Else
				txtThisEmpTaxPaid.Text = CStr(.BFTax)
				FormatNumber_Renamed(txtThisEmpTaxPaid, 2)
			End If


			'Net Pay
			If .NetPay = 0 Then
				txtTargetNetPay.Text = "0.00"
			Else
				txtTargetNetPay.Text = CStr(.NetPay)
				FormatNumber_Renamed(txtTargetNetPay, 2)
			End If
		End With


		Populated = bolPopulated

		' Focus moves to Calculate only when that button is both visible and enabled.
		If cmdCalculate.Visible And cmdCalculate.Enabled = True Then
			cmdCalculate.Focus()
		End If

		If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist Then
			' For bureau or specialist users, the bureau menu is disabled and the related items
			' are hidden. This happens only while the menu is still enabled, so it runs once.
			If frmFormToRef.mnuBureau.Enabled = True Then
				frmFormToRef.mnuBureau.Enabled = False
				frmFormToRef._mnuCompany_21.Visible = False
				frmFormToRef.mnuBureauSetup.Visible = False
				frmFormToRef._mnuCompany_23.Visible = False
				frmFormToRef.mnuCompany(24).Visible = False
			End If
		End If

		' The enabling is repeated after the fields are written, so the final state matches the
		' calculation type.
		Select Case intCalculationType
			Case 0, 2 'Gross to Net
				EnableControls(True, False, False)
			Case 1 'Net to Gross (Reverse PAYE)
				EnableControls(True, True, False)
			Case 3 'Check a P45 to calculate REFUND
				EnableControls(False, False, True)
		End Select

		mblnChangeButtonPressedInCalcMode = False
		frmFormToRef = Nothing
		colOpenForms = Nothing
		PopulateCalculationControls = True
		GoTo l_Exit

l_ErrorHandler:

		'Failure
		With Err
			' An index-out-of-range error also shows a warning before being raised. The match is
			' on the exact message text.
			If Err.Description = "Index was outside the bounds of the array." Then
				Call DisplayWarningMessage("Calculation has encountered an error.")
			End If

			' The source is renamed only when it equals the project name, ignoring case. Errors
			' that already carry another source keep it.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.PopulateCalculationControls"
			End If

			.Raise(Err.Number, .Source, Err.Description)
		End With
l_Exit:
	End Function

	''' <summary>
	''' The PAYE data is passed by reference, and AdjustPayIfNegative receives it in QPay mode.
	''' </summary>
	Public Function PopulateResults(ByRef robjPAYEData As clsPAYEData) As Boolean
		On Error GoTo l_ErrorHandler

		Dim dblTemp As Double, bolSuccess As Boolean
		Dim strMessage As String

		Call EnableControls(True, True)

		With mObjPay

			If gobjGlobalData.CurrentEmployee.QPayMode Then
				' When AdjustPayIfNegative returns True in QPay mode, a warning is shown and an
				' audit record with the same message is written for the company, employee and
				' user.
				If AdjustPayIfNegative(robjPAYEData) Then
					'Log in QPay Audit details emp has -ve and has been paid a TP.
					strMessage = "Employee has Negative Net Pay."
					Call DisplayWarningMessage(strMessage)
					bolSuccess = InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, strMessage, "", "", gobjGlobalData.CurrentUser.UserName)
				End If
			End If

			lblResultsGrossPay.Text = FormatString(.GrossPay, mstr_CURRENCY_FORMAT)

			' For example, other deductions 20, pension 1 of 50 and a student loan of 30 give 100.
			' The value is shown in both the results label and the input-side deductions label.
			dblTemp = robjPAYEData.OtherDeductions + robjPAYEData.EmployeePension1 + robjPAYEData.EmployeePension2 + robjPAYEData.EmployeePension3 + robjPAYEData.EmployeePension4 + mObjPay.SLoanDedn

			lblResultsDeductions.Text = FormatString(dblTemp, mstr_CURRENCY_FORMAT)
			lblDeductions.Text = lblResultsDeductions.Text

			' NIC is employee NI minus the rebate. The same figures from mobjAdditionalPayNI are
			' added when that object exists, so 120 plus 30 gives 150.
			If mobjAdditionalPayNI Is Nothing Then
				lblResultsNIC.Text = FormatString(.NIEE - .NIEeRebate, mstr_CURRENCY_FORMAT)
			Else
				lblResultsNIC.Text = FormatString(.NIEE - .NIEeRebate + mobjAdditionalPayNI.NIEE - mobjAdditionalPayNI.NIEeRebate, mstr_CURRENCY_FORMAT)
			End If

			lblResultsTax.Text = FormatString(.Tax, mstr_CURRENCY_FORMAT)

			' The flag is cleared on each call and set True just before the rebate box is checked
			' in code.
			mblnTaxRebateSetInCode = False
			If .Tax < 0 Then
				mblnTaxRebateDue = True
				chkPayRebate.Visible = True
				mblnTaxRebateSetInCode = True
				chkPayRebate.CheckState = System.Windows.Forms.CheckState.Checked
				lblResultsTax.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
			Else
				mblnTaxRebateDue = False
				chkPayRebate.Visible = False
				lblResultsTax.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
			End If

			' Net pay below zero gets a different back colour from zero or positive net pay.
			If .NetPay < 0 Then
				lblResultsNetPay.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
			Else
				lblResultsNetPay.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
			End If

			lblResultsNetPay.Text = FormatString(.NetPay, mstr_CURRENCY_FORMAT)

			'Used for Salary Exchange
			If .GrossToNet = False Then
				txtBasicPay.Text = FormatString(.BasicPay, mstr_CURRENCY_FORMAT)
			End If
		End With

		PopulateResults = True
		GoTo l_Exit

l_ErrorHandler:

		'Failure
		With Err
			' As in PopulateCalculationControls, only a source equal to the project name is
			' replaced, and the error is then raised again to the caller.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.PopulateResults"
			End If

			'Raise error to calling proc.
			.Raise(Err.Number, .Source, Err.Description)
		End With

l_Exit:
	End Function

End Class
