' Menu and combo-box handlers for the main MDI window that start employee and global reports, open
' the printer and page setup dialogs, and show a few setup forms. Most handlers do one of three
' things: pass a report number to OutputEmployeeReport, call a global-report routine, or fill a
' clsReportValues with a ReportId and a company, employee or level scope and hand it to
' InitReport. Several handlers read the selected node of the tvwCompany tree on the open frmMain
' to choose that scope, so frmMain must be open with a node selected. Shared state lives in
' gobjGlobalData and gObjReportValues: P60 handlers set gObjReportValues.SSRS before reporting,
' the duplicate P14/P60 handlers raise DuplicateP14P60 for one report call only, and the setup
' dialogs write the chosen printer, duplex and paper back to gobjGlobalData. Errors jump to a
' label that renames a "NORSAVEL" source and passes the error to DisplayErrorMessage.
Option Strict Off
Option Explicit On

Imports BRASAVEL
Imports TelreNia1718
Imports DORVAVO
Imports GalneRen1718

Partial Friend Class frmMDI
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Prints employee report 7 through OutputEmployeeReport. The error label renames a "NORSAVEL"
	''' source so that DisplayErrorMessage names the handler that failed.
	''' </summary>
	Private Sub EmployeeRecordCardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeRecordCardToolStripMenuItem.Click

		On Error GoTo ErrorFailed

		OutputEmployeeReport(7)

		Exit Sub
ErrorFailed:
		' UCase makes the source test case-insensitive. Errors raised by other components keep
		' their own source name.
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuPopupEmployeePrintEmployeeRecordCard_Click"
		Call DisplayErrorMessage(Err)
	End Sub

	''' <summary>
	''' Starts report 76 through InitReport, with its scope chosen by the kind of node selected in
	''' the company tree.
	''' </summary>
	Private Sub EmployeeNotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeNotesToolStripMenuItem.Click

		Dim selNodeKey As String
		Dim objReportVals As clsReportValues
		Dim frmOpenWindow As FormCollection
		' The new TreeView is replaced by the tree found on frmMain before it is read.
		Dim tvCompany As TreeView = New TreeView

		On Error GoTo ErrorFailed

		frmOpenWindow = Application.OpenForms
		' This is a chained lookup by control name. If frmMain is not open or any control name
		' does not match, the lookup raises an error and control goes to ErrorFailed with no
		' report started.
		tvCompany = frmOpenWindow.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
		' When no node is selected, SelectedNode is Nothing, so this line raises an error and
		' control goes to ErrorFailed.
		selNodeKey = tvCompany.SelectedNode.Name
		objReportVals = New clsReportValues

		With objReportVals
			' The node key prefix picks the scope: "Com" sets the company, "Emp" the employee, and
			' "Level" fills department, division and location. For example, a key of "Emp123" sets
			' only EmployeeId. A key shorter than three characters, or shorter than five that
			' matches neither "Com" nor "Emp", makes Substring raise an error. Any other prefix
			' leaves every scope field unset.
			If selNodeKey.Substring(0, 3) = "Com" Then
				objReportVals.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
			ElseIf selNodeKey.Substring(0, 3) = "Emp" Then
				objReportVals.EmployeeId = gobjGlobalData.currentemployee.PKEmployee
			ElseIf selNodeKey.Substring(0, 5) = "Level" Then
				Call PopDeptDivLocForRptVal(objReportVals)
			End If
			' ReportId is set whichever branch ran, including when none did.
			.ReportId = 76
		End With
		Call InitReport(objReportVals, Nothing)

		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsEmployeeEmployeNotes_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub SubcontractorDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubcontractorDetailsToolStripMenuItem.Click

		On Error GoTo ErrorFailed

		' Delegates to SubcontractorDetailsForm. Errors it raises are caught by the label below.
		SubcontractorDetailsForm()

		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuPopupEmployeeSubcontractorDetails_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Prints label layout report 16. The handler below prints report 77 and uses the same error
	''' source name, so an error message does not tell the two apart.
	''' </summary>
	Private Sub PayrollLabels635X381mmX21ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayrollLabels635X381mmX21ToolStripMenuItem.Click

		On Error GoTo ErrorFailed

		OutputEmployeeReport(16)

		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuPopupEmployeePrintPayrollLabels_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub PayrollLabels635X466mmX18ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayrollLabels635X466mmX18ToolStripMenuItem.Click

		On Error GoTo ErrorFailed

		OutputEmployeeReport(77)

		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuPopupEmployeePrintPayrollLabels_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Prints the P11 deduction sheets: NIC is report 10, Tax is 11 (next handler) and the combined
	''' sheet is 12.
	''' </summary>
	Private Sub P11DeductionSheetNICToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P11DeductionSheetNICToolStripMenuItem.Click

		On Error GoTo ErrorFailed

		OutputEmployeeReport(10)

		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuPopupEmployeePrintP11NIC_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub P11DeductionSheetTaxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P11DeductionSheetTaxToolStripMenuItem.Click

		On Error GoTo ErrorFailed

		OutputEmployeeReport(11)

		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuPopupEmployeePrintP11Tax_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub P11DeductionSheetComboToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P11DeductionSheetComboToolStripMenuItem.Click

		On Error GoTo ErrorFailed

		OutputEmployeeReport(12)

		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuPopupEmployeePrintP11Combo_Click"
		Call DisplayErrorMessage(Err)
	End Sub

	''' <summary>
	''' Runs report 163 directly through RunReportDll with an empty DataSet and False, without
	''' building a clsReportValues.
	''' </summary>
	Private Sub P45PlainPaperToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P45PlainPaperToolStripMenuItem.Click
		Dim rDs As New DataSet

		On Error GoTo ErrorFailed
		Call RunReportDll(163, rDs, False, Nothing)
		Exit Sub
ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuPopupEmployeePrintP45PlainPaper"
		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Report 33 is marked global. CrystalP45 picks the route: InitReport with SSRS off, or
	''' RunReportDll called directly with only the report number.
	''' </summary>
	Private Sub P451LeaversCertificateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P451LeaversCertificateToolStripMenuItem.Click
		Dim rDs As New DataSet

		On Error GoTo ErrorFailed
		Dim objReportVals As New clsReportValues
		With objReportVals
			.ReportId = 33
			.GlobalReport = True
		End With

		If gobjGlobalData.CrystalP45 Then
			objReportVals.SSRS = False
			Call InitReport(objReportVals, Nothing)
			Exit Sub
		Else
			' This route does not read objReportVals, so the GlobalReport setting has no effect
			' here.
			Call RunReportDll(33, rDs, False, Nothing)
		End If

		Exit Sub
ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.P451LeaversCertificateToolStripMenuItem_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub P453StarterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P453StarterToolStripMenuItem.Click

		On Error GoTo ErrorFailed

		' Delegates to RunP45Starter. Any error it raises lands at ErrorFailed.
		RunP45Starter()

		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.P453StarterToolStripMenuItem_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub P46DeclarationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P46DeclarationToolStripMenuItem.Click

		On Error GoTo ErrorFailed
		' Delegates to RunP46Report with the same error handling as the other handlers.
		RunP46Report()
		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.P46DeclarationToolStripMenuItem_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' The SSRS choice is written to the shared gObjReportValues before OutputEmployeeReport(31).
	''' The value stays set after this call, so later reports that read it see it too.
	''' </summary>
	Private Sub P14P60CertificatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		On Error GoTo ErrorFailed
		If gobjGlobalData.CrystalP60 Then
			gObjReportValues.SSRS = False
		Else
			gObjReportValues.SSRS = True
		End If

		OutputEmployeeReport(31)
		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.P14P60CertificatesToolStripMenuItem_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub DuplicateP14P60CertificatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		On Error GoTo ErrorFailed
		' DuplicateP14P60 is raised only for the duration of report 31. It is cleared after a
		' normal return and again at the error label, so a failure does not leave later P14/P60
		' output marked as duplicates.
		gobjGlobalData.DuplicateP14P60 = True
		If gobjGlobalData.CrystalP60 Then
			gObjReportValues.SSRS = False
		Else
			gObjReportValues.SSRS = True
		End If

		OutputEmployeeReport(31)
		gobjGlobalData.DuplicateP14P60 = False
		Exit Sub

ErrorFailed:
		' The flag is cleared before DisplayErrorMessage, so it is already reset while the message
		' is shown.
		gobjGlobalData.DuplicateP14P60 = False
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.DuplicateP14P60CertificatesToolStripMenuItem_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Sets the same CrystalP60 to SSRS switch as the P14/P60 handler, then prints report 91.
	''' </summary>
	Private Sub P60CertificatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P60CertificatesToolStripMenuItem.Click

		On Error GoTo ErrorFailed

		If gobjGlobalData.CrystalP60 Then
			gObjReportValues.SSRS = False
		Else
			gObjReportValues.SSRS = True
		End If

		OutputEmployeeReport(91)

		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.P60CertificatesToolStripMenuItem_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub P60PressureSealToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P60PressureSealToolStripMenuItem.Click

		On Error GoTo ErrorFailed
		' Report 162 is printed without touching gObjReportValues.SSRS, so it keeps whatever value
		' was last set.
		OutputEmployeeReport(162)
		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.P60PressureSealToolStripMenuItem_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Builds one employee record in memory with fixed company 2, index 1 and employee 12, and
	''' passes it to UpdateGALRALIAEmployee. There is no error handler, so any error raised by the
	''' call propagates to the code that raised the click.
	''' </summary>
	Private Sub GALRALIATestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim TestEmployee As New VELRERIX.clsEmployee
		Dim EmpID As Long
		Dim CompID As Long
		Dim EmpIndex As Long
		' Fixed credentials and ids for a single test record sent through UpdateGALRALIAEmployee.
		Dim SuperUsr As String = "apiuser"
		Dim Password As String = "[PASSWORD]"

		CompID = 2
		EmpIndex = 1
		' With Option Strict Off, the string "12" is converted implicitly to the Long 12.
		EmpID = "12"

		TestEmployee.StaffNo = "1"
		TestEmployee.Forenames = "Alex 12"
		TestEmployee.Surname = "SAMPLE 2"
		' JoinDate and LeaveDate both take the current moment.
		TestEmployee.JoinDate = Now
		TestEmployee.LeaveDate = Now
		TestEmployee.Gender = 0
		TestEmployee.PhoneNumber = "0000 000 0000"
		TestEmployee.EmailAddress = "alex.sample@mail.example"

		'Send data to API
		Call UpdateGALRALIAEmployee(TestEmployee, SuperUsr, Password, CompID, EmpIndex, EmpID)

	End Sub

	Private Sub GalraliaDatabaseSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GalraliaDatabaseSetupToolStripMenuItem.Click
		' Shows the setup form modally through its default instance. Nothing else runs until it
		' closes.
		frmGALRALIADatabaseSetup.ShowDialog()
	End Sub

	''' <summary>
	''' Starts report 161 as a global report. CompanyId is always the current company. The employee
	''' is added when the key starts with "Emp", and level fields are filled when it starts with
	''' "Level".
	''' </summary>
	Private Sub mnuGlobalPS60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		Dim selNodeKey As String
		Dim objReportVals As clsReportValues
		Dim frmOpenWindow As FormCollection
		Dim tvCompany As TreeView = New TreeView

		On Error GoTo ErrorFailed

		frmOpenWindow = Application.OpenForms
		tvCompany = frmOpenWindow.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
		selNodeKey = tvCompany.SelectedNode.Name
		objReportVals = New clsReportValues
		If selNodeKey.Length > 4 Then
			If selNodeKey.Substring(0, 5) = "Level" Then Call PopDeptDivLocForRptVal(objReportVals)
		End If

		If selNodeKey.Substring(0, 3) = "Emp" Then
			objReportVals.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
			objReportVals.EmployeeId = gobjGlobalData.currentemployee.PKEmployee
		Else
			objReportVals.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
		End If
		objReportVals.ReportId = 161
		objReportVals.GlobalReport = True
		Call InitReport(objReportVals, Nothing)

		Exit Sub
ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsYearendP60HandSeal_Click"
		Call DisplayErrorMessage(Err)
	End Sub

	Private Sub mnuGlobalDuplicateP14P60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		' Delegates to mnuGlobalDuplicateP14P60Click with no flag handling here.
		Call mnuGlobalDuplicateP14P60Click()

	End Sub

	Private Sub cboTaxYear_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaxYear.SelectionChangeCommitted
		' Forwards only committed user selections of the tax year. Changes made in code do not
		' raise SelectionChangeCommitted.
		Call cboTaxYearClick()
	End Sub

	''' <summary>
	''' Takes one of two paths. When UseTalmevikPrinterForm is set, frmPrinter is shown. Otherwise
	''' the standard print dialog opens with the saved printer and duplex preloaded, and the user's
	''' choice is written back to gobjGlobalData.
	''' </summary>
	Private Sub mnuFilePrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrinterSetup.Click

		On Error GoTo ErrorOccured

		Dim pDoc As New Drawing.Printing.PrintDocument()
		Dim Printerform As New frmPrinter

		On Error GoTo ErrorOccured

		If gobjGlobalData.UseTalmevikPrinterForm Then
			Printerform.ShowDialog()
			' Releases the printer form and drops this reference.
			Printerform.Dispose()
			Printerform = Nothing
		Else
			' A new PrintDocument carries the default printer's settings, which become the
			' starting point before the saved values are applied.
			PrintDialog1.PrinterSettings = pDoc.PrinterSettings

			If Not gobjGlobalData.CrystalPrinter Is Nothing Then
				If gobjGlobalData.CrystalPrinter.Length > 0 Then
					' The saved printer name is applied only when it is non-empty. When it is
					' Nothing or empty, the default printer stays selected.
					PrintDialog1.PrinterSettings.PrinterName = gobjGlobalData.CrystalPrinter
				End If
			End If

			If Not gobjGlobalData.Duplex Is Nothing Then
				If gobjGlobalData.Duplex.Length > 0 Then
					' Duplex is held as a string and assigned to the Duplex enumeration property.
					' Option Strict Off makes this an implicit conversion, and a value that does
					' not convert raises an error handled at ErrorOccured.
					PrintDialog1.PrinterSettings.Duplex = gobjGlobalData.Duplex
				End If
			End If

			PrintDialog1.ShowNetwork = True

			' The dialog result is not tested, so the lines below copy the settings back whether
			' the user chose OK or Cancel.
			PrintDialog1.ShowDialog()
			' These stored values seed the dialog the next time this handler or page setup runs.
			gobjGlobalData.Duplex = PrintDialog1.PrinterSettings.Duplex
			gobjGlobalData.CrystalPrinter = PrintDialog1.PrinterSettings.PrinterName

		End If

		Exit Sub

ErrorOccured:

		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuFilePrinterSetup_Click"
		' Error 5 installs fresh default printer settings on PrintDialog1, and Resume Next carries
		' on after the statement that failed. Any other error is only shown.
		If Err.Number = 5 Then
			PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
			PrintDialog1.ShowNetwork = True
			Resume Next
		End If

		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
		' Closing the MDI parent also closes its child forms and raises the usual closing events.
		Me.Close()
	End Sub

	'UPGRADE_WARNING: Event cboCalcType.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub cboCalcType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCalcType.SelectedIndexChanged
		' Skips changes raised while Populated is false, such as the list being filled, so that
		' cboCalcTypeClick runs only for real selections.
		If Populated Then Call cboCalcTypeClick()
	End Sub

	'UPGRADE_WARNING: Event cboNICalc.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub cboNICalc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNICalc.SelectedIndexChanged
		' Uses the same Populated guard as the calculation type combo.
		If Populated Then Call cboNICalcClick()
	End Sub

	'UPGRADE_WARNING: Event cboPayFrequency.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub cboPayFrequency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged
		' Uses the same Populated guard, so filling the pay frequency list does not run
		' cboPayFrequencyClick.
		If Populated Then Call cboPayFrequencyClick()
	End Sub

	Private Sub VersionResponderProxySettingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VersionResponderProxySettingsToolStripMenuItem.Click
		' Opens the proxy settings form modally through its default instance.
		frmProxySettings.ShowDialog()

	End Sub

	Private Sub mnuReportsPayperiodRemittanceadviceExportMBSJournals_Click(sender As System.Object, e As System.EventArgs) Handles mnuReportsPayperiodRemittanceadviceExportMBSJournals.Click

		' A new export form is set to statutory export and shown modally. The instance is not kept
		' after the dialog closes.
		With New frmGALRALIAJournalExport
			.ExportStatutory = True

			.ShowDialog()

		End With

	End Sub

	''' <summary>
	''' Builds global report 170 for the tax year shown. TaxYear is the first four characters of
	''' cboTaxYear.Text, taken by LeftString.
	''' </summary>
	Private Sub EmployerLiabilityToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

		On Error GoTo ErrorFailed

		Dim objReportVals As New clsReportValues

		With objReportVals
			.GlobalReport = True
			.ReportId = 170
			' The text is read directly from the combo box, so the report follows whatever year is
			' displayed when the menu is clicked.
			.TaxYear = LeftString(cboTaxYear.Text, 4)
		End With

		Call InitReport(objReportVals, Nothing)

		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.EmployerLiabilityToolStripMenuItem_Click"
		Call DisplayErrorMessage(Err)
	End Sub

	Private Sub P11DeductionSheetComboToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles P11DeductionSheetComboToolStripMenuItem1.Click

		' Delegates to the global P11 combined routine. The NI, Tax and export entries below
		' follow the same pattern.
		Call mnuGlobalP11ComboClick()

	End Sub

	Private Sub P11DeductionSheetNIToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles P11DeductionSheetNIToolStripMenuItem.Click

		Call mnuGlobalP11NIClick()

	End Sub

	Private Sub P11DeductionSheetTaxToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles P11DeductionSheetTaxToolStripMenuItem1.Click

		Call mnuGlobalP11TaxClick()

	End Sub

	Private Sub P11ComboExportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles P11ComboExportToolStripMenuItem.Click

		Call mnuGlobalP11ComboExportClick()

	End Sub

	Private Sub HmrcRemittanceAdviceToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

	End Sub

	Private Sub EmployeeListToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EmployeeListToolStripMenuItem.Click

		' Each handler from here to the payslip summary passes straight through to its
		' global-report routine.
		Call mnuGlobalEmployeeListClick()

	End Sub

	Private Sub EmployeeDetailsSpreadsheetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EmployeeDetailsSpreadsheetToolStripMenuItem.Click

		Call mnuGlobalEmployeeDetailsSpreadsheetClick()

	End Sub

	Private Sub EmployeeYTDExportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EmployeeYTDExportToolStripMenuItem.Click

		Call mnuGlobalEmpYTDExportClick()

	End Sub

	Private Sub NewEmployeesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewEmployeesToolStripMenuItem.Click

		Call mnuGlobalNewEmployees()

	End Sub

	''' <summary>
	''' Declared without Private, so it is Public and other code can call it directly. It passes
	''' Nothing as the routine's argument.
	''' </summary>
	Sub PayslipsToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles PayslipsToolStripMenuItem1.Click

		Call mnuGlobalPayslipsClick(Nothing)

	End Sub

	Private Sub PayslipsNotYetEmailedToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PayslipsNotYetEmailedToolStripMenuItem.Click

		Call mnuGlobalPayslipsNoEmailClick()

	End Sub

	Private Sub PayrollSummaryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PayrollSummaryToolStripMenuItem.Click

		Call mnuGlobalPayrollsummary()

	End Sub

	Private Sub CompanyDivDepLocTotalsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CompanyDivDepLocTotalsToolStripMenuItem.Click

		Call mnuGlobalCompDeptDivLocTotals()

	End Sub

	Private Sub PayslipSummaryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PayslipSummaryToolStripMenuItem.Click

		Call mnuGlobalPayslipSummary()

	End Sub

	''' <summary>
	''' Also Public by default, and passes Nothing to mnuGlobalBacsList.
	''' </summary>
	Sub BACSListToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BACSListToolStripMenuItem.Click

		mnuGlobalBacsList(Nothing)

	End Sub

	''' <summary>
	''' Same as the single-company employer liability handler, but MultiCompany is set, so the
	''' report request covers more than the current company.
	''' </summary>
	Private Sub EmployerLiabilityToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles EmployerLiabilityToolStripMenuItem1.Click

		On Error GoTo ErrorFailed

		Dim objReportVals As New clsReportValues

		With objReportVals
			.GlobalReport = True
			.ReportId = 170
			.MultiCompany = True
			.TaxYear = LeftString(cboTaxYear.Text, 4)
		End With

		Call InitReport(objReportVals, Nothing)

		Exit Sub

ErrorFailed:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.EmployerLiabilityToolStripMenuItem1_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub PaySpreadsheetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PaySpreadsheetToolStripMenuItem.Click

		Call mnuGlobalPaySpreadsheetClick()

	End Sub

	Private Sub P60CertificatesToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles P60CertificatesToolStripMenuItem1.Click

		Call mnuGlobalP60()

	End Sub

	''' <summary>
	''' Starts global report 161 with no company or employee scope. The selected-node read still
	''' runs, so with no node selected the handler stops at ErrorFailed before reaching InitReport.
	''' </summary>
	Private Sub P60HandsealPS60ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles P60HandsealPS60ToolStripMenuItem.Click

		Dim selNodeKey As String
		Dim objReportVals As clsReportValues
		Dim frmOpenWindow As FormCollection
		Dim tvCompany As TreeView = New TreeView

		On Error GoTo ErrorFailed

		frmOpenWindow = Application.OpenForms
		tvCompany = frmOpenWindow.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
		selNodeKey = tvCompany.SelectedNode.Name
		objReportVals = New clsReportValues

		With objReportVals
			.GlobalReport = True
			.ReportId = 161
		End With
		Call InitReport(objReportVals, Nothing)

		Exit Sub

ErrorFailed:
		' This source name is shared with mnuGlobalPS60_Click, so messages from the two handlers
		' look the same.
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsYearendP60HandSeal_Click"
		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub P60PressureSealPS66ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles P60PressureSealPS66ToolStripMenuItem.Click

		Call mnuGlobalP60PressureSeal()

	End Sub

	Private Sub P14P60CertificateToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles P14P60CertificateToolStripMenuItem.Click

		Call mnuGlobalP14P60Click()

	End Sub

	Private Sub DuplicateP14P60CertificateToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DuplicateP14P60CertificateToolStripMenuItem.Click

		' The Finally block clears DuplicateP14P60 whether mnuGlobalP14P60Click returns or throws.
		' With no Catch block, an exception still reaches the caller.
		gobjGlobalData.DuplicateP14P60 = True
		Try
			Call mnuGlobalP14P60Click()
		Finally
			gobjGlobalData.DuplicateP14P60 = False
		End Try

	End Sub

	Private Sub _mnuGlobaReports_23_Click(sender As System.Object, e As System.EventArgs) Handles _mnuGlobaReports_23.Click

		Call mnuGlobalCompanyListClick()

	End Sub

	Private Sub _mnuGlobaReports_29_Click(sender As System.Object, e As System.EventArgs) Handles _mnuGlobaReports_29.Click

		' Delegates to ClearPrintedFlags without error handling of its own.
		Call ClearPrintedFlags()

	End Sub

	'UPGRADE_WARNING: Event cboCalcType.ValueMemberChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub cboCalcType_ValueMemberChanged(sender As System.Object, e As System.EventArgs) Handles cboCalcType.ValueMemberChanged

	End Sub

	''' <summary>
	''' Follows the same two paths as printer setup. The standard path also restores the saved paper
	''' size and stores the chosen paper size, paper bin, duplex and printer.
	''' </summary>
	Private Sub mnuFilePageSetup_Click(sender As System.Object, e As System.EventArgs) Handles mnuFilePageSetup.Click

		On Error GoTo ErrorOccured

		Dim pDoc As New Drawing.Printing.PrintDocument()
		Dim Printerform As New frmPrinter
		Dim i As Integer

		On Error GoTo ErrorOccured

		If gobjGlobalData.UseTalmevikPrinterForm Then
			Printerform.ShowDialog()
			Printerform.Dispose()
			Printerform = Nothing
		Else
			' Attaching pDoc lets the dialog edit that document's default page settings, starting
			' from the default printer.
			PageSetupDialog1.Document = pDoc
			PageSetupDialog1.PageSettings = pDoc.DefaultPageSettings
			PageSetupDialog1.AllowPrinter = True

			If Not gobjGlobalData.CrystalPrinter Is Nothing Then
				If gobjGlobalData.CrystalPrinter.Length > 0 Then
					PageSetupDialog1.PrinterSettings.PrinterName = gobjGlobalData.CrystalPrinter
				End If
			End If

			If Not gobjGlobalData.Duplex Is Nothing Then
				If gobjGlobalData.Duplex.Length > 0 Then
					PageSetupDialog1.PrinterSettings.Duplex = gobjGlobalData.Duplex
				End If
			End If

			If Not gobjGlobalData.PaperSize Is Nothing Then
				If gobjGlobalData.PaperSize.Length > 0 Then
					' Every paper size the printer offers is checked against the saved RawKind.
					' For example, a saved "9" selects the listed size whose RawKind is 9. If
					' several sizes match, the last one wins.
					For i = 0 To pDoc.PrinterSettings.PaperSizes.Count - 1
						If gobjGlobalData.PaperSize = pDoc.PrinterSettings.PaperSizes(i).RawKind Then
							PageSetupDialog1.PageSettings.PaperSize = pDoc.PrinterSettings.PaperSizes.Item(i)
						End If
					Next
					' The RawKind is then forced to the saved value even when no listed size
					' matched. The string-to-integer conversion relies on Option Strict Off.
					PageSetupDialog1.PageSettings.PaperSize.RawKind = gobjGlobalData.PaperSize
				End If
			End If

			PageSetupDialog1.ShowNetwork = True

			PageSetupDialog1.ShowDialog()
			' As with printer setup, these values are stored whether the dialog was accepted or
			' cancelled. The paper bin comes from the paper source's RawKind.
			gobjGlobalData.PaperSize = PageSetupDialog1.PageSettings.PaperSize.RawKind
			gobjGlobalData.PaperBin = PageSetupDialog1.PageSettings.PaperSource.RawKind
			gobjGlobalData.Duplex = PageSetupDialog1.PageSettings.PrinterSettings.Duplex
			gobjGlobalData.CrystalPrinter = PageSetupDialog1.PrinterSettings.PrinterName

		End If

		Exit Sub

ErrorOccured:

		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuFilePageSetup_Click"
		' Same recovery as printer setup: fresh default printer settings, then Resume Next
		' carries on after the failing statement.
		If Err.Number = 5 Then
			PageSetupDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
			PageSetupDialog1.ShowNetwork = True
			Resume Next
		End If

		Call DisplayErrorMessage(Err)

	End Sub

	Private Sub HMRCRemittanceAdviceToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles HMRCRemittanceAdviceToolStripMenuItem1.Click

		' Delegates to the global HMRC remittance routine. The entries below pass straight through
		' in the same way.
		Call mnuGlobalIRRemittanceClick()

	End Sub

	Private Sub P451LeaversCertificateToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles P451LeaversCertificateToolStripMenuItem1.Click

		Call mnuGlobalP45Click()

	End Sub

	Private Sub StartDocumentsNotReceivedToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StartDocumentsNotReceivedToolStripMenuItem.Click

		Call mnuStartDocsNotRec()

	End Sub

	Private Sub mnuEmployeePAYEDesktopViewer_Click(sender As System.Object, e As System.EventArgs) Handles mnuEmployeePAYEDesktopViewer.Click

		' Opens the PAYE desktop viewer through EmployeePAYEDesktopViewer, with no error handling
		' in this handler.
		Call EmployeePAYEDesktopViewer()

	End Sub
End Class
