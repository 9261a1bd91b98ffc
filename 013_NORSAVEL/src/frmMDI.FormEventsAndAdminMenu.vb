' Partial frmMDI code that turns combo-box and menu choices on the MDI parent into changes on the
' open frmMain form and in the shared gobjGlobalData state, and handles the form's load, resize
' and closing events. Each combo handler first finds frmMain among the open forms by name and acts
' only once that form reports Populated, so loading the lists does not mark data dirty. The admin
' menu is a control array whose index picks a small wrapper, and most wrappers just open a dialog,
' start a report by ID or call a module routine. Nearly every routine uses On Error GoTo and
' passes the error to DisplayErrorMessage, replacing a generic source with its own name first.
Imports Microsoft.Office.Interop
Imports System.ServiceProcess
Imports Microsoft.VisualBasic.ApplicationServices
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modEnums
Imports NORSAVEL.modMain
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modGeneral
Imports NORSAVEL.modReports
Imports System.Security.Permissions

Partial Friend Class frmMDI
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the selected calculation type into the current employee's CalculationType and then
    ''' rebuilds the calculation controls, but only while frmMain is populated.
    ''' </summary>
    Private Sub cboCalcTypeClick()

        On Error GoTo ErrLabel

        Dim objDataItem As DataItem
        Dim frmThis As frmMain
        Dim openForms As FormCollection = Application.OpenForms

        ' Looked up by form name, so if frmMain is not open this is Nothing, and reading Populated
        ' below raises an error that goes to ErrLabel.
        frmThis = openForms.Item("frmMain")

        ' Diagnostic message boxes appear only when a folder with this name exists beside the
        ' executable, so normal installs never see them.
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("frmMDI.cboCalcType_Click. Populated =  " & frmThis.Populated)
        End If

        Dim sCalcType As String

        If frmThis.Populated Then

            ' With no selection the type is reset to unknown and PopulateControlsForCalcType is
            ' skipped.
            If cboCalcType.SelectedIndex = -1 Then
                gobjGlobalData.CurrentEmployee.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeUnknown

            Else
                objDataItem = cboCalcType.Items(Me.cboCalcType.SelectedIndex)
                sCalcType = objDataItem.Value

                ' The first three texts must match exactly, while the umbrella text is compared
                ' case-insensitively. A value matching none of them leaves CalculationType as it
                ' was, yet the controls are still rebuilt.
                If sCalcType = "Gross to Net" Then
                    gobjGlobalData.CurrentEmployee.CalculationType = qgCalculationTypeEnum.qgCalculationTypeGrossToNet
                ElseIf sCalcType = "Net to Gross" Then
                    gobjGlobalData.CurrentEmployee.CalculationType = qgCalculationTypeEnum.qgCalculationTypeNetToGross
                ElseIf sCalcType = "P45 Check" Then
                    gobjGlobalData.CurrentEmployee.CalculationType = qgCalculationTypeEnum.qgCalculationTypeP45Check
                ElseIf UCase(sCalcType) = "UMBRELLA" Then
                    gobjGlobalData.CurrentEmployee.CalculationType = qgCalculationTypeEnum.qgCalculationTypeUmbrella
                End If

                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("frmMDI.cboCalcType_Click. Pre PopulateControlsForCalcType")
                End If

                PopulateControlsForCalcType()
            End If

        End If

        frmThis = Nothing
        Exit Sub
' The source is replaced only when it still holds the generic project name, so a more specific
' source set by deeper code reaches DisplayErrorMessage unchanged.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.cboCalcTypeClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Any pick in the NI calculation list marks frmMain dirty once it is populated; nothing else
    ''' is stored here.
    ''' </summary>
    Private Sub cboNICalcClick()

        On Error GoTo ErrLabel

        Dim frmThis As frmMain
        Dim openForms As FormCollection = Application.OpenForms

        frmThis = openForms.Item("frmMain")

        If frmThis.Populated Then
            frmThis.Dirty = True
        End If

        frmThis = Nothing
        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.cboNICalcClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Applies the chosen pay frequency: stores its ID globally, refreshes controls and buttons,
    ''' and resets the payslip period fields and pay date on frmMain from a number derived from that
    ''' ID.
    ''' </summary>
    Private Sub cboPayFrequencyClick()

        On Error GoTo ErrLabel

        Dim objDataItem As DataItem
        Dim frmThis As frmMain
        Dim openForms As FormCollection = Application.OpenForms
        Dim sDefault As String
        Dim intDefaultFrequency As Integer


        frmThis = openForms.Item("frmMain")

        If frmThis.Populated Then

            ' A missing selection is forced to the first entry, so an empty list makes this
            ' assignment raise and jump to ErrLabel.
            If cboPayFrequency.SelectedIndex = -1 Then
                cboPayFrequency.SelectedIndex = 0
            End If

            objDataItem = cboPayFrequency.Items(Me.cboPayFrequency.SelectedIndex)
            sDefault = objDataItem.ID

            ' The string ID is compared with integer cases by implicit conversion. For example ID
            ' 4 gives 4 and ID 7 gives 12, and that number is written to the pay-at, tax-at and
            ' pay-weeks boxes and passed to GetPayDate. An ID outside 1 to 7 leaves the value at
            ' 0.
            Select Case (sDefault)
                Case 2 'Fortnightly
                    intDefaultFrequency = 1
                Case 3 'Four_Weekly
                    intDefaultFrequency = 2
                Case 4 'Monthly
                    intDefaultFrequency = 4
                Case 1 ' Weekly
                    intDefaultFrequency = 1
                Case 5 ' 2 Weekly
                    intDefaultFrequency = 3
                Case 6 'Biannually
                    intDefaultFrequency = 6
                Case 7 ' Annually
                    intDefaultFrequency = 12
            End Select

            objDataItem = cboPayFrequency.Items(Me.cboPayFrequency.SelectedIndex)
            gobjGlobalData.PayFrequency = objDataItem.ID


            'now set the default values on the payslip tab
            If Not frmThis.OpenAndPaying Then
                With frmThis
                    .EnableControls(.fraCalculations.Visible, .fraResults.Visible, .fraP45Check.Visible)
                End With
            End If

            EnableButtonsByUserCompany()

            With frmThis
                .txtPayAtWM.Text = intDefaultFrequency
                .txtTaxAtWM.Text = intDefaultFrequency
                .txtPayWeeks.Text = intDefaultFrequency
                .mecPayslipDate.Text = FormatString(GetPayDate(intDefaultFrequency), DateFormat())

                ' Only in P45 check mode: the tax week/month box is cleared, the pre-budget option
                ' is hidden and the label follows the frequency text, saying month only for
                ' exactly "Monthly".
                If cboCalcType.Text = "P45 Check" Then
                    .txtP45CheckTaxWM.Text = ""
                    .chkP45CheckUsePreBudgetTaxRates.Visible = False
                    If cboPayFrequency.Text = "Monthly" Then
                        .lblP45CheckTaxWM.Text = "Tax at Month"
                    Else
                        .lblP45CheckTaxWM.Text = "Tax at Week"
                    End If
                End If

            End With
            frmThis.Dirty = True
        Else
            ' Before frmMain is populated the handler only makes sure something is selected,
            ' without touching global data or the dirty flag.
            If cboPayFrequency.SelectedIndex < 0 Then
                cboPayFrequency.SelectedIndex = 0
            End If
        End If

        frmThis = Nothing
        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.cboPayFrequencyClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Copies the selected tax year's ID and value into gobjGlobalData and marks frmMain dirty. The
    ''' previous year is captured first because YearChangedReset receives the old value after the
    ''' globals have already been overwritten.
    ''' </summary>
    Private Sub cboTaxYearClick()

        On Error GoTo ErrLabel

        Dim objDataItem As DataItem
        Dim frmThis As frmMain
        Dim TYear As String
        Dim openForms As FormCollection = Application.OpenForms

        frmThis = openForms.Item("frmMain")

        If frmThis.Populated Then

            With cboTaxYear
                If .SelectedIndex >= 0 Then
                    TYear = gobjGlobalData.TaxYear

                    objDataItem = cboTaxYear.Items(Me.cboTaxYear.SelectedIndex)

                    gobjGlobalData.PKLUTaxYear = objDataItem.ID
                    gobjGlobalData.TaxYear = objDataItem.Value

                    'When not in QPaymode you are able to work in the previous tax year but does not retun NI codes an we need to retun them to work on pensions, no need to do this is QPayMode
                    If gobjGlobalData.CurrentUser.QPayMode = False Then
                        frmThis.YearChangedReset(TYear)
                        frmThis.PopulateLookupNICode()

                    End If
                End If
            End With

            ' Set even when nothing is selected, as long as frmMain is populated.
            frmThis.Dirty = True
        End If

        frmThis = Nothing
        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.cboTaxYearClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub


    ''' <summary>
    ''' Closing goes ahead only when CloseMDIForm returns True, and Tidyup runs then. Otherwise the
    ''' close is cancelled and the mode routine matching the optQPay option button is applied again,
    ''' so the window returns to a consistent mode.
    ''' </summary>
    Private Sub frmMDI_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        On Error GoTo ErrorLabel

        If CloseMDIForm() = False Then

            e.Cancel = True

            If optQPay.Checked = True Then
                QPayMode()
            Else
                CyneTecMode()
            End If
        Else
            Tidyup()
        End If

        Exit Sub

ErrorLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                ' The source recorded here is the name "frmMDI.MDIForm_Unload", not the name of
                ' this handler.
                .Source = "frmMDI.MDIForm_Unload"
            End If

            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub frmMDI_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrorLabel

        ' All startup work happens in Initialise, and any error it raises is shown through
        ' DisplayErrorMessage rather than stopping the load.
        Initialise()

        Exit Sub

ErrorLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.MDIForm_Load"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub frmMDI_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub


    ''' <summary>
    ''' Sets a minimum window size on resize, except when minimized or maximized.
    ''' </summary>
    Private Sub frmMDI_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

        Dim sCurrentData As String = ""
        Dim sDefaultData As String = ""
        Dim xoldWidth As Long = 0
        Dim oldHeight As Long = 0
        Dim sDataDirectory As String = ""

        On Error GoTo ErrorLabel

        If (Not Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) And (Not Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
            With Me
                Dim sTheme As String = GetTheme()

                ' A successful read of MDIWidth from payroll.ini sets the lower bound for width.
                ' Without it the bound depends on the theme: 1032 for a custom theme, otherwise
                ' 1024. For example a width of 900 with no INI value and the default theme becomes
                ' 1024.
                If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "MDIWidth", sDefaultData) = True Then
                    If Me.Width < Val(sDefaultData) Then
                        xoldWidth = Val(sDefaultData)
                    End If
                Else
                    If sTheme.Contains("Custom.theme") Then
                        If Me.Width < 1032 Then
                            xoldWidth = 1032
                        End If
                    Else
                        If Me.Width < 1024 Then
                            xoldWidth = 1024
                        End If
                    End If
                End If

                ' Unlike width, a readable MDIHeight is applied whatever the current height is, so
                ' the window is pinned to that height. Without it the height is only raised to 745
                ' or 742.
                If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "MDIHeight", sCurrentData) = True Then
                    oldHeight = Val(sCurrentData)
                Else
                    If sTheme.Contains("Custom.theme") Then
                        If Me.Height < 745 Then
                            oldHeight = 745
                        End If
                    Else
                        If Me.Height < 742 Then
                            oldHeight = 742
                        End If
                    End If
                End If

                ' Zero means no change is needed, so the size is assigned only when a new value
                ' was computed. This avoids setting it again inside the Resize event when nothing
                ' changed.
                If xoldWidth > 0 Then
                    .Width = xoldWidth
                End If
                If oldHeight > 0 Then
                    .Height = oldHeight
                End If
            End With
        End If

        Exit Sub

ErrorLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.MDIForm_Resize"
            End If
            ' This handler raises the error again instead of displaying it, so the error goes to
            ' whoever triggered the resize.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub


    Private Sub mnuAbsenceRecordingClick()

        On Error GoTo ErrLabel

        AbsenceMaintenance()
        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAbsenceRecording_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub


    ''' <summary>
    ''' The clicked item's position in the mnuAdmin control array picks the action. Indexes 11 and
    ''' 14 both open the payroll status report, and an index with no case does nothing.
    ''' </summary>
    Public Sub mnuAdmin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdmin.Click
        ' GetIndex runs before On Error is set, so an error here is not handled by ErrLabel.
        Dim Index As Short = mnuAdmin.GetIndex(eventSender)

        On Error GoTo ErrLabel

        Select Case Index
            Case 1 'Registration
                mnuAdminRegistration()
            Case 2
                mnuAdminLicenseRenewal()
            Case 3 'System Options
                mnuAdminSystemOptionsClick()
            Case 4 'User Management
                mnuAdminUsermanagementClick()
            Case 5 'Default User Management
                mnuAdminDefaultUserManagementClick()
            Case 6 ' Default Company Template Customisation
                mnuAdminDefaultCompanyClick()
            Case 7 ' Unlock payroll
                mnuAdminUnlockAllClick()
            Case 9 ' Change Password
                mnuAdminChangepasswordClick()
            Case 11 ' Payroll Status
                mnuAdminPayrollStatusClick()
            Case 12 ' Company List
                mnuAdminCompanyListClick()
            Case 14 ' Payroll Status
                mnuAdminPayrollStatusClick()
            Case 16 ' Archive
                mnuAdminArchiveClick()
            Case 35
                mnuAdminCompactAndRepairClick()
            Case 25
                mnuAdminBankMaintenanceClick()
            Case 27
                mnuAdminAuditTrailClick()
            Case 28
                mnuAdminClearBFClick()
            Case 33
                ClearEOYValidation()
            Case 37
            Case 39
                UpdateStatistics()
            Case 40
                InstallLatestUpdate()
        End Select


        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdmin_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' After the backup and restore form, the MDI form closes itself if a database was restored,
    ''' which goes through the FormClosing check in CloseMDIForm.
    ''' </summary>
    Private Sub mnuAdminArchiveClick()

        On Error GoTo ErrLabel

        OpenBackupAndRestoreForm()

        If gobjGlobalData.DatabaseRestored Then
            Me.Close()
        End If


        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminArchiveClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Audit trail and the other report items only fill a clsReportValues with a report ID and hand
    ''' it to InitReport, which does the rest.
    ''' </summary>
    Private Sub mnuAdminAuditTrailClick()

        On Error GoTo ErrLabel

        Dim objReportValues As New clsReportValues

        objReportValues.ReportId = glng_R59_AUDIT

        InitReport(objReportValues)
        objReportValues = Nothing

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminAuditTrailClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub mnuAdminBankMaintenanceClick()

        On Error GoTo ErrLabel

        ' A modal form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        Dim frmNew As New frmBankMaintenance
        With frmNew
            .ShowDialog()
            .Dispose()
        End With
        frmNew = Nothing

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminBankMaintenanceClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub mnuAdminEmailMessageMaintenanceClick()

        On Error GoTo ErrLabel

        Dim frmNew As New frmEmailMessage
        With frmNew
            ' An empty StartMessage opens the email message editor with no message preselected.
            .StartMessage = ""
            .ShowDialog()
        End With
        frmNew = Nothing

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminEmailMessageMaintenanceClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub mnuAdminChangepasswordClick()

        On Error GoTo ErrLabel

        ' Shows the default instance of the form, so its state can carry over between openings in
        ' the same session.
        frmPasswordChange.ShowDialog()

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminChangepasswordClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub mnuAdminDefaultUserManagementClick()

        On Error GoTo ErrLabel

        frmDefaultUserManagement.ShowDialog()

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuDefaultUserManagementClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub mnuAdminDefaultCompanyClick()

        On Error GoTo ErrLabel

        frmDefaultCompanyTemplate.ShowDialog()

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminDefaultCompanyClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub


    ''' <summary>
    ''' Asks for confirmation before clearing the B/F values for all employees of the current
    ''' company. A No answer leaves everything untouched.
    ''' </summary>
    Private Sub mnuAdminClearBFClick()

        On Error GoTo ErrLabel

        Dim intResponse As Integer
        Dim sMessage As String

        sMessage = "Are you sure you want to delete all Employee BF's for this company?"

        intResponse = MsgBox(sMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

        If intResponse = MsgBoxResult.Yes Then
            ' The wait cursor covers the clear, and the arrow is restored only when
            ' ClearEmpBFValues returns normally.
            Cursor.Current = Cursors.WaitCursor
            ClearEmpBFValues()
            Cursor.Current = Cursors.Arrow
        End If

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminClearBFClick"
            End If
            DisplayErrorMessage(Err)
        End With


    End Sub

    Private Sub mnuAdminCompactAndRepairClick()

        On Error GoTo ErrLabel

        ' The compact and repair menu item runs ReindexAndShrinkDatabase.
        ReindexAndShrinkDatabase()

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminCompactAndRepairClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' The three local variables are declared but never read here, and the whole conversion runs
    ''' inside DataConversionMigration.
    ''' </summary>
    Private Sub mnuAdminDataconversionMigrationClick()

        Dim sFileId As String = ""
        Dim sSQL As String = ""
        Dim sCurrentPath As String = ""

        On Error GoTo ErrLabel

        DataConversionMigration()


        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminDataconversionMigrationClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub mnuAdminDataconversionMYOBPayroll()

        On Error GoTo ErrLabel

        MigrateMYOBPayroll()

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminDataconversionMYOBPayroll"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub mnuAdminDataconversionMYOBAccountingPlus()

        On Error GoTo ErrLabel

        MigrateMYOBAccountingPlus()

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminDataconversionMYOBAccountingPlus"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub mnuAdminDataconversionYearClick()

        On Error GoTo ErrLabel

        DataConversionYearEnd()

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminDataconversionYearClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Always returns True.
    ''' </summary>
    Private Function LastYearsPINOK() As Boolean

        On Error GoTo ErrLabel

        Dim bLastYearsPinOK As Boolean

        bLastYearsPinOK = True

        LastYearsPINOK = bLastYearsPinOK
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.LastYearsPINOK"
            End If
            DisplayErrorMessage(Err)
        End With

    End Function

    Private Sub mnuAdminDataconversionCompanyImport()

        On Error GoTo ErrLabel

        DataConversionCompanyImport()

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminDataconversionCompanyImport"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub
    ''' <summary>
    ''' Report 34, which the admin menu reaches from both index 11 and index 14.
    ''' </summary>
    Private Sub mnuAdminPayrollStatusClick()
        On Error GoTo ErrLabel

        Dim objReportValues As New clsReportValues

        objReportValues.ReportId = glng_R34_PAYROLL_STATUS

        InitReport(objReportValues)
        objReportValues = Nothing

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminPayrollStatusClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub mnuAdminCompanyListClick()
        On Error GoTo ErrLabel

        Dim objReportValues As New clsReportValues
        objReportValues.ReportId = glng_R106_COMPANY_LIST
        InitReport(objReportValues)
        objReportValues = Nothing

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminCompanyListClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Starts the export with bResult set to True and shows the confirmation whenever ExportVPData
    ''' returns without raising. Neither iError nor bResult is examined afterwards.
    ''' </summary>
    Private Sub mnuAdminPersonnelmanagerExportalldataClick()

        On Error GoTo ErrLabel

        Dim iError As Integer
        Dim bResult As Boolean

        bResult = True

        ExportVPData(iError, bResult)

        DisplayInformationMessage("Data has been Exported.")

        Exit Sub

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminPersonnelmanagerExportalldataClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub mnuAdminPersonnelmanagerLinkstatusClick()
        On Error GoTo ErrLabel

        ' Opens the default instance of frmVPLink as a modal dialog.
        frmVPLink.ShowDialog()

        Exit Sub
ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminPersonnelmanagerLinkstatusClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub mnuAdminPersonnelmanagerRefreshdataClick()

        On Error GoTo ErrLabel

        ' Refreshing the data is done entirely by RefreshVBT. Any error it raises is tagged with
        ' this routine's name if the source is still generic.
        RefreshVBT()


        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminPersonnelmanagerRefreshdataClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Opens frmTaxCodeUpdate modally and then disposes it, just as the bank maintenance dialog is
    ''' handled.
    ''' </summary>
    Private Sub mnuAdminPostBudgetClick()

        On Error GoTo ErrLabel

        Dim frmThis As New frmTaxCodeUpdate

        With frmThis
            .ShowDialog()
            .Dispose()
        End With
        frmThis = Nothing

        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAdminPostBudgetClick"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

End Class
