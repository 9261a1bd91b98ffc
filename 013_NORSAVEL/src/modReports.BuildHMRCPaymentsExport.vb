' Writes a CSV export of HMRC payment figures, with one row per company, for the tax periods
' chosen in gObjReportValues. BuildHMRCPaymentsExport reads the module-level recordset
' mrstReportData and adds each row's tax, student loan, NI and statutory payment amounts to
' running totals. When the company ID changes, it derives NIC deductions, net tax and net NI,
' calls WriteHMRCYTD and UpdateEOYTotalsForSelectedPeriods for that company, writes its row and
' zeroes the totals. Because of this, rows must arrive grouped by company: a company that
' reappears later gets a second row. Alongside this, monthly rows push per-period statutory totals
' to UpdateEOYTotalsStatutory, and the last company is written after the loop.
Imports System.IO

Partial Module modReports

	''' <summary>
	''' The flag is passed unchanged to WriteHMRCYTD and UpdateEOYTotalsForSelectedPeriods for every
	''' company; this method itself never branches on it.
	''' </summary>
	Private Sub BuildHMRCPaymentsExport(ByVal vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns As Boolean)

		Dim strClientName As String = ""
		Dim strClientNumber As String = ""
		Dim dblSSPRecovered As Double = 0
		Dim strSection As String = ""
		' Suffix added to the file name when the plain name is already taken; it starts at 1 and
		' counts up to the first unused number.
		Dim lngFileCopyNum As Long = 1
		Dim strHMRCFile As String
		Dim strPathName As String
		Dim varDates() As Integer
		Dim blnAllPeriods As Boolean
		Dim lngCompanyID As Long
		Dim lngPeriodForTotals As Long
		Dim objProgress As frmProgress
		Dim objFileStream As StreamWriter

		Dim dblIncomeTax As Double
		Dim dblSLoan As Double
		Dim dblNetNic As Double
		Dim dblSSPRec As Double
		Dim dblStatPayRec As Double
		Dim dblStatPayNIComp As Double
		Dim dblOrdPatPayRec As Double
		Dim dblOrdPatPayNIComp As Double
		Dim dblAddPatPayRec As Double
		Dim dblAddPatPayNIComp As Double
		Dim dblParentalLeavePayRec As Double
		Dim dblParentalLeavePayNIComp As Double
		Dim dblSapPayRec As Double
		Dim dblSapPayNIComp As Double

		' These statutory accumulators are kept apart from the per-company ones. They are not
		' reset on a company change, but they are cleared each time a monthly row pushes them to
		' UpdateEOYTotalsStatutory.
		Dim dblStatPayRecThisPeriod As Double
		Dim dblStatPayNICompThisPeriod As Double
		Dim dblOrdPatPayRecThisPeriod As Double
		Dim dblOrdPatPayNICompThisPeriod As Double
		Dim dblAddPatPayRecThisPeriod As Double
		Dim dblAddPatPayNICompThisPeriod As Double
		Dim dblParentalLeavePayRecThisPeriod As Double
		Dim dblParentalLeavePayNICompThisPeriod As Double
		Dim dblSapPayRecThisPeriod As Double
		Dim dblSapPayNICompThisPeriod As Double

		Dim dblNICDeductions As Double
		Dim dblNetTax As Double
		Dim dblNetNat As Double
		Dim dblTotalThisTaxPeriod As Double
		Dim dblTotalDueThisPeriod As Double
		Dim dblWithheldOverpayments As Double
		Dim dblEmploymentAllowance As Double
		Dim dblCISDeductions As Double
		Dim dblTaxFunded As Double
		Dim dblStatPayFunded As Double
		Dim dblSubContractorTax As Double

		Dim dblTaxPaidYTD As Double
		Dim dblCISDeductionsSuffered As Double
		Dim dblStatHMRCPaid As Double
		Dim dblStatHMRCLiability As Double
		Dim dblStatEmploymentAllowance As Double
		Dim dblStatWithheldOverpayments As Double
		Dim dblAlreadyPaid As Double
		Dim dblHMRCTotalDue As Double
		Dim dblNowDue As Double
		Dim dblPaidLastPeriod As Double
		Dim dblHMRCCalculatedReturns As Double
		Dim dblTotalTaxAndNatInsurance As Double

		objProgress = New frmProgress
		Dim lngEndTaxPeriod As Long
		Dim lngCurrentLoopPeriod As Long
		Dim lngLastPeriodForYTDs As Long
		Dim strRequiresManualInvestigation As String

		Try
			Dim objSection As VELRERIX.clsSections
			objSection = New VELRERIX.clsSections
			' Looks up the report's section so its name can go in the file name; if the lookup
			' fails, strSection stays empty and the name simply lacks it.
			If gobjVELRERIX.TorteTecSelectEntity("Section", gObjReportValues.FKSection, objSection) Then
				strSection = objSection(1).Section
			End If

			'Get path to the export file
			strHMRCFile = gobjGlobalData.CurrentUser.HMRCExportFolderPath
			' Base name without an extension, ending in a space so a copy number can follow. For
			' periods 1 to 3 and section S it is "HMRC Payments Period 1 - 3 S " inside the user's
			' export folder.
			strPathName = gobjGlobalData.CurrentUser.HMRCExportFolderPath & _
					"\HMRC Payments Period " & CStr(gObjReportValues.TaxPeriodStart) & " - " & CStr(gObjReportValues.TaxPeriodEnd) & " " & strSection & " "

			' strHMRCFile holds the folder, not a file; the folder is created if missing so the
			' StreamWriter below can open a file in it.
			If Not Directory.Exists(strHMRCFile) Then Directory.CreateDirectory(strHMRCFile)

			' An earlier export is never overwritten. If the name with .csv exists, suffixes 1, 2
			' and so on are tried and the first free one is kept. For example, with "...S .csv"
			' and "...S 1.csv" present, the file becomes "...S 2.csv".
			If File.Exists(strPathName & ".csv") = True Then
				Do While File.Exists(strPathName & CStr(lngFileCopyNum) & ".csv") = True
					lngFileCopyNum = lngFileCopyNum + 1
				Loop

				strPathName = strPathName & CStr(lngFileCopyNum)
			End If

			strPathName = strPathName & ".csv"

			objFileStream = New StreamWriter(strPathName)

			' The header has 31 columns. The last literal holds both the Now Due and Requires
			' Manual investigation titles, matching the last two values of each data row.
			objFileStream.WriteLine("Client Name," & _
							"Client Number," & _
							"IncomeTax," & _
							"Student Loans," & _
							"Net NI," & _
							"SSP Recovery," & _
							"SMP Recovery," & _
							"SMP NI COMP," & _
							"OSPP Recovery," & _
							"OSPP NI Comp," & _
							"Parental Leave Recovery," & _
							"Parental Leave NI Comp," & _
							"SAP Recovery," & _
							"SAP NI Comp," & _
							"NIC Deductions," & _
							"Net Tax," & _
							"Net NI," & _
							"Total Tax and NI Due this Period," & _
							"Withheld Overpayments," & _
							"Emploment Allowance," & _
							"Total Due This Period," & _
							"Tax Funding Received," & _
							"Statutory Payments Funding Received," & _
							"Withheld Overpayments YTD," & _
							"Emploment Allowance YTD," & _
							"Total Tax and NI," & _
							"CIS Deductions Suffered," & _
							"HMRC Total due," & _
							"Already Paid," & _
							"Now Due, Requires Manual investigation")

			' Starts from the first record; the loop below reads through to EOF once.
			mrstReportData.MoveFirst()

			objProgress = New frmProgress
			With objProgress

				.Show()
				.Text = "Building Text File"
				.lblInfo.Text = "Building ..."
				.prgProgress.Minimum = 0
				' One progress step per record, including rows the period filter later skips.
				.prgProgress.Maximum = mrstReportData.RecordCount
				.prgProgress.Value = 0

			End With

			' Set period and end period to the starting and ending tax month
			lngCurrentLoopPeriod = gObjReportValues.TaxPeriodStart
			lngEndTaxPeriod = gObjReportValues.TaxPeriodEnd
			' varDates is reset, then GetWeeklyPeriodFromTaxMonth is called for the start month
			' and, when it differs, for the end month. Element 1 is then taken as the first period
			' and the last element as the end. The calls must therefore leave an element at index
			' 1, or the indexing raises an error that the Catch reports.
			ReDim varDates(0)
			blnAllPeriods = True
			GetWeeklyPeriodFromTaxMonth(CInt(lngCurrentLoopPeriod), varDates, blnAllPeriods)
			If lngCurrentLoopPeriod <> lngEndTaxPeriod Then
				GetWeeklyPeriodFromTaxMonth(CInt(lngEndTaxPeriod), varDates, blnAllPeriods)
			End If

			' Get the period start and end to work on
			lngCurrentLoopPeriod = varDates(1)
			lngEndTaxPeriod = varDates(UBound(varDates))

			' Handles one record per pass. mrstReportData must be ordered by company and, within a
			' company, by section for the grouping below to work.
			Do Until mrstReportData.EOF

				' Only rows whose lngSection lies between the chosen start and end tax periods
				' feed the totals. Rows outside that range still reach the monthly statutory step
				' below.
				If mrstReportData.Fields("lngSection").Value >= gObjReportValues.TaxPeriodStart And mrstReportData.Fields("lngSection").Value <= gObjReportValues.TaxPeriodEnd Then
					' A change of company ID closes off the previous company. The strClientName
					' check skips this on the first matching row, when lngCompanyID is still 0 and
					' nothing has been summed yet.
					If lngCompanyID <> mrstReportData.Fields("lngPKCompany").Value And strClientName <> "" Then

						' SSP recovered joins the NIC deductions only when its total is positive,
						' so a total of -5 is left out. Every statutory recovery and NI
						' compensation amount is added in both branches.
						If dblSSPRec > 0 Then
							dblNICDeductions = dblNICDeductions + dblSSPRec + dblStatPayRec + dblStatPayNIComp + dblOrdPatPayRec + dblOrdPatPayNIComp + dblAddPatPayRec + dblAddPatPayNIComp + dblSapPayRec + dblSapPayNIComp + dblParentalLeavePayRec + dblParentalLeavePayNIComp
						Else
							dblNICDeductions = dblNICDeductions + dblStatPayRec + dblStatPayNIComp + dblOrdPatPayRec + dblOrdPatPayNIComp + dblAddPatPayRec + dblAddPatPayNIComp + dblSapPayRec + dblSapPayNIComp + dblParentalLeavePayRec + dblParentalLeavePayNIComp
						End If

						' Net tax is income tax plus student loan, and net NI is net NIC less the
						' deductions. For example, 1000 tax, 50 loan, 400 NIC and 120 deductions
						' give 1050 and 280, so both period totals become 1330.
						dblNetTax = dblNetTax + dblIncomeTax + dblSLoan
						dblNetNat += dblNetNic - dblNICDeductions

						dblTotalThisTaxPeriod = dblTotalThisTaxPeriod + dblNetTax + dblNetNat
						dblTotalDueThisPeriod = dblTotalDueThisPeriod + dblNetTax + dblNetNat

						'Write the info for this Client to the text file
						WriteHMRCYTD(dblTaxPaidYTD, dblCISDeductionsSuffered, dblStatHMRCPaid, dblStatHMRCLiability, dblStatEmploymentAllowance, dblStatWithheldOverpayments, dblAlreadyPaid, dblHMRCTotalDue, dblNowDue, dblPaidLastPeriod, dblHMRCCalculatedReturns, dblTotalTaxAndNatInsurance, lngCompanyID, strPathName, vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns)
						' Here the employment allowance is taken off only in the figure sent to
						' the end-of-year totals; the row written below shows the total before it.
						UpdateEOYTotalsForSelectedPeriods(lngCompanyID, dblTotalThisTaxPeriod - dblEmploymentAllowance, dblSubContractorTax, vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns)

						' The Parental Leave columns carry additional paternity plus shared
						' parental leave amounts. Only the two period totals and Now Due are
						' formatted to two decimals; the other doubles use default string
						' conversion.
						objFileStream.WriteLine(strClientName & "," & _
								strClientNumber & "," & _
								dblIncomeTax & "," & _
								dblSLoan & "," & _
								dblNetNic & "," & _
								dblSSPRecovered & "," & _
								dblStatPayRec & "," & _
								dblStatPayNIComp & "," & _
								dblOrdPatPayRec & "," & _
								dblOrdPatPayNIComp & "," & _
								(dblAddPatPayRec + dblParentalLeavePayRec) & "," & _
								(dblAddPatPayNIComp + dblParentalLeavePayNIComp) & "," & _
								dblSapPayRec & "," & _
								dblSapPayNIComp & "," & _
								dblNICDeductions & "," & _
								dblNetTax & "," & _
								dblNetNat & "," & _
								Format(dblTotalThisTaxPeriod, "0.00") & "," & _
								dblWithheldOverpayments & "," & _
								dblEmploymentAllowance & "," & _
								Format(dblTotalDueThisPeriod, "0.00") & "," & _
								dblTaxFunded & "," & _
								dblStatPayFunded & "," & _
								dblStatWithheldOverpayments & "," & _
								dblStatEmploymentAllowance & "," & _
								dblTotalTaxAndNatInsurance & "," & _
								dblCISDeductionsSuffered & "," & _
								dblHMRCTotalDue & "," & _
								dblAlreadyPaid & "," & _
								Format(dblNowDue, "0.00") & "," & _
								HMRCExportRowRequiresManualInvestigation(dblHMRCTotalDue, dblAlreadyPaid, dblWithheldOverpayments))

						lngCompanyID = mrstReportData.Fields("lngPKCompany").Value

						' Every per-company accumulator, each YTD value and lngPeriodForTotals is
						' zeroed, so the new company starts from nothing before the current row is
						' added below.
						dblIncomeTax = 0
						dblSLoan = 0
						dblNetNic = 0
						dblStatPayRec = 0
						dblStatPayNIComp = 0
						dblOrdPatPayRec = 0
						dblOrdPatPayNIComp = 0
						dblAddPatPayRec = 0
						dblAddPatPayNIComp = 0
						dblParentalLeavePayRec = 0
						dblParentalLeavePayNIComp = 0
						dblSapPayRec = 0
						dblSapPayNIComp = 0
						dblSSPRec = 0
						dblNICDeductions = 0
						dblNetTax = 0
						dblNetNat = 0
						dblTotalThisTaxPeriod = 0
						dblWithheldOverpayments = 0
						dblCISDeductionsSuffered = 0
						dblTotalDueThisPeriod = 0
						dblTaxFunded = 0
						dblStatPayFunded = 0
						dblSubContractorTax = 0
						dblEmploymentAllowance = 0
						lngPeriodForTotals = 0

						dblTaxPaidYTD = 0
						dblCISDeductionsSuffered = 0
						dblStatHMRCPaid = 0
						dblStatHMRCLiability = 0
						dblStatEmploymentAllowance = 0
						dblStatWithheldOverpayments = 0
						dblAlreadyPaid = 0
						dblHMRCTotalDue = 0
						dblNowDue = 0
						dblPaidLastPeriod = 0
						dblHMRCCalculatedReturns = 0
						dblTotalTaxAndNatInsurance = 0

					End If

					' Client name and number are overwritten on every in-range row, so the written
					' row carries those of the company's last row.
					lngCompanyID = mrstReportData.Fields("lngPKCompany").Value
					strClientName = mrstReportData.Fields("strCompanyName").Value.ToString()
					strClientNumber = mrstReportData.Fields("strClientNumber").Value.ToString()
					dblIncomeTax += mrstReportData.Fields("dblIncomeTax").Value
					dblSLoan += mrstReportData.Fields("dblSLoan").Value
					dblNetNic += mrstReportData.Fields("dblNetNic").Value
					dblStatPayRec += mrstReportData.Fields("dblMaternityPaymentRec").Value
					dblStatPayNIComp += mrstReportData.Fields("dblMaternityPaymentNIComp").Value
					dblOrdPatPayRec += mrstReportData.Fields("dblOrdPatPaymentRec").Value
					dblOrdPatPayNIComp += mrstReportData.Fields("dblOrdPatPaymentNIComp").Value
					dblAddPatPayRec += mrstReportData.Fields("dblAddPatPaymentRec").Value
					dblAddPatPayNIComp += mrstReportData.Fields("dblAddPatPaymentNIComp").Value

					dblParentalLeavePayRec += mrstReportData.Fields("dblSharedPLRec").Value
					dblParentalLeavePayNIComp += mrstReportData.Fields("dblSharedPLNIComp").Value
					dblSapPayRec += mrstReportData.Fields("dblAdoptionPaymentRec").Value
					dblSapPayNIComp += mrstReportData.Fields("dblAdoptionPaymentNIComp").Value

					' The SSP total gathered from dblSSPRec2 decides whether SSP joins the NIC
					' deductions.
					dblSSPRec += mrstReportData.Fields("dblSSPRec2").Value
					dblSubContractorTax += mrstReportData.Fields("dblSubContractorTax").Value

					' The same statutory amounts also go into the this-period accumulators, which
					' are pushed and cleared independently of company changes.
					dblStatPayRecThisPeriod += mrstReportData.Fields("dblMaternityPaymentRec").Value
					dblStatPayNICompThisPeriod += mrstReportData.Fields("dblMaternityPaymentNIComp").Value
					dblOrdPatPayRecThisPeriod += mrstReportData.Fields("dblOrdPatPaymentRec").Value
					dblOrdPatPayNICompThisPeriod += mrstReportData.Fields("dblOrdPatPaymentNIComp").Value
					dblAddPatPayRecThisPeriod += mrstReportData.Fields("dblAddPatPaymentRec").Value
					dblAddPatPayNICompThisPeriod += mrstReportData.Fields("dblAddPatPaymentNIComp").Value
					dblParentalLeavePayRecThisPeriod += mrstReportData.Fields("dblSharedPLRec").Value
					dblParentalLeavePayNICompThisPeriod += mrstReportData.Fields("dblSharedPLNIComp").Value
					dblSapPayRecThisPeriod += mrstReportData.Fields("dblAdoptionPaymentRec").Value
					dblSapPayNICompThisPeriod += mrstReportData.Fields("dblAdoptionPaymentNIComp").Value

					' Period-level sums are repeated on each row of a period, so they are added
					' once per run of rows sharing an lngSection. With sections 4, 4, 5, the
					' allowance is added for 4 and for 5 only. Resetting lngPeriodForTotals to 0
					' on a company change lets the next company's first period count.
					If lngPeriodForTotals <> mrstReportData.Fields("lngSection").Value Then
						dblEmploymentAllowance += mrstReportData.Fields("SumofEmploymentAllowance").Value
						dblWithheldOverpayments += mrstReportData.Fields("sumofdblOverpaymentWithheld").Value
						dblCISDeductions += mrstReportData.Fields("SumofCISDeductions").Value
						dblTaxFunded += mrstReportData.Fields("SumOfdblTaxFunding").Value
						dblStatPayFunded += mrstReportData.Fields("SumOfdblSAPSMPSPPSSPFunding").Value
						lngPeriodForTotals = mrstReportData.Fields("lngSection").Value
					End If

				End If

				' Only do this if it is a monthly frequency
				If mrstReportData.Fields("strPayFrequency").Value = "Monthly" And mrstReportData.Fields("lngPayPeriod").Value >= gObjReportValues.TaxPeriodStart And mrstReportData.Fields("lngPayPeriod").Value <= gObjReportValues.TaxPeriodEnd Then
					' For a monthly row whose lngPayPeriod is in range, the statutory amounts
					' gathered since the last push are sent for lngCompanyID, the company taken
					' from the latest in-range row. ClearThisPeriodStatutoryTotals then zeroes
					' them. Amounts from other rows wait in the accumulators until the next such
					' row.
					UpdateEOYTotalsStatutory(lngCompanyID, mrstReportData.Fields("lngPayPeriod").Value, dblStatPayRecThisPeriod, dblStatPayNICompThisPeriod, dblOrdPatPayRecThisPeriod, dblOrdPatPayNICompThisPeriod, dblAddPatPayRecThisPeriod, dblAddPatPayNICompThisPeriod, dblParentalLeavePayRecThisPeriod, dblParentalLeavePayNICompThisPeriod, dblSapPayRecThisPeriod, dblSapPayNICompThisPeriod)
					ClearThisPeriodStatutoryTotals(dblStatPayRecThisPeriod, dblStatPayNICompThisPeriod, dblOrdPatPayRecThisPeriod, dblOrdPatPayNICompThisPeriod, dblAddPatPayRecThisPeriod, dblAddPatPayNICompThisPeriod, dblParentalLeavePayRecThisPeriod, dblParentalLeavePayNICompThisPeriod, dblSapPayRecThisPeriod, dblSapPayNICompThisPeriod)
				End If

				lngLastPeriodForYTDs = mrstReportData.Fields("lngPayPeriod").Value

				objProgress.lblInfo.Text = strClientName
				objProgress.prgProgress.Value = objProgress.prgProgress.Value + 1

				' Lets the progress form repaint and respond during a long run.
				System.Windows.Forms.Application.DoEvents()

				mrstReportData.MoveNext()
			Loop

			' Writes the last company, which no company change closes off. This runs even when no
			' row matched, and then writes a row with empty client fields for company ID 0.
			If dblSSPRec > 0 Then
				dblNICDeductions = dblNICDeductions + dblSSPRec + dblStatPayRec + dblStatPayNIComp + dblOrdPatPayRec + dblOrdPatPayNIComp + dblAddPatPayRec + dblAddPatPayNIComp + dblSapPayRec + dblSapPayNIComp + dblParentalLeavePayRec + dblParentalLeavePayNIComp
			Else
				dblNICDeductions = dblNICDeductions + dblStatPayRec + dblStatPayNIComp + dblOrdPatPayRec + dblOrdPatPayNIComp + dblAddPatPayRec + dblAddPatPayNIComp + dblSapPayRec + dblSapPayNIComp + dblParentalLeavePayRec + dblParentalLeavePayNIComp
			End If

			dblNetTax = dblNetTax + dblIncomeTax + dblSLoan
			dblNetNat += dblNetNic - dblNICDeductions

			' Unlike the rows written inside the loop, this total has employment allowance,
			' withheld overpayments and CIS deductions taken off, and it is passed whole to
			' UpdateEOYTotalsForSelectedPeriods.
			dblTotalThisTaxPeriod = dblTotalThisTaxPeriod + dblNetTax + dblNetNat - dblEmploymentAllowance - dblWithheldOverpayments - dblCISDeductions
			dblTotalDueThisPeriod = dblTotalDueThisPeriod + dblNetTax + dblNetNat

			WriteHMRCYTD(dblTaxPaidYTD, dblCISDeductionsSuffered, dblStatHMRCPaid, dblStatHMRCLiability, dblStatEmploymentAllowance, dblStatWithheldOverpayments, dblAlreadyPaid, dblHMRCTotalDue, dblNowDue, dblPaidLastPeriod, dblHMRCCalculatedReturns, dblTotalTaxAndNatInsurance, lngCompanyID, strPathName, vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns)

			Dim objEOYTotals As VELRERIX.clsEoytotals
			objEOYTotals = New VELRERIX.clsEoytotals
			' Sums CalculatedIRReturns over every EOYTotal record of the last company; the total
			' stays 0 if the lookup finds none.
			dblHMRCCalculatedReturns = 0
			If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", CInt(lngCompanyID), objEOYTotals, "") Then

				For Each clsEOY As VELRERIX.clsEOYTotal In objEOYTotals.CollectionObj
					dblHMRCCalculatedReturns = dblHMRCCalculatedReturns + clsEOY.CalculatedIRReturns
				Next
			End If

			UpdateEOYTotalsForSelectedPeriods(lngCompanyID, dblTotalThisTaxPeriod, dblSubContractorTax, vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns)

			' The manual-investigation flag is worked out from the HMRC total due, the amount
			' already paid and the withheld overpayments, as in the loop.
			strRequiresManualInvestigation = HMRCExportRowRequiresManualInvestigation(dblHMRCTotalDue, dblAlreadyPaid, dblWithheldOverpayments)

			objFileStream.WriteLine(strClientName & "," & _
								strClientNumber & "," & _
								dblIncomeTax & "," & _
								dblSLoan & "," & _
								dblNetNic & "," & _
								dblSSPRecovered & "," & _
								dblStatPayRec & "," & _
								dblStatPayNIComp & "," & _
								dblOrdPatPayRec & "," & _
								dblOrdPatPayNIComp & "," & _
								(dblAddPatPayRec + dblParentalLeavePayRec) & "," & _
								(dblAddPatPayNIComp + dblParentalLeavePayNIComp) & "," & _
								dblSapPayRec & "," & _
								dblSapPayNIComp & "," & _
								dblNICDeductions & "," & _
								dblNetTax & "," & _
								dblNetNat & "," & _
								Format(dblTotalThisTaxPeriod, "0.00") & "," & _
								dblWithheldOverpayments & "," & _
								dblEmploymentAllowance & "," & _
								Format(dblTotalDueThisPeriod, "0.00") & "," & _
								dblTaxFunded & "," & _
								dblStatPayFunded & "," & _
								dblStatWithheldOverpayments & "," & _
								dblStatEmploymentAllowance & "," & _
								dblTotalTaxAndNatInsurance & "," & _
								dblCISDeductionsSuffered & "," & _
								dblHMRCTotalDue & "," & _
								dblAlreadyPaid & "," & _
								Format(dblNowDue, "0.00") & "," & _
								strRequiresManualInvestigation)

			DisplayInformationMessage("File created in " & strPathName)

			' Closing the writer flushes any buffered rows to the file.
			objFileStream.Close()
			objFileStream.Dispose()
			objFileStream = Nothing

			objProgress.Hide()
			objProgress.Close()
			objProgress = Nothing

			' The module-level recordset is closed and cleared, so it must be loaded again before
			' another export runs.
			mrstReportData.Close()
			mrstReportData = Nothing
		Catch objException As Exception
			' Any error ends the export with a message box naming this procedure.
			MsgBox("BuildHMRCPaymentsExport " & objException.Message)
		End Try

	End Sub

End Module
