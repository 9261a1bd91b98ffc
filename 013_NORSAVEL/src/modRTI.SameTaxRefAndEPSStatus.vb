' These routines share the global data and data-access objects to do three jobs: join a set of
' companies into comma-separated key and name strings, copy employees from the other companies in
' such a key list into a caller's collection, and fill the current user's EPS payroll status
' report table. The key string from GetCompaniesWithSameTaxRef is in the form that
' AddEmployeesFromCompaniesWithSameTaxRef splits. BuildReportEPSPayrollStatus clears the user's
' old rows, then writes one row per company from the status query. It calls ReturnEPSMessage only
' when a company has no year-to-date payments and no inactivity date. Each routine re-raises
' errors, and replaces a "NORSAVEL" source with its own name.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports ADODB

Partial Module modRTI
	''' <summary>
	''' Walks the collection once and appends each key and each "name clientnumber" pair with a
	''' trailing comma. For companies 4 and 7 it returns "4,7" and sets the names to, for example,
	''' "Acme C1,Beta C2". An empty collection makes the trim below fail, and that error is
	''' re-raised.
	''' </summary>
	Public Function GetCompaniesWithSameTaxRef(ByVal vcolCompanys As clsCompanys, ByRef rstrCompanyNames As String) As String

		Dim objCompany As clsCompany
		Dim strCompanyPKs As String = ""
		Dim strCompanyNames As String = ""

		On Error GoTo ErrLabel

		For Each objCompany In vcolCompanys.CollectionObj

			strCompanyPKs = strCompanyPKs & objCompany.PKCompany.ToString & ","
			strCompanyNames = strCompanyNames & objCompany.CompanyName & " " & objCompany.ClientNumber & ","

		Next

		' Drops the final comma left by the loop.
		strCompanyPKs = strCompanyPKs.Substring(0, strCompanyPKs.Length - 1)
		strCompanyNames = strCompanyNames.Substring(0, strCompanyNames.Length - 1)
		' The name list goes back through the ByRef argument, while the key list is the return
		' value.
		rstrCompanyNames = strCompanyNames
		Return strCompanyPKs

ErrLabel:
		With Err
			' Only a generic "NORSAVEL" source is replaced, so a source already set by a deeper
			' routine is passed up unchanged.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "modRTI.GetCompaniesWithSameTaxRef"
			End If
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	''' <summary>
	''' Splits the key list and, for every company except the current one, loads its employees and
	''' appends a copy of each to rcolEmployees. The function value is the result of the last copy
	''' made, so it stays False when nothing is copied.
	''' </summary>
	Public Function AddEmployeesFromCompaniesWithSameTaxRef(ByRef rcolEmployees As clsEmployees, ByVal vstrCompanyPKs As String) As Boolean
		Dim astrCompanyPKs() As String
		Dim lngPKCompany As Integer
		Dim ii As Integer
		Dim objEmployees As clsEmployees
		Dim objEmployee As clsEmployee
		Dim objNewEmployee As clsEmployee

		On Error GoTo ErrLabel

		astrCompanyPKs = vstrCompanyPKs.Split(","c)

		For ii = 0 To astrCompanyPKs.Length - 1

			' A key that is not numeric makes CInt fail, which jumps to the error handler.
			lngPKCompany = CInt(astrCompanyPKs(ii))

			' The current company is skipped, so its employees are not added a second time to a
			' collection that may already hold them.
			If lngPKCompany <> gobjGlobalData.CurrentCompany.PKCompany Then

				'If the employees are already in the collection then make sure that the current company ones are not included

				objEmployees = New clsEmployees

				If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", lngPKCompany, objEmployees, "") Then

					For Each objEmployee In objEmployees.CollectionObj

						' A new blank entry is added to the caller's collection and then filled
						' from the loaded employee, so the copies belong to rcolEmployees.
						objNewEmployee = rcolEmployees.Add("")
						AddEmployeesFromCompaniesWithSameTaxRef = gobjVELRERIX.CopyTableObjectValues("Employee", objEmployee, objNewEmployee)

					Next

				End If

			End If

		Next

		' Keeps the normal path out of the error handler below.
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "modRTI.AddEmployeesFromCompaniesWithSameTaxRef"
			End If
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	''' <summary>
	''' Rebuilds the current user's report rows, one insert per record of the status query, with a
	''' progress form tracking the count.
	''' </summary>
	Public Function BuildReportEPSPayrollStatus() As Boolean
		Dim objCompanyMonths As clsCompanyMonths
		Dim objCompanyMonth As clsCompanyMonth
		Dim frmProgress As frmProgress
		Dim objReportEPSPayrollStatus As clsReportEPSPayrollStatus
		Dim rsEPSPayrollStatus As ADODB.Recordset
		Dim rsEPSPayrolls As ADODB.Recordset
		Dim dtmCurrentDate As Date
		Dim strStatus As String = ""
		Dim strSQL As String = ""
		Dim intMonthNumber As Int32
		Dim dblTotalPayments As Double
		Dim lngCurrentRecord As Long

		On Error GoTo ErrLabel

		objReportEPSPayrollStatus = New clsReportEPSPayrollStatus

		frmProgress = New frmProgress
		With frmProgress.prgProgress
			.Minimum = 0
			' A placeholder maximum; it becomes the record count once the query returns rows.
			.Maximum = 1
			.Value = 0
			.Visible = True
		End With
		frmProgress.lblInfo.Text = "Creating EPS Payroll Status Report"
		frmProgress.Show()

		'first off clear down the table
		BuildReportEPSPayrollStatus = gobjVELRERIX.TorteTecDeleteEntityByFK("ReportEPSPayrollStatus", "User", gobjGlobalData.CurrentUser.PKUser)

		' Taken once, so every company is judged against the same moment.
		dtmCurrentDate = Now()

		rsEPSPayrollStatus = New ADODB.Recordset

		If gobjVELRERIX.TorteTecSelectRecordset("qryReportRTIEPSPayrollStatus", rsEPSPayrollStatus, 1) Then
			If Not (rsEPSPayrollStatus.BOF And rsEPSPayrollStatus.EOF) Then
				rsEPSPayrollStatus.MoveFirst()

				frmProgress.prgProgress.Maximum = rsEPSPayrollStatus.RecordCount

				Do While Not rsEPSPayrollStatus.EOF

					' One report object is reused for every row, so any field not assigned for a
					' row keeps the value from the previous company.
					With objReportEPSPayrollStatus
						.FKCompany = CLng(rsEPSPayrollStatus.Fields("lngPKCompany").Value)

						objCompanyMonths = New clsCompanyMonths

						' Stays 0 if no company month contains the current date.
						intMonthNumber = 0
						If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(.FKCompany, objCompanyMonths) Then
							For Each objCompanyMonth In objCompanyMonths.CollectionObj

								' Finds the month where start <= now < end and takes the month
								' before it. If now falls in month 3, intMonthNumber is 2; in
								' month 1 it is 0.
								If dtmCurrentDate < objCompanyMonth.MonthEndDate And _
									dtmCurrentDate >= objCompanyMonth.MonthStartDate Then

									intMonthNumber = objCompanyMonth.MonthNumber - 1
									Exit For

								End If

							Next objCompanyMonth
						End If

						If rsEPSPayrollStatus.Fields("lngPKCompany").Value = 6 Then

							System.Windows.Forms.Application.DoEvents()

						End If

						.FKUser = gobjGlobalData.CurrentUser.PKUser

						' With this setting, the client number is shown as the company name and
						' ClientNumber is not assigned.
						If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo = True Then
							If IsDBNull(rsEPSPayrollStatus.Fields("strClientNumber").Value) Then
								.CompanyName = ""
							Else
								.CompanyName = CStr(rsEPSPayrollStatus.Fields("strClientNumber").Value)
							End If
						Else
							If IsDBNull(rsEPSPayrollStatus.Fields("strCompanyname").Value) Then
								.CompanyName = ""
							Else
								.CompanyName = CStr(rsEPSPayrollStatus.Fields("strCompanyname").Value)
							End If

							If IsDBNull(rsEPSPayrollStatus.Fields("strClientNumber").Value) Then
								.ClientNumber = ""
							Else
								.ClientNumber = CStr(rsEPSPayrollStatus.Fields("strClientNumber").Value)
							End If
						End If

						If IsDBNull(rsEPSPayrollStatus.Fields("strSection").Value) Then
							.Section = ""
						Else
							.Section = CStr(rsEPSPayrollStatus.Fields("strSection").Value)
						End If

						If IsDBNull(rsEPSPayrollStatus.Fields("MonthNumber").Value) Then
							.Month = 0
						Else
							' The month of the company's latest RTI record, compared below with
							' intMonthNumber.
							.Month = CLng(rsEPSPayrollStatus.Fields("MonthNumber").Value)
						End If

						rsEPSPayrolls = New ADODB.Recordset

						' The year-to-date function takes the company key and the month just
						' worked out.
						strSQL = "SELECT * FROM qryFunctionReportRTIEPSPayrollStatusYTDForCompany(" & CStr(.FKCompany) & "," & CStr(intMonthNumber) & ")"

						' Reset per company so the total covers only this company's sums.
						dblTotalPayments = 0


						If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rsEPSPayrolls, 1) Then
							If Not (rsEPSPayrolls.BOF And rsEPSPayrolls.EOF) Then
								rsEPSPayrolls.MoveFirst()

								' Each null sum counts as 0 and each value adds to the total. If
								' only SSP 10 and SMP 5 are present, the total is 15.
								If IsDBNull(rsEPSPayrolls.Fields("SumOfdblSSPRecovery").Value) Then
									.SSPRecoveryYTD = 0
								Else
									.SSPRecoveryYTD = CDbl(rsEPSPayrolls.Fields("SumOfdblSSPRecovery").Value)
								End If

								dblTotalPayments = dblTotalPayments + .SSPRecoveryYTD

								If IsDBNull(rsEPSPayrolls.Fields("SumOfdblSMPRecovery").Value) Then
									.SMPRecoveryYTD = 0
								Else
									.SMPRecoveryYTD = CDbl(rsEPSPayrolls.Fields("SumOfdblSMPRecovery").Value)
								End If

								dblTotalPayments = dblTotalPayments + .SMPRecoveryYTD

								If IsDBNull(rsEPSPayrolls.Fields("SumOfdblSMPNIComp").Value) Then
									.SMPCompYTD = 0
								Else
									.SMPCompYTD = CDbl(rsEPSPayrolls.Fields("SumOfdblSMPNIComp").Value)
								End If

								dblTotalPayments = dblTotalPayments + .SMPCompYTD

								If IsDBNull(rsEPSPayrolls.Fields("SumOfdblOSPPRecovery").Value) Then
									.OSPPRecoveryYTD = 0
								Else
									.OSPPRecoveryYTD = CDbl(rsEPSPayrolls.Fields("SumOfdblOSPPRecovery").Value)
								End If

								dblTotalPayments = dblTotalPayments + .OSPPRecoveryYTD

								If IsDBNull(rsEPSPayrolls.Fields("SumOfOSPPCompensation").Value) Then
									.OSPPCompYTD = 0
								Else
									.OSPPCompYTD = CDbl(rsEPSPayrolls.Fields("SumOfOSPPCompensation").Value)
								End If

								dblTotalPayments = dblTotalPayments + .OSPPCompYTD

								If IsDBNull(rsEPSPayrolls.Fields("SumOfASPPRecovery").Value) Then
									.ASPPRecoveryYTD = 0
								Else
									.ASPPRecoveryYTD = CDbl(rsEPSPayrolls.Fields("SumOfASPPRecovery").Value)
								End If

								dblTotalPayments = dblTotalPayments + .ASPPRecoveryYTD

								If IsDBNull(rsEPSPayrolls.Fields("SumOfdblShPNIComp").Value) Then
									.SHPPCompYTD = 0
								Else
									.SHPPCompYTD = CDbl(rsEPSPayrolls.Fields("SumOfdblShPNIComp").Value)
								End If

								dblTotalPayments = dblTotalPayments + .SHPPCompYTD

								If IsDBNull(rsEPSPayrolls.Fields("SumOfShPPRecovery").Value) Then
									.SHPPRecoveryYTD = 0
								Else
									.SHPPRecoveryYTD = CDbl(rsEPSPayrolls.Fields("SumOfShPPRecovery").Value)
								End If

								dblTotalPayments = dblTotalPayments + .SHPPRecoveryYTD

								If IsDBNull(rsEPSPayrolls.Fields("SumOfASPPCompensation").Value) Then
									.ASPPCompYTD = 0
								Else
									.ASPPCompYTD = CDbl(rsEPSPayrolls.Fields("SumOfASPPCompensation").Value)
								End If

								dblTotalPayments = dblTotalPayments + .ASPPCompYTD

								If IsDBNull(rsEPSPayrolls.Fields("SumOfdblSAPRecovery").Value) Then
									.SAPRecoveryYTD = 0
								Else
									.SAPRecoveryYTD = CDbl(rsEPSPayrolls.Fields("SumOfdblSAPRecovery").Value)
								End If

								dblTotalPayments = dblTotalPayments + .SAPRecoveryYTD

								If IsDBNull(rsEPSPayrolls.Fields("SumOfdblSAPNIComp").Value) Then
									.SAPCompYTD = 0
								Else
									.SAPCompYTD = CDbl(rsEPSPayrolls.Fields("SumOfdblSAPNIComp").Value)
								End If

								dblTotalPayments = dblTotalPayments + .SAPCompYTD

								If IsDBNull(rsEPSPayrolls.Fields("SumOfdblCISDeductions").Value) Then
									.CISDeductionsYTD = 0
								Else
									.CISDeductionsYTD = CDbl(rsEPSPayrolls.Fields("SumOfdblCISDeductions").Value)
								End If

								dblTotalPayments = dblTotalPayments + .CISDeductionsYTD

								If IsDBNull(rsEPSPayrolls.Fields("SumOfdblNICHoliday").Value) Then
									.NICHolidayYTD = 0
								Else
									.NICHolidayYTD = CDbl(rsEPSPayrolls.Fields("SumOfdblNICHoliday").Value)
								End If

								dblTotalPayments = dblTotalPayments + .NICHolidayYTD

							End If
						End If

						If IsDBNull(rsEPSPayrollStatus.Fields("strStatus").Value) Then
							.RTIStatus = ""
						Else
							.RTIStatus = CStr(rsEPSPayrollStatus.Fields("strStatus").Value)
						End If

						If IsDBNull(rsEPSPayrollStatus.Fields("strRTIMessageType").Value) Then
							.RTISubmissionType = ""
						Else
							.RTISubmissionType = CStr(rsEPSPayrollStatus.Fields("strRTIMessageType").Value)
						End If

						' The field must hold a date; a null makes CDate fail and sends control to
						' the error handler.
						.EPSInactivityDate = CDate(rsEPSPayrollStatus.Fields("dtmEPSInactivityDate").Value)
						' The first true case wins. With a total of 20, status "S" and both months
						' 2, the result is "EPS submitted for month 2". With status "P" but a
						' record month of 1, it falls through to "EPS required for month 2". A
						' zero total with an inactivity date of exactly 01/01/1900 matches no case
						' and gives "".
						Select Case True
							' Only a company with no payments and no inactivity date gets the
							' fuller employee-based check.
							Case dblTotalPayments = 0 And .EPSInactivityDate < CDate("01/01/1900")
								strStatus = ReturnEPSMessage(CInt(.FKCompany))

							Case .EPSInactivityDate > CDate("01/01/1900")
								strStatus = "No activity until " & .EPSInactivityDate.ToString

							Case dblTotalPayments > 0 And (.RTIStatus = "S" And .Month = intMonthNumber)
								strStatus = "EPS submitted for month " & intMonthNumber.ToString

							Case dblTotalPayments > 0 And (.RTIStatus = "P" And .Month = intMonthNumber)
								strStatus = "EPS response pending for month " & intMonthNumber.ToString

							Case dblTotalPayments > 0
								strStatus = "EPS required for month " & intMonthNumber.ToString

							Case Else
								strStatus = ""

						End Select

						.EPSStatus = strStatus

					End With

					BuildReportEPSPayrollStatus = gobjVELRERIX.TorteTecInsertEntity("ReportEPSPayrollStatus", objReportEPSPayrollStatus, -1)

					lngCurrentRecord = lngCurrentRecord + 1
					' Moves the bar by one for each company written.
					frmProgress.prgProgress.Value = CInt(lngCurrentRecord)

					rsEPSPayrollStatus.MoveNext()

				Loop

			End If
		End If

		frmProgress.Dispose()
		frmProgress = Nothing
		rsEPSPayrollStatus = Nothing
		Return True

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "modRTI.BuildReportEPSPayrollStatus"
			End If
			' Closes the progress form before re-raising, so it does not stay on screen.
			If Not frmProgress Is Nothing Then
				frmProgress.Dispose()
			End If
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	''' <summary>
	''' Works out the month before the current company month, then decides between the RTI log
	''' message and "EPS not required" from the employee queries.
	''' </summary>
	Public Function ReturnEPSMessage(ByVal vlngFKCompany As Integer) As String
		Dim dtmDate As Date
		Dim intMonthNumber As Int32
		Dim objCompanyMonths As clsCompanyMonths
		Dim objCompanyMonth As clsCompanyMonth
		Dim objEmployees As New clsEmployeesForCompanys
		Dim rsEmployeesNotPaid As ADODB.Recordset
		Dim rsEmployees As ADODB.Recordset
		Dim ReturnValue As Boolean

		On Error GoTo ErrLabel

		dtmDate = Now()

		'first of all get the month number for the company
		objCompanyMonths = New clsCompanyMonths

		If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(vlngFKCompany, objCompanyMonths) Then
			For Each objCompanyMonth In objCompanyMonths.CollectionObj

				If dtmDate < objCompanyMonth.MonthEndDate And _
					dtmDate >= objCompanyMonth.MonthStartDate Then

					' The same previous-month rule as the report: current month 5 gives 4.
					intMonthNumber = objCompanyMonth.MonthNumber - 1

					Exit For

				End If

			Next objCompanyMonth
		End If

		' A month of 0 means the company is in its first month or no month matched. After 5 April
		' 2018 the month of the last EPS sent is used; up to that date it becomes 12.
		If CDate2Julian(dtmDate) > CDate2Julian(CDate("2018-04-05")) _
		 And intMonthNumber = 0 Then

			intMonthNumber = gobjVELRERIX.TorteTecSelectRTILastMonthEPSwasSubmitted(vlngFKCompany)
		ElseIf intMonthNumber = 0 Then
			intMonthNumber = 12
		End If

		' When this employee query succeeds, the message comes straight from the RTI log for that
		' month.
		If gobjVELRERIX.TorteTecSelectEmployeesForCompany(vlngFKCompany, True, objEmployees, 0) Then

			ReturnEPSMessage = RTILogForEPS(vlngFKCompany, _
											intMonthNumber)

		Else

			rsEmployeesNotPaid = New ADODB.Recordset
			rsEmployeesNotPaid.LockType = LockTypeEnum.adLockReadOnly

			ReturnValue = gobjVELRERIX.TorteTecSelectEmployeesNotPaid(1, intMonthNumber, CStr(vlngFKCompany), rsEmployeesNotPaid)

			' With no unpaid employees for the month, no EPS is needed.
			If rsEmployeesNotPaid.RecordCount > 0 Then

				rsEmployees = New ADODB.Recordset
				rsEmployees.LockType = LockTypeEnum.adLockReadOnly
				ReturnValue = gobjVELRERIX.TorteTecSelectEmployeesPaidCount(1, intMonthNumber, vlngFKCompany, rsEmployees)

				' There are unpaid employees, but if the paid query returns no records the message
				' comes from the RTI log. Otherwise it is "EPS not required".
				If rsEmployees.RecordCount = 0 Then

					ReturnEPSMessage = RTILogForEPS(vlngFKCompany,
													intMonthNumber)

				Else

					ReturnEPSMessage = "EPS not required"

				End If
			Else

				ReturnEPSMessage = "EPS not required"

			End If

		End If

		' Keeps the normal path out of the error handler below.
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "modRTI.ReturnEPSMessage"
			End If
			.Raise(.Number, .Source, .Description)
		End With

	End Function

End Module
