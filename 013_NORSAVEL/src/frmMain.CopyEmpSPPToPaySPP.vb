Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BRASAVEL
Imports DORVAVO
Imports TelreNia1718
Imports GalneRen1718
Imports GalneRen1718.Generic
Imports BELDAVO
Imports NorteTor

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Global Constants/Variables"

#End Region

#Region " Others "

#End Region

#Region "Class Variables"

#End Region

#Region "Support routines for populating the function text boxes"

	'------------------------------------------------------------------------------
	'
	' Purpose: This routine copy the EmployeeSPP data SPPData to the Pay SPP data
	'
	' Inputs: ByVal vobjEmployeeSPP As clsEmployeeSPP - a class holding the EmployeeSPP data
	'
	' Outputs: vobjEmployeeSPP.AverageWeeklyEarnings is updated
	'------------------------------------------------------------------------------
	Public Function CopyEmpSPPToPaySPP(ByVal vobjEmployeeSPP As VELRERIX.clsEmployeeSPP) As Boolean

		Dim mcolPaySPPStatutoryPayPeriods As clsPaySPPs
		Dim dtmStartOfWorkingWeek As Date
		Dim dtmSearchDate As Date
		Dim dtmQualifyingWeek As Date
		Dim mdtmStartOfWeek As Date
		Dim mdtmEndOfWeek As Date
		Dim mdtmLastPayStartOfWeek As Date
		Dim mdtmLastPayEndOfWeek As Date
		Dim dblMinimumSPPRate As Double
		Dim blnUseActualPregnancyDetails As Boolean
		Dim mdoubNormalWeeklyEntitlement As Double
		Dim mdoubAdditionalEntitlement As Double
		Dim mblnRecalculateSPP As Boolean
		Dim mintCount As Integer
		Dim mintMaxCount As Integer
		Dim mdblAverageWeeklyEarnings As Double
		Dim mintPayYearAverage As Integer
		Dim maxDate As Date
		Dim frmWork As frmAverageWeeklyEarnings
		Dim mdtSearchDate As Date
		Dim payex As New PAYEX
		Dim mstrMessage As String

		Dim mobjEmployeeSPP As VELRERIX.clsEmployeeSPP
		Dim lclsLastYearPays As clsLastYearPays
		Dim dtmEndOfLastSPPWorked As Date
		Dim lblExpected As Boolean

		On Error GoTo procError

		'UPGRADE_WARNING: Couldn't resolve default property of object mobjEmployeeSPP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mobjEmployeeSPP = vobjEmployeeSPP

		' Any leave date other than 1/1/1800 becomes the SPP stop date. Weeks ending after leaving
		' are then marked not due below.
		If gobjGlobalData.CurrentEmployee.LeaveDate <> #1/1/1800# Then
			mobjEmployeeSPP.SPPStop = gobjGlobalData.CurrentEmployee.LeaveDate
		End If

		If mobjEmployeeSPP.Adoption Then
			If mobjEmployeeSPP.MatchNotified <> DateNotDefined Then
				dtmQualifyingWeek = mobjEmployeeSPP.MatchNotified
				' The qualifying week starts on the Sunday on or before match notification. A
				' Wednesday notification steps back 3 days.
				Do Until Weekday(dtmQualifyingWeek) = vbSunday
					dtmQualifyingWeek = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, dtmQualifyingWeek)
				Loop
			End If

			' This flag is only set for adoption. It only chooses the placement-date message over
			' the date-of-birth one.
			blnUseActualPregnancyDetails = True
		Else

			If mobjEmployeeSPP.ExpectedDate <> DateNotDefined Then
				dtmSearchDate = mobjEmployeeSPP.ExpectedDate
				Do Until Weekday(dtmSearchDate) = vbSunday
					dtmSearchDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, dtmSearchDate)
				Loop

				' 105 days is 15 weeks back from the Sunday on or before the expected date. For
				' example, an expected Thursday steps back 4 days to Sunday, then 15 weeks more.
				dtmQualifyingWeek = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -105, dtmSearchDate)
			End If
		End If

		' The first week starts at the notified leave start, or else the actual date. This is set
		' only when both actual and expected dates exist; with neither set, the later start-date
		' check decides whether any week is tried.
		If (mobjEmployeeSPP.ActualDate <> DateNotDefined) Then
			If mobjEmployeeSPP.ExpectedDate <> DateNotDefined Then
				If mobjEmployeeSPP.NotifiedLeaveStart <> DateNotDefined Then
					mdtmStartOfWeek = mobjEmployeeSPP.NotifiedLeaveStart
				Else
					mdtmStartOfWeek = mobjEmployeeSPP.ActualDate
				End If

				mdtmEndOfWeek = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, mdtmStartOfWeek)
			End If
		Else
			mdtmStartOfWeek = mobjEmployeeSPP.ExpectedDate
			mdtmEndOfWeek = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, mdtmStartOfWeek)
			lblExpected = True
		End If

		' Zero or negative stored earnings are treated as not known, so they are worked out again
		' for the first week added.
		If mobjEmployeeSPP.AverageWeeklyEarnings > 0 Then
			AverageWeeklyEarningsSPP = mobjEmployeeSPP.AverageWeeklyEarnings
		Else
			AverageWeeklyEarningsSPP = 0
		End If

		With mcolPaySPPs

			' Starts from the day before this pay date, then asks for the previous pay date of the
			' same employee.
			dtmEndOfLastSPPWorked = mObjPay.PayDate
			dtmEndOfLastSPPWorked = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, dtmEndOfLastSPPWorked)

			Call FindPreviousPayDate(dtmEndOfLastSPPWorked, mObjPay.FKEmployee)

			' 1/1/1800 here means no earlier pay was found this year. The date then falls back to
			' the latest last-year pay record, taken as the last item in that collection.
			If dtmEndOfLastSPPWorked = #1/1/1800# Then
				'Get the last date worked from 30/06/2013 bakpays
				lclsLastYearPays = New clsLastYearPays
				If gobjVELRERIX.TorteTecSelectLastYearPaysLatestbyEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, lclsLastYearPays) Then
					dtmEndOfLastSPPWorked = lclsLastYearPays(lclsLastYearPays.Count).PayDate
				End If
			End If

			' Each pass handles one week and then moves on seven days.
			For mintCount = 0 To 1 '2 is to allow for multiple occurrences of SPP in a taxmonth
				If mdtmStartOfWeek <> DateNotDefined Then

					' A week counts only if it ends by this pay date and after the last pay
					' already run. This stops a week being paid twice across runs.
					If mdtmEndOfWeek <= mObjPay.PayDate And mdtmEndOfWeek > dtmEndOfLastSPPWorked Then
						ReturnSundayInWeek("06/04/2017", dtmStartOfWorkingWeek)
						' Weeks that start before the new tax year take rates from the previous
						' year. Rates reload only when the year changes, so the second pass can
						' reuse the first pass's minimum rate.
						If mdtmStartOfWeek < dtmStartOfWorkingWeek Then
							With payex
								' The first four characters of the tax year string are taken as
								' its starting year.
								If .TaxYear <> CInt(LeftString(gobjGlobalData.TaxYear, 4)) - 1 Then
									.TaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4)) - 1
									.PAYErr = 32767
									.PayDate = 0
									Call .NIC()
									Call .OSPPRATES()
									' A nonzero error from the rate calls is raised and then
									' passed to the caller by the handler below.
									If .PAYErr Then
										Call Err.Raise(vbObjectError + 1, "frmMain.CopyEmpSPPToPaySPP", "Error " & CStr(.PAYErr) & " occurred in PAYE1718.DLL")
									End If

									dblMinimumSPPRate = CDbl(payex.OSPPLower)
								End If
							End With
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object payex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							With payex
								If .TaxYear <> CInt(LeftString(gobjGlobalData.TaxYear, 4)) Then
									.TaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4))
									.PAYErr = 32767
									.PayDate = 0
									Call .NIC()
									Call .OSPPRATES()
									If .PAYErr Then
										Call Err.Raise(vbObjectError + 1, "frmMain.CopyEmpSPPToPaySPP", "Error " & CStr(.PAYErr) & " occurred in PAYE1718.DLL")
									End If

									dblMinimumSPPRate = CDbl(payex.OSPPLower)
								End If
							End With
						End If

						' With only an expected date there is no real week to pay. The run logs an
						' anomaly and leaves the loop before any row is added, but the earnings
						' are still written back.
						If lblExpected Then
							If blnUseActualPregnancyDetails Then
								mstrMessage = "To pay SPP, an actual Placement Date is required"
								Call DisplayInformationMessage(mstrMessage)
								Call InsertReportPayAnomalyRecord(gobjGlobalData.CurrentEmployee.Surname & ", " & gobjGlobalData.CurrentEmployee.Forenames, gobjGlobalData.CurrentEmployee.StaffNo, mstrMessage, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
							Else
								mstrMessage = "To pay SPP, an actual Date of Birth is required"
								Call DisplayInformationMessage(mstrMessage)
								Call InsertReportPayAnomalyRecord(gobjGlobalData.CurrentEmployee.Surname & ", " & gobjGlobalData.CurrentEmployee.Forenames, gobjGlobalData.CurrentEmployee.StaffNo, mstrMessage, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
							End If
							Exit For
						End If

						'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						.Add("")

						BasicPayAdjustment = CInt((vobjEmployeeSPP.BasicAdjustment))

						' The AverageWeeklyEarningsSPP may have already been entered by the user.

						If Me.AverageWeeklyEarningsSPP = 0 Then

							' The earnings search ends on the Saturday closing the qualifying
							' week, six days after its Sunday.
							mdtSearchDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, dtmQualifyingWeek)

							' If earnings cannot be worked out from pay history, the user enters
							' them in a dialog.
							If Not CalculateAverageWeeklyEarnings(mdblAverageWeeklyEarnings, mdtSearchDate, mObjPay.FKEmployee, CInt(mObjPay.TaxWM), mintPayYearAverage, False) Then

								frmWork = New frmAverageWeeklyEarnings
								frmWork.SearchDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, dtmQualifyingWeek)

								Call frmWork.ShowDialog()

								Me.AverageWeeklyEarningsSPP = frmWork.AverageWeeklyEarnings
								frmWork.Dispose()

							Else
								If AverageWeeklyEarningsSPP <> -1 Then
									AverageWeeklyEarningsSPP = mdblAverageWeeklyEarnings
								End If
							End If
						End If
						'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().FKPay. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						.Item(.Count).FKPay = CInt(mObjPay.PKPay)
						' Earnings below the LEL mean no SPP for the week. The row is kept with
						' amount 0 and a reason.
						If AverageWeeklyEarningsSPP < vobjEmployeeSPP.LEL Then
							'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Item(.Count).SPPAmount = 0
							'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDueReason. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Item(.Count).SPPNotDueReason = "Employee's average weekly earnings are less than the LEL"
							'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Item(.Count).SPPNotDue = True
							'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPStartDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Item(.Count).SPPStartDate = mdtmStartOfWeek
							'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPEndDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Item(.Count).SPPEndDate = mdtmEndOfWeek
						Else
							' Pays 90% of average weekly earnings when that is below the flat
							' rate, otherwise the flat rate. Adding 0.005 before rounding pushes
							' halves up: earnings of 123.45 give 111.105, which becomes 111.11.
							' Zero earnings skip this branch and get the flat rate.
							If ((AverageWeeklyEarningsSPP * 0.9) < dblMinimumSPPRate And AverageWeeklyEarningsSPP <> 0) Then
								'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								.Item(.Count).SPPAmount = Math.Round(AverageWeeklyEarningsSPP * 0.9 + 0.005, 2)
							Else
								'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								.Item(.Count).SPPAmount = dblMinimumSPPRate
							End If
							'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Item(.Count).SPPNotDue = False
							'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPStartDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Item(.Count).SPPStartDate = mdtmStartOfWeek
							'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPEndDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Item(.Count).SPPEndDate = mdtmEndOfWeek
							'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDueReason. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Item(.Count).SPPNotDueReason = ""
						End If

						' A stop date before the week end overrides any amount set above, whatever
						' the earnings.
						If vobjEmployeeSPP.SPPStop > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE And vobjEmployeeSPP.SPPStop < mdtmEndOfWeek Then
							'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Item(.Count).SPPNotDue = True
							'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDueReason. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Item(.Count).SPPNotDueReason = "Employee's SPP benefits were stopped on " & FormatString(vobjEmployeeSPP.SPPStop, DateFormat())
							'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							.Item(.Count).SPPAmount = 0
						Else
							If vobjEmployeeSPP.Adoption = False Then
								If vobjEmployeeSPP.ExpectedDate <> DateNotDefined Then
									' A birth week is due only until the week end passes 56 days
									' after both the actual and the expected date. With birth on
									' day 0, a week ending on day 57 is not due.
									If DateAdd(Microsoft.VisualBasic.DateInterval.Day, 56, vobjEmployeeSPP.ActualDate) < mdtmEndOfWeek And DateAdd(Microsoft.VisualBasic.DateInterval.Day, 56, vobjEmployeeSPP.ExpectedDate) < mdtmEndOfWeek Then
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										.Item(.Count).SPPNotDue = True
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDueReason. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										.Item(.Count).SPPNotDueReason = "Employee's SPP entitlement has exceeded allowed dates"
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										.Item(.Count).SPPAmount = 0
									Else
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										mObjPay.SPP = mObjPay.SPP + .Item(.Count).SPPAmount
									End If
								Else
									If DateAdd(Microsoft.VisualBasic.DateInterval.Day, 56, vobjEmployeeSPP.ExpectedDate) < mdtmEndOfWeek Then
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										.Item(.Count).SPPNotDue = True
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDueReason. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										.Item(.Count).SPPNotDueReason = "Employee's SPP entitlement has exceeded allowed dates"
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										.Item(.Count).SPPAmount = 0
									Else
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										mObjPay.SPP = mObjPay.SPP + .Item(.Count).SPPAmount
									End If
								End If
							Else

								If vobjEmployeeSPP.ExpectedDate <> DateNotDefined Then
									' Adoption with an expected date uses a 56-day window from the
									' actual and expected dates. Without one, the 56-day window
									' from the expected date below applies.
									If DateAdd(Microsoft.VisualBasic.DateInterval.Day, 56, vobjEmployeeSPP.ActualDate) < mdtmEndOfWeek And DateAdd(Microsoft.VisualBasic.DateInterval.Day, 56, vobjEmployeeSPP.ExpectedDate) < mdtmEndOfWeek Then
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										.Item(.Count).SPPNotDue = True
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDueReason. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										.Item(.Count).SPPNotDueReason = "Employee's SPP entitlement has exceeded allowed dates"
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										.Item(.Count).SPPAmount = 0
									Else
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										mObjPay.SPP = mObjPay.SPP + .Item(.Count).SPPAmount
									End If
								Else
									If DateAdd(Microsoft.VisualBasic.DateInterval.Day, 56, vobjEmployeeSPP.ExpectedDate) < mdtmEndOfWeek Then
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										.Item(.Count).SPPNotDue = True
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPNotDueReason. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										.Item(.Count).SPPNotDueReason = "Employee's SPP entitlement has exceeded allowed dates"
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										.Item(.Count).SPPAmount = 0
									Else
										'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySPPs.Item().SPPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
										mObjPay.SPP = mObjPay.SPP + .Item(.Count).SPPAmount
									End If
								End If

							End If

						End If

					End If

					' Advances even when the week was skipped, so the second pass tests the next
					' week.
					mdtmStartOfWeek = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 7, mdtmStartOfWeek)
					mdtmEndOfWeek = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 7, mdtmEndOfWeek)

				End If
			Next
		End With

		'UPGRADE_WARNING: Couldn't resolve default property of object mObjEmployeeSPP.AverageWeeklyEarnings. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		vobjEmployeeSPP.AverageWeeklyEarnings = AverageWeeklyEarningsSPP

		Exit Function

procError:

		With Err
			' A generic source is replaced with this routine's name before the error is raised
			' again to the caller.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.CopyEmpSPPToPaySPP"
			End If
			Call .Raise(Err.Number, .Source, Err.Description)
		End With

		Exit Function

	End Function

#End Region

End Class
