' Handles the MDI form's menu commands for global and bureau payroll reports, help, messaging,
' employee popup actions and exports. Most report handlers take one path: build a clsReportValues,
' set its ReportId and scope flags, pass it to InitReport or to an SSRS route chosen by a global
' flag, then drop the local reference. Some routes instead work through shared state on
' gobjGlobalData and gObjReportValues. That state must be set before the form or routine that
' reads it runs, and flags must be cleared afterwards. Control-array menu handlers turn the
' clicked item's index into a call on a private routine, and employee popup commands reach the
' open frmMain by its form name.
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modEnums

Imports GalneRen.CommonVariables
Imports GalneRen.Employee
Imports GalneRen.Payroll
Imports GalneRen.DeptDivLoc
Imports TelreNia.DeptDivLoc
Imports QTACBLL.Company
Imports QTACBLL.FinYear

Imports QTACDAL.ReportsDataset

Imports QTACBLL.DeptDivLoc
Imports QTACBLL.Employee
Imports QTACBLL.Frequency
Imports VELRERIX.Employee
Imports QTACBLL.CustomFields
Imports QTACBLL.PayrollCheck

Imports BELDAVO.ReferenceData
Imports BELDAVO.ReferenceData.QpayReferenceDataNew
Imports BELDAVO.ReferenceData.QpayReferenceData
Imports QTACBLL.PensionScheme
Imports NorteTor

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

#Region " Reports Menu "

	''' <summary>
	''' Runs the IR remittance report as a global report. Besides GlobalReport it also sets
	''' GlobalIRRem, and it is the only handler here that passes a tax year.
	''' </summary>
	Private Sub mnuGlobalIRRemittanceClick()



		On Error GoTo ErrLabel

		'Global
		''Inform the report objects its a global report
		''print the reports

		Dim objReportValues As New clsReportValues
        With objReportValues
            .GlobalIRRem = True
            .GlobalReport = True
            .ReportId = glng_R82_IR_REMITTANCE
            ' TaxYear is built from the tax-year combo's text through LeftString with a length of
            ' 4, so only the leading characters of the selected entry reach the report.
            .TaxYear = LeftString(cboTaxYear.Text, 4)
        End With
		' InitReport gets Nothing as its second argument, so everything this run needs travels in
		' objReportValues.
		InitReport(objReportValues, Nothing)
		objReportValues = Nothing
		Exit Sub

ErrLabel:
		' Errors raised with Source "NORSAVEL" (in any case) get this method's name as their
		' source, so the message shows where it failed. Errors from other components keep their
		' own source. Every handler in this form follows the same pattern.
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuGlobalIRRemittance_Click"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Global P11 summary sheet. It uses the same build-and-InitReport path as the other global
	''' reports, with only ReportId and GlobalReport set.
	''' </summary>
	Private Sub mnuGlobalP11ComboClick()



		On Error GoTo ErrLabel

		'Global
		'Inform the report objects its a global report
		'Set the reportId
		'Initiate the report
		Dim objReportValues As New clsReportValues
        With objReportValues
            .ReportId = glng_R12_P11_SUMMARY_SHEET
            .GlobalReport = True
        End With
		InitReport(objReportValues, Nothing)
		objReportValues = Nothing

		Exit Sub
ErrLabel:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuGlobalP11Combo_Click"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Global payroll summary, run through the standard InitReport path with no extra scope flags.
	''' </summary>
	Private Sub mnuGlobalPayrollsummary()



		On Error GoTo ErrLabel

		'Global
		'Inform the report objects its a global report
		'Set the reportId
		'Initiate the report
		Dim objReportValues As New clsReportValues
        With objReportValues
            .ReportId = glng_R27_PAYROLL_SUMMARY
            .GlobalReport = True
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuGlobalPayrollsummary"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Global new-employees report, built the same way as the payroll summary above.
	''' </summary>
	Private Sub mnuGlobalNewEmployees()


		On Error GoTo ErrLabel

		'Global
		'Inform the report objects its a global report
		'Set the reportId
		'Initiate the report
		Dim objReportValues As New clsReportValues
		With objReportValues
			.ReportId = glng_R99_NEW_EMPLOYEES
			.GlobalReport = True
		End With
		InitReport(objReportValues, Nothing)
		objReportValues = Nothing

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuGlobalNewEmployees"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Company, department, division and location totals, run as a global report through
	''' InitReport.
	''' </summary>
	Private Sub mnuGlobalCompDeptDivLocTotals()


		On Error GoTo ErrLabel

		'Global
		'Inform the report objects its a global report
		'Set the reportId
		'Initiate the report
		Dim objReportValues As New clsReportValues
		With objReportValues
			.ReportId = glng_R87_COMPANY_TOTALS_NEW
			.GlobalReport = True
		End With
		InitReport(objReportValues, Nothing)
		objReportValues = Nothing

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuGlobalCompDeptDivLocTotals"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Global P60 run with two output routes, chosen by gobjGlobalData.CrystalP60.
	''' </summary>
	Private Sub mnuGlobalP60()

		' Declared before On Error so it exists on both routes. It is passed empty to RunReportDll
		' on the SSRS route and is not used on the other route.
		Dim objP60DataSet As New DataSet

		On Error GoTo ErrLabel

		'Global
		'Inform the report objects its a global report
		'Set the reportId
		'load the report values

		Dim objreportValues As New clsReportValues
		With objreportValues
            .ReportId = glng_R91_P60
			.GlobalReport = True
		End With

		'Check if we print in crystal or in SSRS
        If gobjGlobalData.CrystalP60 = True Then
            ' SSRS is set explicitly on each branch, so the values object records which route was
            ' taken.
            objreportValues.SSRS = False
            'load the report
            InitReport(objreportValues, Nothing)
        Else
            'Using SSRS
            objreportValues.SSRS = True
            ' RunReportDll is not handed objreportValues, so the values are published through the
            ' global gObjReportValues first. This assignment has to come before the call.
            gObjReportValues = objreportValues
            RunReportDll(glng_R91_P60, objP60DataSet, True, Nothing)
        End If
		objreportValues = Nothing

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuGlobalP60"
			End If
			Call DisplayErrorMessage(Err())
		End With

    End Sub
    ''' <summary>
    ''' Pressure-seal P60 always goes through InitReport. Unlike mnuGlobalP60, it does not consult
    ''' CrystalP60 or set SSRS.
    ''' </summary>
    Private Sub mnuGlobalP60PressureSeal()



        On Error GoTo ErrLabel

        'Global
        'Inform the report objects its a global report
        'Set the reportId
        'load the report values

        Dim objreportValues As New clsReportValues
        With objreportValues
            .ReportId = glng_R162_P60_PRESSURE_SEAL
            .GlobalReport = True
        End With

        'load the report
        InitReport(objreportValues, Nothing)
        objreportValues = Nothing

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuGlobalP60PressureSeal"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    ''' <summary>
    ''' Public, so callers can run the BACS authorisation list for a given selection. Called without
    ''' an argument, it builds the same values as the other global reports.
    ''' </summary>
    Public Sub mnuGlobalBacsList(Optional ByVal objSelection As clsSelectionActivity = Nothing)


        On Error GoTo ErrLabel

        'Global
        'Inform the report objects its a global report
        'Set the reportId
        'Initiate the report
        Dim objReportValues As New clsReportValues
        With objReportValues
            .ReportId = glng_R70_BACS_AUTH
            .GlobalReport = True
            ' Only a supplied selection turns on SelectionActivity and attaches the object. A
            ' Nothing argument leaves both at their clsReportValues defaults.
            If Not objSelection Is Nothing Then
                .SelectionActivity = True
                .SelectionActivityObject = objSelection
            End If
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuGlobalBacsList"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

	''' <summary>
	''' Starter-documents-not-received report, run globally through the standard InitReport path.
	''' </summary>
	Private Sub mnuStartDocsNotRec()


		On Error GoTo ErrLabel

		Dim objReportValues As New clsReportValues
		With objReportValues
			.ReportId = glng_R168_START_DOC_NOT_RECEIVED
			.GlobalReport = True
		End With
		InitReport(objReportValues, Nothing)
		objReportValues = Nothing

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuStartDocsNotRec"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Global payslip summary, run through the same ReportId plus GlobalReport path.
	''' </summary>
	Private Sub mnuGlobalPayslipSummary()

		On Error GoTo ErrLabel

		'Global
		'Inform the report objects its a global report
		'Set the reportId
		'Initiate the report
		Dim objReportValues As New clsReportValues
        With objReportValues
            .ReportId = glng_R64_PAYSLIP_SUMMARY
            .GlobalReport = True
        End With
		InitReport(objReportValues, Nothing)
		objReportValues = Nothing
		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuGlobalPayslipSummary"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Global P11 NI deduction sheet, run through the standard path.
	''' </summary>
	Private Sub mnuGlobalP11NIClick()



		On Error GoTo ErrLabel

		'Global
		'Inform the report objects its a global report
		'Set the reportId
		'Initiate the report
		Dim objReportValues As New clsReportValues
        With objReportValues
            .ReportId = glng_R10_P11_NI_DEDUCTION_SHEET
            .GlobalReport = True
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuGlobalP11NI_Click"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Global P11 tax deduction sheet. It is the tax counterpart of the NI sheet above and is built
	''' the same way.
	''' </summary>
	Private Sub mnuGlobalP11TaxClick()


		On Error GoTo ErrLabel

		'Global
		'Inform the report objects its a global report
		'Set the reportId
		'Initiate the report
		Dim objReportValues As New clsReportValues
        With objReportValues
            .ReportId = glng_R11_P11_TAX_DEDUCTION_SHEET
            .GlobalReport = True
        End With
		InitReport(objReportValues, Nothing)
		objReportValues = Nothing
		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuGlobalP11Tax_Click"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' P14/P60 run. When CrystalP60 is set it goes to InitReport with SSRS left at its default;
	''' otherwise SSRS is flagged and InitReportSSRS is used instead.
	''' </summary>
	Private Sub mnuGlobalP14P60Click()


		On Error GoTo ErrLabel

		'Global
		'Inform the report objects its a global report
		'Set the reportId
		'Initiate the report
		Dim objReportValues As New clsReportValues
		objReportValues.ReportId = glng_R31_P14_P60S
		objReportValues.GlobalReport = True
		If gobjGlobalData.CrystalP60 Then
			InitReport(objReportValues, Nothing)
		Else
			objReportValues.SSRS = True
			InitReportSSRS(objReportValues, Nothing)
		End If
		objReportValues = Nothing
		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuGlobalP14P60_Click"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Same report id and routing as mnuGlobalP14P60Click. The only difference is the
	''' DuplicateP14P60 flag on the shared global data.
	''' </summary>
	Private Sub mnuGlobalDuplicateP14P60Click()

		On Error GoTo ErrLabel

		'Global
		'Inform the report objects its a global report
		'Set the reportId
		'Initiate the report
		Dim objReportValues As New clsReportValues
		objReportValues.ReportId = glng_R31_P14_P60S
		objReportValues.GlobalReport = True
		'Inform global report running that it's a duplicate P14/P60 report
		gobjGlobalData.DuplicateP14P60 = True
		If gobjGlobalData.CrystalP60 Then
			InitReport(objReportValues, Nothing)
		Else
			objReportValues.SSRS = True
			InitReportSSRS(objReportValues, Nothing)
		End If
		' Cleared straight after the report runs, so a later ordinary P14/P60 run is not treated
		' as a duplicate.
		gobjGlobalData.DuplicateP14P60 = False
		objReportValues = Nothing
		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuGlobalP14P60_Click"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Global P45 run. CrystalP45, not CrystalP60, chooses between InitReport and RunReportDll.
	''' </summary>
	Private Sub mnuGlobalP45Click()

        ' Passed empty to RunReportDll on the non-Crystal route.
        Dim dsP45 As New DataSet

		On Error GoTo ErrLabel

		Dim objReportValues As New clsReportValues
        With objReportValues
            .ReportId = glng_R33_P45
            .GlobalReport = True
        End With
		If gobjGlobalData.CrystalP45 Then
			objReportValues.SSRS = False
			InitReport(objReportValues, Nothing)
		Else
			RunReportDll(glng_R33_P45, dsP45, True, Nothing)
        End If
		objReportValues = Nothing

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuReportsEmployeeP45_Click"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	Private Sub mnuGlobalP45StarterClick()

	End Sub

    ''' <summary>
    ''' Opens frmPayslip modelessly with Show, so this method returns while the form stays open.
    ''' objSelection is passed through as given, including when it is Nothing.
    ''' </summary>
    Public Sub mnuGlobalPayslipsClick(Optional ByVal objSelection As clsSelectionActivity = Nothing)


        On Error GoTo ErrLabel

        Dim frmPayslip As New frmPayslip
        With frmPayslip
            .SelectionActivity = objSelection
            .GlobalReport = True
            .Show()
        End With
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuGlobalPayslips_Click"

            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    ''' <summary>
    ''' Global payslip report under the no-email report id, run through InitReport.
    ''' </summary>
    Private Sub mnuGlobalPayslipsNoEmailClick()


        On Error GoTo ErrLabel

        'Global
        'Inform the report objects its a global report
        'Set the reportId
        'Initiate the report
        Dim objReportValues As New clsReportValues
        With objReportValues

            .GlobalReport = True
            .ReportId = glng_R160_PAYSLIP_NO_EMAIL
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuGlobalPayslipsNoEmail_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

	''' <summary>
	''' Opens the pay spreadsheet in global mode by setting shared state rather than by passing
	''' arguments to the form.
	''' </summary>
	Private Sub mnuGlobalPaySpreadsheetClick()


		On Error GoTo ErrLabel

		Dim frmSpreadSheet As frmPaySpreadsheet
		'Set global variables
		gobjGlobalData.GlobalSpreadsheet = True
		'load the select employee form
		gObjReportValues = New clsReportValues
        ' A fresh gObjReportValues replaces any earlier one, so values left by a previous report
        ' do not carry into the spreadsheet. Its ReportId comes from the form's own enumReports.
        gObjReportValues.ReportId = frmPaySpreadsheet.enumReports.enumPayrollSpreadSheet
		' The form is created only after both globals are set, so they are already in place when
		' it is constructed and shown.
		frmSpreadSheet = New frmPaySpreadsheet
		'Show as dialog
		frmSpreadSheet.ShowDialog()
		frmSpreadSheet = Nothing
		' ShowDialog blocks until the dialog closes. GlobalSpreadsheet is therefore True exactly
		' while the dialog is open, and it is reset for later spreadsheet use.
		gobjGlobalData.GlobalSpreadsheet = False

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuBureauPaySpreadSheet_Click"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

#End Region

#Region " Menu Events "

	''' <summary>
	''' Help menu control array. GetIndex maps the clicked item to its index, and each listed index
	''' calls one help routine.
	''' </summary>
	Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
		Dim Index As Short = mnuHelp.GetIndex(eventSender)

		On Error GoTo ErrLabel

		Select Case Index

			Case 1
				'Help - Tax periods
				mnuHelpTaxPeriods()
			Case 2
				'Rates
				mnuHelpRates()
			' Indices 3 and 5 fall into empty cases and do nothing, as does any index that is not
			' listed.
			Case 3
			Case 4
				'Topics
				mnuHelpTopics()
			Case 6
				'Support
				mnuHelpSupport()
			Case 7
				'Online Support
				mnuHelpOnlineSupport()
			Case 8
				ViewBulletin()
			Case 5
			Case 9
				'Release Notes
				mnuHelpReleaseNotes()
			Case 10
				'About
				mnuHelpAbout()
		End Select

		Exit Sub

ErrLabel:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuHelp_Click"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Message menu. Both items start the same executable from the application's directory and
	''' differ only in the command-line text.
	''' </summary>
	Public Sub mnuMessage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMessage.Click
		Dim Index As Short = mnuMessage.GetIndex(eventSender)

		On Error GoTo ErrLabel


		Select Case Index
			Case 1
				' Shell is not asked to wait, so the handler returns as soon as the process
				' starts. The path is plain concatenation onto DirectoryPath, with the backslash
				' inside the literal.
				Shell(My.Application.Info.DirectoryPath & "\SoapWSE1.exe" & " Company", AppWinStyle.MinimizedFocus)
			Case 2
				' Only a single space follows the executable name, so it starts with effectively
				' no argument, unlike the Company item.
				Shell(My.Application.Info.DirectoryPath & "\SoapWSE1.exe" & " ", AppWinStyle.MinimizedFocus)
		End Select

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuMessage_Click"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Message reports. The index picks a qgReports id and all seven items share one InitReport
	''' call. None of them sets GlobalReport.
	''' </summary>
	Public Sub mnuMessageReports_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMessageReports.Click
		Dim Index As Short = mnuMessageReports.GetIndex(eventSender)

		On Error GoTo ErrLabel

		Dim objReportValues As New clsReportValues

		With objReportValues
			' An index outside 1 to 7 matches no case, so ReportId keeps whatever default
			' clsReportValues gives it when InitReport runs.
			Select Case Index

				Case 1
					.ReportId = qgReports.MESSAGESTATUSREPORT
				Case 2
					.ReportId = qgReports.SUBMISSIONAUDITREPORT
				Case 3
					.ReportId = qgReports.SUBMISSIONCONFIRMATIONREPORT
				Case 4
					.ReportId = qgReports.ERRORRESPONSEREPORT
				Case 5
					.ReportId = qgReports.SUBMISSIONERRORREPORT
				Case 6
					.ReportId = qgReports.EMPLOYERPAYMENTREPORT
                Case 7
                    .ReportId = qgReports.PRECISIONPACKAGEERRORLOG
			End Select
        End With

        InitReport(objReportValues, Nothing)
        objReportValues = Nothing

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuMessageReports_Click"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

	''' <summary>
	''' Opens employee maintenance in update mode. The modification mode is the only input passed.
	''' </summary>
	Public Sub mnuPopupEmployeeChanges_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPopupEmployeeChanges.Click

		On Error GoTo ErrLabel

		EmployeeMaintenance(qgModificationModeEnum.qgModificationModeUpdate)

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMDI.mnuPopupEmployeeChanges_Click"
			End If
			Call DisplayErrorMessage(Err())
		End With

	End Sub

    ''' <summary>
    ''' Finds the running frmMain through OpenForms by its form name and asks it to close the pay
    ''' period, passing True.
    ''' </summary>
    Public Sub mnuPopupEmployeeClosePayPeriod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPopupEmployeeClosePayPeriod.Click

        On Error GoTo ErrLabel

        'Call the close pay period in the main form
        Dim frmMain As NORSAVEL.frmMain = CType(System.Windows.Forms.Application.OpenForms("frmMain"), NORSAVEL.frmMain)
        frmMain.CloseEmployeePayPeriod(True)
        frmMain = Nothing
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuPopupEmployeeClosePayPeriod_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    ''' <summary>
    ''' Deletion is gated on the EmployeeDelete right of the current user's company record. Without
    ''' that right the user sees only an information message, and DeleteEmployee is never called.
    ''' </summary>
    Public Sub mnuPopupEmployeeDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPopupEmployeeDelete.Click

        On Error GoTo ErrLabel
        If gobjGlobalData.CurrentUserCompany.EmployeeDelete Then
            DeleteEmployee()
        Else
            DisplayInformationMessage("You do not have rights to delete employees.")
        End If
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuPopupEmployeeDelete_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    Public Sub mnuPopupEmployeeLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPopupEmployeeLoad.Click

    End Sub

    ''' <summary>
    ''' Uses the same frmMain lookup as the close-pay-period handler, so it drops into ErrLabel in
    ''' the same way when frmMain is not open.
    ''' </summary>
    Public Sub mnuPopupEmployeeOpenandPay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPopupEmployeeOpenandPay.Click

        On Error GoTo ErrLabel

        'Call the openandPay in main form
        Dim frmMain As NORSAVEL.frmMain = CType(System.Windows.Forms.Application.OpenForms("frmMain"), NORSAVEL.frmMain)
        frmMain.OpenandPayEmployee()
        frmMain = Nothing

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuPopupEmployeeOpenandPay_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    Private Sub mnuReportsAutomatedReportsMonthlyReports_Click()

        On Error GoTo ErrLabel

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsAutomatedReportsMonthlyReports_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    Private Sub mnuReportsAutomatedReportsWeeklyReports_Click()

        On Error GoTo ErrLabel

        ' Uses the form's default instance and blocks until the weekly reports dialog closes.
        frmAutoWeeklyReports.ShowDialog()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsAutomatedReportsWeeklyReports_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    Public Sub mnuPopupEmployeeSubcontractorDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPopupEmployeeSubcontractorDetails.Click


    End Sub

    ''' <summary>
    ''' Exports menu. Each listed index hands off to one export routine, and any other index does
    ''' nothing.
    ''' </summary>
    Public Sub mnuProExports_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProExports.Click
        Dim Index As Short = mnuProExports.GetIndex(eventSender)

        On Error GoTo ErrLabel

        'Selection set reports are the same as report sets
        Select Case Index

            Case 1
                'Speadsheets for exporting to
                'Pay
                mnuBureauPaySpreadSheet()
            Case 2
                'Pension YTD spreadsheet
                mnuBureauPensionYTD()
            ' PensionYTDSpreadsheet, further down, takes its department, division or location
            ' scope from the company tree rather than from the menu item.
            Case 3
                'Pension Spreadsheet CSV
                PensionYTDSpreadsheet()
            Case 4
                'Employee cost spreadsheet
                mnuBureauEmployeeCostSpreadsheet()
            Case 5
                'Pension Subm Export
                mnuBureauPensionSubExport()
        End Select

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuProReports"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub


#End Region

#Region " Bureau Exports "


    ''' <summary>
    ''' Pension submission export. Like the global spreadsheet it reaches frmPaySpreadsheet through
    ''' gObjReportValues, but here it is scoped to the current company and GlobalSpreadsheet is not
    ''' set.
    ''' </summary>
    Private Sub mnuBureauPensionSubExport()

        On Error GoTo ErrLabel

        ' A new values object replaces the global one before the form is created, so the form
        ' never sees an earlier report's settings.
        gObjReportValues = New clsReportValues
        gObjReportValues.ReportId = frmPaySpreadsheet.enumReports.enumPensionsUploadSpreadSheet
        gObjReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        Dim frmSS As New frmPaySpreadsheet
        With frmSS
            'Reset the title as we have a specific report
            .Text = "Create Pension Submission Export"

            .ShowDialog()

        End With
        frmSS = Nothing

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuBureauPensionSubExport"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

#End Region

#Region " Bureau Reports "

    ''' <summary>
    ''' Bureau reports menu, a fixed table from index to routine. Indices 4, 8, 12, 17, 22 and 26
    ''' have empty cases and do nothing, as does any index outside 1 to 28.
    ''' </summary>
    Public Sub mnuProReports_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProReports.Click
        Dim Index As Short = mnuProReports.GetIndex(eventSender)

        On Error GoTo ErrLabel

        'Selection set reports are the same as report sets
        Select Case Index

            Case 1
                mnuBureauReportsHolidayCredits()
            Case 2
                mnuBureauReportsDetailedHolidayCredits()
            Case 3
                mnuBureauReportsHolidayCreditsSummary()
            Case 4
            Case 5
                mnuBureauReportsRetention()
            Case 6
                mnuBureauReportsDetailedRetention()
            Case 7
                mnuBureauReportsRetentionSummary()
            Case 8
            Case 9
                mnuBureauReportsPensionSummaryYTD()
            Case 10
                mnuBureauReportsPayslipsSummaryDivDeptLoc()
            Case 11
                mnuBureauReportsPayslipsSummary()
            Case 12
            Case 13
                mnuBureauReportsDeptCostingSummary()
            Case 14
                mnuBureauReportsDeptCostingDetail()
            Case 15
                mnuBureauReportsDeptCostingTotals()
            Case 16
                mnuBureauReportsEmployeeCostReport()
            Case 17
            Case 18
                mnuBureauReportsEmployeeDetailList()
            Case 19
                mnuBureauReportsNewEmployees()
            Case 20
                mnuBureauReportsNewEmployeeRecordCard()
            Case 21
                mnuBureauReportsLeftEmployees()
            Case 22
            Case 23
                mnuBureauReportsAverageHours()
            Case 24
                mnuBureauReportsBacsAuthorisation()
            Case 25
                mnuBureauReportsEmployeeAddressList()
            Case 26
            Case 27
                mnuBureauUserDefined()
            Case 28
                mnuBureauJobCosting()
        End Select

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuProReports"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

#Region " Bureau Exports "

    ''' <summary>
    ''' Opens the CSV import form for the pension YTD spreadsheet. It is optionally narrowed to the
    ''' department, division or location node selected in the company tree on frmMain.
    ''' </summary>
    Private Sub PensionYTDSpreadsheet()

        Dim objTreeView As New System.Windows.Forms.TreeView
        Dim strTemp As String = ""
        Dim objForm As frmCSVEmployeeImport
        Dim objReportValues As New clsReportValues


        On Error GoTo ErrLabel

        ' Walks frmMain's controls by name: the fraTreeView container, then tvwCompany inside it.
        ' If the form or a control is missing, or no node is selected on the next line, an error
        ' goes to ErrLabel and the import form is never shown.
        objTreeView = CType(System.Windows.Forms.Application.OpenForms("frmMain").Controls("fraTreeView").Controls("tvwCompany"), System.Windows.Forms.TreeView)
        strTemp = objTreeView.SelectedNode.Name
        'Employee is added from Dept, Division or Location
        If Len(strTemp) > 4 Then
            If Mid(strTemp, 1, 5) = "Level" Then
                'Adding an employee
                Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End If


        objForm = New frmCSVEmployeeImport
        With objForm
            ' Of the three mode properties, only PenYTDSS is switched on. The department, division
            ' and location keys are copied from objReportValues before the dialog opens.
            .EmployeeImport = False
            .Galralia = False
            .PenYTDSS = True
            .PKDepartment = objReportValues.PKDepartment
            .PKDivision = objReportValues.PKDivision
            .PKLocation = objReportValues.PKLocation
            .ShowDialog()
        End With
        ' ShowDialog has already returned at this point. Close is called on the finished dialog
        ' before the reference is dropped.
        objForm.Close()
        objForm = Nothing

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.PensionYTDSpreadsheet"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    ''' <summary>
    ''' Leaver record card report for the current company only. CompanyId is set and GlobalReport is
    ''' not, unlike the global reports above.
    ''' </summary>
    Private Sub mnuBureauReportsLeftEmployees()

        Dim dsReport As New DataSet

        On Error GoTo ErrLabel


        Dim objReportValues As New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = glng_R151_LEAVER_EMPLOYEE_RECORD_CARD
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuBureauReportsLeftEmployees"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub


#End Region


#End Region



End Class
