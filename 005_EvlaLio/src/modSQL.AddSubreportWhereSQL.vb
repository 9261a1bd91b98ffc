' Extends the filter text for a named subreport. A Select Case on the subreport name picks the
' selector codes that are passed, in a fixed order, to BuildWhereSQL along with the caller's
' filter string and base SQL; a few cases instead append GROUP BY, ORDER BY, HAVING or company
' text directly. The choices depend on flags in the shared gObjReportValues and gobjGlobalData
' objects, and some cases change TaxPeriodStart, ExcludeCTCode or SuppressSuperceded before or
' around their calls. Two P60 NI cases also send the finished statement to ReplaceFunctionSQL.
' After the Select, ContinueSubReport decides whether selector "16" is added, and errors are
' re-raised with this function's name as their source.
Imports BrasaVel
Imports Microsoft.Reporting.WinForms
Imports ADODB
Imports EvlaLio.modDeclarations
Imports System.Reflection

Partial Module modSQL
	''' <summary>
	''' rstrWhere is ByRef, so the caller gets back the text these cases build. The result is True
	''' when a case matched or when ContinueSubReport returns False. Otherwise it is False, and an
	''' unrecognised subreport name leaves rstrWhere unchanged.
	''' </summary>
	Public Function AddSubreportWhereSQL(ByRef rstrWhere As String, ByVal vstrSQl As String, ByVal vstrSubReportName As String) As Boolean

' Any runtime error in the cases or in the calls they make jumps to ErrLabel, which re-raises it
' to the caller.
On Error GoTo ErrLabel
	Dim mblnOK As Boolean
	' Holds the caller's TaxPeriodStart while an IR remittance case forces it to 1, so the value
	' can be put back afterwards.
	Dim mlngRageSelection As Integer

		' Assigning 0 converts to False. The flag stays False unless a case or the
		' ContinueSubReport check below sets it.
		mblnOK = 0
		' Inside this block a leading dot means gObjReportValues. Some cases also name
		' gObjReportValues in full, which is the same object.
		With gObjReportValues
			Select Case vstrSubReportName
				Case "qryReportCompanyTotalsDepartmentPaymentMethod", "qryReportCompanyTotalsDepartmentAdditions", "qryReportCompanyTotalsDepartmentDeductions", "qryReportCompanyTotalsDeptAEO", "qryReportCompanyTotalsPaymentMethod"
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "06", vstrSQl)
					BuildWhereSQL(rstrWhere, "18", vstrSQl)
					' Global reports take selector "50" and others take "02". Everything else in
					' this group is the same for both.
					If (.GlobalReport) Then
						BuildWhereSQL(rstrWhere, "50", vstrSQl)
					Else
						BuildWhereSQL(rstrWhere, "02", vstrSQl)
					End If
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					mblnOK = True

				Case "qryReportCompanyTotalsAdditions", "qryReportCompanyTotalsDeductions", "qryReportCompanyTotalsAEO"
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "06", vstrSQl)
					BuildWhereSQL(rstrWhere, "18", vstrSQl)
					' Like the group above, but the global/non-global pair here is "145"/"144"
					' instead of "50"/"02".
					If (.GlobalReport) Then
						BuildWhereSQL(rstrWhere, "145", vstrSQl)
					Else
						BuildWhereSQL(rstrWhere, "144", vstrSQl)
					End If
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					mblnOK = True

				Case "qryReportPaymentDeductionAnalysisAdditionalUnion1"
					' Selector "17" is added only when the user did not choose all additions and
					' deductions. The Union2 query below uses "21" under the same condition.
					If (gObjReportValues.SelectAllAdditionDeductions = False) Then
						BuildWhereSQL(rstrWhere, "17", vstrSQl)
					End If
					BuildWhereSQL(rstrWhere, "18", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)

					' The employee add/ded analysis flag adds selector "01" last, after the shared
					' selectors.
					If gobjGlobalData.EmpAddDedAnalysis = True Then
						BuildWhereSQL(rstrWhere, "01", vstrSQl)
					End If
					mblnOK = True

				Case "qryReportPaymentDeductionAnalysisAdditionalUnion2"
					If gObjReportValues.SelectAllAdditionDeductions = False Then
						BuildWhereSQL(rstrWhere, "21", vstrSQl)
					End If
					BuildWhereSQL(rstrWhere, "18", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)

					If gobjGlobalData.EmpAddDedAnalysis = True Then
						BuildWhereSQL(rstrWhere, "01", vstrSQl)
					End If
					mblnOK = True

				Case "qryReportPaymentDeductionAnalysisBasicPay", "qryReportPaymentDeductionAnalysisSSP", "qryReportPaymentDeductionAnalysisSMP", "qryReportPaymentDeductionAnalysisStudentLoan", "qryReportPaymentDeductionAnalysisTaxCredits", "qryReportPaymentDeductionAnalysisAdditional", "qryReportPaymentDeductionAnalysisSAP", "qryReportPaymentDeductionAnalysisSPP"
					BuildWhereSQL(rstrWhere, "18", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "06", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)

					If gobjGlobalData.EmpAddDedAnalysis = True Then
						BuildWhereSQL(rstrWhere, "01", vstrSQl)
					End If

					' Each condition checks one specific subreport name, so at most one of these
					' four blocks adds "69". For example, the SSP subreport with ShowSSP False
					' gets "69"; with ShowSSP True, or for any other subreport in this group, none
					' of the four blocks fires.
					If vstrSubReportName = "qryReportPaymentDeductionAnalysisSSP" And .ShowSSP = False Then
						BuildWhereSQL(rstrWhere, "69", vstrSQl)
					End If

					If vstrSubReportName = "qryReportPaymentDeductionAnalysisSMP" And .ShowSMP = False Then
						BuildWhereSQL(rstrWhere, "69", vstrSQl)
					End If

					If vstrSubReportName = "qryReportPaymentDeductionAnalysisSPP" And .ShowSPP = False Then
						BuildWhereSQL(rstrWhere, "69", vstrSQl)
					End If

					If vstrSubReportName = "qryReportPaymentDeductionAnalysisSAP" And .ShowSAP = False Then
						BuildWhereSQL(rstrWhere, "69", vstrSQl)
					End If
					mblnOK = True


				Case "qryReportP14P60NIUnion1"
					' The incoming filter text is thrown away, so only the selectors chosen here
					' are joined to vstrSQl for ReplaceFunctionSQL.
					rstrWhere = ""
					' Global reports use only "160". Other reports use "30" and "02". "20" is
					' added in both cases.
					If gObjReportValues.GlobalReport Then
						BuildWhereSQL(rstrWhere, "160", vstrSQl)
					Else
						BuildWhereSQL(rstrWhere, "30", vstrSQl)
						BuildWhereSQL(rstrWhere, "02", vstrSQl)
					End If
					BuildWhereSQL(rstrWhere, "20", vstrSQl)
					' The full statement (base SQL followed by the new filter) goes to
					' ReplaceFunctionSQL on mcnnTorteTec. rstrWhere is still handed back to the
					' caller, and the function returns True.
					ReplaceFunctionSQL("qryReportP14P60NIUnion1", vstrSQl & rstrWhere, mcnnTorteTec)
					mblnOK = True

				Case "qryReportP60NIUnion1"
					' Same reset-and-replace pattern as the P14/P60 Union1 case, but with "50" for
					' global reports and without selector "20".
					rstrWhere = ""
					If gObjReportValues.GlobalReport Then
						BuildWhereSQL(rstrWhere, "50", vstrSQl)
					Else
						BuildWhereSQL(rstrWhere, "30", vstrSQl)
						BuildWhereSQL(rstrWhere, "02", vstrSQl)

					End If
					ReplaceFunctionSQL("qryReportP60NIUnion1", vstrSQl & rstrWhere, mcnnTorteTec)
					mblnOK = True

				Case "qryReportP14P60NIUnion2", "qryReportP60NIUnion2"
					' For global reports the subreport name "qryReportP14P60NIUnion2" is itself
					' passed as the selector, for both Union2 names. Other reports get "29" and
					' "32".
					If gObjReportValues.GlobalReport = True Then
						BuildWhereSQL(rstrWhere, "qryReportP14P60NIUnion2", vstrSQl)
					Else
						BuildWhereSQL(rstrWhere, "29", vstrSQl)
						BuildWhereSQL(rstrWhere, "32", vstrSQl)
					End If
					mblnOK = True

				Case "qryReportCalcAuditDeductions", "qryReportCalcAuditPayments", "qryReportCalculationAuditEmployeePensions", "qryReportCalculationAuditEmployerPensions"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "01", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					mblnOK = True

				Case "qryReportPayslipPayments", "qryReportPayslipDeductions"
					' Non-global reports take "01" and "02"; global reports take "50" alone.
					If gObjReportValues.GlobalReport = False Then
						BuildWhereSQL(rstrWhere, "01", vstrSQl)
						BuildWhereSQL(rstrWhere, "02", vstrSQl)
					Else
						BuildWhereSQL(rstrWhere, "50", vstrSQl)
					End If
					' Selector "04" is added only when ReportId is 185.
					If gObjReportValues.ReportId = 185 Then
						BuildWhereSQL(rstrWhere, "04", vstrSQl)
					End If

					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)

					If (vstrSubReportName = "qryReportPayslipPaymentsTotal" Or vstrSubReportName = "qryReportPayslipDeductionsTotal" Or vstrSubReportName = "qryReportPayslipPensionsTotal") And (gObjReportValues.ReportId = 65 Or gObjReportValues.ReportId = 64) Then
						BuildWhereSQL(rstrWhere, "31", vstrSQl)
						BuildWhereSQL(rstrWhere, "33", vstrSQl)

					End If

					mblnOK = True

				Case "qryReportPayslipDeductionsUnion1", "qryReportPayslipDeductionsUnion2"
					' Same choice as the payslip group above, except the non-global selectors are
					' passed as "02" then "01".
					If gObjReportValues.GlobalReport = False Then
						BuildWhereSQL(rstrWhere, "02", vstrSQl)
						BuildWhereSQL(rstrWhere, "01", vstrSQl)
					Else
						BuildWhereSQL(rstrWhere, "50", vstrSQl)
					End If

					If gObjReportValues.ReportId = 185 Then
						BuildWhereSQL(rstrWhere, "04", vstrSQl)
					End If

					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)

					If (vstrSubReportName = "qryReportPayslipDeductionsTotalUnion1" Or vstrSubReportName = "qryReportPayslipDeductionsTotalUnion2") And gObjReportValues.ReportId = 65 Then
						BuildWhereSQL(rstrWhere, "31", vstrSQl)
						BuildWhereSQL(rstrWhere, "33", vstrSQl)

					End If

					mblnOK = True

				Case "qryReportAddressPayslipDeductions", "qryReportPressureSealPayslipDeductions", "qryReportSecurityPayslipDeductions", "qryReportPayslipPayments", "qryReportAddressPayslipPayments", "qryReportPressureSealPayslipPayments", "qryReportSecurityPayslipPayments", "qryReportPayslipPensions", "qryReportAddressPayslipPensions", "qryReportPressureSealPayslipPensions", "qryReportSecurityPayslipPensions", "qryReportPayslipPensionER", "qryReportPayslipDeductionsTotal", "qryReportPayslipPensionsTotal", "qryReportPayslipPaymentsTotal", "qryReportSAGESecurityPayslipPensions", "qryReportSAGESecurityPayslipPayments", "qryReportSAGESecurityPayslipPayments", "qryReportSAGESecurityPayslipPensions"
					' Unlike the two payslip groups above, this group always adds "04", whatever
					' the ReportId.
					If gObjReportValues.GlobalReport = False Then
						BuildWhereSQL(rstrWhere, "01", vstrSQl)
						BuildWhereSQL(rstrWhere, "02", vstrSQl)

					Else
						BuildWhereSQL(rstrWhere, "50", vstrSQl)

					End If
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)

					' The Total subreports get "31" and "33" only when ReportId is 64 or 65.
					If (vstrSubReportName = "qryReportPayslipPaymentsTotal" Or vstrSubReportName = "qryReportPayslipDeductionsTotal" Or vstrSubReportName = "qryReportPayslipPensionsTotal") And (gObjReportValues.ReportId = 65 Or gObjReportValues.ReportId = 64) Then
						BuildWhereSQL(rstrWhere, "31", vstrSQl)
						BuildWhereSQL(rstrWhere, "33", vstrSQl)

					End If

					mblnOK = True
				Case "qryReportPayslipPaymethod"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "01", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)

					mblnOK = True

				Case "qryReportPayslipBacsList"
					BuildWhereSQL(rstrWhere, "47", vstrSQl)
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "01", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)
					mblnOK = True

				Case "qryReportPayslipBacsListTotals"
					BuildWhereSQL(rstrWhere, "47", vstrSQl)
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "01", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					mblnOK = True

				Case "qryReportPayslipCheque"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "31", vstrSQl)

					mblnOK = True

				Case "qryReportPressureSealPayslipGP", "qryReportPressureSealPayslipRefund", "qryReportPressuresealPayslipTotalPension", "qryReportPressureSealPayslipGPSP"
					' Building starts from an empty string. The GROUP BY appended after the
					' filters ends the clause, so it has to come after every selector in this
					' case.
					rstrWhere = ""
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "42", vstrSQl)
					BuildWhereSQL(rstrWhere, "01", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)
					rstrWhere = rstrWhere & " GROUP BY tblPay.lngFKEmployee;"
					mblnOK = True

				Case "qryReportPayslipDeductionsTotalUnion1", "qryReportPayslipDeductionsTotalUnion2"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "01", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)
					' For these two Total Union names, "31" and "33" are added only when ReportId
					' is 65.
					If (vstrSubReportName = "qryReportPayslipDeductionsTotalUnion1" Or vstrSubReportName = "qryReportPayslipDeductionsTotalUnion2") And gObjReportValues.ReportId = 65 Then
						BuildWhereSQL(rstrWhere, "31", vstrSQl)
						BuildWhereSQL(rstrWhere, "33", vstrSQl)

					End If
					mblnOK = True

				Case "qryReportBACSListDeductions"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "06", vstrSQl)
					BuildWhereSQL(rstrWhere, "05", vstrSQl)
					' The company setting chooses between "41" and "20" for the last selector.
					If gobjGlobalData.CurrentCompany.BacsReportIncOpenedEmp Then
						BuildWhereSQL(rstrWhere, "41", vstrSQl)
					Else
						BuildWhereSQL(rstrWhere, "20", vstrSQl)
					End If
					mblnOK = True

				Case "qryReportP11NISub"
					BuildWhereSQL(rstrWhere, "01", vstrSQl)
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "18", vstrSQl)
					BuildWhereSQL(rstrWhere, "34", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)
					' "36" and "05" are added only while pay frequency filtering is not disabled.
					If gObjReportValues.DisablePayFreq = False Then
						BuildWhereSQL(rstrWhere, "36", vstrSQl)
						BuildWhereSQL(rstrWhere, "05", vstrSQl)
					End If
					mblnOK = True

				Case "qryReportTaxNIYearToDateNI", "qryReportP45TaxNIYTDNI"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					mblnOK = True

				Case "qryReportPensionSummaryYearToDate"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "42", vstrSQl)
					mblnOK = True

				Case "qryReportSubBACSAuth"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "20", vstrSQl)
					BuildWhereSQL(rstrWhere, "06", vstrSQl)
					mblnOK = True

				' These BACS authorisation variants are filtered by selector "02" only.
				Case "qryReportBacsAuthTwoWeeks", "qryReportBacsAuthFourWeeks", "qryReportBacsAuthWeeks", "qryReportBacsAuthMonths"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					mblnOK = True

				Case "qryReportPayslipBacsListTotals"
					BuildWhereSQL(rstrWhere, "47", vstrSQl)
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "01", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "06", vstrSQl)

					BuildWhereSQL(rstrWhere, "10", vstrSQl)
					BuildWhereSQL(rstrWhere, "18", vstrSQl)
					BuildWhereSQL(rstrWhere, "31", vstrSQl)
					BuildWhereSQL(rstrWhere, "10", vstrSQl)
					BuildWhereSQL(rstrWhere, "38", vstrSQl)
					mblnOK = True


				Case "qryReportDeptCostingAdditions", "qryReportDeptCostingDeductions", "qryReportDeptCostingAEO", "qryReportDeptCostingPaymentMethod"
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					mblnOK = True

				Case "qryReportDepartmentCostTotalAdditions", "qryReportDepartmentCostTotalAEO", "qryReportDepartmentCostTotalDeductions", "qryReportDepartmentCostTotalPaymentMethod"
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					mblnOK = True

				' Both average-hours subreports share the same four selectors, "02", "03", "57"
				' and "58".
				Case "qryReportAverageHoursAddDed", "qryReportAverageHoursPay"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "57", vstrSQl)
					BuildWhereSQL(rstrWhere, "58", vstrSQl)
					mblnOK = True

				Case "qryReportAverageHoursLastYearPay"
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "66", vstrSQl)
					mblnOK = True

				Case "qryReportHolidayCreditsSummarySub"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					' The flag is set before "39" is built, and nothing here resets it, so it
					' stays True on gObjReportValues for later calls.
					gObjReportValues.SuppressSuperceded = True
					BuildWhereSQL(rstrWhere, "39", vstrSQl)
					BuildWhereSQL(rstrWhere, "18", vstrSQl)
					mblnOK = True

				Case "qryReportIRRemSub"
					BuildWhereSQL(rstrWhere, "78", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)
					BuildWhereSQL(rstrWhere, "18", vstrSQl)
					BuildWhereSQL(rstrWhere, "38", vstrSQl)
					mblnOK = True

				Case "qryReportIRRemittanceIRReturns"
					' TaxPeriodStart is saved, set to 1 for "80", then restored. For example, a
					' stored value of 6 is seen as 1 by "80", and 6 is back on the object when the
					' case ends.
					mlngRageSelection = gObjReportValues.TaxPeriodStart
					gObjReportValues.TaxPeriodStart = 1
					BuildWhereSQL(rstrWhere, "80", vstrSQl)
					gObjReportValues.TaxPeriodStart = mlngRageSelection
					mblnOK = True

				Case "qryReportIRRemittanceIRPayments"
					' "79" and "03" are built with period start 1. "95" is built after the
					' original start is restored, so it sees the user's chosen period.
					mlngRageSelection = gObjReportValues.TaxPeriodStart
					gObjReportValues.TaxPeriodStart = 1
					BuildWhereSQL(rstrWhere, "79", vstrSQl)
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					gObjReportValues.TaxPeriodStart = mlngRageSelection
					BuildWhereSQL(rstrWhere, "95", vstrSQl)
					mblnOK = True

				Case "qryReportIRRemittanceTaxNI"
					' ExcludeCTCode is True only while "77" is built. It is cleared before "96",
					' which, like the restored TaxPeriodStart, sees the normal settings.
					mlngRageSelection = gObjReportValues.TaxPeriodStart
					gObjReportValues.TaxPeriodStart = 1
					gobjGlobalData.ExcludeCTCode = True
					BuildWhereSQL(rstrWhere, "77", vstrSQl)
					gobjGlobalData.ExcludeCTCode = False
					gObjReportValues.TaxPeriodStart = mlngRageSelection
					BuildWhereSQL(rstrWhere, "96", vstrSQl)
					mblnOK = True

				Case "qryReportJSA3MonthSummary"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					mblnOK = True

				Case "qryReportJSAPayslipSummary"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "06", vstrSQl)

					BuildWhereSQL(rstrWhere, "10", vstrSQl)
					BuildWhereSQL(rstrWhere, "18", vstrSQl)
					BuildWhereSQL(rstrWhere, "19", vstrSQl)
					BuildWhereSQL(rstrWhere, "05", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					mblnOK = True

				Case "qryReportJSAEOYTotal"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "86", vstrSQl)
					' String.Replace is case-sensitive and changes every "WHERE" in rstrWhere,
					' including any text that was already there. For example, " WHERE x" becomes "
					' HAVING x"; a lowercase "where" is left unchanged.
					rstrWhere = rstrWhere.Replace("WHERE", "HAVING")
					mblnOK = True

				Case "qryReportJSAPayslipThisPeriod"
					BuildWhereSQL(rstrWhere, "90", vstrSQl)
					mblnOK = True

				Case "qryReportP35SummaryCTTax"
					BuildWhereSQL(rstrWhere, "91", vstrSQl)
					mblnOK = True

				Case "qryReportJobCostingEmployee"
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "06", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)
					mblnOK = True

				Case "qryReportJobCostingWithoutMatching"
					BuildWhereSQL(rstrWhere, "94", vstrSQl)
					mblnOK = True

				Case "qryReportJobCostingCalcGP"
					BuildWhereSQL(rstrWhere, "03", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "06", vstrSQl)
					BuildWhereSQL(rstrWhere, "04", vstrSQl)
					mblnOK = True

				Case "qryReportMacProAEO", "qryReportMacProAEO", "qryReportMacProDed", "qryReportMacProNonTaxAdd", "qryReportMacProPayments"
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "01", vstrSQl)
					mblnOK = True
				Case "qryReportCisDedStatSub"
					BuildWhereSQL(rstrWhere, "101", vstrSQl)
					BuildWhereSQL(rstrWhere, "76", vstrSQl)
					BuildWhereSQL(rstrWhere, "41", vstrSQl)
					BuildWhereSQL(rstrWhere, "35", vstrSQl)
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "98", vstrSQl)
					BuildWhereSQL(rstrWhere, "111", vstrSQl)
					mblnOK = True
				Case "qryReportPensionYTDSub"
					' The text starts with " and", so it only makes sense appended to a condition
					' rstrWhere already holds. For example, a CompanyId of 12 adds " and
					' tblEmployee.lngFKCompany = 12".
					rstrWhere = rstrWhere & " and tblEmployee.lngFKCompany = " & .CompanyId
					mblnOK = True
				Case "qryReportCompanyDetailsMonthEnd", "qryReportCompanyDetailsMonthPayslipDate"
					' No selectors are used for these subreports; only the month-number sort order
					' is appended to the incoming text.
					rstrWhere = rstrWhere & " ORDER BY TBLCOMPANYMONTH.LNGMONTHNUMBER "
					mblnOK = True
				Case "qryReportCompanyDetailsWeekEnd", "qryReportCompanyDetailsWeekPayslipDate"
					rstrWhere = rstrWhere & " ORDER BY TBLCOMPANYWEEK.LNGWEEKNUMBER "
					mblnOK = True
			' This case is still part of the same Select Case, despite its different indentation.
			Case "qryReportSSRSQuarterlyTaxReportCalculation"

				BuildWhereSQL(rstrWhere, "80", vstrSQl)
				If gObjReportValues.GlobalReport Then
					BuildWhereSQL(rstrWhere, "50", vstrSQl)
				Else
					BuildWhereSQL(rstrWhere, "02", vstrSQl)
					BuildWhereSQL(rstrWhere, "01", vstrSQl)
				End If


				mblnOK = True

			End Select
		End With

		' This check runs after the Select for every subreport name, so "16" comes after any
		' case-specific text and also applies to names no case matched.
		If ContinueSubReport(vstrSubReportName) = False Then
			BuildWhereSQL(rstrWhere, "16", vstrSQl)
			mblnOK = True
		End If
		' Returning here keeps the normal path from falling through into the error handler below.
		Return mblnOK

ErrLabel:
		With Err
			' Only a Source equal to the assembly name is replaced with this function's name, so a
			' source already set by a deeper routine is kept. Raise then passes the same number
			' and description on to the caller.
			If .Source = My.Application.Info.AssemblyName Then .Source = "modSQL.AddSubreportWhereSQL"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

End Module
