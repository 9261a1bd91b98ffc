' Fills four date labels on the company form, one each for weekly, two-weekly, four-weekly and
' monthly pay, with a candidate date after the staging date; the candidate chosen is the one whose
' zero-based position equals the SelectedIndex of that frequency's combo box. It reads the staging
' date text, a checkbox and two radio buttons, and walks the period collections mcolCompanyWeeks,
' mcolCompanyTwoWeeks, mcolCompanyFourWeeks and mcolCompanyMonths. For each frequency, candidates
' come from up to three stages in a fixed order. The first stage steps by a fixed interval up to a
' hard-coded cut-off, and runs only for early staging dates. The second stage takes the periods
' held in the collection, and the third extrapolates periods past the collection's last item. One
' counter numbers the candidates across all three stages.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports VELRERIX
Partial Friend Class frmCompany
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Returns True when it completes. On any runtime error the handler re-raises, so callers never
	''' receive False. Each frequency block needs its collection to hold at least one item, because
	''' Item(1) and Item(Count) are read without a count check.
	''' </summary>
	Private Function PopulateDeferalLabels() As Boolean
		On Error GoTo ErrorLabel
		
		Dim datTempDate As Date
		Dim datUseDate As Date
		Dim datPeriodDate As Date
		Dim datCurrentDate As Date
		Dim datExternalDate As Date
		Dim datLoopDate As Date
		Dim datAdd As Date
		
		Dim objWeek As clsCompanyWeek
		Dim objTwoWeek As Object
		Dim objFourWeek As clsCompanyFourWeek
		Dim objMonth As clsCompanyMonth
		Dim intLoopCounter As Integer
		Dim booExit As Boolean
		
		
		' These placeholders stay in place when the guard below fails, when the combo's
		' SelectedIndex is -1, or when no candidate reaches the selected position.
		lblStagingDeferalWeekly.Text = "(dd/MM/yyyy)"
		
		lblStagingDeferal2Weekly.Text = "(dd/MM/yyyy)"
		
		lblStagingDeferal4Weekly.Text = "(dd/MM/yyyy)"
		
		lblStagingDeferalMonthly.Text = "(dd/MM/yyyy)"
		
		' The labels are only recalculated when the staging text parses as a date, the checkbox is
		' ticked, and the text is not the module's "not defined" marker.
		If IsDate(mecStagingDate.Text) And chkAllowTalmevikToAssessWorkers.Checked Then
			If mecStagingDate.Text <> modGeneric.DateNotDefined Then
				
				' datUseDate is the upper bound for the collection and extrapolation stages: three
				' months after the staging date, less one day. For example, a staging date on the
				' 15th gives the 14th, three months later. DateAdd clamps a month step to the last
				' valid day, so a staging date on the 30th of November becomes the last day of
				' February, less one day.
				datUseDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, DateAdd(Microsoft.VisualBasic.DateInterval.Month, 3, CDate(mecStagingDate.Text)))
				' This branch aligns candidates to the periods that ReturnStartandEndTaxWeek
				' returns. The Else branch further down uses each period's PayDate or end date
				' instead.
				If radPRPAlignTaxPeriod.Checked = True Then
					' Stage 1 runs only for staging dates before the first cut-off. It builds
					' 7-day steps anchored on the day after the second date returned for the first
					' week in the collection.
					If CDate2Julian(mecStagingDate.Text) < CDate2Julian(CDate("01/04/2017")) Then
						ReturnStartandEndTaxWeek(mcolCompanyWeeks.Item(1).WeekNumber, datTempDate, datCurrentDate, "Weekly")
						datExternalDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datCurrentDate)
						
						datLoopDate = datExternalDate
						' The loop steps back one week at a time until the date is strictly before
						' the staging date. A step landing exactly on the staging date is
						' therefore also stepped past.
						Do Until CDate2Julian(datLoopDate) < CDate2Julian(mecStagingDate.Text)
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -7, datLoopDate)
						Loop 
						' Moving forward one week gives the first step date on or after the
						' staging date. That date is candidate number 0.
						datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 7, datLoopDate)
						' Candidates are counted until the second cut-off. If none matches,
						' intLoopCounter keeps its value, and stage 2 continues numbering from
						' there. For example, with SelectedIndex 3 and two stage 1 dates, the
						' second qualifying week in stage 2 is chosen.
						Do While CDate2Julian(datLoopDate) < CDate2Julian(CDate("06/04/2017"))
							If intLoopCounter = cboWeeks.SelectedIndex Then
								lblStagingDeferalWeekly.Text = datLoopDate
								booExit = True
								Exit Do
							End If
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 7, datLoopDate)
							intLoopCounter = intLoopCounter + 1
						Loop 
					End If
					
					' booExit is set only when stage 1 has already filled the label. In that case
					' both later stages are skipped.
					If Not (booExit) Then
						' Stage 2 treats each collection week as a candidate when its returned
						' start date is after the staging date and its WeekEndDate falls no later
						' than datUseDate. Weeks that fail this test are not counted.
						For Each objWeek In mcolCompanyWeeks.CollectionObj
							ReturnStartandEndTaxWeek(objWeek.WeekNumber, datTempDate, datCurrentDate, "Weekly")
							If CDate2Julian(datTempDate) > CDate2Julian(mecStagingDate.Text) And (CDate2Julian(objWeek.WeekEndDate) <= CDate2Julian(datUseDate)) Then
								If intLoopCounter = cboWeeks.SelectedIndex Then
									lblStagingDeferalWeekly.Text = datTempDate
									booExit = True
									Exit For
								Else 
									intLoopCounter = intLoopCounter + 1
								End If
							End If
						Next objWeek
						If Not (booExit) Then
							' Stage 3 extrapolates past the collection, starting from the last
							' week's returned start date. This lets a SelectedIndex beyond the
							' collection's qualifying weeks still resolve to a date.
							ReturnStartandEndTaxWeek(mcolCompanyWeeks.Item(mcolCompanyWeeks.Count).WeekNumber, datTempDate, datCurrentDate, "Weekly")
							' The bound is tested before each step. A SelectedIndex of -1 skips
							' the loop entirely, so the placeholder text remains.
							Do While booExit = False And cboWeeks.SelectedIndex <> -1 And CDate2Julian(datTempDate) <= CDate2Julian(datUseDate)
								datTempDate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 1, datTempDate)
								' If extrapolation is still on or before the staging date, whole
								' weeks are added until it is no earlier than the staging date.
								' The candidate is then counted.
								If CDate2Julian(datTempDate) <= CDate2Julian(mecStagingDate.Text) Then
									Do While CDate2Julian(datTempDate) < CDate2Julian(mecStagingDate.Text)
										datTempDate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 1, datTempDate)
									Loop 
								End If
								If intLoopCounter = cboWeeks.SelectedIndex Then
									lblStagingDeferalWeekly.Text = datTempDate
									booExit = True
								End If
								' In this stage the counter advances on every pass, including the
								' matching one. The loop ends through booExit or the datUseDate
								' bound.
								intLoopCounter = intLoopCounter + 1
							Loop 
						End If
					End If
					' The counter and flag are reset so that each frequency numbers its own
					' candidates from 0.
					intLoopCounter = 0
					booExit = False
					If CDate2Julian(mecStagingDate.Text) < CDate2Julian(CDate("01/04/2017")) Then
						' The two-weekly block repeats the weekly stages with 14-day steps, 2-week
						' extrapolation and "2-weekly" periods. objTwoWeek is typed Object, so its
						' properties are resolved late, which Option Strict Off permits.
						ReturnStartandEndTaxWeek(mcolCompanyTwoWeeks.Item(1).WeekNumber, datTempDate, datCurrentDate, "2-weekly")
						datExternalDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datCurrentDate)
						
						datLoopDate = datExternalDate
						Do Until CDate2Julian(datLoopDate) < CDate2Julian(mecStagingDate.Text)
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -14, datLoopDate)
						Loop 
						datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 14, datLoopDate)
						Do While CDate2Julian(datLoopDate) < CDate2Julian(CDate("06/04/2017"))
							If intLoopCounter = cboTwoWeeks.SelectedIndex Then
								lblStagingDeferal2Weekly.Text = datLoopDate
								booExit = True
								Exit Do
							End If
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 14, datLoopDate)
							intLoopCounter = intLoopCounter + 1
						Loop 
					End If
					
					If Not (booExit) Then
						For Each objTwoWeek In mcolCompanyTwoWeeks.CollectionObj
							ReturnStartandEndTaxWeek(objTwoWeek.WeekNumber, datTempDate, datCurrentDate, "2-weekly")
							If CDate2Julian(datTempDate) > CDate2Julian(mecStagingDate.Text) And (CDate2Julian(objTwoWeek.WeekEndDate) <= CDate2Julian(datUseDate)) Then
								If intLoopCounter = cboTwoWeeks.SelectedIndex Then
									ReturnStartandEndTaxWeek(objTwoWeek.WeekNumber, datTempDate, datCurrentDate, "2-weekly")
									lblStagingDeferal2Weekly.Text = datTempDate
									booExit = True
									Exit For
								Else 
									intLoopCounter = intLoopCounter + 1
								End If
							End If
						Next objTwoWeek
						If Not (booExit) Then
							ReturnStartandEndTaxWeek(mcolCompanyTwoWeeks.Item(mcolCompanyTwoWeeks.Count).WeekNumber, datTempDate, datCurrentDate, "2-weekly")
							Do While booExit = False And cboTwoWeeks.SelectedIndex <> -1 And (CDate2Julian(datTempDate) <= CDate2Julian(datUseDate))
								datTempDate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 2, datTempDate)
								If CDate2Julian(datTempDate) <= CDate2Julian(mecStagingDate.Text) Then
									Do While CDate2Julian(datTempDate) < CDate2Julian(mecStagingDate.Text)
										datTempDate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 2, datTempDate)
									Loop 
								End If
								If intLoopCounter = cboTwoWeeks.SelectedIndex Then
									lblStagingDeferal2Weekly.Text = datTempDate
									booExit = True
								End If
								intLoopCounter = intLoopCounter + 1
							Loop 
						End If
					End If
					intLoopCounter = 0
					booExit = False
					' Only the four-weekly block in this branch is guarded on the combo selection.
					' With no selection, its label is cleared to empty text instead of keeping the
					' placeholder.
					If cboFourWeeks.SelectedIndex <> -1 Then
						If CDate2Julian(mecStagingDate.Text) < CDate2Julian(CDate("01/04/2017")) Then
							ReturnStartandEndTaxWeek(mcolCompanyFourWeeks.Item(1).WeekNumber, datTempDate, datCurrentDate, "4-weekly")
							datExternalDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datCurrentDate)
							
							datLoopDate = datExternalDate
							Do Until CDate2Julian(datLoopDate) < CDate2Julian(mecStagingDate.Text)
								datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -28, datLoopDate)
							Loop 
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 28, datLoopDate)
							Do While CDate2Julian(datLoopDate) < CDate2Julian(CDate("06/04/2017"))
								If intLoopCounter = cboFourWeeks.SelectedIndex Then
									lblStagingDeferal4Weekly.Text = datLoopDate
									booExit = True
									Exit Do
								End If
								datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 28, datLoopDate)
								intLoopCounter = intLoopCounter + 1
							Loop 
						End If
						
						If Not (booExit) Then
							For Each objFourWeek In mcolCompanyFourWeeks.CollectionObj
								ReturnStartandEndTaxWeek(objFourWeek.WeekNumber, datTempDate, datCurrentDate, "4-weekly")
								If CDate2Julian(datTempDate) > CDate2Julian(mecStagingDate.Text) And (CDate2Julian(objFourWeek.WeekEndDate) <= CDate2Julian(datUseDate)) Then
									If intLoopCounter = cboFourWeeks.SelectedIndex Then
										ReturnStartandEndTaxWeek(objFourWeek.WeekNumber, datTempDate, datCurrentDate, "4-weekly")
										lblStagingDeferal4Weekly.Text = datTempDate
										booExit = True
										Exit For
									Else 
										intLoopCounter = intLoopCounter + 1
									End If
								End If
							Next objFourWeek
							If Not (booExit) Then
								ReturnStartandEndTaxWeek(mcolCompanyFourWeeks.Item(mcolCompanyFourWeeks.Count).WeekNumber, datTempDate, datCurrentDate, "4-weekly")
								Do While booExit = False And cboFourWeeks.SelectedIndex <> -1 And CDate2Julian(datTempDate) <= CDate2Julian(datUseDate)
									datTempDate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 4, datTempDate)
									If CDate2Julian(datTempDate) <= CDate2Julian(mecStagingDate.Text) Then
										Do While CDate2Julian(datTempDate) < CDate2Julian(mecStagingDate.Text)
											datTempDate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 4, datTempDate)
										Loop 
									End If
									If intLoopCounter = cboFourWeeks.SelectedIndex Then
										lblStagingDeferal4Weekly.Text = datTempDate
										booExit = True
									End If
									intLoopCounter = intLoopCounter + 1
								Loop 
							End If
						End If
					Else 
						lblStagingDeferal4Weekly.Text = ""
					End If
					
					intLoopCounter = 0
					booExit = False
					If CDate2Julian(mecStagingDate.Text) < CDate2Julian(CDate("01/04/2017")) Then
						ReturnStartandEndTaxWeek(mcolCompanyMonths.Item(1).MonthNumber, datTempDate, datCurrentDate, "Monthly")
						' The monthly stage 1 anchor is one month before the day after the first
						' month's returned second date. The anchor is then stepped back and
						' forward by whole months, as the weekly blocks do with days.
						datExternalDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, -1, DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datCurrentDate))
						datLoopDate = datExternalDate
						Do Until CDate2Julian(datLoopDate) < CDate2Julian(mecStagingDate.Text)
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, -1, datLoopDate)
						Loop 
						datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, datLoopDate)
						Do While CDate2Julian(datLoopDate) < CDate2Julian(CDate("06/04/2017"))
							If intLoopCounter = cboMonthly.SelectedIndex Then
								lblStagingDeferalMonthly.Text = datLoopDate
								booExit = True
								Exit Do
							End If
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, datLoopDate)
							intLoopCounter = intLoopCounter + 1
						Loop 
					End If
					
					If Not (booExit) Then
						For Each objMonth In mcolCompanyMonths.CollectionObj
							' Monthly candidates are tested on the day after MonthEndDate rather
							' than on the returned start date. The label, however, shows the start
							' date returned for the matched month.
							If CDate2Julian(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, objMonth.MonthEndDate)) > CDate2Julian(mecStagingDate.Text) And (CDate2Julian(objMonth.MonthEndDate) <= CDate2Julian(datUseDate)) Then
								If intLoopCounter = cboMonthly.SelectedIndex Then
									ReturnStartandEndTaxWeek(objMonth.MonthNumber, datTempDate, datCurrentDate, "Monthly")
									lblStagingDeferalMonthly.Text = datTempDate
									booExit = True
									Exit For
								Else 
									intLoopCounter = intLoopCounter + 1
								End If
							End If
						Next objMonth
						If Not (booExit) Then
							ReturnStartandEndTaxWeek(mcolCompanyMonths.Item(mcolCompanyMonths.Count).MonthNumber, datTempDate, datCurrentDate, "Monthly")
							Do While booExit = False And cboMonthly.SelectedIndex <> -1 And CDate2Julian(datTempDate) <= CDate2Julian(datUseDate)
								' Month steps use DateAdd. A start date on the 31st therefore
								' clamps to the last day of shorter months, and later steps stay
								' on that smaller day number.
								datTempDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, datTempDate)
								If CDate2Julian(datTempDate) <= CDate2Julian(mecStagingDate.Text) Then
									Do While CDate2Julian(datTempDate) < CDate2Julian(mecStagingDate.Text)
										datTempDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, datTempDate)
									Loop 
								End If
								If intLoopCounter = cboMonthly.SelectedIndex Then
									lblStagingDeferalMonthly.Text = datTempDate
									booExit = True
								End If
								intLoopCounter = intLoopCounter + 1
							Loop 
						End If
					End If
				Else 
					' In this branch each candidate is the day after the period's PayDate or end
					' date. radAlignPayslipDate decides which of the two dates is used throughout.
					If CDate2Julian(mecStagingDate.Text) < CDate2Julian(CDate("01/04/2017")) Then
						If radAlignPayslipDate.Checked = True Then
							datExternalDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, mcolCompanyWeeks.Item(1).PayDate)
						Else 
							datExternalDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, mcolCompanyWeeks.Item(1).WeekEndDate)
						End If
						
						datLoopDate = datExternalDate
						' The weekly anchor is the day after the first week's chosen date. It is
						' walked back until it is before the staging date, then forward one week,
						' as in the tax branch.
						Do Until CDate2Julian(datLoopDate) < CDate2Julian(mecStagingDate.Text)
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -7, datLoopDate)
						Loop 
						datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 7, datLoopDate)
						Do While CDate2Julian(datLoopDate) < CDate2Julian(CDate("06/04/2017"))
							If intLoopCounter = cboWeeks.SelectedIndex Then
								lblStagingDeferalWeekly.Text = datLoopDate
								booExit = True
								Exit Do
							End If
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 7, datLoopDate)
							intLoopCounter = intLoopCounter + 1
						Loop 
					End If
					
					If Not (booExit) Then
						For Each objWeek In mcolCompanyWeeks.CollectionObj
							If radAlignPayslipDate.Checked = True Then
								datPeriodDate = objWeek.PayDate
							Else 
								datPeriodDate = objWeek.WeekEndDate
							End If
							' A week qualifies when the day after its chosen date is after the
							' staging date, and the chosen date itself is no later than
							' datUseDate. The label shows that following day.
							If CDate2Julian(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datPeriodDate)) > CDate2Julian(mecStagingDate.Text) And (CDate2Julian(datPeriodDate) <= CDate2Julian(datUseDate)) Then
								If intLoopCounter = cboWeeks.SelectedIndex Then
									lblStagingDeferalWeekly.Text = CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datPeriodDate))
									booExit = True
									Exit For
								Else 
									intLoopCounter = intLoopCounter + 1
								End If
							End If
						Next objWeek
						If Not (booExit) Then
							If radAlignPayslipDate.Checked = True Then
								datAdd = mcolCompanyWeeks.Item(mcolCompanyWeeks.Count).PayDate
							Else 
								datAdd = mcolCompanyWeeks.Item(mcolCompanyWeeks.Count).WeekEndDate
							End If
							' Extrapolation starts from the last week's chosen date. Each step
							' adds a week, and the label shows the day after the stepped date.
							Do While booExit = False And cboWeeks.SelectedIndex <> -1 And CDate2Julian(datAdd) <= CDate2Julian(datUseDate)
								datAdd = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 1, datAdd)
								If CDate2Julian(datAdd) <= CDate2Julian(mecStagingDate.Text) Then
									Do While CDate2Julian(datAdd) < CDate2Julian(mecStagingDate.Text)
										datAdd = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 1, datAdd)
									Loop 
								End If
								If intLoopCounter = cboWeeks.SelectedIndex Then
									lblStagingDeferalWeekly.Text = CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datAdd))
									booExit = True
								End If
								intLoopCounter = intLoopCounter + 1
							Loop 
						End If
					End If
					' The two-weekly and four-weekly blocks below mirror the weekly block, with
					' 14-day and 28-day anchors and 2-week and 4-week extrapolation steps.
					intLoopCounter = 0
					booExit = False
					If CDate2Julian(mecStagingDate.Text) < CDate2Julian(CDate("01/04/2017")) Then
						If radAlignPayslipDate.Checked = True Then
							datExternalDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, mcolCompanyTwoWeeks.Item(1).PayDate)
						Else 
							datExternalDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, mcolCompanyTwoWeeks.Item(1).WeekEndDate)
						End If
						datLoopDate = datExternalDate
						Do Until CDate2Julian(datLoopDate) < CDate2Julian(mecStagingDate.Text)
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -14, datLoopDate)
						Loop 
						datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 14, datLoopDate)
						Do While CDate2Julian(datLoopDate) < CDate2Julian(CDate("06/04/2017"))
							If intLoopCounter = cboTwoWeeks.SelectedIndex Then
								lblStagingDeferal2Weekly.Text = datLoopDate
								booExit = True
								Exit Do
							End If
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 14, datLoopDate)
							intLoopCounter = intLoopCounter + 1
						Loop 
					End If
					
					If Not (booExit) Then
						For Each objTwoWeek In mcolCompanyTwoWeeks.CollectionObj
							If radAlignPayslipDate.Checked = True Then
								datPeriodDate = objTwoWeek.PayDate
							Else 
								datPeriodDate = objTwoWeek.WeekEndDate
							End If
							If CDate2Julian(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datPeriodDate)) > CDate2Julian(mecStagingDate.Text) And (CDate2Julian(datPeriodDate) <= CDate2Julian(datUseDate)) Then
								If intLoopCounter = cboTwoWeeks.SelectedIndex Then
									lblStagingDeferal2Weekly.Text = CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datPeriodDate))
									booExit = True
									Exit For
								Else 
									intLoopCounter = intLoopCounter + 1
								End If
							End If
						Next objTwoWeek
						If Not (booExit) Then
							If radAlignPayslipDate.Checked = True Then
								datAdd = mcolCompanyTwoWeeks.Item(mcolCompanyTwoWeeks.Count).PayDate
							Else 
								datAdd = mcolCompanyTwoWeeks.Item(mcolCompanyTwoWeeks.Count).WeekEndDate
							End If
							
							Do While booExit = False And cboTwoWeeks.SelectedIndex <> -1 And (CDate2Julian(datAdd) <= CDate2Julian(datUseDate))
								datAdd = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 2, datAdd)
								If CDate2Julian(datAdd) <= CDate2Julian(mecStagingDate.Text) Then
									Do While CDate2Julian(datAdd) < CDate2Julian(mecStagingDate.Text)
										datAdd = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 2, datAdd)
									Loop 
								End If
								If intLoopCounter = cboTwoWeeks.SelectedIndex Then
									lblStagingDeferal2Weekly.Text = CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datAdd))
									booExit = True
								End If
								intLoopCounter = intLoopCounter + 1
							Loop 
						End If
					End If
					intLoopCounter = 0
					booExit = False
					If CDate2Julian(mecStagingDate.Text) < CDate2Julian(CDate("01/04/2017")) Then
						If radAlignPayslipDate.Checked = True Then
							datExternalDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, mcolCompanyFourWeeks.Item(1).PayDate)
						Else 
							datExternalDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, mcolCompanyFourWeeks.Item(1).WeekEndDate)
						End If
						datLoopDate = datExternalDate
						Do Until CDate2Julian(datLoopDate) < CDate2Julian(mecStagingDate.Text)
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -28, datLoopDate)
						Loop 
						datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 28, datLoopDate)
						Do While CDate2Julian(datLoopDate) < CDate2Julian(CDate("06/04/2017"))
							If intLoopCounter = cboFourWeeks.SelectedIndex Then
								lblStagingDeferal4Weekly.Text = datLoopDate
								booExit = True
								Exit Do
							End If
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 28, datLoopDate)
							intLoopCounter = intLoopCounter + 1
						Loop 
					End If
					
					If Not (booExit) Then
						For Each objFourWeek In mcolCompanyFourWeeks.CollectionObj
							If radAlignPayslipDate.Checked = True Then
								datPeriodDate = objFourWeek.PayDate
							Else 
								datPeriodDate = objFourWeek.WeekEndDate
							End If
							If CDate2Julian(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datPeriodDate)) > CDate2Julian(mecStagingDate.Text) And (CDate2Julian(datPeriodDate) <= CDate2Julian(datUseDate)) Then
								If intLoopCounter = cboFourWeeks.SelectedIndex Then
									lblStagingDeferal4Weekly.Text = CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datPeriodDate))
									booExit = True
									Exit For
								Else 
									intLoopCounter = intLoopCounter + 1
								End If
							End If
						Next objFourWeek
						If Not (booExit) Then
							If radAlignPayslipDate.Checked = True Then
								datAdd = mcolCompanyFourWeeks.Item(mcolCompanyFourWeeks.Count).PayDate
							Else 
								datAdd = mcolCompanyFourWeeks.Item(mcolCompanyFourWeeks.Count).WeekEndDate
							End If
							Do While booExit = False And cboFourWeeks.SelectedIndex <> -1 And CDate2Julian(datAdd) <= CDate2Julian(datUseDate)
								datAdd = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 4, datAdd)
								If CDate2Julian(datAdd) <= CDate2Julian(mecStagingDate.Text) Then
									Do While CDate2Julian(datAdd) < CDate2Julian(mecStagingDate.Text)
										datAdd = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 4, datAdd)
									Loop 
								End If
								If intLoopCounter = cboFourWeeks.SelectedIndex Then
									lblStagingDeferal4Weekly.Text = CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datAdd))
									booExit = True
								End If
								intLoopCounter = intLoopCounter + 1
							Loop 
						End If
					End If
					intLoopCounter = 0
					booExit = False
					If CDate2Julian(mecStagingDate.Text) < CDate2Julian(CDate("01/04/2017")) Then
						If radAlignPayslipDate.Checked = True Then
							' The anchor is the chosen date minus its month's length, plus one
							' day. A date on the last day of a 31-day month gives the 1st of that
							' month. A date on the 15th of March gives the 14th of February.
							datExternalDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, (System.DateTime.DaysInMonth(Year(mcolCompanyMonths.Item(1).PayDate), Month(mcolCompanyMonths.Item(1).PayDate)) * -1) + 1, mcolCompanyMonths.Item(1).PayDate)
						Else 
							datExternalDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, (System.DateTime.DaysInMonth(Year(mcolCompanyMonths.Item(1).MonthEndDate), Month(mcolCompanyMonths.Item(1).MonthEndDate)) * -1) + 1, mcolCompanyMonths.Item(1).MonthEndDate)
						End If
						datLoopDate = datExternalDate
						' This loop stops once the date is on or before the staging date. An
						' anchor equal to the staging date is kept, which differs from the Do
						' Until form used in the other blocks.
						Do While CDate2Julian(datLoopDate) > CDate2Julian(mecStagingDate.Text)
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, -1, datLoopDate)
						Loop 
						datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, datLoopDate)
						Do While CDate2Julian(datLoopDate) < CDate2Julian(CDate("06/04/2017"))
							If intLoopCounter = cboMonthly.SelectedIndex Then
								lblStagingDeferalMonthly.Text = datLoopDate
								booExit = True
								Exit Do
							End If
							datLoopDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, datLoopDate)
							intLoopCounter = intLoopCounter + 1
						Loop 
					End If
					
					If Not (booExit) Then
						For Each objMonth In mcolCompanyMonths.CollectionObj
							If radAlignPayslipDate.Checked = True Then
								datPeriodDate = objMonth.PayDate
							Else 
								datPeriodDate = objMonth.MonthEndDate
							End If
							If CDate2Julian(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datPeriodDate)) > CDate2Julian(mecStagingDate.Text) And (CDate2Julian(datPeriodDate) <= CDate2Julian(datUseDate)) Then
								If intLoopCounter = cboMonthly.SelectedIndex Then
									lblStagingDeferalMonthly.Text = CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datPeriodDate))
									booExit = True
									Exit For
								Else 
									intLoopCounter = intLoopCounter + 1
								End If
							End If
						Next objMonth
						If Not (booExit) Then
							If radAlignPayslipDate.Checked = True Then
								datAdd = mcolCompanyMonths.Item(mcolCompanyMonths.Count).PayDate
							Else 
								datAdd = mcolCompanyMonths.Item(mcolCompanyMonths.Count).MonthEndDate
							End If
							Do While booExit = False And cboMonthly.SelectedIndex <> -1 And CDate2Julian(datAdd) <= CDate2Julian(datUseDate)
								' Adds the day count of the month that follows datAdd, so a
								' month-end date moves to the next month-end. For example, the
								' last day of January gains 28 days in a non-leap year and lands
								' on the last day of February. Year is taken from datAdd, which is
								' still correct for December, since January always has 31 days.
								datAdd = DateAdd(Microsoft.VisualBasic.DateInterval.Day, System.DateTime.DaysInMonth(Year(datAdd), Month(DateAdd(DateInterval.Day, 1, datAdd))), datAdd)
								If CDate2Julian(datAdd) <= CDate2Julian(mecStagingDate.Text) Then
									Do While CDate2Julian(datAdd) < CDate2Julian(mecStagingDate.Text)
										' The catch-up uses plain month steps rather than day
										' counts. A date on the 28th therefore stays on the 28th
										' in later months.
										datAdd = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, datAdd)
									Loop 
								End If
								If intLoopCounter = cboMonthly.SelectedIndex Then
									lblStagingDeferalMonthly.Text = CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datAdd))
									booExit = True
								End If
								intLoopCounter = intLoopCounter + 1
							Loop 
						End If
					End If
				End If
			End If
		End If
		
		' Reached only when no runtime error occurred. Labels left at the placeholder still count
		' as success.
		PopulateDeferalLabels = True
		
		Exit Function
		
ErrorLabel: 
		
		' An error whose source is the project name is relabelled with this form and function, so
		' the caller can see where it arose. Sources set by other components are passed through
		' unchanged.
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCompany.PopulateDeferalLabels"
		End If
		
		' Re-raises with the original number and description, so the error propagates to the
		' caller.
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
End Class
