' Saves the absence being edited on the form into the pay record's in-memory collections for the
' current employee, choosing the absence type from the combo box (subcontractors are always
' treated as holiday). After validation, insert mode appends a new record and any other mode
' overwrites the record whose index is held in the focused list view item's Tag. New sick leave is
' cut into chunks ending on a Saturday or on the end date; each chunk's PIW, waiting days, SSP due
' and 28-week cap come from CalculatePIW, CalculateSSPDue and FindLinkedPIW. The other types copy
' form fields and zero their amount when shorter than a week. Afterwards cached average earnings,
' the list view, the pay adjustment and the dirty flags are refreshed.
Imports VELRERIX

Partial Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

	Private Sub cmdSaveAbsence_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAbsence.Click

		' Any runtime error jumps to the handler, which re-raises it; entries already added to the
		' collections before the failure are not removed.
		On Error GoTo ErrorHandler

		Dim lstrAbsenceType As String
		Dim lblnLELOK As Boolean
		Dim lblnOK As Boolean
		Dim lblnSSPBroughtForward As Boolean
		Dim lblnUseBroughtForwardSSP As Boolean
		Dim lclsPayHoliday As clsPayHoliday
		Dim lclsPayAbsence As clsPayAbsence
		Dim ldtmEndOfEWC As Date
		Dim ldtmEWCDate As Date
		Dim ldtmSMPSearchDate As Date
		Dim ldtmPIWStartDate As Date
		Dim ldtmPIWEndDate As Date
		Dim lintIndex As Integer
		Dim lintTempIndex As Integer
		Dim lintIndex1 As Integer
		Dim lclsPaySick As clsPaySick
		Dim lclsEmployeeSMP As clsEmployeeSMP
		Dim lintWaitingDays As Integer
		Dim lblnRecalcTotalNumberOfWeeks As Boolean
		Dim ldblTotalNumberOfWeeks As Double
		Dim ldblPreviousTotalNumberOfWeeks As Double
		Dim lintWaitingDaysThisPeriod As Integer
		Dim lintQualifyingDays As Integer
		Dim PAYE As BELDAVO.PAYEX
		Dim ldblAverageWeeklySSP As Double
		Dim ldblAverageWeeklyEarnings As Double
		Dim lintWeeksOrMonths As Integer
		Dim lblnPIWKnown As Boolean
		Dim ldtmPreviousPIWEndDate As Date
		Dim lblnPIWNotDue As Boolean
		Dim lblnIsRetired As Boolean
		Dim lintAppliedWaitingDaysAtStartOfPIW As Integer
		Dim lintSSPDueThisPeriod As Integer

		Dim lblnDateOK As Boolean
		Dim lintNICBandW As Integer
		Dim lintPeriod As Integer
		Dim lobjSSP1 As frmAverageWeeklyEarnings
		Dim lobjSickPeriod As clsEmployeeSMPs
		Dim ldtmSSPSearchFrom As Date
		Dim llngDays As Long
		Dim lstrMessage As String
		Dim lstrLinkedMessage As String
		Dim lstrEndDateMessage As String = ""
		Dim lblnSplitDaysChanged As Boolean
		PAYE = New BELDAVO.PAYEX

		' Subcontractors skip the combo box, so every save for them takes the holiday path, and
		' their start and end dates are never copied onto the holiday record.
		If gobjGlobalData.CurrentEmployee.Subcontractor Then

			lstrAbsenceType = mstr_ABSENCE_HOLIDAY

		Else

			lstrAbsenceType = cboAbsences.Text

		End If
		
		If lstrAbsenceType = mstr_ABSENCE_HOLIDAY Then

			' CDbl raises an error on empty or non-numeric text, which sends control straight to
			' the handler before anything is saved.
			mdblHolidayGPPer = CDbl(txtHolidayGPPer.Text)
			mdblHolCreditsAdjustment = CDbl(txtHolCreditsAdjustment.Text)
			mdblHolPayCreditTaken = CDbl(txtHolPayCreditTaken.Text)
			mdblHolPayCreditsBalance = CDbl(txtHolPayCreditsBalance.Text)

		End If

		With PAYE

			' TaxYear is the first four characters of the global tax year string, so a value
			' starting "2017" gives 2017.
			.TaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4))
			' PAYErr is primed with a nonzero value; only a zero after NIC counts as success, and
			' anything else is raised as an error.
			.PAYErr = 32767
			.PayDate = 0
			.NIC()

			If .PAYErr <> 0 Then
				Err.Raise(-2147221503, "frmPayAdditionDeduction.cmdSaveAbsence_Click", "Error " & CStr(.PAYErr) & " occurred in PAYE1718.DLL")
			End If

		End With

		' Band 0 is the threshold that sick-leave average weekly earnings are tested against
		' further down (the "less than the LEL" rule).
		lintNICBandW = PAYE.NICBandW(0)

		' When validation fails nothing is saved and neither the modes nor the dirty flags change.
		If ValidateAbsenceControl("") Then

			If ModificationModeAbsence = qgModificationModeEnum.qgModificationModeInsert Then

				' The overlap check needs both dates. An overlap ends the method here, before any
				' record is created.
				If mecStartDate.Text <> DateEmpty() And mecEndDate.Text <> DateEmpty() Then

					If DoesLeaveOverlap() Then
						Exit Sub
					End If

				End If

				Select Case lstrAbsenceType

					Case mstr_ABSENCE_HOLIDAY

						If ValidatePayControl() Then

							' An existing first holiday record is reused only if its HolidayTaken
							' is not positive; otherwise a new entry is appended.
							If mcolPayHolidays.Count Then
								If mcolPayHolidays.Item(1).HolidayTaken > 0 Then
									lclsPayHoliday = mcolPayHolidays.Add("")
								Else
									lclsPayHoliday = mcolPayHolidays.Item(1)
								End If
							Else
								lclsPayHoliday = mcolPayHolidays.Add("")
							End If

							With lclsPayHoliday
								If Trim(txtHolidayTaken.Text) = -1 Then
									.HolidayTaken = "0.00"
								Else
									.HolidayTaken = FormatString(txtHolidayTaken.Text, "0.00")
								End If
								' Blank or zero entries are stored as "0.00"; any other value is
								' formatted with the currency format.
								If Trim(txtHolPayCreditTaken.Text) = "" Or Trim(txtHolPayCreditTaken.Text) = 0 Then
									.HolidayPayCreditsTaken = "0.00"
								Else
									.HolidayPayCreditsTaken = FormatString(txtHolPayCreditTaken.Text, mstr_CURRENCY_FORMAT)
								End If
								If Trim(txtHolidayGPPer.Text) = "" Or Trim(txtHolidayGPPer.Text) = 0 Then
									.HolidayGPPer = "0.00"
								Else
									.HolidayGPPer = FormatString(txtHolidayGPPer.Text, mstr_CURRENCY_FORMAT)
								End If
								If Trim(txtHolCreditsAdjustment.Text) = "" Or Trim(txtHolCreditsAdjustment.Text) = 0 Then
									.HolidayCreditsAdjustment = "0.00"
								Else
									.HolidayCreditsAdjustment = FormatString(txtHolCreditsAdjustment.Text, mstr_CURRENCY_FORMAT)
								End If
								.HolidayHours = gobjGlobalData.CurrentEmployee.HolidayHours

								If gobjGlobalData.CurrentEmployee.Subcontractor = False Then
									.StartDate = CDate(mecStartDate.Text)
									.EndDate = CDate(mecEndDate.Text)
								End If

								If chkReleaseHolCredits.Checked = True Then
									.ReleaseHolCreds = True
								Else
									.ReleaseHolCreds = False
								End If
								PopulateCFHolsTaken()
							End With


							' A failed save only shows a message. The pension refresh and the
							' switch to update mode still happen.
							If Not SavePayHolidayAddition(gobjGlobalData.CurrentEmployee.Subcontractor) Then
								lstrMessage = "Pay Holiday Addition could not be added."
								DisplayInformationMessage(lstrMessage)
								lblnOK = False
							End If

							''Refresh the pension for the employee as changed start or end dates can dramatically 
							''change the amount of pension (if pension is due on aws)
							RefreshPension()

							''Correct the Modification Mode
							ModificationModePay = qgModificationModeEnum.qgModificationModeUpdate

						End If

					Case mstr_ABSENCE_AUTHORISED, mstr_ABSENCE_UNAUTHORISED

						' New absence records carry -1 as their key, as new sick records do below.
						lclsPayAbsence = mcolPayAbsences.Add("")

						With lclsPayAbsence
							.PKPayAbsence = -1
							.FKPay = mObjPay.PKPay
							.AbsenceDescription = txtAbsenceDescription.Text
							.AbsenceStartDate = mecStartDate.Text
							.AbsenceEndDate = mecEndDate.Text
							' The authorised flag is taken from the combo text. It equals
							' lstrAbsenceType here because subcontractors never reach this case.
							If cboAbsences.Text = mstr_ABSENCE_AUTHORISED Then
								.AbsenceAuthorised = True
							Else
								.AbsenceAuthorised = False

							End If
						End With


					Case mstr_ABSENCE_SICK_LEAVE

						' ldtmEWCDate is moved forward to the first Saturday on or after the sick
						' start: a Wednesday start gives the Saturday three days later, and a
						' Saturday start is kept.
						ldtmSSPSearchFrom = CDate(mecStartDate.Text)
						ldtmEWCDate = ldtmSSPSearchFrom

						While Weekday(ldtmEWCDate) <> vbSaturday
							ldtmEWCDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, ldtmEWCDate)
						End While

						' The running weeks total is carried across every chunk. The flag ends the
						' loop once a chunk reaches the end date or the PRI cut.
						ldblTotalNumberOfWeeks = 0
						lblnRecalcTotalNumberOfWeeks = False

						' Each pass builds one pay-sick record covering ldtmSSPSearchFrom to
						' ldtmEWCDate, then moves both dates on by a week.
						Do

							If chkPRI.CheckState = CheckState.Checked Then

								' LatestEWCDate supplies the EWC end date and the index used below
								' to load the EmployeeSMP record; without a result this whole
								' block is skipped.
								If LatestEWCDate(gobjGlobalData.CurrentEmployee.PKEmployee, ldtmEndOfEWC, lintIndex1) Then

									' An EWC end before the sick start is pulled up to the start
									' and marked as brought forward, which disables the day offset
									' applied further down.
									If ldtmEndOfEWC < ldtmSSPSearchFrom Then
										ldtmEndOfEWC = ldtmSSPSearchFrom
										lblnSSPBroughtForward = True
									End If

									' When the chunk reaches the EWC end, the chunk is cut there,
									' SMP weeks start the next day, and the loop ends after this
									' pass.
									If ldtmEWCDate >= ldtmEndOfEWC Then

										ldtmEWCDate = ldtmEndOfEWC
										ldtmEndOfEWC = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, ldtmEndOfEWC)
										lblnRecalcTotalNumberOfWeeks = True

										' The SMP list is rebuilt from scratch. Scanning weekday
										' indexes from the day after the EWC end (Sunday is 0),
										' only the first ticked qualifying day is used, and unless
										' brought forward the start moves on by that index. A
										' Monday (index 1) that is ticked moves it by one day.
										mcolPaySMPs.Clear()
										For lintPeriod = Weekday(ldtmEndOfEWC) - 1 To 6

											If chkQualifyingDays.Item(lintPeriod).CheckState = CheckState.Checked Then

												If Not lblnSSPBroughtForward Then
													ldtmEndOfEWC = DateAdd(Microsoft.VisualBasic.DateInterval.Day, lintPeriod, ldtmEndOfEWC)
												End If

												''Added for SMP calculations
												lobjSickPeriod = New clsEmployeeSMPs
												' The EmployeeSMP record found by LatestEWCDate gets
												' the computed start as PRIstart. Both results land
												' in lblnOK.
												lblnOK = gobjVELRERIX.TorteTecSelectEntity("EmployeeSMP", lintIndex1, lobjSickPeriod)
												If lblnOK Then
													lclsEmployeeSMP = lobjSickPeriod(1)
													With lclsEmployeeSMP
														.PRIstart = ldtmEndOfEWC
													End With
													lblnOK = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSMP", lclsEmployeeSMP)
												End If


												' Seven-day SMP weeks are added while a week's last
												' day is before the entered end date. Weeks starting
												' before the absence start are skipped but still
												' advance the date.
												While DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, ldtmEndOfEWC) < mecEndDate.Text

													If ldtmEndOfEWC >= CDate(mecStartDate.Text) Then

														With mcolPaySMPs.Add("")
															.FirstSixWeeks = True
															.FKPay = mObjPay.PKPay
															.SMPStartDate = ldtmEndOfEWC
															.SMPEndDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, ldtmEndOfEWC)

															' Average weekly earnings for SMP are worked out
															' once and cached. The search date is 105 days
															' before the week start, plus 6, so 99 days back. If
															' the calculation fails, the user types the figure
															' into a dialog, and a cached -1 is never
															' overwritten by a computed value.
															If mdblAverageWeeklyEarningsSMP = 0 Then

																ldtmSMPSearchDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -105, ldtmEndOfEWC)
																lblnDateOK = False

																If Not CalculateAverageWeeklyEarnings(ldblAverageWeeklyEarnings, DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, ldtmSMPSearchDate), mObjPay.FKEmployee, mObjPay.TaxWM, lintWeeksOrMonths, lblnDateOK) Then

																	lobjSSP1 = New frmAverageWeeklyEarnings
																	lobjSSP1.SearchDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, ldtmSMPSearchDate)
																	lobjSSP1.ShowDialog()
																	mdblAverageWeeklyEarningsSMP = lobjSSP1.AverageWeeklyEarnings
																	lobjSSP1.Dispose()

																Else

																	If mdblAverageWeeklyEarningsSMP <> -1 Then
																		mdblAverageWeeklyEarningsSMP = ldblAverageWeeklyEarnings
																	End If

																End If


															End If

															' The amount is 90% of the cached earnings after
															' adding 0.000005, kept to five decimals: 300 gives
															' 270.0000045, stored as "270.00000".
															.SMPAmount = FormatString((mdblAverageWeeklyEarningsSMP + 0.000005) * 0.9, "0.00000")

														End With

														ldtmEndOfEWC = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 7, ldtmEndOfEWC)

													Else
														ldtmEndOfEWC = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 7, ldtmEndOfEWC)

													End If

												End While

												Exit For

											End If

										Next

									End If

								End If

							End If


							' The last chunk is clipped to the entered end date, and the loop is
							' marked to finish after it.
							If ldtmEWCDate >= mecEndDate.Text Then
								ldtmEWCDate = mecEndDate.Text
								lblnRecalcTotalNumberOfWeeks = True
							End If

							lclsPaySick = mcolPaySicks.Add("")

							With lclsPaySick

								.PKPaySick = -1
								.FKPay = mObjPay.PKPay
								' The average weekly earnings text must be numeric; CDbl raises
								' otherwise.
								.AverageWeeklyEarnings = FormatString(CDbl(txtAverageWeeklySSP.Text), "0.0000")
								.SickStartDate = ldtmSSPSearchFrom
								.SickEndDate = ldtmEWCDate
								.SSPNotDue = chkPayable.CheckState
								.SSPNotDueReason = txtAbsenceDescription.Text
								lintSSPDueThisPeriod = 0
								lintQualifyingDays = 0

								' Ticked weekday i adds 2^i to the qualifying-days bitmask.
								' Ticking indexes 1 to 5 gives 2+4+8+16+32 = 62 and a count of 5,
								' and that count divides every weeks calculation below.
								For lintPeriod = 0 To 6
									If chkQualifyingDays.Item(lintPeriod).CheckState = CheckState.Checked Then
										.QualifyingDays = .QualifyingDays + ((2 ^ lintPeriod))
										lintQualifyingDays = lintQualifyingDays + 1
									End If
								Next

								ldtmPIWStartDate = ldtmSSPSearchFrom
								ldtmPIWEndDate = ldtmEWCDate

								' CalculatePIW can change the start and end passed in, and it
								' reports whether the PIW is known, the weeks total and the
								' waiting days already used at the PIW start; the adjusted dates
								' become this chunk's PIW.
								Call CalculatePIW(ldtmPIWStartDate, ldtmPIWEndDate, lclsPaySick, mcolPaySicks, lblnPIWKnown, ldblTotalNumberOfWeeks, lintAppliedWaitingDaysAtStartOfPIW)
								.StartPIW = ldtmPIWStartDate
								.EndPIW = ldtmPIWEndDate

								' Earlier records with the same PIW start but another PIW end are
								' stretched to this end and get SSP due recomputed. The first
								' record may use brought-forward SSP (forced when the PIW is
								' known) with waiting days reset to zero. Later records continue
								' from the previous record's total waiting days, unless marked "28
								' week limit reached".
								For lintPeriod = 1 To mcolPaySicks.Count
									If mcolPaySicks.Item(lintPeriod).StartPIW = .StartPIW And mcolPaySicks.Item(lintPeriod).EndPIW <> .EndPIW Then

										mcolPaySicks.Item(lintPeriod).EndPIW = .EndPIW
										lintWaitingDays = mcolPaySicks.Item(lintPeriod).WaitingDays

										''Claiming for a new Period - End Date same, Start/Paydate different to 
										''Original PIW. i.e New / Previous PIW.
										''SSPDue must be calculated as the new PIW's remaining SSPDue.

										If lintPeriod = 1 Then

											lblnUseBroughtForwardSSP = UseBroughtForwardSSPDate(gobjGlobalData.CurrentEmployee.PKEmployee)

											If lblnPIWKnown Then
												lblnUseBroughtForwardSSP = True
											End If

											lintWaitingDays = 0
											mcolPaySicks.Item(lintPeriod).SSPDue = CalculateSSPDue(mcolPaySicks.Item(lintPeriod), lintSSPDueThisPeriod, lintWaitingDays, lintWaitingDaysThisPeriod, lblnUseBroughtForwardSSP, False, False)

										Else

											If mcolPaySicks.Item(lintPeriod).SSPNotDueReason <> "28 week limit reached" Then

												lintWaitingDays = mcolPaySicks.Item(lintPeriod - 1).TotalWaitingDays
												mcolPaySicks.Item(lintPeriod).SSPDue = CalculateSSPDue(mcolPaySicks.Item(lintPeriod), 0, lintWaitingDays, lintWaitingDaysThisPeriod, False, False, False)

											End If

										End If
										mcolPaySicks.Item(lintPeriod).WaitingDays = lintWaitingDaysThisPeriod
										mcolPaySicks.Item(lintPeriod).TotalWaitingDays = lintWaitingDays
										ldblPreviousTotalNumberOfWeeks = mcolPaySicks.Item(lintPeriod).TotalNumberOfWeeks

										' A record that now has SSP due but was not due only
										' because of a short illness is revived, and its weeks
										' total grows by days due divided by qualifying days: 3
										' weeks plus 2 of 5 days gives 3.4. Any other not-due
										' reason zeroes its SSP.
										If mcolPaySicks.Item(lintPeriod).SSPDue > 0 And mcolPaySicks.Item(lintPeriod).SSPNotDue Then

											If LeftString(mcolPaySicks.Item(lintPeriod).SSPNotDueReason, 25) = "Employee is only sick for" Then

												''The calculation uses the previous TotalNumberOfWeeks + (SSP days due / qualifying days)

												mcolPaySicks.Item(lintPeriod).SSPNotDue = False
												ldblTotalNumberOfWeeks = mcolPaySicks.Item(lintPeriod).TotalNumberOfWeeks + CDbl(lintSSPDueThisPeriod / lintQualifyingDays)

												mcolPaySicks.Item(lintPeriod).TotalNumberOfWeeks = ldblTotalNumberOfWeeks
												mcolPaySicks.Item(lintPeriod).SSPNotDueReason = ""

											Else

												mcolPaySicks.Item(lintPeriod).SSPDue = 0

											End If

										End If

										' A matched record at 29 weeks or more blocks the record
										' being built. A matched record that crossed 28 from below
										' is paid the weekly rate times the part left: from 27.5
										' weeks it gets rate × 0.5 and is capped at 28. Both cases
										' flag the employee as an irregular payment and save the
										' employee.
										If mcolPaySicks.Item(lintPeriod).TotalNumberOfWeeks >= 29 Then
											.SSPNotDue = True
											.SSPDue = 0
											.SSPNotDueReason = "Cannot have more than 28 weeks Sick Leave"

											gobjGlobalData.CurrentEmployee.IrregularPayment = True

											lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

										ElseIf mcolPaySicks.Item(lintPeriod).TotalNumberOfWeeks > 28 And ldblPreviousTotalNumberOfWeeks < 28 Then

											Call PAYE.SSPRATES()
											mcolPaySicks.Item(lintPeriod).SSPDue = FormatString(PAYE.SSPWklyRate * (28 - ldblPreviousTotalNumberOfWeeks), mstr_CURRENCY_FORMAT)
											mcolPaySicks.Item(lintPeriod).TotalNumberOfWeeks = 28
											mcolPaySicks.Item(lintPeriod).SSPNotDueReason = "28 week limit reached"

											gobjGlobalData.CurrentEmployee.IrregularPayment = True
											lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

										End If

									End If
								Next

								' SSP is calculated only when the payable box is unticked and the
								' employee allows SSP. lintSSPDueThisPeriod is afterwards read as
								' the number of SSP days due in this chunk.
								If chkPayable.CheckState = CheckState.Unchecked And gobjGlobalData.CurrentEmployee.SSPAllowed = True Then

									.SSPDue = CalculateSSPDue(lclsPaySick, lintSSPDueThisPeriod, lintAppliedWaitingDaysAtStartOfPIW, lintWaitingDaysThisPeriod, False, False, False)

									.WaitingDays = lintWaitingDaysThisPeriod

								Else

									.SSPDue = 0

								End If

								' Earnings below the band make SSP not due. This check on its own
								' does not request the SSP1 message.
								If .AverageWeeklyEarnings < lintNICBandW Then
									.SSPNotDueReason = "Average weekly earnings are less than the LEL"
									.SSPDue = 0
									.SSPNotDue = True
									lblnLELOK = False
								End If

								' With no linked PIW, the previous PIW end falls back to this
								' record's start. A linked date later than the column default
								' replaces StartPIW.
								If Not FindLinkedPIW(lclsPaySick, mcolPaySicks, False, ldtmPreviousPIWEndDate, 0.0, "", 0, False, 0.0, lblnPIWKnown) Then
									ldtmPreviousPIWEndDate = .StartPIW
								Else

									''If it has been set, use it
									If ldtmPreviousPIWEndDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
										.StartPIW = ldtmPreviousPIWEndDate
									End If

								End If

								' For a known PIW the earnings test is repeated against last tax
								' year's band. Failing it requests the SSP1 message. Passing
								' clears an earlier LEL rejection but leaves SSPDue at 0.
								' lintNICBandW keeps last year's value for the remaining chunks.
								If lblnPIWKnown Then

									' Get NIC for previous tax year
									With PAYE

										.TaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4)) - 1
										.PAYErr = 32767
										.PayDate = 0
										.NIC()

										If .PAYErr <> 0 Then
											Err.Raise(-2147221503, "frmPayAdditionDeduction.cmdSaveAbsence_Click", "Error " & CStr(.PAYErr) & " occurred in PAYE1718.DLL")
										End If

									End With

									lintNICBandW = PAYE.NICBandW(0)

									If .AverageWeeklyEarnings < lintNICBandW Then
										.SSPNotDueReason = "Average weekly earnings are less than the LEL"
										.SSPDue = 0
										.SSPNotDue = True
										lblnLELOK = True
									Else
										If .SSPNotDueReason = "Average weekly earnings are less than the LEL" Then
											.SSPNotDueReason = ""
											.SSPDue = 0
											.SSPNotDue = False
											lblnLELOK = False
										End If
									End If
								End If

								' The spans are compared as day counts. If both the PIW and the
								' entered dates span under 3 days, nothing is due and the count is
								' inclusive: a start and end one day apart give "Employee is only
								' sick for 2 days", and the same day gives "1 day".
								If Date.FromOADate(.EndPIW.ToOADate - .StartPIW.ToOADate) < Date.FromOADate(3) Then
									If Date.FromOADate(CDate(mecEndDate.Text).ToOADate - CDate(mecStartDate.Text).ToOADate) < Date.FromOADate(3) Then

										llngDays = CDate(mecEndDate.Text).ToOADate - CDate(mecStartDate.Text).ToOADate + 1

										.SSPNotDueReason = "Employee is only sick for " & llngDays & " day"

										If Date.FromOADate(CDate(mecEndDate.Text).ToOADate - CDate(mecStartDate.Text).ToOADate) > Date.FromOADate(0) Then
											.SSPNotDueReason = .SSPNotDueReason & "s"
										End If

										.SSPDue = 0
										.SSPNotDue = True
										lintSSPDueThisPeriod = 0
										lintWaitingDays = 0
										.StartPIW = .SickStartDate

									End If
								End If

								' Weeks grow by days due divided by qualifying days, so 5 days
								' with 5 qualifying adds 1.0. At 1 week or less the total is
								' rebuilt from the record before this one or passed to
								' FindLinkedPIW, and the previous total is derived by subtraction
								' and rounded to two decimals.
								ldblTotalNumberOfWeeks = ldblTotalNumberOfWeeks + CDbl(lintSSPDueThisPeriod / lintQualifyingDays)
								If ldblTotalNumberOfWeeks <= 1 Then

									If mcolPaySicks.Count > 1 Then
										ldblTotalNumberOfWeeks = mcolPaySicks.Item(mcolPaySicks.Count - 1).TotalNumberOfWeeks + CDbl(lintSSPDueThisPeriod / lintQualifyingDays)
									Else
										FindLinkedPIW(lclsPaySick, mcolPaySicks, False, #1/1/1800#, ldblTotalNumberOfWeeks, "", 0, False, 0.0, False)
									End If

									ldblPreviousTotalNumberOfWeeks = ldblTotalNumberOfWeeks - CDbl(lintSSPDueThisPeriod / lintQualifyingDays)
									ldblPreviousTotalNumberOfWeeks = FormatString(ldblPreviousTotalNumberOfWeeks, "0.00")

								End If

								.TotalNumberOfWeeks = ldblTotalNumberOfWeeks

								' The retirement rule applies only to chunks starting before the
								' fixed cut-off date, and only when a date of birth other than the
								' default is held.
								If CDate2Julian(CDate(FormatString(ldtmSSPSearchFrom, "dd/MM/yyyy"))) < CDate2Julian(CDate(FormatString("01/10/2006", "dd/MM/yyyy"))) Then
									
									If Not gobjGlobalData.CurrentEmployee.DOB = #1/1/1800# Then

										' Retirement is checked at the PIW end or the sick end,
										' then again at the previous linked PIW end; the record is
										' blocked only if the entered end date is also before the
										' cut-off.
										If lblnIsRetired <> IsEmployeeARetiree(gobjGlobalData.CurrentEmployee, .EndPIW) Then
											lblnIsRetired = IsEmployeeARetiree(gobjGlobalData.CurrentEmployee, .SickEndDate)
										End If
										
										If lblnIsRetired Then

											If Not FindLinkedPIW(lclsPaySick, mcolPaySicks, False, ldtmPreviousPIWEndDate, 0.0, "", 0, False, 0.0, False) Then
												ldtmPreviousPIWEndDate = .StartPIW
											End If

											lblnIsRetired = IsEmployeeARetiree(gobjGlobalData.CurrentEmployee, ldtmPreviousPIWEndDate)

											If lblnIsRetired And mecEndDate.Text < CDate(FormatString("01/10/2006", "dd/MM/yyyy")) Then
												.SSPNotDue = True
												.SSPDue = 0
												.SSPNotDueReason = "Cannot take Sick Leave after retirement"
												lblnLELOK = True


											End If

										End If

									End If

								End If

								' Final 28-week rule for this record. Weeks stepping over 28 pay
								' only the days up to the limit. With 27.5 previous weeks, 4
								' qualifying days and 3 due, the third day reaches 28.25 (28 +
								' 1/4), so two days are paid at rate/4, rounded up to the penny.
								If .TotalNumberOfWeeks >= 29 Or ldblPreviousTotalNumberOfWeeks >= 28 Then
									.SSPNotDue = True
									.SSPDue = 0
									.SSPNotDueReason = "Cannot have more than 28 weeks Sick Leave"
									lblnLELOK = True

									gobjGlobalData.CurrentEmployee.IrregularPayment = True
									lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

								ElseIf .TotalNumberOfWeeks > 28 And ldblPreviousTotalNumberOfWeeks < 28 Then
									Call PAYE.SSPRATES()
									lblnLELOK = True
									For lintPeriod = 1 To lintSSPDueThisPeriod
										If ldblPreviousTotalNumberOfWeeks + (lintPeriod / lintQualifyingDays) >= (28 + (1 / lintQualifyingDays)) Then
											.SSPDue = FormatString(RoundUpToNearestPenny(PAYE.SSPWklyRate / lintQualifyingDays * (lintPeriod - 1)), mstr_CURRENCY_FORMAT)
											' Setting the counter to its limit ends the For loop
											' after this pass, so only the first qualifying day
											' count is used.
											lintPeriod = lintSSPDueThisPeriod
										End If
									Next

									.TotalNumberOfWeeks = 28
									.SSPNotDueReason = "28 week limit reached"

									gobjGlobalData.CurrentEmployee.IrregularPayment = True
									lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

								ElseIf .TotalNumberOfWeeks > 28 Then
									.TotalNumberOfWeeks = 28
									.SSPNotDueReason = "28 week limit reached"
									ldblPreviousTotalNumberOfWeeks = 28
									lblnLELOK = True
									gobjGlobalData.CurrentEmployee.IrregularPayment = True
									lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
								End If

								' SSP is blocked when the sick start falls inside the period
								' WithinSMP26Weeks checks after one of the employee's SMP starts.
								If WithinSMP26Weeks(gobjGlobalData.CurrentEmployee.PKEmployee, .SickStartDate) Then
									.SSPNotDue = True
									.SSPDue = 0
									.SSPNotDueReason = "Cannot take SSP within 39 Weeks from an SMP start date"
									lblnLELOK = True
								End If

								lstrLinkedMessage = ""

								' When a linked PIW reports SSP not due, the linked message
								' becomes the reason, prefixed with "(Linked) " only if neither
								' text already starts with it. Retirement reasons are then dropped
								' when the entered end date is after the cut-off.
								If FindLinkedPIW(lclsPaySick, mcolPaySicks, lblnPIWNotDue, #1/1/1800#, 0.0, lstrLinkedMessage, 0, False, 0.0, False) Then
									If lblnPIWNotDue Then
										.SSPNotDue = True
										.SSPDue = 0
										If LeftString(.SSPNotDueReason, 8) <> "(Linked)" And LeftString(lstrLinkedMessage, 8) <> "(Linked)" Then
											.SSPNotDueReason = "(Linked) " & lstrLinkedMessage
										Else
											.SSPNotDueReason = lstrLinkedMessage
										End If
										lblnLELOK = True

										'A message about retirement does not apply to sick leave ending after 01/10/2006
										If InStr(1, .SSPNotDueReason, "retirement") > 0 And mecEndDate.Text > CDate(FormatString("01/10/2006", "dd/MM/yyyy")) Then
											lblnLELOK = False
											.SSPNotDueReason = ""
											.SSPNotDue = False
										End If

									End If

								End If

								' The last non-empty reason from any chunk is shown in the SSP1
								' message.
								If Len(.SSPNotDueReason) Then
									lstrEndDateMessage = .SSPNotDueReason
								End If

							End With

							' The next chunk starts the day after the Saturday just used and ends
							' six days later, so it runs Sunday to Saturday.
							If ldtmEWCDate <> mecEndDate.Text Then
								ldtmSSPSearchFrom = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, ldtmEWCDate)
								ldtmEWCDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, ldtmSSPSearchFrom)
							End If

						Loop Until lblnRecalcTotalNumberOfWeeks

						' A single message covers all chunks, using lblnLELOK as the last chunk
						' left it.
						If lblnLELOK Then
							DisplayInformationMessage("An SSP1 Form should be filled out for this employee." & vbNewLine & lstrEndDateMessage)
							lblnLELOK = False
						End If

					Case mstr_ABSENCE_MATERNITY

						' A maternity period whose end minus start is under 6 days is zeroed and
						' not due: Monday to Saturday (5) is rejected, Monday to Sunday (6) is
						' accepted. The same test is used for paternity, shared parental and
						' adoption.
						With mcolPaySMPs.Add("")
							If txtAbsenceAmount.Text = "" Then
								.SMPAmount = 0
							Else
								.SMPAmount = txtAbsenceAmount.Text
							End If
							.FKPay = mObjPay.PKPay
							.SMPEndDate = mecEndDate.Text
							.SMPStartDate = mecStartDate.Text
							' The CheckState converts to a Boolean, so a ticked payable box marks
							' the record as not due.
							.SMPNotDue = chkPayable.CheckState
							.SMPNotDueReason = txtAbsenceDescription.Text
							' If the end date is not whole weeks from the start date then the SMP is set to 'not due'
							If Date.FromOADate(.SMPEndDate.ToOADate - .SMPStartDate.ToOADate) < Date.FromOADate(6) Then
								.SMPNotDue = True
								.SMPNotDueReason = "SMP only paid for whole weeks"
								.SMPAmount = 0
							End If

							.BFKITDays = txtBFKITDays.Text
							.KITDays = txtThisPeriodKITDays.Text

						End With

					Case mstr_ABSENCE_PATERNITY

						With mcolPaySPPs.Add("")
							If txtAbsenceAmount.Text = "" Then
								.SPPAmount = 0
							Else
								.SPPAmount = txtAbsenceAmount.Text
							End If
							.FKPay = mObjPay.PKPay
							.SPPEndDate = mecEndDate.Text
							.SPPStartDate = mecStartDate.Text
							.SPPNotDue = chkPayable.CheckState
							.SPPNotDueReason = txtAbsenceDescription.Text

							If Date.FromOADate(.SPPEndDate.ToOADate - .SPPStartDate.ToOADate) < Date.FromOADate(6) Then
								.SPPNotDue = True
								.SPPNotDueReason = "SPP only paid for whole weeks"
								.SPPAmount = 0
							End If

						End With

					Case mstr_ABSENCE_SHARED_PARENTAL_LEAVE

						With mcolPaySharedPLs.Add("")
							If txtAbsenceAmount.Text = "" Then
								.SharedPLThisPeriodAmount = 0
							Else
								.SharedPLThisPeriodAmount = txtAbsenceAmount.Text
							End If
							.FKPay = mObjPay.PKPay
							.SharedPLThisPeriodEndDate = mecEndDate.Text
							.SharedPLThisPeriodStartDate = mecStartDate.Text
							.SharedPLNotDue = chkPayable.CheckState
							.SharedPLNotDueReason = txtAbsenceDescription.Text

							If Date.FromOADate(.SharedPLThisPeriodEndDate.ToOADate - .SharedPLThisPeriodStartDate.ToOADate) < Date.FromOADate(6) Then
								.SharedPLNotDue = True
								.SharedPLNotDueReason = "Shared Parental Leave only paid for whole weeks"
								.SharedPLThisPeriodAmount = 0
							End If
							.BFSplitDaysTaken = txtBFSplitDays.Text
							.SplitDaysTakenThisPeriod = txtThisPeriodSplitDays.Text
						End With

						''Save the partner details
						If mcolPartnerDetailss.Item(1).PKPartnerDetails > 0 Then
							lblnOK = gobjVELRERIX.TorteTecUpdateEntity("PartnerDetails", mcolPartnerDetailss.Item(1))
						Else
							lblnOK = gobjVELRERIX.TorteTecInsertEntity("PartnerDetails", mcolPartnerDetailss.Item(1), -1)
						End If


					Case mstr_ABSENCE_ADOPTION

						With mcolPaySAPs.Add("")
							If txtAbsenceAmount.Text = "" Then
								.SAPAmount = 0
							Else
								.SAPAmount = txtAbsenceAmount.Text
							End If
							.FKPay = mObjPay.PKPay
							.SAPEndDate = mecEndDate.Text
							.SAPStartDate = mecStartDate.Text
							.SAPNotDue = chkPayable.CheckState
							.SAPNotDueReason = txtAbsenceDescription.Text

							If Date.FromOADate(.SAPEndDate.ToOADate - .SAPStartDate.ToOADate) < Date.FromOADate(6) Then
								.SAPNotDue = True
								.SAPNotDueReason = "SAP only paid for whole weeks"
								.SAPAmount = 0
							End If

							.BFKITDays = txtBFKITDays.Text
							.KITDays = txtThisPeriodKITDays.Text

						End With

				End Select

			Else

				Select Case lstrAbsenceType

					Case mstr_ABSENCE_AUTHORISED, mstr_ABSENCE_UNAUTHORISED

						' Edit mode relies on a focused list view item whose Tag holds the
						' collection index of the record being changed.
						lintIndex = lvwAbsences.FocusedItem.Tag
						
						With mcolPayAbsences.Item(lintIndex)
							.FKPay = mObjPay.PKPay
							.AbsenceDescription = txtAbsenceDescription.Text
							.AbsenceStartDate = mecStartDate.Text
							.AbsenceEndDate = mecEndDate.Text
						End With

					' Editing sick leave runs no SSP calculation. SSP due is the typed amount
					' rounded to two decimals, and the qualifying bitmask is rebuilt from zero.
					Case mstr_ABSENCE_SICK_LEAVE

						lintIndex = lvwAbsences.FocusedItem.Tag

						With mcolPaySicks.Item(lintIndex)

							.FKPay = mObjPay.PKPay
							.SickEndDate = mecEndDate.Text
							.SickStartDate = mecStartDate.Text

							If txtAbsenceAmount.Text = "" Then
								.SSPDue = 0
							Else
								.SSPDue = System.Math.Round(CDbl(txtAbsenceAmount.Text), 2)
							End If
							.SSPNotDue = chkPayable.CheckState
							.SSPNotDueReason = txtAbsenceDescription.Text
							.QualifyingDays = 0
							For lintPeriod = 0 To 6
								If chkQualifyingDays.Item(lintPeriod).CheckState = CheckState.Checked Then
									.QualifyingDays = .QualifyingDays + ((2 ^ lintPeriod))
								End If
							Next

						End With

					Case mstr_ABSENCE_PATERNITY

						lintIndex = lvwAbsences.FocusedItem.Tag

						With mcolPaySPPs.Item(lintIndex)

							If txtAbsenceAmount.Text = "" Then
								.SPPAmount = 0
							Else
								.SPPAmount = txtAbsenceAmount.Text
							End If

							.FKPay = mObjPay.PKPay
							.SPPEndDate = mecEndDate.Text
							.SPPStartDate = mecStartDate.Text
							.SPPNotDue = chkPayable.CheckState
							.SPPNotDueReason = txtAbsenceDescription.Text

							If Date.FromOADate(.SPPEndDate.ToOADate - .SPPStartDate.ToOADate) < Date.FromOADate(6) Then
								.SPPNotDue = True
								.SPPNotDueReason = "SPP only paid for whole weeks"
								.SPPAmount = 0
							End If

						End With

					Case mstr_ABSENCE_SHARED_PARENTAL_LEAVE

						lintIndex = lvwAbsences.FocusedItem.Tag

						With mcolPaySharedPLs.Item(lintIndex)
							If txtAbsenceAmount.Text = "" Then
								.SharedPLThisPeriodAmount = 0
							Else
								.SharedPLThisPeriodAmount = txtAbsenceAmount.Text
							End If
							.FKPay = mObjPay.PKPay
							.SharedPLThisPeriodEndDate = mecEndDate.Text
							.SharedPLThisPeriodStartDate = mecStartDate.Text
							.SharedPLNotDue = chkPayable.CheckState
							.SharedPLNotDueReason = txtAbsenceDescription.Text

							If Date.FromOADate(.SharedPLThisPeriodEndDate.ToOADate - .SharedPLThisPeriodStartDate.ToOADate) < Date.FromOADate(6) Then
								.SharedPLNotDue = True
								.SharedPLNotDueReason = "Shared Parental Leave only paid for whole weeks"
								.SharedPLThisPeriodAmount = 0
							End If
							' The change is detected before the new count is written, so
							' brought-forward split days are recalculated only when this period's
							' count actually changed. ldblAverageWeeklySSP is still at its initial
							' 0 here.
							lblnSplitDaysChanged = (.SplitDaysTakenThisPeriod <> txtThisPeriodSplitDays.Text)
							.BFSplitDaysTaken = txtBFSplitDays.Text
							.SplitDaysTakenThisPeriod = txtThisPeriodSplitDays.Text
						End With

						If lblnSplitDaysChanged Then
							RecalcBFSplitDays(lintIndex, FormatString(CDbl(txtAverageWeeklySharedPL.Text), "0.0000"), ldblAverageWeeklySSP)
						End If

					Case mstr_ABSENCE_MATERNITY

						lintIndex = lvwAbsences.FocusedItem.Tag

						With mcolPaySMPs.Item(lintIndex)
							If txtAbsenceAmount.Text = "" Then
								.SMPAmount = 0
							Else
								.SMPAmount = txtAbsenceAmount.Text
							End If
							.FKPay = mObjPay.PKPay
							.SMPEndDate = mecEndDate.Text
							.SMPStartDate = mecStartDate.Text
							.SMPNotDue = chkPayable.CheckState
							.SMPNotDueReason = txtAbsenceDescription.Text

							If Date.FromOADate(.SMPEndDate.ToOADate - .SMPStartDate.ToOADate) < Date.FromOADate(6) Then
								.SMPNotDue = True
								.SMPNotDueReason = "SMP only paid for whole weeks"
								.SMPAmount = 0
							End If

							.KITDays = CLng(txtThisPeriodKITDays.Text)
						End With

						' Unlike shared parental leave, brought-forward KIT days are recalculated
						' on every maternity or adoption edit.
						RecalcBFKITDays(mstr_ABSENCE_MATERNITY, lintIndex, FormatString(CDbl(txtAverageWeeklySMP.Text), "0.0000"), ldblAverageWeeklySSP)

					Case mstr_ABSENCE_ADOPTION

						lintIndex = lvwAbsences.FocusedItem.Tag

						With mcolPaySAPs.Item(lintIndex)

							If txtAbsenceAmount.Text = "" Then
								.SAPAmount = 0
							Else
								.SAPAmount = txtAbsenceAmount.Text
							End If
							.FKPay = mObjPay.PKPay
							.SAPEndDate = mecEndDate.Text
							.SAPStartDate = mecStartDate.Text
							.SAPNotDue = chkPayable.CheckState
							.SAPNotDueReason = txtAbsenceDescription.Text

							If Date.FromOADate(.SAPEndDate.ToOADate - .SAPStartDate.ToOADate) < Date.FromOADate(6) Then
								.SAPNotDue = True
								.SAPNotDueReason = "SAP only paid for whole weeks"
								.SAPAmount = 0
							End If

						End With

						RecalcBFKITDays(mstr_ABSENCE_ADOPTION, lintIndex, FormatString(CDbl(txtAverageWeeklySAP.Text), "0.0000"), ldblAverageWeeklySSP)

					Case mstr_ABSENCE_HOLIDAY

						lintIndex = lvwAbsences.FocusedItem.Tag
						
						' Holiday edits mirror the insert path, with PopulateCFHolsTaken called
						' once all values are set on the selected record.
						If ValidatePayControl() Then
							With mcolPayHolidays

								If Trim(txtHolidayTaken.Text) = -1 Then
									.Item(lintIndex).HolidayTaken = "0.00"
								Else
									.Item(lintIndex).HolidayTaken = FormatString(txtHolidayTaken.Text, "0.00")
								End If

								If Trim(txtHolPayCreditTaken.Text) = 0 Or Trim(txtHolPayCreditTaken.Text) = "" Then
									.Item(lintIndex).HolidayPayCreditsTaken = "0.00"
								Else
									.Item(lintIndex).HolidayPayCreditsTaken = FormatString(txtHolPayCreditTaken.Text, mstr_CURRENCY_FORMAT)
								End If

								If Trim(txtHolCreditsAdjustment.Text) = 0 Or Trim(txtHolCreditsAdjustment.Text) = "" Then
									.Item(lintIndex).HolidayCreditsAdjustment = "0.00"
								Else
									.Item(lintIndex).HolidayCreditsAdjustment = FormatString(txtHolCreditsAdjustment.Text, mstr_CURRENCY_FORMAT)
								End If

								If Trim(txtHolidayGPPer.Text) = 0 Or Trim(txtHolidayGPPer.Text) = "" Then
									.Item(lintIndex).HolidayGPPer = "0.00"
								Else
									.Item(lintIndex).HolidayGPPer = FormatString(txtHolidayGPPer.Text, mstr_CURRENCY_FORMAT)
								End If

								If chkReleaseHolCredits.Checked = True Then
									.Item(lintIndex).ReleaseHolCreds = True
								Else
									.Item(lintIndex).ReleaseHolCreds = False
								End If

								If gobjGlobalData.CurrentEmployee.Subcontractor = False Then
									.Item(lintIndex).StartDate = CDate(mecStartDate.Text)
									.Item(lintIndex).EndDate = CDate(mecEndDate.Text)
								End If

								.Item(lintIndex).HolidayHours = gobjGlobalData.CurrentEmployee.HolidayHours
								

							End With

							PopulateCFHolsTaken()
							If Not SavePayHolidayAddition(gobjGlobalData.CurrentEmployee.Subcontractor) Then
								lstrMessage = "Pay Holiday Addition could not be added."
								DisplayInformationMessage(lstrMessage)
								lblnOK = False
							End If
							'Refresh the pension for the employee as changed start or end dates can dramatically change the amount of pension (if pension is due on aws)
							RefreshPension()

							''Correct the Modification Mode
							ModificationModePay = qgModificationModeEnum.qgModificationModeUpdate

						End If

				End Select

			End If

			If txtAverageWeeklySAP.Text <> "" Then
				mdblAverageWeeklyEarningsSAP = txtAverageWeeklySAP.Text
			Else
				mdblAverageWeeklyEarningsSAP = 0
			End If


			' The SMP cache is only replaced from the text box when it is still 0, so a figure set
			' during PRI sick-leave processing is kept.
			If mdblAverageWeeklyEarningsSMP = 0 Then
				If txtAverageWeeklySMP.Text <> "" Then
					mdblAverageWeeklyEarningsSMP = txtAverageWeeklySMP.Text
				Else
					mdblAverageWeeklyEarningsSMP = 0
				End If
			End If

			If txtAverageWeeklySPP.Text <> "" Then
				mdblAverageWeeklyEarningsSPP = txtAverageWeeklySPP.Text
			Else
				mdblAverageWeeklyEarningsSPP = 0
			End If

			''Correct the Modification Mode
			ModificationModeAbsence = qgModificationModeEnum.qgModificationModeUpdate

			' Subcontractors have no absence list, so the refresh and the clearing of the edit
			' line are skipped for them.
			If Not gobjGlobalData.CurrentEmployee.Subcontractor Then
				PopulateAbsenceListView()
				ClearEditLineAbsence()
			End If

			' The last ticked basic-adjustment option wins, and index 0 is used if none is ticked.
			For lintIndex = 0 To optBasicAdjustment.Count() - 1
				If optBasicAdjustment.Item(lintIndex).Checked Then
					lintTempIndex = lintIndex
				End If
			Next

			Call CalculatePayAdjustment(lintTempIndex)
		
			' The absence edit line is now clean, while the form as a whole is marked as having
			' unsaved pay changes.
			DirtyAbsence = False
			Dirty = True

			' The combo text is tested rather than lstrAbsenceType, so a subcontractor's total is
			' never touched here.
			If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Then
				txtSSPTotal.Text = txtAbsenceAmount.Text
			End If

		End If


		Exit Sub

ErrorHandler:

		With Err
			' Errors with source "NORSAVEL" (any case) are re-raised with this method as the
			' source. Other sources pass through unchanged.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.cmdSaveAbsence_Click"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With


	End Sub

End Class
