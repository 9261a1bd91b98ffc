' Handles the main MDI window's menu commands for RTI submissions, HR toolkit CSV import and
' export, bulk irregular-payment and RTI-enabled updates, and several report launches. Handlers
' read the current company and employee from gobjGlobalData. They then open a modal form, call
' RunReportDll with a report constant and a DataSet, or call a gobjVELRERIX update method and show
' the affected row count. Three employee submit handlers share SubmitFPSForEmployee, which checks
' the company's filing credentials before opening the FPS selection form and refreshes frmMain's
' tree afterwards. Errors are shown to the user, except in the two bulk-update handlers, which
' re-raise them.
Imports VELRERIX
Imports ADODB
Imports NORSAVELDAL

Imports System.Reflection
Imports System.Security.Principal
Imports Microsoft.Office.Interop
Imports System.ServiceProcess
Imports System.IO
Imports System.Windows.Forms
Imports System.ComponentModel

Partial Friend Class frmMDI
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Runs the CMEC export only when the current company has a CMEC reference; otherwise it opens
	''' company maintenance on the Tax/NI tab so one can be entered.
	''' </summary>
	Private Sub CMECReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CMECReportToolStripMenuItem.Click

		Dim objDataSet As New DataSet

		On Error GoTo ERROR_HANDLER

		If gobjGlobalData.CurrentCompany.CMECReference.Length = 0 Then
			DisplayValidationMessage("A company CMEC reference must be eneted to run this export.")
			mnuCompanyMaintenance(qgCompanyTabNumberEnum.qgTabTaxNI)
		Else
			' RunReportDll fills objDataSet, and the export form opens only when the first table
			' holds at least one row, so an empty result ends with no message.
			RunReportDll(glng_R178_CMEC_DEO, objDataSet, False, Nothing)
			If Not objDataSet Is Nothing Then
				If objDataSet.Tables(0).Rows.Count > 0 Then
					With frmDEOExport
						.dsDatset = objDataSet
						.ShowDialog()
					End With
				End If
			End If
		End If

		objDataSet = Nothing

		Exit Sub

ERROR_HANDLER:

		With Err()
			' Only errors raised within this project get this method's name as Source, so errors
			' from other components keep their own origin when DisplayErrorMessage shows them.
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmMDI.CMECReportToolStripMenuItem_Click"
		End With
		DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' The same frmCSVEmployeeImport form serves both directions: setting ExportHRToolkit before
	''' ShowDialog selects export, while the import handler below sets ImportHRToolkit instead.
	''' </summary>
	Private Sub mnuAdminExportHRToolkit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdminExportHRToolkit.Click
		Try
			Dim frmCSVEmployeeImport As frmCSVEmployeeImport = New frmCSVEmployeeImport
			With frmCSVEmployeeImport
				.ExportHRToolkit = True
				.ShowDialog()
			End With
			frmCSVEmployeeImport.Close()
			frmCSVEmployeeImport = Nothing
		Catch ex As Exception
			MsgBox("mnuAdminExportHRToolkit_Click " & ex.Message())
		End Try
	End Sub

	Private Sub mnuEmployeeImportHRToolkit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEmployeeImportHRToolkit.Click
		Try
			Dim frmCSVEmployeeImport As frmCSVEmployeeImport = New frmCSVEmployeeImport
			With frmCSVEmployeeImport
				.ImportHRToolkit = True
				.ShowDialog()
			End With
			frmCSVEmployeeImport.Close()
			frmCSVEmployeeImport = Nothing
		Catch ex As Exception
			MsgBox("mnuEmployeeImportHRToolkit_Click " & ex.Message())
		End Try
	End Sub

	Private Sub NotifyNullReturnToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotifyNullReturnToolStripMenuItem.Click

		On Error GoTo ERROR_HANDLER

		Dim lngWindowHandle As Integer
		Dim strHyperlinkLocation As String

		' The form's own window handle is passed as the owner, and ShellExecute with the "open"
		' verb hands the page address to the system's default browser.
		lngWindowHandle = Me.Handle.ToInt32
		strHyperlinkLocation = "http://www.hmrc.gov.uk/tools/payinghmrc/no-monthly-payment.htm"

		ShellExecute(lngWindowHandle, "open", strHyperlinkLocation, Nothing, "", SW_SHOW)

		Exit Sub

ERROR_HANDLER:

		With Err()
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmMDI.mnuHelpOnlineSupport"
		End With
		DisplayErrorMessage(Err)

	End Sub

	Private Sub _mnuFBI_10_Click(sender As Object, e As EventArgs) Handles _mnuFBI_10.Click

	End Sub

	Private Sub _mnuProReports_21_Click(sender As Object, e As EventArgs) Handles _mnuProReports_21.Click

	End Sub

	Private Sub LToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LToolStripMenuItem.Click

		mnuBureauReportsLeftEmployeesList()

	End Sub

	Private Sub HMRCPaymentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HMRCPaymentsToolStripMenuItem.Click

		mnuHMRCPayments()

	End Sub

	''' <summary>
	''' Applies the irregular-payment update to every employee in the current company, or to one
	''' department/division/location, depending on the node selected in frmMain's company tree; the
	''' node name's prefix, "Com" or "Level", chooses the branch.
	''' </summary>
	Private Sub SetIrregularPaymentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetIrregularPaymentToolStripMenuItem.Click

		Dim lngUpdatedRecords As Long
		Dim enuDisplayLevel As qgDisplayLevelsEnum
		Dim enuLevel2 As qgDisplayLevelsEnum
		Dim enuLevel3 As qgDisplayLevelsEnum
		Dim lngSelectedLevel As Integer = -1
		Dim lngLevel2 As Integer = -1
		Dim lngLevel3 As Integer = -1
		Dim nodCurrent As TreeNode
		Dim lngMsgBoxResult As Long
		Dim lngPos As Integer
		Dim strTagString As String = ""
		Dim frmMain As frmMain
		Dim objForms As FormCollection
		Dim blnLevel As Boolean
		Dim strLevel1 As String
		Dim strLevel2 As String
		Dim strLevel3 As String
		Dim strPromptMessage As String

		Dim lngPKDepartment As Integer
		Dim lngPKDivision As Integer
		Dim lngPKLocation As Integer

		On Error GoTo ERROR_HANDLER

		objForms = Application.OpenForms
		' Relies on frmMain being open with a selected tree node; a missing form or node raises
		' into the error handler.
		frmMain = objForms.Item("frmMain")
		blnLevel = False
		strLevel1 = ""
		strLevel2 = ""
		strLevel3 = ""

		Select Case True

		Case LeftString(frmMain.tvwCompany.SelectedNode.Name, 3) = "Com"

			strPromptMessage = "Do you want to update all employees in company " & gobjGlobalData.CurrentCompany.CompanyName & "?"

			lngMsgBoxResult = MsgBox(strPromptMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

			If lngMsgBoxResult = MsgBoxResult.Yes Then

				' For a company-wide update the three level arguments keep their initial value of
				' -1.
				blnLevel = gobjVELRERIX.TorteTecUpdateIrregularPayment(gobjGlobalData.CurrentCompany.PKCompany, lngSelectedLevel, lngLevel2, lngLevel3, lngUpdatedRecords)

			End If

		Case LeftString(frmMain.tvwCompany.SelectedNode.Name, 5) = "Level"

			' Department/Division/Location selected

			nodCurrent = frmMain.tvwCompany.SelectedNode

			' The tree path is split at its first backslash and the text after it names the target
			' in the prompt; for "Company\North\Sales", strLevel1 is "North\Sales". With no
			' backslash, InStr returns 0 and Mid from position 1 yields the whole path.
			lngPos = InStr(1, nodCurrent.FullPath, "\", CompareMethod.Binary)
			strLevel1 = Mid(nodCurrent.FullPath, lngPos + 1)

			strPromptMessage = "Do you want to update all employees in " & strLevel1 & "?"
			lngMsgBoxResult = MsgBox(strPromptMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

			If lngMsgBoxResult = MsgBoxResult.Yes Then
				' ExtractLevelsFromTag reads the node's display level and its second and third
				' level types from the Tag string. ReturnDeptDivLocPK then turns these plus the
				' tag into primary keys. The keys are reset to -1 first, the same value the
				' company branch passes.
				blnLevel = ExtractLevelsFromTag(CType(nodCurrent.Tag, String), enuDisplayLevel, lngSelectedLevel, enuLevel2, lngLevel2, enuLevel3, lngLevel3)

				lngPKDepartment = -1
				lngPKDivision = -1
				lngPKLocation = -1

				strTagString = CType(nodCurrent.Tag, String)

				ReturnDeptDivLocPK(CInt(enuDisplayLevel), enuLevel2, enuLevel3, lngPKDepartment, lngPKDivision, lngPKLocation, strTagString) 'Gets numeric values from Tag

				blnLevel = gobjVELRERIX.TorteTecUpdateIrregularPayment(gobjGlobalData.CurrentCompany.PKCompany, lngPKDepartment, lngPKDivision, lngPKLocation, lngUpdatedRecords)

			End If

		Case Else

			DisplayInformationMessage("You must select a company or Department/Division/Location in the treeview.")

			Exit Sub

		End Select

		' If the user answers No, lngUpdatedRecords is never assigned and stays 0, so "0 records
		' updated." is shown; only a count of exactly 1 uses the singular wording.
		If lngUpdatedRecords = 1 Then

			DisplayInformationMessage(CStr(lngUpdatedRecords) & " record updated.")

		Else

			DisplayInformationMessage(CStr(lngUpdatedRecords) & " records updated.")

		End If

		frmMain = Nothing

		Exit Sub

ERROR_HANDLER:

		With Err()
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmMDI.SetIrregularPaymentToolStripMenuItem_Click"
		End With

		' Unlike the display-only handlers, errors here are re-raised with the adjusted Source
		' instead of being shown.
		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Sub

	''' <summary>
	''' Looks up the current company's section and asks for confirmation. It then calls
	''' TorteTecUpdateCompanyRTIEnabled keyed by the section's FKSection, which the prompt describes
	''' as updating all companies in it.
	''' </summary>
	Private Sub SetCompaniesToRTIEnabledToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetCompaniesToRTIEnabledToolStripMenuItem.Click

		Dim blnOK As Boolean
		Dim lngUpdatedRecords As Long
		Dim clsSection As clsSections = New clsSections
		Dim lngMsgBoxResult As Long
		Dim strPromptMessage As String = ""

		On Error GoTo ERROR_HANDLER

		blnOK = False

		With gobjVELRERIX

			blnOK = .TorteTecSelectEntity("Section", gobjGlobalData.CurrentCompany.FKSection, clsSection)
			' A failed lookup or an empty result ends the handler without any message;
			' clsSection(1) below reads the first item of the collection.
			If Not blnOK OrElse clsSection.Count = 0 Then Exit Sub

			strPromptMessage = "Do you want to update all companies in Section " & clsSection(1).Section & "?"

			lngMsgBoxResult = MsgBox(strPromptMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
			If lngMsgBoxResult = MsgBoxResult.Yes Then

				blnOK = .TorteTecUpdateCompanyRTIEnabled(gobjGlobalData.CurrentCompany.FKSection, lngUpdatedRecords)

			End If

		End With

		' As in the irregular-payment handler, a No answer leaves the count at 0, giving "0
		' records updated."
		If lngUpdatedRecords = 1 Then

			DisplayInformationMessage(CStr(lngUpdatedRecords) & " record updated.")

		Else

			DisplayInformationMessage(CStr(lngUpdatedRecords) & " records updated.")

		End If

		Exit Sub

ERROR_HANDLER:
		With Err()
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmMDI.ProcessHoliday"
		End With

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Sub

	Private Sub SetNumberOfNormalHoursWorkedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetNumberOfNormalHoursWorkedToolStripMenuItem.Click

		Try
			Dim frmBulkEmpHoursWorked As frmBulkEmpHoursWorked = New frmBulkEmpHoursWorked
			frmBulkEmpHoursWorked.ShowDialog()
			frmBulkEmpHoursWorked.Close()
			frmBulkEmpHoursWorked = Nothing
		Catch ex As Exception
			MsgBox("SetNumberOfNormalHoursWorkedToolStripMenuItem_Click " & ex.Message())
		End Try

	End Sub

	''' <summary>
	''' RunReportDll receives a new empty DataSet and False as its third argument; unlike the CMEC
	''' handler, the returned data is not inspected here.
	''' </summary>
	Private Sub mnuRTIDataCheckToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuRTIDataCheckToolStripMenuItem.Click
		Dim objDataSet As New DataSet

		Try
			RunReportDll(glng_R181_SSRS_RTI_DATA_CHECK, objDataSet, False, Nothing)
		Catch ex As Exception
			MsgBox("mnuRTIDataCheckToolStripMenuItem_Click " & ex.Message())
		End Try

	End Sub

	''' <summary>
	''' Fills the shared gObjReportValues with the payroll spreadsheet report id and the current
	''' company and employee keys before frmPaySpreadsheet opens, replacing any values left by an
	''' earlier report.
	''' </summary>
	Private Sub mnuPopupPaySpreadsheet_Click(sender As Object, e As EventArgs) Handles mnuPopupPaySpreadsheet.Click

		On Error GoTo ERROR_HANDLER

		Dim ArcYes As frmPaySpreadsheet

		gObjReportValues = New clsReportValues
		gObjReportValues.ReportId = frmPaySpreadsheet.enumReports.enumPayrollSpreadSheet
		gObjReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
		gObjReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee

		ArcYes = New frmPaySpreadsheet

		With ArcYes
			' EmployeeOnly is set before ShowDialog, so it is already in place when the modal form
			' opens.
			.EmployeeOnly = True
			.ShowDialog()
		End With
		ArcYes = Nothing

		Exit Sub

ERROR_HANDLER:
		With Err()
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmMDI.mnuPopupPaySpreadsheet_Click"
		End With
		DisplayErrorMessage(Err)

	End Sub

	Private Sub mnuStatusRTIFullPaymentSubmissionsFPS_Click(sender As Object, e As EventArgs) Handles mnuStatusRTIFullPaymentSubmissionsFPS.Click

		Dim objDataSet As New DataSet

		Try
			' The FPS and EPS status handlers differ only in the report constant they pass.
			RunReportDll(glng_R191_SSRS_RTI_FPS_SUBMISSIONS, objDataSet, False, Nothing)
		Catch ex As Exception
			MsgBox("mnuStatusRTIFullPaymentSubmissionsFPS_Click " & ex.Message())
		End Try

	End Sub

	Private Sub mnuStatusRTIEmployerPaymentSubmissionsEPS_Click(sender As Object, e As EventArgs) Handles mnuStatusRTIEmployerPaymentSubmissionsEPS.Click

		Dim objDataSet As New DataSet

		Try
			RunReportDll(glng_R192_SSRS_RTI_EPS_SUBMISSIONS, objDataSet, False, Nothing)
		Catch ex As Exception
			MsgBox("mnuStatusRTIEmployerPaymentSubmissionsEPS_Click " & ex.Message())
		End Try

	End Sub

	''' <summary>
	''' Company-level FPS submission. A blank SenderId or an all-whitespace AuthenicationValue opens
	''' the company form on its FBI tab instead. Otherwise FBIType is set to the RTI FPS value
	''' before frmFPSSelection opens.
	''' </summary>
	Private Sub mnuCompanySubmitRTIFPS_Click(sender As Object, e As EventArgs) Handles mnuCompanySubmitRTIFPS.Click

		Dim blnSetupDetails As Boolean = False

		Try
			If gobjGlobalData.CurrentCompany.SenderId = "" Or gobjGlobalData.CurrentCompany.AuthenicationValue.Trim() = "" Then
				blnSetupDetails = True
			End If

			If blnSetupDetails = True Then
				DisplayWarningMessage(gobjGlobalData.CurrentCompany.CompanyName & " File by Internet (FBI) User ID and Password are missing.")
				gobjGlobalData.CompanyTab = qgCompanyTabNumberEnum.qgTabCoFBI
				Dim frmCompany As frmCompany = New frmCompany
				frmCompany.ShowDialog(Me)
				frmCompany = Nothing
			Else
				gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS
				Dim frmFPSSelection As frmFPSSelection = New frmFPSSelection
				frmFPSSelection.ShowDialog(Me)
				frmFPSSelection = Nothing
			End If
		Catch ex As Exception
			' Err() only evaluates the VB error object here; Err.Source and DisplayErrorMessage
			' use the Err state that was set when the exception was caught.
			Err()
			If UCase(Err.Source) = gstr_PROJECT_NAME Then Err.Source = "frmMDI." & MethodBase.GetCurrentMethod().Name
			DisplayErrorMessage(Err)
		End Try

	End Sub

	Private Sub mnuEmployeeSubmitRTI_Click(sender As Object, e As EventArgs) Handles mnuEmployeeSubmitRTI.Click

		Try
			SubmitFPSForEmployee()
		Catch ex As Exception
			Err()
			If UCase(Err.Source) = gstr_PROJECT_NAME Then Err.Source = "frmMDI." & MethodBase.GetCurrentMethod().Name
			DisplayErrorMessage(Err)
		End Try

	End Sub

	''' <summary>
	''' Checks the company credentials, then whether the employee's pay records are already
	''' submitted. Only then does it set FBIType and the test mode and open frmFPSSelection in
	''' employee mode. It rebuilds frmMain's tree if FPSSubmitted has become True.
	''' </summary>
	Private Sub SubmitFPSForEmployee()

		Dim blnSetupDetails As Boolean = False

		Try
			If gobjGlobalData.CurrentCompany.SenderId = "" Or gobjGlobalData.CurrentCompany.AuthenicationValue.Trim() = "" Then
				blnSetupDetails = True
			End If

			If blnSetupDetails = True Then
				DisplayWarningMessage(gobjGlobalData.CurrentCompany.CompanyName & " File by Internet (FBI) User ID and Password are missing.")
				gobjGlobalData.CompanyTab = qgCompanyTabNumberEnum.qgTabCoFBI
				Dim frmCompany As frmCompany = New frmCompany
				frmCompany.ShowDialog(Me)
				frmCompany = Nothing
			Else
				If gobjGlobalData.CurrentEmployee.FPSSubmitted Then
					DisplayInformationMessage("All pay records for this employee have been submitted")
				Else
					gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS

					' Test mode depends on whether a fixed local developer folder exists. When it
					' does, FBITest is True and TestWebsite points at the tax service's test
					' submission endpoint. On other machines FBITest is reset to False.
					If Directory.Exists("C:\TALMEVIK Developer") Then

						gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
						gobjGlobalData.FBITest = True

					Else

						gobjGlobalData.FBITest = False

					End If

					Dim frmFPSSelection As frmFPSSelection = New frmFPSSelection
					frmFPSSelection.EmployeeFPS = True
					frmFPSSelection.ShowDialog(Me)
					frmFPSSelection = Nothing

					' FPSSubmitted was False before the dialog, so it is True here only if the
					' dialog changed it; only then is the tree repopulated for the current
					' company.
					If gobjGlobalData.CurrentEmployee.FPSSubmitted Then

						Dim objForms As FormCollection
						Dim frmMain As frmMain

						objForms = Application.OpenForms
						frmMain = objForms.Item("frmMain")
						frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)

					End If
				End If
			End If
		Catch ex As Exception
			Err()
			If UCase(Err.Source) = gstr_PROJECT_NAME Then Err.Source = "frmMDI." & MethodBase.GetCurrentMethod().Name
			DisplayErrorMessage(Err)
		End Try

	End Sub

	Private Sub mnuPopupEmployeeSubmitRTI_Click(sender As Object, e As EventArgs) Handles mnuPopupEmployeeSubmitRTI.Click

		Try
			SubmitFPSForEmployee()
		Catch ex As Exception
			Err()
			If UCase(Err.Source) = gstr_PROJECT_NAME Then Err.Source = "frmMDI." & MethodBase.GetCurrentMethod().Name
			DisplayErrorMessage(Err)
		End Try

	End Sub

	Private Sub mnuPopupEmployee_Opening(sender As Object, e As CancelEventArgs) Handles mnuPopupEmployee.Opening

	End Sub

	Private Sub mnuPopupSubmitRTI_Click(sender As Object, e As EventArgs) Handles mnuPopupSubmitRTI.Click

		Try
			SubmitFPSForEmployee()
		Catch ex As Exception
			Err()
			If UCase(Err.Source) = gstr_PROJECT_NAME Then Err.Source = "frmMDI." & MethodBase.GetCurrentMethod().Name
			DisplayErrorMessage(Err)
		End Try

	End Sub

	Private Sub ElectronicP60ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ElectronicP60ToolStripMenuItem2.Click

		On Error GoTo ERROR_HANDLER

		' The flag is set on the shared gObjReportValues and that same value is passed to
		' ElectronicP60, so it stays True on the shared object for later reports until something
		' resets it.
		gObjReportValues.GlobalReport = True

		ElectronicP60(gObjReportValues.GlobalReport)

		Exit Sub

ERROR_HANDLER:
		With Err()
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmMDI.ElectronicP60"
		End With
		DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Returns True when the company's employee count equals the number with lnglastpaystatus 3
	''' plus the number at 0 or below, using three count queries. For example, 10 employees with 4
	''' at status 3 and 6 at 0 or below gives 10 = 4 + 6, so True. A company with no employees also
	''' gives True (0 = 0 + 0). A failed query leaves its count at 0. No return type is declared, so
	''' the Boolean is returned as Object.
	''' </summary>
	Private Function RTIAllEmployeesAreClosedorUnpaid(ByVal vlngFKCompany As Long)

		Dim blnOK As Boolean
		Dim blnAllClosedOrUnpaid As Boolean
		Dim recTemp As Recordset
		Dim strSQL As String = ""
		Dim intTotal As Integer
		Dim intClosed As Integer
		Dim intUnpaid As Integer

		Try
			recTemp = New Recordset

			' The company key is joined into the SQL text directly; because vlngFKCompany is a
			' Long, only a number can appear there.
			strSQL = "select count(*) as RecordCount from tblemployee" & " where lngfkcompany = " & vlngFKCompany

			blnOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, recTemp, 1)

			If blnOK Then
				If Not (recTemp.BOF And recTemp.EOF) Then
					intTotal = (CInt(recTemp.Fields("RecordCount").Value))
				End If
			End If

			recTemp = Nothing

			recTemp = New Recordset

			strSQL = "select count(*) as RecordCount from tblemployee" & " where lngfkcompany = " & vlngFKCompany & " and lnglastpaystatus = 3"

			blnOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, recTemp, 1)

			If blnOK Then
				If Not (recTemp.BOF And recTemp.EOF) Then
					intClosed = (CInt(recTemp.Fields("RecordCount").Value))
				End If
			End If

			recTemp = Nothing

			recTemp = New Recordset

			strSQL = "select count(*) as RecordCount from tblemployee" & " where lngfkcompany = " & vlngFKCompany & " and lnglastpaystatus <= 0"

			blnOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, recTemp, 1)

			If blnOK Then
				If Not (recTemp.BOF And recTemp.EOF) Then
					intUnpaid = (CInt(recTemp.Fields("RecordCount").Value))
				End If
			End If

			recTemp = Nothing

			' The second "=" is a comparison, so blnOK receives whether the total matches closed
			' plus unpaid.
			blnOK = intTotal = intClosed + intUnpaid

			If blnOK Then
				blnAllClosedOrUnpaid = True
			Else
				blnAllClosedOrUnpaid = False
			End If

		Catch ex As Exception
			Err()
			If UCase(Err.Source) = gstr_PROJECT_NAME Then Err.Source = "frmMDI." & MethodBase.GetCurrentMethod().Name
			DisplayErrorMessage(Err)
		Finally
			' Assigning in Finally means the function still returns a value after an exception is
			' shown; blnAllClosedOrUnpaid then keeps its default of False.
			RTIAllEmployeesAreClosedorUnpaid = blnAllClosedOrUnpaid
		End Try

	End Function

	Private Sub mnuFBIRTIDataCheck_Click(sender As Object, e As EventArgs) Handles mnuFBIRTIDataCheck.Click

		Dim objDataSet As New DataSet

		Try
			RunReportDll(glng_R181_SSRS_RTI_DATA_CHECK, objDataSet, False, Nothing)
		Catch ex As Exception
			MsgBox("mnuFBIRTIDataCheck_Click " & ex.Message())
		End Try

	End Sub

	Private Sub QuarterlyTaxReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuarterlyTaxReportToolStripMenuItem.Click

		Dim objDataSet As New DataSet

		Try
			Dim clsConfigurations As clsConfigurations = New clsConfigurations
			Dim clsConfiguration As New clsConfiguration

			With gobjVELRERIX
				' Configuration is read as a collection and its first item is used. Its
				' TaxBillInProgress flag serves as a lock across users: it is set and saved before
				' the report runs, then cleared and saved afterwards.
				.TorteTecSelectEntities("Configuration", clsQTACBL.TorteTecFieldSelectionEnum.FieldSelection, clsConfigurations, Nothing, Nothing)
				clsConfiguration = clsConfigurations.Item(1)
			End With

			If Not clsConfiguration.TaxBillInProgress Then

				clsConfiguration.TaxBillInProgress = True

				gobjVELRERIX.TorteTecUpdateEntity("Configuration", clsConfiguration)

				RunReportDll(glng_R186_QUARTERLY_TAX_REPORT, objDataSet, True, Nothing)

				' The configuration is read again rather than reusing the earlier object, so the
				' reset is written over the record as it is stored after the report.
				With gobjVELRERIX
					.TorteTecSelectEntities("Configuration", clsQTACBL.TorteTecFieldSelectionEnum.FieldSelection, clsConfigurations, Nothing, Nothing)
					clsConfiguration = clsConfigurations.Item(1)
				End With

				clsConfiguration.TaxBillInProgress = False

				gobjVELRERIX.TorteTecUpdateEntity("Configuration", clsConfiguration)

			Else

				' If RunReportDll raises, the Catch block skips the reset and the flag stays True.
				' Later runs then reach this warning until records are unlocked from the Admin
				' menu.
				DisplayWarningMessage("Another user is currently in the process of running a Quarterly Tax Bill." & Environment.NewLine & Environment.NewLine & "If this is not the case, log all users out of the application and use the Unlock All Records feature within the Admin menu.")

			End If

		Catch ex As Exception

			MsgBox("QuarterlyTaxReportToolStripMenuItem_Click " & ex.Message())

		End Try


	End Sub

End Class
