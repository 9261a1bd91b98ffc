' Drives the main window's toolbar and menu state for a payroll application. A single click
' handler sends every toolbar button, by its name, to an employee, payslip, section or exit action
' on the frmMain child window. Two mode switches move between payroll and calculator modes; each
' resets shared state in gobjGlobalData and then rebuilds the tree and menus. EnableByUserCompany
' and EnableButtonsByUserCompany turn the permissions in gobjGlobalData.CurrentUserCompany,
' together with CurrentUser.QPayMode and frmMain.Calculated, into enabled and visible states,
' while DisableButtons resets the toolbar to its minimal state. Routines that touch frmMain look
' it up through Application.OpenForms by name, and every routine uses the same On Error handler,
' which relabels a NORSAVEL error source with the routine's own name before showing or re-raising
' the error.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB
Imports DORVAVO

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wired to all eight toolbar buttons. The sender is treated as a ToolStripItem and its Name
    ''' picks the action, so a button renamed in the designer no longer matches any Case. Most
    ''' employee actions are passed to frmMain only when its EmployeeOperationAllowed is True;
    ''' otherwise an information message is shown and nothing else happens.
    ''' </summary>
    Private Sub tbrMain_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbrMain_Exit.Click, tbrMain_LoadEmployee.Click, tbrMain_OpenandPayEmployee.Click, tbrMain_CloseEmployee.Click, tbrMain_EmployeeMaintenance.Click, tbrMain_AbsenceRecording.Click, tbrMain_Payslips.Click, tbrMain_Section.Click
        Dim objTempToolStripItem As ToolStripItem
        Dim i As Integer
        Dim objForms As FormCollection
        Dim objMain As frmMain
        Dim objSection As frmCurrentSection
        Dim objCompany As frmCompany
        Dim blnEmployeeSelected As Boolean
        Dim bln As Boolean
        Dim blnSuccess As Boolean
        Dim strEntityName As String
        Dim lngTempId As Long
        Dim blnLoadEmployee As Boolean
        Dim blnEmployeeAddDeleteOperation As Boolean
        Dim blnStartNewEmployeeTransaction As Boolean
        Dim intRecordCount As Integer
        Dim intAuditAction As Integer
        Dim blnAuditInsert As Boolean

        objTempToolStripItem = eventSender

        objForms = Application.OpenForms
        ' frmMain is looked up by name on every click rather than kept in a field, so the handler
        ' always works against the currently open instance.
        objMain = objForms.Item("frmMain")
        On Error GoTo ErrHandler

        Select Case objTempToolStripItem.Name

            Case "tbrMain_Exit"
                Me.Close()

            Case "tbrMain_LoadEmployee"
                If objMain.EmployeeOperationAllowed = True Then
                    objMain.LoadEmployee()
                Else
                    DisplayInformationMessage("An employee must be selected from the list before their details can be loaded.")
                End If

            Case "tbrMain_OpenandPayEmployee"
                If objMain.EmployeeOperationAllowed = True Then
                    objMain.OpenandPayEmployee()
                Else
                    DisplayInformationMessage("An employee must be selected from the list before they can be openend and paid.")
                End If

            Case "tbrMain_EmployeeMaintenance"
                ' Maintenance is also allowed when the current employee key is -1. Load, open and
                ' pay, close and absence recording all require EmployeeOperationAllowed.
                If objMain.EmployeeOperationAllowed = True Or gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then
                    EmployeeMaintenance(qgModificationModeEnum.qgModificationModeUpdate)
                Else
                    DisplayInformationMessage("An employee must be selected from the list before their details can be changed.")
                End If

            Case "tbrMain_CloseEmployee"
                If objMain.EmployeeOperationAllowed = True Then
                    objMain.CloseEmployeePayPeriod(True)
                Else
                    DisplayInformationMessage("An employee must be selected from the list before their pay period can be closed.")
                End If


            Case "tbrMain_AbsenceRecording"
                If objMain.EmployeeOperationAllowed = True Then
                    AbsenceMaintenance()
                Else
                    DisplayInformationMessage("An employee must be selected from the list before Absence Recording can be performed.")
                End If

            Case "tbrMain_Payslips"
                ' Payslips need a current user company; without one, only a message is shown.
                If gobjGlobalData.CurrentUserCompany Is Nothing Then
                    DisplayInformationMessage("No companies have been defined")
                Else
                    ' Only RTIActionAfterPayslip values 1 and 2 require filing credentials; any
                    ' other value goes straight to the default payslip report. The action setting
                    ' is read from the user company, but the credentials are read from
                    ' CurrentCompany.
                    If gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip = 1 Or gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip = 2 Then

                        ' A blank SenderId, or an authentication value that is blank after
                        ' trimming, blocks the report. The user is warned and shown the company
                        ' form instead, and no report is produced on this click even if the
                        ' details are filled in there.
                        If gobjGlobalData.CurrentCompany.SenderId = "" Or gobjGlobalData.CurrentCompany.AuthenicationValue.Trim = "" Then
                            DisplayWarningMessage(gobjGlobalData.CurrentCompany.CompanyName & " File by Internet (FBI) User ID and Password are missing.")

                            ' CompanyTab is set before frmCompany is created so the form can read
                            ' it while loading; the dialog is owned by this window.
                            gobjGlobalData.CompanyTab = 10
                            objCompany = New frmCompany
                            objCompany.ShowDialog(Me)
                            objCompany = Nothing
                        Else
                            DefaultPayslipReport(False)
                        End If
                    Else
                        DefaultPayslipReport(False)
                    End If
                End If

            Case "tbrMain_Section"
                ' The section chooser is offered only when Bureau or Specialist is set; otherwise
                ' the click does nothing.
                If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
                    objSection = New frmCurrentSection
                    objSection.ShowDialog()
                    ' ShowDialog does not dispose the form, so Close is called after it returns to
                    ' release it.
                    objSection.Close()
                    objSection = Nothing
                End If

        End Select

        ' The audit record is written only when the fixed developer folder exists on the machine,
        ' so normal installations skip it. When written, it runs after whichever case was taken
        ' and reads CurrentEmployee, CurrentCompany and CurrentUser.
        If IO.Directory.Exists("C:\TALMEVIK Developer") Then
            blnAuditInsert = InsertAuditRecord(gobjGlobalData.CurrentEmployee.FKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "Timer***? tbrMain_ButtonClick - After calling Open and Pay ***", "", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentUser.UserName, False)
        End If


        objMain = Nothing
        Exit Sub
' Errors whose source is NORSAVEL, in any letter case because of UCase, are relabelled with this
' routine's name so the displayed message shows where they surfaced; other sources are kept as
' they are.
ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.tbrMain_ButtonClick"
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Returns False unless the migration executable for the current variant and tax year is in the
    ''' application folder. The file name is AppVariant, then DataMigration, then the four-character
    ''' tax year code, then .exe. Dir returns an empty string when nothing matches, which leaves the
    ''' result False.
    ''' </summary>
    Private Function MigrationInstalled() As Boolean
        ' Check if the data migration tool is installed.
        Dim strTaxYear As String
        On Error GoTo ErrHandler

        ' Concat the tax year e.g. 1617
        strTaxYear = Mid(gobjGlobalData.TaxYear, 3, 2) & RightString(gobjGlobalData.TaxYear, 2)
        MigrationInstalled = False

        If Dir(My.Application.Info.DirectoryPath & "\" & gobjGlobalData.AppVariant & "DataMigration" & strTaxYear & ".exe", FileAttribute.Normal) <> "" Then
            MigrationInstalled = True
        End If

        Exit Function
ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.MigrationInstalled"
        ' Unlike the routines that show messages, the installed checks re-raise the error, so the
        ' caller's own handler decides how to report the failure.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Looks for one fixed-name executable in the application folder and returns True only if Dir
    ''' finds it.
    ''' </summary>
    Private Function YearEndInstalled() As Boolean
        ' Check if the year end tool is installed.

        Dim strTaxYear As String
        On Error GoTo ErrHandler

        ' Concat the tax year e.g. 1617
        strTaxYear = Mid(gobjGlobalData.TaxYear, 3, 2) & RightString(gobjGlobalData.TaxYear, 2)
        YearEndInstalled = False

        If Dir(My.Application.Info.DirectoryPath & "\TALMEVIKYearEnd1617T1718.exe", FileAttribute.Normal) <> "" Then
            YearEndInstalled = True
        End If

        Exit Function
ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.YearEndInstalled"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Follows the same pattern as MigrationInstalled, with Export in place of DataMigration in the
    ''' file name.
    ''' </summary>
    Private Function CompanyExportInstalled() As Boolean
        ' Check if the Export is installed.
        Dim strTaxYear As String

        On Error GoTo ErrHandler

        CompanyExportInstalled = False
        ' Concat the tax year e.g. 1617
        strTaxYear = Mid(gobjGlobalData.TaxYear, 3, 2) & RightString(gobjGlobalData.TaxYear, 2)

        If Dir(My.Application.Info.DirectoryPath & "\" & gobjGlobalData.AppVariant & "Export" & strTaxYear & ".exe", FileAttribute.Normal) <> "" Then
            CompanyExportInstalled = True
        End If

        Exit Function
ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.CompanyExportInstalled"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Switches to payroll mode only when frmMain is open; if it is not, nothing changes and the
    ''' function returns its default of False. The mode flag and tax year are set before the
    ''' calculation method combo, tree and menus are rebuilt. Populated is set only after the tree
    ''' step, so the first switch does not rebuild the tree and later switches do.
    ''' </summary>
    Public Function QPayMode() As Boolean

        Dim objVELRERIX As VELRERIX.clsQTACBL
        Dim blnSuccess As Boolean
        Dim objEmployees As VELRERIX.clsEmployees
        Dim objDataItem As DataItem
        Dim objMain As frmMain
        Dim lngTempID As Long
        Dim blnEnableTreeView As Boolean
        Dim objChanges As Boolean
        Dim objForms As FormCollection


        On Error GoTo ErrHandler
        objForms = Application.OpenForms
        objMain = objForms.Item("frmMain")

        If Not objMain Is Nothing Then
            ' Set first; EnableByUserCompany and EnableButtonsByUserCompany in this file branch on
            ' this flag.
            gobjGlobalData.CurrentUser.QPayMode = True
            ' Clearing Calculated lets EnableButtonsByUserCompany enable the payroll-only toolbar
            ' items again, because they require Calculated to be False.
            objMain.Calculated = False
            ' Change the mode label
            objMain.lblMode.Text = "Payroll Mode"
            ' Change the mode information label
            objMain.lblModeDescription.Text = "You are in Payroll mode where Employee information can be processed. To perform one off Tax and NI calculations select Calculator Mode."
            ' Only the TALMEVIK variant relabels and recolours the two mode buttons; other
            ' variants keep their current text and colour.
            Select Case gobjGlobalData.CurrentVariant.VariantType
                Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                    optQPay.Text = "PAYROLL"
                    optQPay.BackColor = Color.LimeGreen

                    optCyneTec.Text = "Calculator"
                    optCyneTec.BackColor = Color.LightGray
                Case Else
            End Select

            ' Ensure No tax year is selected
            cboTaxYear.SelectedIndex = 0
            ' Set the taxyear
            With gobjGlobalData
                ' The global tax year text and its key both come from the combo item now selected,
                ' so they stay paired. That item is cast to DataItem, and its ID becomes
                ' PKLUTaxYear.
                .TaxYear = cboTaxYear.Text
                objDataItem = cboTaxYear.Items.Item(cboTaxYear.SelectedIndex)
                .PKLUTaxYear = objDataItem.ID
            End With

            ' Repopulate the Assistant Calculation Method combo box
            PopulateCalculationMethodCombo()

            ' Repopulate the TreeView
            If Not gobjGlobalData.CurrentCompany Is Nothing Then
                ' With a company, the tree is rebuilt only if frmMain was already populated;
                ' without a company, only the remaining-records display is refreshed.
                If objMain.Populated Then
                    objMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                End If
            Else
                objMain.PopulateRecordsRemaining()
            End If

            ' blnEnableTreeView is never assigned in this function, so it passes its default value
            ' of False.
            objMain.EnableControls(False, False, blnEnableTreeView)

            objMain.Populated = True

            ' Enable the menu according to the security
            EnableMenu()

            ' When the current employee key is -1, the tree selection is used to find an employee.
            ' A node key such as Emp42 is cut after its three-character prefix, 42 is looked up as
            ' an Employee entity, and the first result becomes CurrentEmployee (the collection is
            ' indexed from 1). If the lookup returns no items, CurrentEmployee is left unchanged;
            ' the lookup's return flag is not consulted.
            If gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then
                If objMain.SelectedTreeViewNode.Substring(0, 3) = "Emp" Then
                    lngTempID = CLng(objMain.SelectedTreeViewNode.Substring(3))
                    objEmployees = New VELRERIX.clsEmployees
                    blnSuccess = gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(lngTempID), objEmployees)
                    If objEmployees.Count > 0 Then
                        gobjGlobalData.CurrentEmployee = objEmployees.Item(1)
                    End If

                End If
            End If

            ' Reached only in the frmMain branch; an error jumps to the handler and leaves the
            ' result False.
            QPayMode = True
        End If

        objMain = Nothing

        Exit Function

ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.QPayMode"
        DisplayErrorMessage(Err)
    End Function

    ''' <summary>
    ''' Switches to calculator mode. If no company exists, the user is told and frmCompany is shown
    ''' modally before the rest runs, so a company can be created first. The mode flag and assistant
    ''' flags are cleared before the tree is rebuilt and before EnableMenu and the combo refresh
    ''' run.
    ''' </summary>
    Public Function CyneTecMode() As Boolean

        Dim blnChanges As Boolean
        Dim objMain As frmMain
        Dim objForms As FormCollection
        Dim objCompany As frmCompany

        On Error GoTo ErrHandler

        objForms = Application.OpenForms
        objMain = objForms.Item("frmMain")

        ' Change the mode label
        objMain.lblMode.Text = "Calculator Mode"
        ' Change the mode information label
        objMain.lblModeDescription.Text = "You are in Calculator Mode where only saved calculations can be accessed. To process employee information select Payroll Mode."

        objMain.cmdViewNote.Visible = False

        If DoesCompanyExist() = False Then

            DisplayInformationMessage("No Companies have been defined" & vbCrLf & vbCrLf & "Please create a company before proceeding")

            objCompany = New frmCompany
            objCompany.ShowDialog()
            objCompany = Nothing
        End If

        ' Change labels
        Select Case gobjGlobalData.CurrentVariant.VariantType
            Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                optCyneTec.Text = "CALCULATOR"
                optCyneTec.BackColor = Color.LimeGreen

                optQPay.Text = "Payroll"
                optQPay.BackColor = Color.LightGray

            Case Else

        End Select
        ' LoadedAssistant and AssistantRecordDirty are reset together with the mode flag, so
        ' calculator mode starts with no assistant record marked as loaded or changed.
        gobjGlobalData.CurrentUser.QPayMode = False
        gobjGlobalData.LoadedAssistant = False
        gobjGlobalData.AssistantRecordDirty = False

        ' Only a populated frmMain is reset. The tax code is set for the current tax year, the
        ' form is reset, and the tree or the remaining-records count is refreshed as in QPayMode.
        ' The calculator default employee is applied last, after the tree has been rebuilt.
        If objMain.Populated = True Then
            ' Set the tax code according to the tax year
            objMain.txtTaxCode.Text = GetTaxCode(gobjGlobalData.TaxYear)

            objMain.Reset_Renamed()
            If Not gobjGlobalData.CurrentCompany Is Nothing Then
                ' Repopulate the TreeView
                objMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
            Else
                objMain.PopulateRecordsRemaining()
            End If

            objMain.SetCyneTecDefaultEmployee()
        End If

        ' Enable the Menu according to the user company
        EnableMenu()

        ' Repopulate the Assistant Calculation Method combo box
        PopulateCalculationMethodCombo()
        ' Returns True once every step has run; on any error the handler shows the error and the
        ' result stays False.
        CyneTecMode = True

        objMain = Nothing
        Exit Function

ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.CyneTecMode"
        DisplayErrorMessage(Err)
    End Function

    ''' <summary>
    ''' Turns the current user company's permissions into menu state; CurrentUserCompany must be
    ''' set. The blocks run in order and later blocks overwrite earlier ones: mnuCompany(9) is set
    ''' in the view block but is always set again in the edit block, so only EmployeeEdit in payroll
    ''' mode enables it. The mnuCompany, mnuCompanyBulk and mnuEmployeeMaintenance entries are
    ''' addressed by index, so reordering them changes which item each index affects.
    ''' </summary>
    Public Function EnableByUserCompany() As Boolean
        Dim objUserCompany As VELRERIX.clsUserCompany
        Dim objMain As frmMain

        On Error GoTo ErrHandler

        Dim objForms As FormCollection
        objForms = Application.OpenForms
        objMain = objForms.Item("frmMain")

        With gobjGlobalData.CurrentUserCompany
            ' See if you can view the company
            If .CompanyView = True Then
                mnuCompany(1).Enabled = True
                mnuCompany(3).Enabled = True
                mnuCompany(5).Enabled = True
                mnuCompany(6).Enabled = True
                mnuCompany(7).Enabled = True
                mnuCompany(11).Enabled = True

                ' With view rights, payroll mode shows all four report menus, while calculator
                ' mode leaves only the employee reports menu visible.
                If gobjGlobalData.CurrentUser.QPayMode = True Then
                    mnuReportsCompany.Visible = True
                    mnuReportsEmployee.Visible = True
                    mnuReportsPayperiod.Visible = True
                    mnuReportsYearend.Visible = True
                    mnuCompany(9).Enabled = True
                Else
                    mnuReportsCompany.Visible = False
                    mnuReportsEmployee.Visible = True
                    mnuReportsPayperiod.Visible = False
                    mnuReportsYearend.Visible = False
                    mnuCompany(9).Enabled = False
                End If
            Else
                mnuCompany(1).Enabled = False
                mnuCompany(3).Enabled = False
                mnuCompany(5).Enabled = False
                mnuCompany(6).Enabled = False
                mnuCompany(7).Enabled = False
                mnuCompany(11).Enabled = False
                mnuReportsCompany.Visible = False
                mnuReportsEmployee.Visible = False
                mnuReportsPayperiod.Visible = False
                mnuReportsYearend.Visible = False
                mnuCompany(9).Enabled = False
            End If

            ' See if you can edit the company
            If .CompanyEdit = True Then
                mnuCompany(14).Enabled = True
                mnuCompanyBulk(4).Enabled = True
            Else
                mnuCompany(14).Enabled = False
                mnuCompanyBulk(4).Enabled = False
            End If

            ' See if you can view the employee
            If .EmployeeView = True Then
                If gobjGlobalData.CurrentUser.QPayMode = True Then
                    mnuEmployeeMaintenance(1).Enabled = True
                    mnuEmployeeMaintenance(5).Enabled = True

                    mnuReportsPayperiod.Enabled = True
                    mnuReportsYearend.Enabled = True
                    mnuReportsEmployee.Enabled = True
                    mnuReportsEmployeeNewrecordcard.Enabled = True
                    mnuReportsEmployeeRecordcard.Enabled = True
                    mnuReportsEmployeeEmployeNotes.Enabled = True
                    mnuReportsEmployeeEmployeEmail.Enabled = True
                    mnuReportsPayHistory.Enabled = True
                    mnuReportsEmployeePayrolllabels38mm.Enabled = True
                    mnuReportsEmployeePayrolllabels46mm.Enabled = True
                    mnuReportsEmployeeP45.Enabled = True
                    mnuReportsEmployeeP45Starter.Enabled = True
                    mnuReportsEmployeeDeclaration.Enabled = True
                    mnuReportsEmployeeAddDedAnalysis.Enabled = True
                    mnuReportsEmployeeDetailedAEO.Enabled = True
                    mnuReportsEmployeeDetailedDecBalance.Enabled = True
                    mnuReportsEmployeeP11NIC.Enabled = True
                    mnuReportsEmployeeP11Tax.Enabled = True
                    mnuReportsEmployeeP11Combo.Enabled = True
                    mnuReportsEmployeeAbsenceByDate.Enabled = True
                    mnuReportsEmployeeAbsenceByType.Enabled = True

                Else
                    mnuEmployeeMaintenance(1).Enabled = False
                    mnuEmployeeMaintenance(5).Enabled = False
                    mnuReportsPayperiod.Visible = False
                    mnuReportsYearend.Visible = False
                    If objMain.cmdSave.Visible = True Then
                        mnuReportsEmployee.Enabled = False
                    Else
                        mnuReportsEmployee.Enabled = True
                    End If
                    mnuReportsEmployeeNewrecordcard.Enabled = False
                    mnuReportsEmployeeRecordcard.Enabled = False
                    mnuReportsEmployeeEmployeNotes.Enabled = False
                    mnuReportsEmployeeEmployeEmail.Enabled = False
                    mnuReportsPayHistory.Enabled = False
                    mnuReportsEmployeePayrolllabels38mm.Enabled = False
                    mnuReportsEmployeePayrolllabels46mm.Enabled = False
                    mnuReportsEmployeeP45.Enabled = False
                    mnuReportsEmployeeP45Starter.Enabled = False
                    mnuReportsEmployeeDeclaration.Enabled = False
                    mnuReportsEmployeeAddDedAnalysis.Enabled = False
                    mnuReportsEmployeeDetailedAEO.Enabled = False
                    mnuReportsEmployeeDetailedDecBalance.Enabled = False
                    mnuReportsEmployeeP11NIC.Enabled = False
                    mnuReportsEmployeeP11Tax.Enabled = False
                    mnuReportsEmployeeP11Combo.Enabled = False
                    mnuReportsEmployeeAbsenceByDate.Enabled = False
                    mnuReportsEmployeeAbsenceByType.Enabled = False

                End If
            Else
                ' Without view rights, the employee reports menu is hidden, but its sub-items keep
                ' whatever enabled state they already had.
                mnuEmployeeMaintenance(1).Enabled = False
                mnuEmployeeMaintenance(5).Enabled = False
                mnuReportsEmployee.Visible = False
                mnuReportsPayperiod.Visible = False
                mnuReportsYearend.Visible = False
            End If


            ' See if you can edit the employee
            If .EmployeeEdit = True Then
                ' Item 7 is enabled in both modes; the mode matters only for items 8 and 9, the
                ' two bulk items and mnuCompany(9).
                If gobjGlobalData.CurrentUser.QPayMode = True Then
                    mnuEmployeeMaintenance(7).Enabled = True
                Else
                    mnuEmployeeMaintenance(7).Enabled = True
                End If

                If gobjGlobalData.CurrentUser.QPayMode = True Then
                    mnuEmployeeMaintenance(8).Enabled = True
                    mnuEmployeeMaintenance(9).Enabled = True
                    mnuCompanyBulk(2).Enabled = True
                    mnuCompanyBulk(1).Enabled = True
                    mnuCompany(9).Enabled = True
                Else
                    mnuEmployeeMaintenance(8).Enabled = False
                    mnuEmployeeMaintenance(9).Enabled = False
                    mnuCompanyBulk(2).Enabled = False
                    mnuCompanyBulk(1).Enabled = False
                    mnuCompany(9).Enabled = False
                End If
            Else
                mnuEmployeeMaintenance(7).Enabled = False
                mnuEmployeeMaintenance(8).Enabled = False
                mnuEmployeeMaintenance(9).Enabled = False
                mnuCompanyBulk(2).Enabled = False
                mnuCompanyBulk(1).Enabled = False
                mnuCompany(9).Enabled = False
                ' mnuBureau is only ever disabled here; this function never enables it.
                mnuBureau.Enabled = False
            End If

            ' See if you can delete the employee
            If .EmployeeDelete = True Then
                mnuEmployeeMaintenance(13).Enabled = True
                mnuPopupEmployeeDelete.Enabled = True
                DeleteEmployeeToolStripMenuItem.Enabled = True
            Else
                mnuEmployeeMaintenance(13).Enabled = False
                mnuPopupEmployeeDelete.Enabled = False
                DeleteEmployeeToolStripMenuItem.Enabled = False
            End If

            ' Back processing (item 10) needs both the permission and payroll mode.
            If .EmployeeBackProcess = True Then
                If gobjGlobalData.CurrentUser.QPayMode = True Then
                    mnuEmployeeMaintenance(10).Enabled = True
                Else
                    mnuEmployeeMaintenance(10).Enabled = False
                End If
            Else
                mnuEmployeeMaintenance(10).Enabled = False
            End If

        End With

        ' Runs after the permission blocks so it overrides them: in payroll mode, a subcontractor
        ' employee never gets the P45 report, even with view rights. CurrentEmployee must be set.
        If gobjGlobalData.CurrentUser.QPayMode Then
            If gobjGlobalData.CurrentEmployee.Subcontractor = True Then
                mnuReportsEmployeeP45.Enabled = False
            End If
        End If

        objMain = Nothing

        EnableByUserCompany = True

        Exit Function

ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.EnableByUserCompany"
        DisplayErrorMessage(Err)
    End Function

    ''' <summary>
    ''' Sets toolbar items by position from the view and edit rights, frmMain.Calculated and the
    ''' payroll mode flag. With no user company, the toolbar is left unchanged and the function
    ''' still returns True. Item 5 is set in both blocks and the edit block always wins; item 4
    ''' depends only on view rights; items 6 and 7 are not touched when edit rights are missing.
    ''' Example: view and edit rights in payroll mode with Calculated False enable items 0 to 7, but
    ''' once Calculated is True only items 0 and 6 stay enabled.
    ''' </summary>
    Public Function EnableButtonsByUserCompany() As Boolean
        Dim objUserCompany As VELRERIX.clsUserCompany
        Dim objMain As frmMain
        Dim objForms As FormCollection

        On Error GoTo ErrHandler

        objForms = Application.OpenForms
        objMain = objForms.Item("frmMain")

        If Not gobjGlobalData.CurrentUserCompany Is Nothing Then

            With gobjGlobalData.CurrentUserCompany

                ' If you cant view an employee disable all but company
                If .EmployeeView = True Then
                    If gobjGlobalData.CurrentUser.QPayMode = True And objMain.Calculated = False Then
                        tbrMain.Items(4).Enabled = True
                        tbrMain.Items(5).Enabled = True
                    Else
                        tbrMain.Items(4).Enabled = False
                        tbrMain.Items(5).Enabled = True
                    End If
                Else
                    tbrMain.Items(4).Enabled = False
                End If
                ' If you can edit the employees
                If .EmployeeEdit = True Then
                    If objMain.Calculated = False Then
                        tbrMain.Items(1).Enabled = True
                    Else
                        tbrMain.Items(1).Enabled = False
                    End If
                    If gobjGlobalData.CurrentUser.QPayMode = True And objMain.Calculated = False Then
                        tbrMain.Items(2).Enabled = True
                        tbrMain.Items(3).Enabled = True
                        tbrMain.Items(5).Enabled = True
                        tbrMain.Items(6).Enabled = True
                        tbrMain.Items(7).Enabled = True
                    Else
                        tbrMain.Items(2).Enabled = False
                        tbrMain.Items(3).Enabled = False
                        tbrMain.Items(5).Enabled = False
                        ' The Section button stays enabled
                        tbrMain.Items(6).Enabled = True
                        tbrMain.Items(7).Enabled = False

                    End If
                Else
                    tbrMain.Items(1).Enabled = False
                    tbrMain.Items(2).Enabled = False
                    tbrMain.Items(3).Enabled = False
                    tbrMain.Items(5).Enabled = False
                End If
                ' Item 0 is enabled regardless of rights whenever a user company exists.
                tbrMain.Items(0).Enabled = True

            End With

        End If

        objMain = Nothing

        EnableButtonsByUserCompany = True

        Exit Function

ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.EnableButtonsByUserCompany"
        DisplayErrorMessage(Err)
    End Function
    ''' <summary>
    ''' Resets the toolbar to its minimal state: items 1 to 7 are disabled and item 0, the same item
    ''' EnableButtonsByUserCompany always enables, stays enabled. Items past index 7 are not
    ''' touched.
    ''' </summary>
    Public Function DisableButtons() As Boolean


        On Error GoTo ErrHandler

        tbrMain.Items(5).Enabled = False
        tbrMain.Items(4).Enabled = False
        tbrMain.Items(1).Enabled = False
        tbrMain.Items(2).Enabled = False
        tbrMain.Items(3).Enabled = False
        tbrMain.Items(6).Enabled = False
        tbrMain.Items(7).Enabled = False
        tbrMain.Items(0).Enabled = True



        DisableButtons = True

        Exit Function

ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.DisableButtons"
        DisplayErrorMessage(Err)
    End Function
    ''' <summary>
    ''' Builds end-of-year totals for the current company and shows them in frmFundDedPay. The
    ''' report values cover periods 1 to 12, and SetUpConnection runs before the data is built. The
    ''' global EOYTotalForm flag is raised only around the BuildStatPaymentsRS call and lowered
    ''' before the form opens.
    ''' </summary>
    Private Sub mnuFBIEOYTotals()

        Dim frmFundDed As frmFundDedPay
        Dim objReportData As clsReportValues

        On Error GoTo ErrHandler

        ' Create a instance of the clsReportValues object
        objReportData = New clsReportValues


        ' Load the object
        With objReportData
            .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            .ReportId = 18
            ' The first four characters of the fixed string are converted to a number implicitly
            ' under Option Strict Off and then reduced by one, so this year does not follow
            ' gobjGlobalData.TaxYear.
            .TaxYear = LeftString("2018-04-05", 4) - 1
            .TaxPeriodStart = 1
            .TaxPeriodEnd = 12

        End With
        SetUpConnection()
        gobjGlobalData.EOYTotalForm = True

        Call BuildStatPaymentsRS(objReportData, True, gobjGlobalData.CurrentCompany.PKCompany)
        gobjGlobalData.EOYTotalForm = False
        objReportData = Nothing
        frmFundDed = New frmFundDedPay
        frmFundDed.ShowDialog()
        frmFundDed = Nothing

        Exit Sub

ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuFBIEOYTotals"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Deletes EOY validation records through gobjVELRERIX and reports how many were removed. A
    ''' True result is reported with the count read from lngTempId after the call; False is reported
    ''' as there being nothing to delete. A wait cursor is shown during the call, and the previous
    ''' cursor is put back afterwards.
    ''' </summary>
    Public Function ClearEOYValidation() As Boolean
        Dim objCursor As Cursor
        Dim blnSuccess As Boolean
        Dim lngTempId As Integer
        Dim intRecordCount As Integer
        On Error GoTo ErrHandler

        objCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        If gobjVELRERIX.TorteTecDeleteEOYValidation(lngTempId) = True Then
            ' Chooses singular or plural wording: a count of 1 gives "1 EOY Validation record was
            ' deleted.", and a count of 3 gives "3 EOY Validation records were deleted."
            If lngTempId = 1 Then
                DisplayInformationMessage("1 EOY Validation record was deleted.")
            Else
                DisplayInformationMessage(CStr(lngTempId) & " EOY Validation records were deleted.")
            End If
        Else
            DisplayInformationMessage("There were no EOY Validation records to delete.")
        End If

        Cursor.Current = objCursor

        ClearEOYValidation = True

        Exit Function

ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.ClearEOYValidation"
        DisplayErrorMessage(Err)
    End Function
End Class
