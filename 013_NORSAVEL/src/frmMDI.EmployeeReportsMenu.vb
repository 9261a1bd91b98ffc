' Handlers for the Employee Reports menu of the MDI frame build a clsReportValues object and pass
' it to InitReport; a few instead use frmMain's own employee printing, open frmPayslip, or call
' RunReportDll. Most handlers find frmMain among the open forms, read the name of the node
' selected in its tvwCompany tree, and use the start of that name to choose the scope. A name
' starting "Com" sets the current company id, "Emp" sets the current employee id, and "Level"
' hands the object to PopDeptDivLocForRptVal. The ids are read from gobjGlobalData, so the tree
' selection and the current company and employee held there must agree when a menu item is chosen.
' Each handler traps errors with On Error GoTo, renames a NORSAVEL error source to a method name,
' and shows the error through DisplayErrorMessage.
Option Strict Off
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports BackupAndRestore1718
Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scope follows the selected tree node. A node named "Com5" sets CompanyId, "Emp12" sets
    ''' EmployeeId, and "Level2" fails both three-character tests, matches "Level" in its first five
    ''' characters, and calls PopDeptDivLocForRptVal. If a name matches none of them, no id is set
    ''' and only ReportId reaches InitReport.
    ''' </summary>
    Public Sub mnuReportsEmployeeAbsenceByType_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeAbsenceByType.Click
        Dim frmTmp As New TreeView

        Dim objReportVal As clsReportValues
        Dim frm As FormCollection
        Dim strSelectedNod As String

        On Error GoTo ErrHand

        ''14/06/2002 SCR 6780
        frm = Application.OpenForms

        ' The tree is found by control name, tvwCompany inside fraTreeView on the open form
        ' frmMain. If frmMain is not open or either control is missing, the lookup raises an
        ' error, which goes to ErrHand.
        With frm("frmMain")
            frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
        End With
        ' If no node is selected, SelectedNode is Nothing and reading Name raises an error that
        ' ErrHand reports. No report is started.
        strSelectedNod = frmTmp.SelectedNode.Name

        objReportVal = New clsReportValues
        With objReportVal
            .ReportId = 84
            ' The three-character tests run before the five-character test. A node name shorter
            ' than five characters that matches neither "Com" nor "Emp" makes Substring(0, 5)
            ' throw, and the error is reported instead of the report being run.
            If (strSelectedNod.Substring(0, 3) = "Com") Then
                .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf (strSelectedNod.Substring(0, 3) = "Emp") Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee

            ElseIf (strSelectedNod.Substring(0, 5) = "Level") Then
                ' PopDeptDivLocForRptVal fills the same object in place, so the level scope must
                ' be set before InitReport receives it.
                PopDeptDivLocForRptVal(objReportVal)
            End If
        End With

        ' InitReport receives the filled object. The local reference is then cleared and has no
        ' further use here.
        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub
ErrHand:
        ' Err.Source is compared in upper case, so "NORSAVEL" in any case is relabelled with a
        ' method name before display. Errors from other sources keep their own source.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeAbsenceByDate_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub
    ''' <summary>
    ''' This handler differs from the absence report in two ways. It has no "Level" branch, so a
    ''' level node leaves both ids unset. It also sets a global flag for the time the report runs.
    ''' </summary>
    Public Sub mnuReportsEmployeeAddDedAnalysis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeAddDedAnalysis.Click
        'CHG20393 start additional deduction analysis report
        Dim frmTmp As New TreeView

        Dim objReportVal As clsReportValues
        Dim frm As FormCollection
        Dim strSelectedNod As String

        On Error GoTo ErrHand

        ''14/06/2002 SCR 6780
        frm = Application.OpenForms

        With frm("frmMain")
            frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
        End With
        strSelectedNod = frmTmp.SelectedNode.Name

        objReportVal = New clsReportValues
        ' The flag is set before InitReport, so the flag is True while the report is built. It is
        ' cleared both after a normal return and in ErrHand, so a failure cannot leave it set for
        ' later reports.
        gobjGlobalData.EmpAddDedAnalysis = True

        With objReportVal
            If (strSelectedNod.Substring(0, 3) = "Com") Then
                objReportVal.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf (strSelectedNod.Substring(0, 3) = "Emp") Then
                objReportVal.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            End If
            ' ReportId is set after the scope here. The order does not matter because InitReport
            ' reads the object only after the With block.
            .ReportId = 28
        End With
        'CHG20393 end
        InitReport(objReportVal)
        objReportVal = Nothing
        gobjGlobalData.EmpAddDedAnalysis = False

        Exit Sub
ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsPayperiodAddsanddeds_Click"
            End If
            DisplayErrorMessage(Err)
        End With
        ' This is the error-path reset that matches the normal-path reset after InitReport.
        gobjGlobalData.EmpAddDedAnalysis = False

    End Sub
    ''' <summary>
    ''' The current employee's QPayMode chooses the route. When it is True, a scoped report goes
    ''' through InitReport. Otherwise frmMain loads the employee and prints through
    ''' PrintAssistantReports(False).
    ''' </summary>
    Public Sub mnuReportsEmployeeCalculationaudit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeCalculationaudit.Click

        Dim ofrmMain As frmMain
        Dim frmTmp As New TreeView
        Dim frm As FormCollection
        Dim strSelectedNod As String
        Dim objReportVal As clsReportValues

        On Error GoTo ErrHand

        ''14/06/2002 SCR 6780
        frm = Application.OpenForms

        With frm("frmMain")
            frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
        End With
        strSelectedNod = frmTmp.SelectedNode.Name

        ' The same open form is reused, typed as frmMain, so its LoadEmployee,
        ' EmployeeOperationAllowed and PrintAssistantReports members can be called directly.
        ofrmMain = frm("frmMain")

        ' QPayMode is read from the current employee even when a company or level node is
        ' selected. That employee therefore decides the route for every scope.
        If (gobjGlobalData.CurrentEmployee.QPayMode) Then
            objReportVal = New clsReportValues

            If (strSelectedNod.Substring(0, 3) = "Com") Then
                objReportVal.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf (strSelectedNod.Substring(0, 3) = "Emp") Then
                objReportVal.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee

            ElseIf (strSelectedNod.Substring(0, 5) = "Level") Then
                PopDeptDivLocForRptVal(objReportVal)
            End If
            objReportVal.ReportId = 13

            InitReport(objReportVal)
            objReportVal = Nothing
        Else
            ' The frmMain route needs an employee that frmMain allows operations on. If none is
            ' allowed, only an information message is shown and nothing prints.
            If ofrmMain.EmployeeOperationAllowed Then
                ofrmMain.LoadEmployee()
                ofrmMain.PrintAssistantReports(False)
            Else
                DisplayInformationMessage("An employee must be selected from the list before their details can be loaded")
            End If


        End If

        ofrmMain = Nothing


        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeCalculationaudit_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub
    Public Sub mnuReportsEmployeeDeclaration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeDeclaration.Click

        On Error GoTo ErrHand

        ' RunP46Report has its own error handler. This handler therefore catches only errors
        ' raised outside that routine.
        RunP46Report()
        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeDeclaration_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub
    ''' <summary>
    ''' No tree lookup is done, so the report is always scoped to the current employee, whatever
    ''' node is selected. MultiCompany is switched off explicitly.
    ''' </summary>
    Private Sub RunP46Report()
        Dim objReportVal As clsReportValues


        On Error GoTo ErrHand


        objReportVal = New clsReportValues
        With objReportVal
            .MultiCompany = False
            .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            .ReportId = 117
        End With

        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.RunP46Report"
            End If
            DisplayErrorMessage(Err)
        End With


    End Sub
    ''' <summary>
    ''' CompanyId is always set, and EmployeeId is added only for an "Emp" node. A level node
    ''' therefore runs at company scope here and is never refined. The report object is created
    ''' before the tree lookup, so a lookup error leaves it unused.
    ''' </summary>
    Public Sub mnuReportsEmployeeDetailedAEO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeDetailedAEO.Click
        Dim frmTmp As New TreeView
        Dim frm As FormCollection
        Dim strSelectedNod As String

        Dim objReportVal As clsReportValues

        On Error GoTo ErrHand

        objReportVal = New clsReportValues
        frm = Application.OpenForms

        ''14/06/2002 SCR 6780
        With frm("frmMain")
            frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
        End With

        strSelectedNod = frmTmp.SelectedNode.Name

        With objReportVal
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ' Only the "Emp" prefix is tested. A name shorter than three characters still throws,
            ' but a level name does not reach any five-character test.
            If (strSelectedNod.Substring(0, 3) = "Emp") Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            End If
            .ReportId = 57
        End With
        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeDetailedAEO_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub
    ''' <summary>
    ''' This handler follows the same company-plus-optional-employee pattern as the detailed report
    ''' above. Only the report id differs.
    ''' </summary>
    Public Sub mnuReportsEmployeeDetailedDecBalance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeDetailedDecBalance.Click

        Dim frmTmp As New TreeView

        Dim objReportVal As clsReportValues
        Dim frm As FormCollection
        Dim strSelectedNod As String

        On Error GoTo ErrHand

        ''14/06/2002 SCR 6780
        frm = Application.OpenForms

        With frm("frmMain")
            frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
        End With
        strSelectedNod = frmTmp.SelectedNode.Name

        objReportVal = New clsReportValues
        With objReportVal
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            If (strSelectedNod.Substring(0, 3) = "Emp") Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            End If
            .ReportId = 46
        End With

        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub


ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeDetailedDecBalance_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub
    ''' <summary>
    ''' The tree selection is ignored. Even with an employee or level node selected, the report is
    ''' built for the whole current company.
    ''' </summary>
    Public Sub mnuReportsEmployeeEmployeEmail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeEmployeEmail.Click

        Dim objReportVal As clsReportValues

        On Error GoTo ErrHand

        objReportVal = New clsReportValues
        With objReportVal
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 113
        End With

        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub


ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeEmployeEmail_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub
    ''' <summary>
    ''' This uses the full three-way scope: company, employee, or level through
    ''' PopDeptDivLocForRptVal.
    ''' </summary>
    Public Sub mnuReportsEmployeeEmployeNotes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeEmployeNotes.Click

        Dim frmTmp As New TreeView

        Dim objReportVal As clsReportValues
        Dim frm As FormCollection
        Dim strSelectedNod As String

        On Error GoTo ErrHand

        ''14/06/2002 SCR 6780
        frm = Application.OpenForms

        With frm("frmMain")
            frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
        End With
        strSelectedNod = frmTmp.SelectedNode.Name

        objReportVal = New clsReportValues
        With objReportVal
            If (strSelectedNod.Substring(0, 3) = "Com") Then
                .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf (strSelectedNod.Substring(0, 3) = "Emp") Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee

            ElseIf (strSelectedNod.Substring(0, 5) = "Level") Then
                PopDeptDivLocForRptVal(objReportVal)
            End If
            .ReportId = 76
        End With

        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeEmployeNotes_Click"
            End If
            DisplayErrorMessage(Err)
        End With


    End Sub
    ''' <summary>
    ''' This is company scope only, with no tree lookup. It is the only call in this file that
    ''' passes a second argument, Nothing, to InitReport.
    ''' </summary>
    Public Sub mnuReportsEmployeeNewrecordcard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeNewrecordcard.Click

        Dim objReportVal As clsReportValues

        On Error GoTo ErrHand

        objReportVal = New clsReportValues
        With objReportVal
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 6
        End With

        InitReport(objReportVal, Nothing)
        objReportVal = Nothing
        Exit Sub
ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeNewrecordcard_Click"
            End If
            DisplayErrorMessage(Err)
        End With


    End Sub
    ''' <summary>
    ''' The scope is chosen as in the other three-way handlers. ReportId is set first, so the order
    ''' of the id and scope assignments is free.
    ''' </summary>
    Public Sub mnuReportsEmployeeP11Combo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeP11Combo.Click
        Dim frmTmp As New TreeView

        Dim objReportVal As clsReportValues
        Dim frm As FormCollection
        Dim strSelectedNod As String

        On Error GoTo ErrHand

        ''14/06/2002 SCR 6780
        frm = Application.OpenForms

        With frm("frmMain")
            frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
        End With
        strSelectedNod = frmTmp.SelectedNode.Name

        objReportVal = New clsReportValues
        With objReportVal
            .ReportId = 12

            If (strSelectedNod.Substring(0, 3) = "Com") Then
                .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf (strSelectedNod.Substring(0, 3) = "Emp") Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee


            ElseIf (strSelectedNod.Substring(0, 5) = "Level") Then
                PopDeptDivLocForRptVal(objReportVal)
            End If
        End With

        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeP11Combo_Click"
            End If
            DisplayErrorMessage(Err)
        End With


    End Sub
    ''' <summary>
    ''' For an employee node, DisablePayFreq is also set. Company and level scopes leave it at its
    ''' default.
    ''' </summary>
    Public Sub mnuReportsEmployeeP11NIC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeP11NIC.Click
        Dim frmTmp As New TreeView

        Dim objReportVal As clsReportValues
        Dim frm As FormCollection
        Dim strSelectedNod As String

        On Error GoTo ErrHand

        ''14/06/2002 SCR 6780
        frm = Application.OpenForms

        With frm("frmMain")
            frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
        End With
        strSelectedNod = frmTmp.SelectedNode.Name

        objReportVal = New clsReportValues
        With objReportVal
            .ReportId = 10

            If (strSelectedNod.Substring(0, 3) = "Com") Then
                .CompanyId = gobjGlobalData.CurrentCompany.PKCompany

            ElseIf (strSelectedNod.Substring(0, 3) = "Emp") Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                ' DisablePayFreq is set only together with EmployeeId, so it never applies to
                ' company or level runs.
                .DisablePayFreq = True
            ElseIf (strSelectedNod.Substring(0, 5) = "Level") Then
                PopDeptDivLocForRptVal(objReportVal)
            End If
        End With

        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeP11NIC_Click"
            End If
            DisplayErrorMessage(Err)
        End With


    End Sub
    ''' <summary>
    ''' This follows the same pattern as the NIC handler, including DisablePayFreq for employee
    ''' scope only.
    ''' </summary>
    Public Sub mnuReportsEmployeeP11Tax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeP11Tax.Click
        Dim frmTmp As New TreeView

        Dim objReportVal As clsReportValues
        Dim frm As FormCollection
        Dim strSelectedNod As String

        On Error GoTo ErrHand

        ''14/06/2002 SCR 6780
        frm = Application.OpenForms

        With frm("frmMain")
            frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
        End With
        strSelectedNod = frmTmp.SelectedNode.Name

        objReportVal = New clsReportValues
        With objReportVal
            .ReportId = 11

            If (strSelectedNod.Substring(0, 3) = "Com") Then
                .CompanyId = gobjGlobalData.CurrentCompany.PKCompany

            ElseIf (strSelectedNod.Substring(0, 3) = "Emp") Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee

                .DisablePayFreq = True

            ElseIf (strSelectedNod.Substring(0, 5) = "Level") Then
                PopDeptDivLocForRptVal(objReportVal)
            End If
        End With

        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeP11Tax_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub
    ''' <summary>
    ''' The leaver check runs before the tree lookup. With no leavers in the selection, the tree is
    ''' never read and only a message is shown.
    ''' </summary>
    Public Sub mnuReportsEmployeeP45_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeP45.Click
        Dim frmTmp As New TreeView
        Dim frm As FormCollection
        Dim strSelectedNod As String
        Dim objReportVal As clsReportValues
        Dim strInfo As String

        Dim objDs As New DataSet

        On Error GoTo ErrHand

        ' AnyLeaversInSel gates the whole report. When it returns False, the Else branch shows a
        ' message and nothing is run.
        If AnyLeaversInSel() Then

            ''14/06/2002 SCR 6780
            frm = Application.OpenForms

            With frm("frmMain")
                frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
            End With
            strSelectedNod = frmTmp.SelectedNode.Name

            objReportVal = New clsReportValues
            If (strSelectedNod.Substring(0, 3) = "Com") Then
                objReportVal.CompanyId = gobjGlobalData.CurrentCompany.PKCompany

            ElseIf (strSelectedNod.Substring(0, 3) = "Emp") Then
                objReportVal.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee


            ElseIf (strSelectedNod.Substring(0, 5) = "Level") Then
                PopDeptDivLocForRptVal(objReportVal)
            End If
            objReportVal.ReportId = 33

            ' CrystalP45 chooses the engine. When True, SSRS is set to False and the scoped object
            ' goes to InitReport. When False, RunReportDll is called with the same id 33, the
            ' empty objDs and False, and the scoped object is not passed.
            If gobjGlobalData.CrystalP45 Then
                objReportVal.SSRS = False
                InitReport(objReportVal)
            Else
                ' objDs is a new, empty DataSet created at declaration, and it is passed as is.
                RunReportDll(33, objDs, False)
            End If
            objReportVal = Nothing

        Else
            strInfo = "Report could not be run because there are no Leavers in your selection"
            DisplayInformationMessage(strInfo)
        End If

        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeP45_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub
    ''' <summary>
    ''' Company scope is assigned before the tree test, so employee and level runs also carry the
    ''' current company id. A "Com" node assigns the same value again.
    ''' </summary>
    Private Sub mnuReportsEmployeePayrolllabels_Click()

        Dim frmTmp As New TreeView

        Dim objReportVal As clsReportValues
        Dim frm As FormCollection
        Dim strSelectedNod As String

        On Error GoTo ErrHand


        ''14/06/2002 SCR 6780
        frm = Application.OpenForms

        With frm("frmMain")
            frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
        End With
        strSelectedNod = frmTmp.SelectedNode.Name

        objReportVal = New clsReportValues
        With objReportVal
            ' Setting CompanyId here gives every branch a company id, including the branch where
            ' no prefix matches.
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 16
            If (strSelectedNod.Substring(0, 3) = "Com") Then
                .CompanyId = gobjGlobalData.CurrentCompany.PKCompany

            ElseIf (strSelectedNod.Substring(0, 3) = "Emp") Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee


            ElseIf (strSelectedNod.Substring(0, 5) = "Level") Then
                PopDeptDivLocForRptVal(objReportVal)
            End If
        End With

        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeePayrolllabels_Click"
            End If
            DisplayErrorMessage(Err)
        End With


    End Sub
    Public Sub mnuReportsEmployeeP45Starter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeP45Starter.Click

        On Error GoTo ErrHand

        ' Errors inside RunP45Starter are handled by that routine's own ErrHand.
        RunP45Starter()
        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeeP45Starter_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub
    ''' <summary>
    ''' The starter report is tied to the current employee with MultiCompany off, and no tree lookup
    ''' is done. An employee must therefore be current before the menu item is used.
    ''' </summary>
    Private Sub RunP45Starter()
        Dim objReportVal As clsReportValues


        On Error GoTo ErrHand


        objReportVal = New clsReportValues
        With objReportVal
            .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            .MultiCompany = False
            .ReportId = 116

        End With

        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.RunP45Starter"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub
    ''' <summary>
    ''' This is the labels handler for one label size. Company scope is always preset, and an
    ''' employee or level node adds to it, the same as the private labels routine but with id 77.
    ''' </summary>
    Public Sub mnuReportsEmployeePayrolllabels38mm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeePayrolllabels38mm.Click

        Dim frmTmp As New TreeView

        Dim objReportVal As clsReportValues
        Dim frm As FormCollection
        Dim strSelectedNod As String

        On Error GoTo ErrHand

        ''14/06/2002 SCR 6780
        frm = Application.OpenForms

        With frm("frmMain")
            frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
        End With
        strSelectedNod = frmTmp.SelectedNode.Name

        objReportVal = New clsReportValues
        With objReportVal
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ' The report id is fixed before the scope test, so every branch, including the one
            ' where no prefix matches, runs report 77 for at least the current company.
            .ReportId = 77
            If (strSelectedNod.Substring(0, 3) = "Com") Then
                .CompanyId = gobjGlobalData.CurrentCompany.PKCompany

            ElseIf (strSelectedNod.Substring(0, 3) = "Emp") Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee

            ElseIf (strSelectedNod.Substring(0, 5) = "Level") Then
                PopDeptDivLocForRptVal(objReportVal)
            End If
        End With

        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeePayrolllabels_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub
    ''' <summary>
    ''' This follows the same company-first pattern as the 38mm labels. It sets the id 16 that the
    ''' private labels routine also uses.
    ''' </summary>
    Public Sub mnuReportsEmployeePayrolllabels46mm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeePayrolllabels46mm.Click

        Dim frmTmp As New TreeView

        Dim objReportVal As clsReportValues
        Dim frm As FormCollection
        Dim strSelectedNod As String

        On Error GoTo ErrHand

        ''14/06/2002 SCR 6780
        frm = Application.OpenForms

        With frm("frmMain")
            frmTmp = .Controls("fraTreeView").Controls("tvwCompany")
        End With
        strSelectedNod = frmTmp.SelectedNode.Name

        objReportVal = New clsReportValues
        With objReportVal
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 16
            If (strSelectedNod.Substring(0, 3) = "Com") Then
                .CompanyId = gobjGlobalData.CurrentCompany.PKCompany

            ElseIf (strSelectedNod.Substring(0, 3) = "Emp") Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee

            ElseIf (strSelectedNod.Substring(0, 5) = "Level") Then
                PopDeptDivLocForRptVal(objReportVal)
            End If
        End With

        InitReport(objReportVal)
        objReportVal = Nothing
        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsPayperiodPayrolllabels_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub
    ''' <summary>
    ''' As in the calculation audit handler, QPayMode chooses the route. A True value opens a new
    ''' frmPayslip. Otherwise frmMain loads the employee and prints through
    ''' PrintAssistantReports(True), where the audit passes False.
    ''' </summary>
    Public Sub mnuReportsEmployeePayslips_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeePayslips.Click

        On Error GoTo ErrHand

        Dim frm As FormCollection
        frm = Application.OpenForms

        Dim ofrmMain As frmMain
        ofrmMain = frm("frmMain")


        ' QPayMode is read from the current employee, with no check of the tree selection.
        If gobjGlobalData.CurrentEmployee.QPayMode Then

            Dim ofrmPay As frmPayslip
            ' Show is modeless, so this handler returns while the payslip form stays open.
            ' GlobalReport is set to False before the form is shown.
            ofrmPay = New frmPayslip
            With ofrmPay
                .GlobalReport = False
                .Show()
            End With
        Else
            If ofrmMain.EmployeeOperationAllowed Then
                ofrmMain.LoadEmployee()
                ofrmMain.PrintAssistantReports(True)
                ' After printing, the company tree is explicitly enabled again on the frmMain
                ' path.
                ofrmMain.tvwCompany.Enabled = True
            Else
                ' This is the same message as in the calculation audit when frmMain does not allow
                ' an operation on the selected employee.
                DisplayInformationMessage("An employee must be selected from the list before their details can be loaded")
            End If
        End If

        ofrmMain = Nothing

        Exit Sub

ErrHand:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuReportsEmployeePayslips_Click"
            End If
            DisplayErrorMessage(Err)
        End With


    End Sub
End Class
