' Runs a report and binds data to its Crystal sub-reports. InitReportSSRS stores the report values
' in module state (gObjReportValues, mcnnTorteTec) and may show the selection dialog. It then
' calls PrepareReportSSRS: on success it runs the post-print steps, otherwise it reports that no
' data was found. SetDefaultOrientation picks the paper orientation from the report id.
' SetSubReports walks each sub-report object, turns its name into a query name, builds the SQL
' through IsAUnionQuery and BuildSubReportSQL, and binds the fetched rows using the module
' connection that InitReportSSRS set.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports ADODB
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports System.IO


Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports DORVAVO
Imports BRASAVEL
Imports TelreNia1718
Imports System.Reflection
Imports NorteTor
Imports System.Data.SqlClient
Imports EvlaLio


Partial Module modReports


	Public Function InitReportSSRS(ByVal vobjReportValues As clsReportValues, Optional ByVal vobjCalcAuditRpt As clsCalcAuditRpt = Nothing) As Boolean

		' The new connection is copied into mcnnTorteTec only when TorteTecReturnConnection
		' returns True; otherwise mcnnTorteTec keeps whatever it held before, and that is the
		' connection SetSubReports passes to GetSQL.
		Dim cnnTorteTec As ADODB.Connection = New ADODB.Connection
		Dim lngMajor As Long
		Dim lngMinor As Long

		Dim sEXEVersion As String

		Dim objSelectionForm As frmReportSelection
		Dim strReportName As String = ""

		On Error GoTo ErrSection

		If gobjVELRERIX.TorteTecReturnConnection(cnnTorteTec) Then
			mcnnTorteTec = cnnTorteTec
		End If

		' The report name is resolved from ReportId before the selection dialog and
		' PrepareReportSSRS run, so both see a filled ReportName.
		gObjReportValues = vobjReportValues
		GetReportName(gObjReportValues.ReportId, strReportName)
		gObjReportValues.ReportName = strReportName

		If gobjGlobalData.CurrentUser.ShowReportSelection Then

			' ShowDialog is modal, so the code continues only after the user dismisses the
			' selection form; the instance is then closed and released.
			objSelectionForm = New frmReportSelection
			objSelectionForm.ShowDialog()
			objSelectionForm.Close()
			objSelectionForm = Nothing



		End If

		If PrepareReportSSRS() Then


			' EXEMajorMinorVersion fills lngMajor and lngMinor by reference; a minor number of 99
			' blanks the returned version string.
			sEXEVersion = EXEMajorMinorVersion(lngMajor, lngMinor)

			If lngMinor = 99 Then
				sEXEVersion = ""
			End If
			mobjReport = Nothing

			' The anomaly report is printed before the printed flags are updated, and this runs
			' only when preparation succeeded.
			PrintAnomalyReportForDeceased()
			UpdatePrintedFlags()

			'BUG 13966
			If gObjReportValues.ReportId = glng_R82_IR_REMITTANCE Then
				' For the IR remittance report the payment array is built first and saved second;
				' saving relies on the array BuildIRPayArray has just filled.
				BuildIRPayArray()
				SaveIRPaymentsArray()
			End If
			'BUG 14051
		ElseIf (gObjReportValues.ReportId = qgReports.qgreportP45DuplicateLeaversList) And _
				Not mblnBureauDetails Then

		ElseIf gObjReportValues.ReportId = qgReports.qgreportHighestPaidEmployeesList Then

		Else

			' Only failed preparations reach here, except for the P45 duplicate leavers list
			' without bureau details and the highest-paid list, which end silently. Automated runs
			' set NoDataForReport instead of showing a message. Interactive runs show the message
			' only when errors are not hidden and the user did not cancel.
			If gobjGlobalData.AutomatedReports Then
				gobjGlobalData.NoDataForReport = True
			Else
				If gobjGlobalData.HideErrorMsg = False Then
					If mblnReportCancelled = False Then
						MsgBox("No data selected for this report", vbInformation + vbOKOnly, My.Application.Info.Title)
					End If
				End If
			End If

		End If



		' True is returned on every path without an unhandled error, including the no-data paths,
		' so the result does not mean data was found.
		InitReportSSRS = True
		Exit Function

ErrSection:

		' Errors whose description contains this text resume at the next statement. A developer
		' message box appears only when a "TALMEVIK DEV MSG" folder exists under the application
		' directory.
		If Err.Description.IndexOf("Specified method is not supported") >= 0 Then
			If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
				MsgBox("caught error")
			End If
			Resume Next
		End If

		' Error 484 is also skipped; any other error is re-raised, with its Source relabelled when
		' it came from this assembly.
		If Err.Number = 484 Then
			Resume Next
		End If
		With Err ' Enter procedure error handler.
			If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.InitReport"
			Err.Raise(.Number, .Source, .Description)
		End With
	End Function

	Public Function SetDefaultOrientation(ByRef robjCrystalReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal vlngReportId As Integer) As Boolean
		On Error GoTo ErrSection

		' Ids in the first list are forced to landscape; ids matching no case keep the orientation
		' stored in the report file.
		Select Case vlngReportId
			Case qgReports.qgreportPayslipSummaryGS, qgReports.qgReportPayslipSummaryGSFTSN, qgReports.qgreportP14P60NIListGS, qgReports.qgreportPayrollCostsGS, _
					qgReports.qgreportTaxAbstractListGS, qgReports.qgreportYearToDateListGS, qgReports.qgReportNicCatListGS, qgReports.qgReportPayslipDeductionsGS, _
					qgReports.qgreportDeductionsListGS, qgReports.qgreportPayrollPrint, qgReports.qgreportPaymentsListPrintGS, qgReports.qreportLAEYTotalGS, _
					qgReports.qgreport3BreakdownListGS, qgReports.qgreportLatePaymentsListGS, qgReports.qgreportLatePaymentsTotalGS, qgReports.qreportDebitCards, _
					qgReports.qgreportTempEmplNumChangeListGS, qgReports.qgreportCostCentreSummaryLAGS, qgReports.qreportPayPackagePaymentModel, qgReports.qreportLeaversPerEntityPerPayPeriod, _
					qgReports.qgreportPensionChangeListGS, qgReports.qgreportLatePensionsListGS, qgReports.qgreportHolidayPayListGS, qgReports.qgreportLoanAmendmentListGS, _
					qgReports.qreportPensionEligibilityCheck, qgReports.qgreportPensionSummaryGS, qgReports.qgreportMPSListGS, qgReports.qgReportACC01List, qgReports.qgReportbrmCard, _
					qgReports.qgrepoHMRCPensionsPayHead, qgReports.qgReportEmployerAEObyPayType, qgReports.qgReportAECompliance, _
					qgReports.qgReportLeaversPayITD, qgReports.qgReportP37, qgReports.qgReportPayrollTaxACC, qgReports.qgReportPayitd, qgReports.qgreportpensionsreferencelist, qgReports.qgreportEmployerAE, _
					qgReports.qgreportCostCentreSummaryList, qgReports.qgreportCostCentreSummaryLLP, qgReports.qgrepoHMRCPensionsPayHead, _
					qgReports.qgreportSingleScheme, qgReports.qgreportPensionChangeList, qgReports.qgreportLatePensionsList, qgReports.qgHMRCTaxList, qgReports.qgHMRCTaxMAL, qgReports.qgHMRCTaxJS, qgReports.qgreportCostCentreSummaryListGS

				robjCrystalReport.PrintOptions.PaperOrientation = CrystalDecisions.[Shared].PaperOrientation.Landscape

			Case qgReports.qgreportP14P60NIListGS_CE
				' For the CE variant the orientation follows BACSListDates on the first company
				' extension record; if the lookup returns False the orientation is left unchanged.
				Dim objCompanyExtension As New clsCompanyExtensions

				If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, objCompanyExtension, "") Then
					If objCompanyExtension.Item(1).BACSListDates = True Then
						robjCrystalReport.PrintOptions.PaperOrientation = CrystalDecisions.[Shared].PaperOrientation.Landscape
					Else
						robjCrystalReport.PrintOptions.PaperOrientation = CrystalDecisions.[Shared].PaperOrientation.Portrait
					End If
				End If

			Case glng_R64_PAYSLIP_SUMMARY
				' The payslip summary keeps its stored orientation when IgnorePaperOrientation is
				' set; otherwise QC01Landscape chooses landscape or portrait.
				If Not gobjGlobalData.IgnorePaperOrientation Then

					If gobjGlobalData.QC01Landscape Then
						robjCrystalReport.PrintOptions.PaperOrientation = CrystalDecisions.[Shared].PaperOrientation.Landscape
					Else
						robjCrystalReport.PrintOptions.PaperOrientation = CrystalDecisions.[Shared].PaperOrientation.Portrait
					End If
				End If
		End Select
		If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
			MsgBox(robjCrystalReport.PrintOptions.PaperOrientation)
		End If
		SetDefaultOrientation = True
		Exit Function
ErrSection:

		' As in InitReportSSRS, this error text resumes at the next statement. Other errors are
		' re-raised, and Source is renamed only when it equals "NORSAVEL" ignoring case.
		If Err.Description.IndexOf("Specified method is not supported") >= 0 Then
			If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
				MsgBox("caught error")
			End If
			Resume Next
		End If
		With Err ' Enter procedure error handler.
			If UCase(.Source) = "NORSAVEL" Then .Source = "modReports.SetDefaultOrientation"
			Err.Raise(.Number, .Source, .Description)
		End With
	End Function

	''' <summary>
	''' The result reflects only the last sub-report handled, because each one overwrites
	''' blnHasData. Rows in an earlier sub-report followed by an empty one give False, and a report
	''' with no sub-reports also gives False.
	''' </summary>
	Private Function SetSubReports( _
		ByRef robjReport As CrystalDecisions.CrystalReports.Engine.ReportDocument) As Boolean

		Dim objReportObjects As CrystalDecisions.CrystalReports.Engine.ReportObjects
		Dim objReportSections As CrystalDecisions.CrystalReports.Engine.Sections

		Dim objSection As CrystalDecisions.CrystalReports.Engine.Section
		Dim objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
		Dim objSubreportObject As CrystalDecisions.CrystalReports.Engine.SubreportObject
		Dim objSubreport As CrystalDecisions.CrystalReports.Engine.ReportDocument

		Dim eProcedureType As qgProcedureTypeEnum
		Dim lngSR As Integer
		Dim rsTemp As ADODB.Recordset
		Dim blnHasData As Boolean
		Dim strSQl As String
		Dim strSubReportName As String
		Dim strSubReportObjectName As String

		Dim strUnion1 As String
		Dim strUnion2 As String

		Dim mAdapter As SqlDataAdapter
		Dim mDataSet As DataSet
		Dim objGroups As CrystalDecisions.CrystalReports.Engine.Groups

		On Error GoTo ErrSection

		objReportSections = robjReport.ReportDefinition.Sections

		blnHasData = False

		For Each objSection In objReportSections

			objReportObjects = objSection.ReportObjects

			For Each objReportObject In objReportObjects

				If objReportObject.Kind = CrystalDecisions.[Shared].ReportObjectKind.SubreportObject Then
					objSubreportObject = objReportObject
					strSubReportObjectName = objSubreportObject.SubreportName
					' The query name drops the object name's first three characters and adds
					' "qryReport". For example, "subPayslip - 01" becomes "qryReportPayslip - 01"
					' and then "qryReportPayslip". The " - 01" check runs before the ".rpt" check,
					' so a name ending " - 01.rpt" keeps " - 01".
					strSubReportName = "qryReport" & Right(strSubReportObjectName, Len(strSubReportObjectName) - 3)

					If Right(strSubReportName, 5) = " - 01" Then
						strSubReportName = Left(strSubReportName, Len(strSubReportName) - 5)
					End If

					If Right(strSubReportName, 4) = ".rpt" Then
						strSubReportName = Left(strSubReportName, Len(strSubReportName) - 4)
					End If

					SetRealSubReportName(strSubReportName)

					objSubreport = objSubreportObject.OpenSubreport(strSubReportName)


					' Finds the index among Subreports(0) to Subreports(10) whose Name matches the
					' object name; the data is later bound through this index, not through
					' objSubreport.
					For lngSR = 0 To 10
						If robjReport.Subreports(lngSR).Name = strSubReportObjectName Then
							Exit For
						End If
					Next


					If IsAUnionQuery(strSubReportName) = True Then


						strUnion1 = strSubReportName
						strSubReportName = strUnion1 & "Union1"

						Select Case strSubReportName
							Case "qryReportP60NIUnion1", "qryReportP14P60NIUnion1"
								eProcedureType = qgProcedureTypeEnum.qgProcedureTypeFunction
							Case Else
								eProcedureType = qgProcedureTypeEnum.qgProcedureTypeStoredProcedure
						End Select

						strUnion2 = GetSQL(strSubReportName, mcnnTorteTec, eProcedureType)
						BuildSubReportSQL(strUnion2, strSubReportName)

						strSubReportName = strUnion1 & "Union2"

						strUnion1 = GetSQL(strSubReportName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

						BuildSubReportSQL(strUnion1, strSubReportName)

						strSQl = strUnion2 & " UNION " & strUnion1

					Else
						If strSubReportName = "qryReportPressuresealPayslipGP" Then
							strSubReportName = "qryReportPressureSealPayslipGPSP"
						End If

						' Only qryReportMacProSumAEO is fetched as a function here; every other
						' non-union name is treated as a stored procedure.
						Select Case strSubReportName
							Case "qryReportMacProSumAEO"
								eProcedureType = qgProcedureTypeEnum.qgProcedureTypeFunction
							Case Else
								eProcedureType = qgProcedureTypeEnum.qgProcedureTypeStoredProcedure
						End Select
						strSQl = GetSQL(strSubReportName, mcnnTorteTec, eProcedureType)
						BuildSubReportSQL(strSQl, strSubReportName)
					End If

					'Speeds up the report generation when the data is retrieved from the SQL database
					If IO.Directory.Exists("C:\Datset TALMEVIK Reports") Then
						' The SqlClient path runs only when the "C:\Datset TALMEVIK Reports"
						' folder exists. If setting up the connection fails, the code connects to
						' the database and tries the setup once more.
						If Not SetUpSQLConnection() Then
							SQLConnectToDB()
							SetUpSQLConnection()
						End If

						mAdapter = New SqlDataAdapter(strSQl, mcnnSQLQGold)
						mDataSet = New DataSet
						' Fill names the table after the query, making it Tables(0). With rows,
						' that table is bound and grouping is applied; without rows, the empty
						' DataSet is bound instead.
						mAdapter.Fill(mDataSet, strSubReportName)

						If mDataSet.Tables(0).Rows.Count > 0 Then

							robjReport.Subreports(lngSR).SetDataSource(mDataSet.Tables(0))
							blnHasData = True

							'BUG 13966
							SetSubReportGroupBy(strSubReportName, robjReport.Subreports(lngSR), robjReport.Subreports(lngSR).DataDefinition.Groups)

						Else
							robjReport.Subreports(lngSR).SetDataSource(mDataSet)
							blnHasData = False
						End If
					Else

						rsTemp = New ADODB.Recordset
						rsTemp.LockType = ADODB.LockTypeEnum.adLockReadOnly
						' The value returned by TorteTecSelectRecordset is overwritten just below
						' by the RecordCount test, so only the row count decides blnHasData.
						blnHasData = gobjVELRERIX.TorteTecSelectRecordset(strSQl, rsTemp, ADODB.LockTypeEnum.adLockReadOnly)

						If rsTemp.RecordCount > 0 Then

							robjReport.Subreports(lngSR).SetDataSource(rsTemp)
							blnHasData = True

							'BUG 13966
							SetSubReportGroupBy(strSubReportName, robjReport.Subreports(lngSR), robjReport.Subreports(lngSR).DataDefinition.Groups)

						Else
							robjReport.Subreports(lngSR).SetDataSource(rsTemp)
							blnHasData = False
						End If

					End If

				End If

			Next

		Next
		SetSubReports = blnHasData

		Exit Function
ErrSection:
		With Err ' Enter procedure error handler.
			If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.SetSubReports"
			Err.Raise(.Number, .Source, .Description)
		End With
	End Function


	''' <summary>
	''' Returns True for the listed queries, which are built from a "Union1" and a "Union2" part.
	''' Only the deduction family is renamed through the ByRef argument, and error 438 resumes at
	''' the next statement.
	''' </summary>
	Private Function IsAUnionQuery( _
		ByRef rstrReportName As String) As Boolean

		On Error GoTo ErrSection
		IsAUnionQuery = False
		Select Case rstrReportName
			Case "qryReportPayslipDeductions", "qryReportAddressPayslipDeductions", _
					"qryReportPressureSealPayslipDeductions", "qryReportSecurityPayslipDeductions", _
					"qryReportCalcAuditDeductions"
				rstrReportName = "qryReportPayslipDeductions"
				IsAUnionQuery = True


			Case "qryReportPaymentDeductionAnalysisAdditional", _
					"qryReportPayslipDeductionsTotal"
				IsAUnionQuery = True

			Case "qryReportPaymentsDeductionsList"
				IsAUnionQuery = True

			Case "qryReportP14P60NI"
				IsAUnionQuery = True

			Case "qryReportEmployeeAbsenceByDate", "qryEmployeeAbsenceByType", _
					"qryAbsenceByPayPeriod"
				IsAUnionQuery = True
			Case "qryReportHolidayCredits"
				'BUG 9629
				IsAUnionQuery = True
		End Select



		Exit Function


ErrSection:
		If Err.Number = 438 Then
			Resume Next
		End If
		With Err ' Enter procedure error handler.
			If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.IsAUnionQuery"
			Err.Raise(.Number, .Source, .Description)
		End With
	End Function
	''' <summary>
	''' Rewrites rstrSQl in place and always returns True when no error is raised. From their use
	''' here, the RemoveSQLClause calls move a clause out of strSQL into a holder variable so it can
	''' be rebuilt and appended. Unlinked sub-reports use AddWhereSQL. Linked ones are filtered only
	''' when RequiresWhereClause is true, and then use AddSubreportWhereSQL.
	''' </summary>
	Private Function BuildSubReportSQL(ByRef rstrSQl As String, ByVal vstrSubReportName As String) As Boolean


		Dim whereClause As String
		Dim strSecondClause As String
		Dim strSQL As String


		whereClause = ""
		strSecondClause = ""


		On Error GoTo ErrSection

		strSQL = rstrSQl
		If UnlinkedSubreport() Then
			RemoveSQLClause(whereClause, strSQL, "WHERE")
			If AddWhereSQL(whereClause, strSQL) Then
				strSQL = strSQL & whereClause
			End If
		Else

			If RequiresWhereClause(vstrSubReportName) = True Then

				' The P14/P60 NI union parts filter through HAVING, so that clause goes into the
				' same holder the WHERE clause uses elsewhere.
				If vstrSubReportName = "qryReportP14P60NIUnion1" Or vstrSubReportName = "qryReportP60NIUnion1" Then
					RemoveSQLClause(whereClause, strSQL, "HAVING")
				ElseIf vstrSubReportName = "qryReportJSAEOYTotal" Or _
						vstrSubReportName = "qryReportP35SummaryCTTax" Then
					' GROUP BY is held in strSecondClause and appended after the where clause,
					' keeping the clauses in valid SQL order.
					RemoveSQLClause(strSecondClause, strSQL, "GROUP BY")
				ElseIf vstrSubReportName = "qryReportPressuresealPayslipTotalPension" Then
					RemoveSQLClause(strSecondClause, strSQL, "GROUP BY")
					RemoveSQLClause(whereClause, strSQL, "WHERE")
				Else
					RemoveSQLClause(whereClause, strSQL, "WHERE")
				End If

				If AddSubreportWhereSQL(whereClause, strSQL, vstrSubReportName) Then
					strSQL = strSQL & whereClause & strSecondClause
				End If
			End If
		End If

		' The sort order is added on every path, including when no filtering is required.
		AddSubReportSortOrder(strSQL, vstrSubReportName)

		rstrSQl = strSQL
		BuildSubReportSQL = True

		Exit Function

ErrSection:

		If Err.Number = 438 Then
			Resume Next
		End If
		With Err ' Enter procedure error handler.
			If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.BuildSubReportSQL"
			Err.Raise(.Number, .Source, .Description)
		End With
	End Function

End Module
