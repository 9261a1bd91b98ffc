' Runs the bureau report menu actions and the calculator menu actions for the MDI form. Most
' report routines fill a new clsReportValues with the current company from gobjGlobalData and a
' fixed ReportId. Many of them also read the name of the node selected in frmMain's company tree,
' and narrow the scope by that name's prefix before handing the values to InitReport. The
' calculator handlers either call a method on the open frmMain or write a fixed label into one of
' this form's combo boxes. Each method with a body traps errors with On Error GoTo ErrHand, sets a
' method-specific Err.Source and reports through DisplayErrorMessage.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared


Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens batch record maintenance as a modal dialog. gobjGlobalData.BatchCode is set to -1
    ''' before ShowDialog, so that value is already in the shared global data when the dialog opens.
    ''' ShowDialog(Me) blocks until the dialog closes, so the reference is cleared only after the
    ''' user has finished with it.
    ''' </summary>
    Private Sub mnuBureauRecordBatchInput()
        On Error GoTo ErrHand
        Dim objBatchRecord As NORSAVEL.frmBatchRecordMaintenance

        objBatchRecord = New NORSAVEL.frmBatchRecordMaintenance
        With objBatchRecord
            gobjGlobalData.BatchCode = -1
            .ShowDialog(Me)
        End With
        objBatchRecord = Nothing

        Exit Sub

ErrHand:
        ' Errors raised under the project's own default source "NORSAVEL" are relabelled with this
        ' method's name so the message shows where they came from. Errors from other sources keep
        ' their own source.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauBatchInput"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' This handler has no body, so calling it does nothing and needs no error trap.
    ''' </summary>
    Private Sub mnuBureauReportsAutomatedReports_Click()


    End Sub


    ''' <summary>
    ''' Runs a report whose scope follows the tree selection: company-wide by default, narrowed by
    ''' PopDeptDivLocForRptVal when a "Level" node is selected. The department costing, employee
    ''' cost and holiday credit summary routines below repeat this pattern with other ReportId
    ''' values.
    ''' </summary>
    Private Sub mnuBureauReportsBacsAuthorisation()

        Dim tvwTemp As New Windows.Forms.TreeView
        On Error GoTo ErrHand

        Dim objReportVal As New clsReportValues
        Dim frm As FormCollection = Application.OpenForms

        ' BUG 5211 15/04/2008
        tvwTemp = frm("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String = tvwTemp.SelectedNode.Name

        With objReportVal
            .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            .ReportId = 70
            ' The length test lets Substring(0, 5) run only on names of five or more characters.
            ' For example, "Level2" has six characters and prefix "Level", so the filter is added.
            ' "Com1" has four characters, is skipped, and leaves the company-wide scope.
            If strNodeName.Length > 4 Then
                If strNodeName.Substring(0, 5) = "Level" Then
                    ' The same objReportVal is passed in, so whatever PopDeptDivLocForRptVal sets
                    ' on it is part of the values InitReport receives next.
                    Call PopDeptDivLocForRptVal(objReportVal)
                End If
            End If
        End With
        ' InitReport gets the filled values with Nothing as its second argument. The ReportId set
        ' above is the only field that tells these handlers apart when no level node is selected.
        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing
        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsBacsAuthorisation_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub


    ''' <summary>
    ''' Same flow as the BACS authorisation routine, with ReportId 94: the company scope is always
    ''' set, and the level filter is added only for "Level" node names.
    ''' </summary>
    Private Sub mnuBureauReportsDeptCostingDetail()

        Dim tvwTemp As New Windows.Forms.TreeView
        On Error GoTo ErrHand
        Dim objReportVal As New clsReportValues
        Dim frm As FormCollection = Application.OpenForms


        ' BUG 5211 15/04/2008
        tvwTemp = frm("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String = tvwTemp.SelectedNode.Name

        objReportVal.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        objReportVal.ReportId = 94
        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportVal)
            End If
        End If
        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsDeptCostingDetail_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Same company-or-level flow, with ReportId 74.
    ''' </summary>
    Private Sub mnuBureauReportsDeptCostingTotal()

        Dim tvwTemp As New Windows.Forms.TreeView
        On Error GoTo ErrHand
        Dim objReportVal As New clsReportValues
        Dim frm As FormCollection = Application.OpenForms

        ' BUG 5211 15/04/2008
        tvwTemp = frm("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String = tvwTemp.SelectedNode.Name

        objReportVal.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        objReportVal.ReportId = 74
        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportVal)
            End If
        End If
        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsDeptCostingTotals_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub


    ''' <summary>
    ''' Same flow, with ReportId 73. The object is created after the node name is read, but nothing
    ''' in between depends on it.
    ''' </summary>
    Private Sub mnuBureauReportsDeptCostingSummary()
        Dim tvwTemp As New Windows.Forms.TreeView
        On Error GoTo ErrHand
        Dim frm As FormCollection = Application.OpenForms

        ' BUG 5211 15/04/2008
        tvwTemp = frm("frmMain").Controls("fraTreeView").Controls("tvwCompany")

        Dim objReportVal As clsReportValues
        Dim strNodeName As String = tvwTemp.SelectedNode.Name
        objReportVal = New clsReportValues

        objReportVal.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        objReportVal.ReportId = 73
        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportVal)
            End If
        End If
        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsDeptCostingSummary_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' CompanyId and ReportId 74 are set before the tree is read. The tree lookup does not use
    ''' them, so this order gives the same values as the routines that set them afterwards.
    ''' </summary>
    Private Sub mnuBureauReportsDeptCostingTotals()
        Dim tvwTemp As New Windows.Forms.TreeView
        On Error GoTo ErrHand
        Dim objReportVal As New clsReportValues
        objReportVal.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        objReportVal.ReportId = 74
        Dim frm As FormCollection = Application.OpenForms

        ' BUG 5211 15/04/2008
        tvwTemp = frm("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String = tvwTemp.SelectedNode.Name

        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportVal)
            End If
        End If
        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsDeptCostingSummary_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub


    ''' <summary>
    ''' The scope depends on the node name prefix, checked in order: "Com" keeps company scope,
    ''' "Emp" adds the current employee, and "Level" adds department, division or location. For
    ''' example, a node named "Emp12" sets EmployeeId from gobjGlobalData.CurrentEmployee, while
    ''' CompanyId stays set as well.
    ''' </summary>
    Private Sub mnuBureauReportsDetailedHolidayCredits()
        Dim tvwTemp As New Windows.Forms.TreeView
        On Error GoTo ErrHand
        Dim objReportVal As New clsReportValues
        Dim frm As FormCollection = Application.OpenForms

        ' BUG 5211 15/04/2008
        tvwTemp = frm("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String = tvwTemp.SelectedNode.Name

        With objReportVal
            .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            .ReportId = 88
            ' Reassigning CompanyId in the "Com" branch writes the same value already set two
            ' lines earlier, so that branch leaves the values unchanged.
            If strNodeName.Substring(0, 3) = "Com" Then

                objReportVal.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)

            ElseIf strNodeName.Substring(0, 3) = "Emp" Then

                objReportVal.EmployeeId = CInt(gobjGlobalData.CurrentEmployee.PKEmployee)

            ElseIf strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportVal)

            End If
        End With

        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsDetailedHolidayCredits_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub


    ''' <summary>
    ''' Employee address list, ReportId 90. The branching is the same as for detailed holiday
    ''' credits: company, single employee, or level, picked by the selected node's prefix.
    ''' </summary>
    Private Sub mnuBureauReportsEmployeeAddressList()
        Dim tvwTemp As New Windows.Forms.TreeView
        On Error GoTo ErrHand
        Dim objReportVal As New clsReportValues
        Dim frm As FormCollection = Application.OpenForms
        ' BUG 5211 15/04/2008
        tvwTemp = frm("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String = tvwTemp.SelectedNode.Name

        With objReportVal
            .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            .ReportId = 90
            If strNodeName.Substring(0, 3) = "Com" Then

                objReportVal.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)

            ElseIf strNodeName.Substring(0, 3) = "Emp" Then

                objReportVal.EmployeeId = CInt(gobjGlobalData.CurrentEmployee.PKEmployee)

            ElseIf strNodeName.Substring(0, 5) = "Level" Then

                Call PopDeptDivLocForRptVal(objReportVal)

            End If
        End With

        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsEmployeeAddressList_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub


    ''' <summary>
    ''' Employee cost report, ReportId 75. The values are filled before the tree lookup, and only a
    ''' "Level" node changes the scope.
    ''' </summary>
    Private Sub mnuBureauReportsEmployeeCostReport()

        Dim tvwTemp As New Windows.Forms.TreeView
        On Error GoTo ErrHand

        Dim objReportVal As New clsReportValues
        objReportVal.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        objReportVal.ReportId = 75

        Dim frm As FormCollection = Application.OpenForms
        ' BUG 5211 15/04/2008
        tvwTemp = frm("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String = tvwTemp.SelectedNode.Name

        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportVal)
            End If
        End If

        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsEmployeeCostReport_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Never reads the tree, so the report always runs for the whole current company. InitReport is
    ''' called inside the With block once both fields are set.
    ''' </summary>
    Private Sub mnuBureauReportsEmployeeDetailList()

        On Error GoTo ErrHand

        Dim objReportVal As New clsReportValues
        With objReportVal
            .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            .ReportId = 96
            Call InitReport(objReportVal, Nothing)
        End With
        objReportVal = Nothing
        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsCompanyEmployeeList_Click"

        End If
        DisplayErrorMessage(Err)


    End Sub

    ''' <summary>
    ''' Holiday credits summary, ReportId 97. It uses the company-or-level flow, and an employee
    ''' node adds nothing.
    ''' </summary>
    Private Sub mnuBureauReportsHolidayCreditsSummary()
        Dim tvwTemp As New Windows.Forms.TreeView
        On Error GoTo ErrHand
        Dim objReportVal As New clsReportValues
        Dim frm As FormCollection = Application.OpenForms
        ' BUG 5211 15/04/2008
        tvwTemp = frm("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String = tvwTemp.SelectedNode.Name

        objReportVal.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        objReportVal.ReportId = 97

        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportVal)
            End If
        End If

        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsHolidayCreditsSummary_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Company-only report with ReportId 99. It reads no tree selection, so frmMain does not need a
    ''' selected node.
    ''' </summary>
    Private Sub mnuBureauReportsNewEmployees()
        On Error GoTo ErrHand
        Dim objReportVal As New clsReportValues
        With objReportVal
            .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            .ReportId = 99
        End With
        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsNewEmployees_Click"

        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Payslips summary, ReportId 64. A company node and an employee node both give company-wide
    ''' scope; no EmployeeId is set here. Only a "Level" node narrows it.
    ''' </summary>
    Private Sub mnuBureauReportsPayslipsSummary()
        Dim tvwTemp As New Windows.Forms.TreeView
        On Error GoTo ErrHand
        Dim frm As FormCollection = Application.OpenForms
        ' BUG 5211 15/04/2008
        tvwTemp = frm("frmMain").Controls("fraTreeView").Controls("tvwCompany")

        Dim objReportVal As clsReportValues
        Dim strNodeName As String = tvwTemp.SelectedNode.Name
        objReportVal = New clsReportValues

        With objReportVal
            .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            .ReportId = 64
            ' VB's Or evaluates both Substring calls before combining them. Either prefix matching
            ' sends control to the company branch.
            If strNodeName.Substring(0, 3) = "Com" Or strNodeName.Substring(0, 3) = "Emp" Then 'if all employees in the company are selected

                objReportVal.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)

            ElseIf strNodeName.Substring(0, 5) = "Level" Then

                Call PopDeptDivLocForRptVal(objReportVal)

            End If
        End With

        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsPayslipsSummary_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Payslips summary by division, department or location, ReportId 65. The "Com" test and the
    ''' "Level" test are separate If blocks, not ElseIf. The level filter is therefore decided by
    ''' the length-guarded prefix test alone.
    ''' </summary>
    Private Sub mnuBureauReportsPayslipsSummaryDivDeptLoc()
        Dim tvwTemp As New Windows.Forms.TreeView
        On Error GoTo ErrHand
        Dim objReportVal As New clsReportValues
        Dim frm As FormCollection = Application.OpenForms

        ' BUG 5211 15/04/2008
        tvwTemp = frm("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        Dim strNodeName As String = tvwTemp.SelectedNode.Name

        With objReportVal
            .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            .ReportId = 65
            If strNodeName.Substring(0, 3) = "Com" Then 'if all employees in the company are selected
                objReportVal.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            End If

            If strNodeName.Length > 4 Then
                If strNodeName.Substring(0, 5) = "Level" Then


                    Call PopDeptDivLocForRptVal(objReportVal)

                End If
            End If
        End With

        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsPayslipsSummaryDivDeptLoc_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Pension summary year to date, ReportId 61. It branches like detailed holiday credits, so an
    ''' employee node adds the current employee's id to the company scope.
    ''' </summary>
    Private Sub mnuBureauReportsPensionSummaryYTD()

        Dim tvwTemp As New Windows.Forms.TreeView
        On Error GoTo ErrHand
        Dim frm As FormCollection = Application.OpenForms

        ' BUG 5211 15/04/2008
        tvwTemp = frm("frmMain").Controls("fraTreeView").Controls("tvwCompany")

        Dim objReportVal As clsReportValues
        Dim strNodeName As String = tvwTemp.SelectedNode.Name
        objReportVal = New clsReportValues

        With objReportVal
            .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            .ReportId = 61

            If strNodeName.Substring(0, 3) = "Com" Then 'if all employees in the company are selected

                objReportVal.CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)

            ElseIf strNodeName.Substring(0, 3) = "Emp" Then

                objReportVal.EmployeeId = CInt(gobjGlobalData.CurrentEmployee.PKEmployee)

            ElseIf strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportVal)

            End If
        End With

        Call InitReport(objReportVal, Nothing)
        objReportVal = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauReportsPensionSummaryYTD_Click"

        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Sets only ReportId 118. No CompanyId is assigned, so the values carry whatever
    ''' clsReportValues holds for it on creation.
    ''' </summary>
    Private Sub mnuBureauUserDefined()

        On Error GoTo ErrHand
        Dim objReportVal As New clsReportValues
        With objReportVal
            .ReportId = 118


            Call InitReport(objReportVal, Nothing)
        End With
        objReportVal = Nothing
        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuBureauUserDefined_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Each calculator action handler finds the open frmMain by name in Application.OpenForms and
    ''' calls one of its methods. The work is done on frmMain, and an error there is caught and
    ''' reported by this handler.
    ''' </summary>
    Public Sub mnuCalculatorAddsanddeds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorAddsanddeds.Click
        On Error GoTo ErrHand
        Dim frmTemp As frmMain
        Dim frm As FormCollection = Application.OpenForms
        frmTemp = frm("frmMain")
        frmTemp.ChangeAdditionsandDeductions()
        frmTemp = Nothing
        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuCalculatorAddsanddeds_Click"
        End If
        DisplayErrorMessage(Err)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Calls CarryForward on the open frmMain. frmMain must already be open for the name lookup to
    ''' return a form.
    ''' </summary>
    Public Sub mnuCalculatorCarryforward_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorCarryforward.Click
        On Error GoTo ErrHand

        Dim frmTemp As frmMain
        Dim frm As FormCollection = Application.OpenForms
        frmTemp = frm("frmMain")
        frmTemp.CarryForward()
        frmTemp = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuCalculatorCarryforward_Click"
        End If
        DisplayErrorMessage(Err)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Calls LoadEmployee on the open frmMain. The local reference is cleared afterwards, but the
    ''' form itself stays open.
    ''' </summary>
    Public Sub mnuCalculatorLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorLoad.Click
        On Error GoTo ErrHand

        Dim frmTemp As frmMain
        Dim frm As FormCollection = Application.OpenForms
        frmTemp = frm("frmMain")
        frmTemp.LoadEmployee()
        frmTemp = Nothing

        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuCalculatorLoad_Click"
        End If
        DisplayErrorMessage(Err)
        Exit Sub
    End Sub

    ''' <summary>
    ''' The menu item holds no state of its own. It writes the calculation type label into
    ''' cboCalcType on this form, and code that later reads cboCalcType.Text sees the value.
    ''' </summary>
    Public Sub mnuCalculatorOptionsCalculationTypeGrosstonet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorOptionsCalculationTypeGrosstonet.Click
        On Error GoTo ErrHand
        Me.cboCalcType.Text = "Gross to Net"
        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuCalculatorOptionsCalculationTypeGrosstonet_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Writes the label "Net to Gross" into cboCalcType. The text is written as it stands, so it
    ''' must match the wording the rest of the form compares against.
    ''' </summary>
    Public Sub mnuCalculatorOptionsCalculationTypeNettogross_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorOptionsCalculationTypeNettogross.Click
        On Error GoTo ErrHand
        Me.cboCalcType.Text = "Net to Gross"
        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuCalculatorOptionsCalculationTypeNettogross_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Writes the label "P45 Check" into cboCalcType, in the same way as the other two calculation
    ''' type items.
    ''' </summary>
    Public Sub mnuCalculatorOptionsCalculationTypeP45check_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorOptionsCalculationTypeP45check.Click
        On Error GoTo ErrHand
        Me.cboCalcType.Text = "P45 Check"
        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuCalculatorOptionsCalculationTypeP45check_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' The National Insurance method is kept in cboNICalc. This item and the "Table" item each
    ''' write one fixed label into it.
    ''' </summary>
    Public Sub mnuCalculatorOptionsNicmethodExact_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorOptionsNicmethodExact.Click
        On Error GoTo ErrHand
        Me.cboNICalc.Text = "Exact"
        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuCalculatorOptionsNicmethodExact_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Writes "Table" into cboNICalc, replacing any label written there by the "Exact" item.
    ''' </summary>
    Public Sub mnuCalculatorOptionsNicmethodTable_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorOptionsNicmethodTable.Click
        On Error GoTo ErrHand
        Me.cboNICalc.Text = "Table"
        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuCalculatorOptionsNicmethodTable_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub


    ''' <summary>
    ''' The pay frequency items write their label into cboPayFrequency. The last item clicked
    ''' decides the text that stays in the box.
    ''' </summary>
    Public Sub mnuCalculatorOptionsPayfrequency2weekly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorOptionsPayfrequency2weekly.Click
        On Error GoTo ErrHand
        Me.cboPayFrequency.Text = "2-weekly"
        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuCalculatorOptionsPayfrequency2weekly_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Writes "4-weekly" into cboPayFrequency. The label is written as it stands, with its hyphen,
    ''' exactly as in the literal.
    ''' </summary>
    Public Sub mnuCalculatorOptionsPayfrequency4weekly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorOptionsPayfrequency4weekly.Click
        On Error GoTo ErrHand
        Me.cboPayFrequency.Text = "4-weekly"
        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuCalculatorOptionsPayfrequency4weekly_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Writes "Annual" into cboPayFrequency, using the same error trap and Err.Source relabelling
    ''' as the other calculator option handlers.
    ''' </summary>
    Public Sub mnuCalculatorOptionsPayfrequencyAnnual_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculatorOptionsPayfrequencyAnnual.Click
        On Error GoTo ErrHand
        Me.cboPayFrequency.Text = "Annual"
        Exit Sub

ErrHand:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuCalculatorOptionsPayfrequencyAnnual_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

End Class
