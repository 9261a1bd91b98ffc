' Menu handlers that start payslip, employee and pay-period reports. Most read the name of the
' node selected in frmMain's tvwCompany tree and use its leading text to choose the scope. The
' scope is company-wide, a single employee, or a department/division/location level that
' PopDeptDivLocForRptVal fills in. Each handler then sets a fixed ReportId on a new
' clsReportValues and passes it to InitReport. The node picks only the scope; the company and
' employee ids always come from gobjGlobalData's current company and employee. Errors jump to each
' handler's LocalError block, which reports them through DisplayErrorMessage, and the GL report
' alone raises a shared global flag around its InitReport call.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modConstants
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modReports
Imports System.ComponentModel

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Address-style payslip report, ReportId 38. Scope follows the node prefix: "Com" gives a
    ''' company run, "Emp" a single employee, and "Level" a department/division/location filter. Any
    ''' other prefix sets no id at all before InitReport.
    ''' </summary>
    Private Sub mnuReportsEmployeePayslipsAddress_Click()
        Dim objTree As New TreeView
        On Error GoTo LocalError

        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        ' The tree is reached through the open-forms collection by form and control names. If
        ' frmMain is not open or a name does not match, the lookup raises an error and control
        ' goes to LocalError without running a report.
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        ' With no node selected, SelectedNode is Nothing and reading Name raises an error, which
        ' LocalError handles.
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        Dim objReportValues = New clsReportValues
        ' Example: a node named "Employee12" fails the "Com" test, matches "Emp" and sets only
        ' EmployeeId. A three- or four-character name matching neither prefix makes Substring(0,
        ' 5) throw and ends in LocalError. Names under three characters already throw at this
        ' first test.
        If strNodeName.Substring(0, 3) = "Com" Then
            objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        ElseIf strNodeName.Substring(0, 3) = "Emp" Then
            objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        ElseIf strNodeName.Substring(0, 5) = "Level" Then
            Call PopDeptDivLocForRptVal(objReportValues)
        End If
        objReportValues.ReportId = 38
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub

LocalError:
        ' UCase makes the comparison case-insensitive. Errors whose source reads NORSAVEL are
        ' relabelled with this handler's name so the message shows where it happened; errors from
        ' any other source keep their own.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsEmployeePayslipsAddress_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Pressure-seal payslip report, ReportId 39. The tree lookup, scoping and error handling are
    ''' the same as in the address payslip handler.
    ''' </summary>
    Private Sub mnuReportsEmployeePayslipsPressureseal_Click()
        Dim objTree As New TreeView
        On Error GoTo LocalError

        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        Dim objReportValues = New clsReportValues
        If strNodeName.Substring(0, 3) = "Com" Then
            objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        ElseIf strNodeName.Substring(0, 3) = "Emp" Then
            objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        ElseIf strNodeName.Substring(0, 5) = "Level" Then
            Call PopDeptDivLocForRptVal(objReportValues)
        End If
        objReportValues.ReportId = 39
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsEmployeePayslipsPressureseal_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Further pressure-seal payslip report, ReportId 83, with the same prefix-based scoping as the
    ''' handlers above.
    ''' </summary>
    Private Sub mnuReportsEmployeePayslipsPressuresealOPHZ1_Click()
        Dim objTree As New TreeView
        On Error GoTo LocalError

        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        Dim objReportValues = New clsReportValues
        If strNodeName.Substring(0, 3) = "Com" Then
            objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        ElseIf strNodeName.Substring(0, 3) = "Emp" Then
            objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        ElseIf strNodeName.Substring(0, 5) = "Level" Then
            Call PopDeptDivLocForRptVal(objReportValues)
        End If
        objReportValues.ReportId = 83
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsEmployeePayslipsPressureseal_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Security payslip report, ReportId 177. It follows the same scoping steps as the other
    ''' payslip handlers and adds one extra setting before InitReport.
    ''' </summary>
    Private Sub mnuReportsEmployeePayslipsSecurity_Click()
        Dim objTree As New TreeView
        On Error GoTo LocalError

        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        Dim objReportValues = New clsReportValues
        If strNodeName.Substring(0, 3) = "Com" Then
            objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        ElseIf strNodeName.Substring(0, 3) = "Emp" Then
            objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        ElseIf strNodeName.Substring(0, 5) = "Level" Then
            Call PopDeptDivLocForRptVal(objReportValues)
        End If
        objReportValues.ReportId = 177
        ' Set after scoping and before InitReport. It is the only handler in this file that sets
        ' SSRS, so only this report reaches InitReport with the flag written True.
        objReportValues.SSRS = True
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsEmployeePayslipsSecurity_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Employee record card, ReportId 7, wired to its menu item through Handles. The node prefix
    ''' chooses company, employee or level scope exactly as in the payslip handlers.
    ''' </summary>
    Public Sub mnuReportsEmployeeRecordcard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeRecordcard.Click
        Dim objTree As New TreeView
        On Error GoTo LocalError

        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        Dim objReportValues = New clsReportValues
        If strNodeName.Substring(0, 3) = "Com" Then
            objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        ElseIf strNodeName.Substring(0, 3) = "Emp" Then
            objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        ElseIf strNodeName.Substring(0, 5) = "Level" Then
            Call PopDeptDivLocForRptVal(objReportValues)
        End If
        objReportValues.ReportId = 7
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsEmployeeRecordcard_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Tax credit details report, ReportId 98, using the three-way prefix scoping.
    ''' </summary>
    Private Sub mnuReportsEmployeeTaxCreditDetails_Click()
        Dim objTree As New TreeView
        On Error GoTo LocalError

        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        Dim objReportValues = New clsReportValues
        ' CompanyId is filled before the branch, so employee and level scopes also carry the
        ' current company. The "Com" branch then writes the same value again.
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        If strNodeName.Substring(0, 3) = "Com" Then
            objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        ElseIf strNodeName.Substring(0, 3) = "Emp" Then
            objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        ElseIf strNodeName.Substring(0, 5) = "Level" Then
            Call PopDeptDivLocForRptVal(objReportValues)
        End If
        objReportValues.ReportId = 98
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsEmployeeTaxcredits_Click"
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Tax credits report, ReportId 14. It always runs for the current company and only narrows
    ''' further when a level node is selected; employee nodes get plain company scope here.
    ''' </summary>
    Private Sub mnuReportsEmployeeTaxcredits_Click()
        Dim objTree As New TreeView
        On Error GoTo LocalError

        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        Dim objReportValues = New clsReportValues
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        ' The length test keeps Substring(0, 5) from throwing on short names, so any node name is
        ' accepted. For example, "Com1" (length 4) skips the test, while "Level3" (length 6) is
        ' checked and triggers the level lookup.
        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then Call PopDeptDivLocForRptVal(objReportValues)
        End If
        objReportValues.ReportId = 14
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsEmployeeTaxcredits_Click"
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Pay history report, ReportId 100, with the same company, employee or level scoping applied
    ''' inside the With block.
    ''' </summary>
    Public Sub mnuReportsPayHistory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayHistory.Click
        Dim objTree As New TreeView
        On Error GoTo LocalError

        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        Dim objReportValues = New clsReportValues
        With objReportValues
            .ReportId = 100
            If strNodeName.Substring(0, 3) = "Com" Then
                .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf strNodeName.Substring(0, 3) = "Emp" Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsPayHistory_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Pay-period absence report, ReportId 85. The clsReportValues is created before the tree
    ''' lookup, so a failed lookup leaves it unused and goes straight to LocalError.
    ''' </summary>
    Public Sub mnuReportsPayperiodAbsence_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodAbsence.Click
        Dim objTree As New TreeView
        On Error GoTo LocalError
        Dim objReportValues As New clsReportValues
        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        With objReportValues
            .ReportId = 85
            If strNodeName.Substring(0, 3) = "Com" Then
                .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf strNodeName.Substring(0, 3) = "Emp" Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsPayperiodAbsence_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Additions and deductions report, ReportId 28. It always uses the current company, plus a
    ''' level filter when a level node is selected; the length guard stops short names from
    ''' throwing.
    ''' </summary>
    Public Sub mnuReportsPayperiodAddsanddeds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodAddsanddeds.Click
        Dim objTree As New TreeView
        On Error GoTo LocalError
        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        Dim objReportValues = New clsReportValues
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        objReportValues.ReportId = 28
        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then Call PopDeptDivLocForRptVal(objReportValues)
        End If
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsPayperiodAddsanddeds_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' The menu path passes no selection, so the automated reports form opens with
    ''' SelectionActivity left as Nothing.
    ''' </summary>
    Public Sub mnuReportsPayperiodAutomatedReports_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuReportsPayperiodAutomatedReports.Click
        OpenAutomatedReportsForm()
    End Sub

    ''' <summary>
    ''' Shows frmAutomatedReports modally with an optional selection activity. The form is disposed
    ''' once the dialog closes, so each call builds a fresh instance.
    ''' </summary>
    Public Sub OpenAutomatedReportsForm(Optional objSelection As GalneRen.Payroll.clsSelectionActivity = Nothing)
        On Error GoTo LocalError
        Dim objForm As New frmAutomatedReports
        With objForm
            ' Assigned before ShowDialog because ShowDialog blocks until the form closes. A value
            ' assigned afterwards would never be seen while the form is open.
            .SelectionActivity = objSelection
            .ShowDialog()
            .Dispose()
        End With
        Return
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then
        End If
        ' Unlike the other handlers, errors here are shown with their source left as it was.
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' CIS deduction statement, ReportId 133. The node prefix still chooses between employee and
    ''' level detail.
    ''' </summary>
    Public Sub mnuReportsPayperiodCISDedStat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodCISDedStat.Click
        Dim objTree As New TreeView
        On Error GoTo LocalError
        Dim objReportValues As New clsReportValues
        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        With objReportValues
            .ReportId = 133
            ' Filled unconditionally, so every scope, including employee and level, carries the
            ' current company id.
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            If strNodeName.Substring(0, 3) = "Com" Then
                .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf strNodeName.Substring(0, 3) = "Emp" Then
                .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                ' Employee scope also sends the current employee's SubContractorUTR alongside the
                ' employee id.
                .SubcontractorUTR = gobjGlobalData.CurrentEmployee.SubContractorUTR
            ElseIf strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsPayperiodCISDedStat_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Department/location/division pay-period report, ReportId 87. It uses company scope plus an
    ''' optional level filter, behind the same length guard.
    ''' </summary>
    Public Sub mnuReportsPayperiodDeplocdiv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodDeplocdiv.Click
        Dim objTree As New TreeView
        On Error GoTo LocalError

        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        Dim objReportValues = New clsReportValues
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        objReportValues.ReportId = 87
        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then Call PopDeptDivLocForRptVal(objReportValues)
        End If
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsPayperiodDeplocdiv_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' General ledger report, ReportId 29. It uses company scope and adds a level filter only for
    ''' level nodes.
    ''' </summary>
    Public Sub mnuReportsPayperiodGLReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodGLReport.Click
        Dim objTree As New TreeView
        On Error GoTo LocalError
        ' GLCodeNegateDeduction is raised before InitReport so the report built inside it sees
        ' True, and is lowered after InitReport returns or an error is handled. No other handler here sets it, so
        ' this is the only place where the report runs with the flag on.
        gobjGlobalData.GLCodeNegateDeduction = True
        Dim objReportValues As New clsReportValues
        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        objReportValues.ReportId = 29
        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then Call PopDeptDivLocForRptVal(objReportValues)
        End If
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        ' This reset covers the normal path. LocalError lowers the flag as well.
        gobjGlobalData.GLCodeNegateDeduction = False
        Exit Sub
LocalError:
        ' Lowered before DisplayErrorMessage, so the flag is already off while the error is shown
        ' and for any report started afterwards.
        gobjGlobalData.GLCodeNegateDeduction = False
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsPayperiodGLReport_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Payment list, ReportId 105. It reads no tree node, so it always runs for the current company
    ''' and works even when nothing is selected in the tree.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymentList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymentList.Click

        On Error GoTo LocalError

        Dim objReportValues As New clsReportValues
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        objReportValues.ReportId = 105
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsPayperiodPaymentList_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Payment summary report, ReportId 49. It uses company scope plus a level filter when a level
    ''' node is selected; the length guard protects short names.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymentSummary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymentSummary.Click
        Dim objTree As New TreeView
        On Error GoTo LocalError

        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        Dim objReportValues = New clsReportValues
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then Call PopDeptDivLocForRptVal(objReportValues)
        End If
        objReportValues.ReportId = 49
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsPayperiodPaymentSummary_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Automated payment list, ReportId 67, built with the current company and an optional level
    ''' filter.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodAutomatedPaymentList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodAutomatedPaymentList.Click
        Dim objTree As New TreeView
        On Error GoTo LocalError
        Dim objReportValues As New clsReportValues
        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 67
            If strNodeName.Length > 4 Then
                If strNodeName.Substring(0, 5) = "Level" Then Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsPayperiodPaymethodAutomatedPaymentList_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Delegates to the public Run method. Run has its own error handler, so errors inside it are
    ''' reported there; this LocalError only sees errors raised by the call itself.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodAutopaylist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodAutopaylist.Click

        On Error GoTo LocalError
        'Back to traditional list - send through to latest version
        mnuReportsPayperiodPaymethodAutopaylistRun()
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsPayperiodPaymethodAutopaylist_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Builds and runs the automated pay list, ReportId 68. It is public, so it can be started
    ''' without going through the menu handler.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodAutopaylistRun()
        Dim objTree As New TreeView
        On Error GoTo LocalError
        Dim objReportValues As New clsReportValues
        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 68
            If strNodeName.Length > 4 Then
                If strNodeName.Substring(0, 5) = "Level" Then Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsPayperiodPaymethodAutopaylist_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Automated payment submission report, ReportId 23. It uses the current company plus a level
    ''' filter for level nodes, and the length guard keeps short node names from raising an error.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodAutopaySubmission_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodAutopaySubmission.Click
        Dim objTree As New TreeView
        On Error GoTo LocalError

        Dim objFormCollection As FormCollection
        objFormCollection = System.Windows.Forms.Application.OpenForms
        objTree = objFormCollection.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String
        strNodeName = objTree.SelectedNode.Name
        'Find the Node tag and copy the id and description
        'parse off the table
        Dim objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 23
            If strNodeName.Length > 4 Then
                If strNodeName.Substring(0, 5) = "Level" Then Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsPayperiodPaymethodAutopaySubmission_Click"
        DisplayErrorMessage(Err)
    End Sub

End Class
