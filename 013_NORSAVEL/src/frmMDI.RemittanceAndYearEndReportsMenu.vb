Imports VELRERIX.clsEoytotals

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    '4/6/11 - Reports MDM 1075 add Pay period Pension Summary/Details reports
    Public Sub mnuReportsPayperiodPensionDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPensionDetails.Click

        ' This new TreeView is replaced at once by the tree on frmMain, so only that form's
        ' selection is read.
        Dim objTree As New TreeView
        Dim lclsReports As clsReportValues
        Dim strNodeName As String

        ' If frmMain is not open or no tree node is selected, the lookups below raise a null
        ' reference error. On Error sends it to ErrorHandler, which shows it to the user.
        On Error GoTo ErrorHandler

        'Set treeview control so we can use the selected node to see what report we are running
        objTree = System.Windows.Forms.Application.OpenForms.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany")

        'get name of selected node
        strNodeName = objTree.SelectedNode.Name()

        'create new report value object
        lclsReports = New clsReportValues

        'set the values for the Totals report
        With lclsReports
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = glng_R60_PENSION_DETAILS
            ' CompanyId is already set for every node type. The branches only add the narrower
            ' employee or department/division/location scope. A node name shorter than three
            ' characters makes Substring throw, and ErrorHandler then shows that error.
            If strNodeName.Substring(0, 3) = "Com" Then
                lclsReports.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf strNodeName.Substring(0, 3) = "Emp" Then
                lclsReports.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(lclsReports)
            End If
        End With

        'Call the report sp
        InitReport(lclsReports, Nothing)

        'cleanup
        lclsReports = Nothing
        Exit Sub

ErrorHandler:
        ' The source is renamed only when it is just the project name, which gives errors with no
        ' specific origin a method name. Sources set deeper down are kept.
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsPayperiodPensionSummary_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub
    Public Sub mnuReportsPayperiodPensionSummary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPensionSummary.Click

        Dim objTree As New TreeView
        Dim lclsReports As clsReportValues
        Dim strNodeName As String

        On Error GoTo ErrorHandler

        'Set treeview control so we can use the selected node to see what report we are running
        objTree = System.Windows.Forms.Application.OpenForms.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany")

        'get name of selected node
        strNodeName = objTree.SelectedNode.Name()

        'create new report value object
        lclsReports = New clsReportValues

        'set the values for the Totals report
        With lclsReports
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = glng_R61_PENSION_SUMMARY
            If strNodeName.Substring(0, 3) = "Com" Then
                lclsReports.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf strNodeName.Substring(0, 3) = "Emp" Then
                lclsReports.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(lclsReports)
            End If
        End With

        'Call the report sp
        InitReport(lclsReports, Nothing)

        'cleanup
        lclsReports = Nothing
        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsPayperiodPensionSummary_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' The totals form is modal, so ShowDialog returns only after the user has closed it.
    ''' </summary>
    Public Sub mnuReportsPayperiodRemittanceadviceEOYTotals_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodRemittanceadviceEOYTotals.Click
        Dim mfrmEOYTotals As Form

        On Error GoTo ErrorHandler

        mfrmEOYTotals = New frmEOYTotals

        mfrmEOYTotals.ShowDialog()
        ' Close is called after the dialog has already returned, and the reference is then
        ' dropped.
        mfrmEOYTotals.Close()
        mfrmEOYTotals = Nothing

        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsPayperiodRemittanceadviceEOYTotals_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub
    Public Sub mnuReportsPayperiodRemittanceadvicePAYIR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodRemittanceadvicePAYIR.Click

        On Error GoTo ErrorHandler

        ' RemittanceAdvicePAYIR does the work. Any error it raises is shown here under this
        ' handler's name.
        RemittanceAdvicePAYIR()

        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsPayperiodRemittanceadvicePAYIR_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub
    ''' <summary>
    ''' This builds the remittance advice report for the selected tree scope and for the tax year in
    ''' cboTaxYear. It reports its own errors, so its caller does not see them.
    ''' </summary>
    Public Sub mnuReportsPayperiodRemittanceadvicePrintSub()

        Dim objTree As New TreeView
        Dim lclsReports As clsReportValues
        Dim strNodeName As String

        On Error GoTo ErrorHandler

        'Set treeview control so we can use the selected node to see what report we are running
        objTree = System.Windows.Forms.Application.OpenForms.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany")

        'get name of selected node
        strNodeName = objTree.SelectedNode.Name()

        'create new report value object
        lclsReports = New clsReportValues

        'set the values for the Totals report
        With lclsReports
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = glng_R82_IR_REMITTANCE
            If strNodeName.Substring(0, 3) = "Com" Then
                lclsReports.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf strNodeName.Substring(0, 3) = "Emp" Then
                lclsReports.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(lclsReports)
            End If
        End With

        ' Only the first four characters of the combo text become TaxYear, so a text such as
        ' "2018/19" gives "2018".
        lclsReports.TaxYear = LeftString(Me.cboTaxYear.Text, 4)

        InitReport(lclsReports, Nothing)

        'cleanup
        lclsReports = Nothing
        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsPayperiodRemittanceadvicePrintSub"
        End If
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' This is the entry point for the remittance print. The actual report setup is in
    ''' mnuReportsPayperiodRemittanceadvicePrintSub so that it runs only once the RTI checks pass.
    ''' </summary>
    Public Sub mnuReportsPayperiodRemittanceadvicePrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodRemittanceadvicePrint.Click

        Dim objCompany As frmCompany

        On Error GoTo ErrorHandler

        ' Either RTI setting being on means printing needs both a sender ID and an authentication
        ' value. If either is blank, the user is sent to the company form instead, and the report
        ' is not run on this click.
        If gobjGlobalData.CurrentUserCompany.RTIActionAfterP32 = 1 Or gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip = 2 Then
            If gobjGlobalData.CurrentCompany.SenderId = "" Or gobjGlobalData.CurrentCompany.AuthenicationValue.Trim = "" Then
                Call DisplayWarningMessage(gobjGlobalData.CurrentCompany.CompanyName & " File by Internet (FBI) User ID and Password are missing.")

                ' CompanyTab is set before frmCompany is constructed and shown modally over this
                ' form.
                gobjGlobalData.CompanyTab = 10
                objCompany = New frmCompany
                objCompany.ShowDialog(Me)
                objCompany = Nothing

            Else
                Call mnuReportsPayperiodRemittanceadvicePrintSub()
            End If

        Else
            Call mnuReportsPayperiodRemittanceadvicePrintSub()
        End If

        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsPayperiodRemittanceadvicePrint_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Public Sub mnuReportsPayperiodSummary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodSummary.Click

        Dim objTree As New TreeView
        Dim lclsReports As clsReportValues
        Dim strNodeName As String


        On Error GoTo ErrorHandler

        'Set treeview control so we can use the selected node to see what report we are running
        objTree = System.Windows.Forms.Application.OpenForms.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany")

        'get name of selected node
        strNodeName = objTree.SelectedNode.Name()

        'create new report value object
        lclsReports = New clsReportValues

        'set the values for the Totals report
        With lclsReports
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = glng_R27_PAYROLL_SUMMARY
            ' Only company and Level nodes change the scope here. An employee node gets no
            ' EmployeeId, so the report runs for the whole company.
            If strNodeName.Substring(0, 3) = "Com" Then
                lclsReports.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            End If
            ' The length check keeps Substring(0, 5) from throwing on node names shorter than five
            ' characters.
            If strNodeName.Length > 4 Then
                If strNodeName.Substring(0, 5) = "Level" Then
                    Call PopDeptDivLocForRptVal(lclsReports)
                End If
            End If
        End With

        'Call the report sp
        InitReport(lclsReports, Nothing)

        'cleanup
        lclsReports = Nothing
        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsPayperiodSummary_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Public Sub mnuReportsTaxtables_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsTaxtables.Click

        On Error GoTo ErrorHandler

        Call mnuReportsTaxtablesClick()

        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsTaxtables_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub
    ''' <summary>
    ''' This can be called without event arguments. Its errors are shown under the click handler's
    ''' source name, so both entry points report the same source.
    ''' </summary>
    Public Sub mnuReportsTaxtablesClick()
        Dim objReport As clsReportValues

        On Error GoTo ErrorHandler


        objReport = New clsReportValues

        With objReport
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ' NoFields is set because the tax tables report is for the whole company, not for one
            ' tree node.
            .NoFields = True
            ' The tax year is the first four characters of cboTaxYear, as for the remittance
            ' print.
            .TaxYear = LeftString(cboTaxYear.Text, 4)
            .ReportId = glng_R43_RATES

        End With

        Call InitReport(objReport, Nothing)

        objReport = Nothing

        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsTaxtables_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub
    Public Sub mnuReportsYearendP14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsYearendP14.Click

        Dim objTree As New TreeView
        Dim objReport As clsReportValues
        Dim strNodeName As String

        On Error GoTo ErrorHandler

        'Set treeview control so we can use the selected node to see what report we are running
        objTree = System.Windows.Forms.Application.OpenForms.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany")

        'get name of selected node
        strNodeName = objTree.SelectedNode.Name()

        objReport = New clsReportValues

        'set the values for the Totals report
        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReport)
            End If
        End If

        If strNodeName.Substring(0, 3) = "Emp" Then
            objReport.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            objReport.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        Else
            objReport.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        End If
        objReport.ReportId = glng_R31_P14_P60S

        ' 20050303 Fault 8659 - we need to call the P60 SP - this will trigger the P14 DLL
        ' which is called from the SP
        ' Perform as for P9, P9X etc

        'Testing 7203 - handshake test data up not changing from old data
        If gobjGlobalData.CrystalP60 = True Then
            InitReport(objReport, Nothing)
        Else
            objReport.SSRS = True
            InitReportSSRS(objReport, Nothing)
        End If

        'clean up
        objReport = Nothing
        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsYearendP14_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub
    Public Sub mnuReportsYearendP14Duplicate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsYearendP14Duplicate.Click

        Dim objTree As New TreeView
        Dim objReport As clsReportValues
        Dim strNodeName As String

        On Error GoTo ErrorHandler

        'Set treeview control so we can use the selected node to see what report we are running
        objTree = System.Windows.Forms.Application.OpenForms.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany")

        'get name of selected node
        strNodeName = objTree.SelectedNode.Name()

        objReport = New clsReportValues

        'set the values for the Totals report
        If strNodeName.Length > 4 Then
            If strNodeName.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReport)
            End If
        End If

        If strNodeName.Substring(0, 3) = "Emp" Then
            objReport.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            objReport.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        Else
            objReport.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        End If

        '17/02/2012 - 6567
        objReport.ReportId = glng_R31_P14_P60S

        '20/02/2012 - Flags to say this is a duplicate print
        gobjGlobalData.DuplicateP14P60 = True

        ' 20050303 Fault 8659 - we need to call the P60 SP - this will trigger the P14 DLL
        ' which is called from the SP
        ' Perform as for P9, P9X etc
        If gobjGlobalData.CrystalP60 = True Then
            InitReport(objReport, Nothing)
        Else
            objReport.SSRS = True
            InitReportSSRS(objReport, Nothing)
        End If

        '20/02/2012 - Flags to say this is a duplicate print is finished
        gobjGlobalData.DuplicateP14P60 = False

        'clean up
        objReport = Nothing
        Exit Sub

ErrorHandler:
        gobjGlobalData.DuplicateP14P60 = False
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsYearendP14_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Public Sub mnuReportsYearendP35_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim lobjReport As clsReportValues

        On Error GoTo ErrorHandler

        lobjReport = New clsReportValues

        'set the values for the Totals report
        lobjReport.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        lobjReport.ReportId = qgReports.qEndOfYear

        InitReport(lobjReport, Nothing)

        lobjReport = Nothing

        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsYearendP35_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' This runs the end-of-year summary. Statutory totals are rebuilt and saved for the current
    ''' company first, and only then is the summary report run.
    ''' </summary>
    Public Sub mnuReportsYearendP35Summary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim objTotals As New VELRERIX.clsEoytotals 'CARDDEFAULT -- Only 1 card ever now
        Dim objReport As clsReportValues

        On Error GoTo ErrorHandler

        'create new report value object
        objReport = New clsReportValues

        ' FBIType is reset to none before the statutory totals are built.
        gobjGlobalData.FBIType = qgFBIType.qgFBINone

        With objReport
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = qgReports.qeoytotals
            ' TaxYear comes from a fixed date literal, not from cboTaxYear: LeftString gives
            ' "2018", CDbl makes 2018, minus 1 gives 2017, and CStr stores "2017".
            .TaxYear = CStr(CDbl(LeftString("2018-04-05", 4)) - 1)
            ' Periods 1 through 12 on a Monthly frequency cover the whole tax year for this totals
            ' run.
            .TaxPeriodStart = 1
            .TaxPeriodEnd = 12
            .PayFrequency = "Monthly" 'slot - 202
        End With

        'Loop through status and sum up totals

        'SetUpConnection creates a dataset to read from yet we don't use the data but we need to loop round it to take the totals
        '17/01/2012 - 6005
        SetUpConnection()

        'loops through SP and sums P14 stuff
        'CARDDEFAULT will need to change above if more than 1 card
        BuildStatPaymentsRs(objReport, False, gobjGlobalData.CurrentCompany.PKCompany)
        ' objTotals is empty until this call fills it, and UpdateInsertStatutoryValues then writes
        ' it for the current company.
        BuildColEOYTotals(objTotals, gobjGlobalData.CurrentCompany.PKCompany)
        UpdateInsertStatutoryValues(objTotals, gobjGlobalData.CurrentCompany.PKCompany)

        objReport = Nothing

        ' A new clsReportValues is made so the summary report does not inherit the TaxYear, period
        ' range or frequency set for the totals run.
        objReport = New clsReportValues

        'set the values for the Totals report
        objReport.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        objReport.ReportId = qgReports.qEndOfYearSummary

        'Call the report sp
        InitReport(objReport, Nothing)

        'cleanup
        objReport = Nothing

        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsYearendP35Summary_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Public Sub mnuReportsYearendP60_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsYearendP60.Click

        ' This handler has no On Error, so a failure in RunReportDll is not passed to
        ' DisplayErrorMessage here. The dataset is passed in empty.
        Dim objRepParams As New DataSet

        'FDM 24
        Call RunReportDll(91, objRepParams, False, Nothing)

    End Sub

    ' 20060905 Fault 10328 New Report P60 HandSeal - only HC needs P60 - No other
    ' categories do P60s. These were previously disguised as P35s in Report ID 32
    Public Sub mnuReportsYearendP60HandSeal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsYearendP60HandSeal.Click

        Dim objTree As New TreeView
        Dim objReport As clsReportValues
        'SR19012006 Fault 10483 03/02/2006
        Dim strNodeName As String

        On Error GoTo ErrorHandler

        'SR19012006 Fault 10483 03/02/2006
        'Set treeview control so we can use the selected node to see what report we are running
        objTree = System.Windows.Forms.Application.OpenForms.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany")
        'get name of selected node
        strNodeName = objTree.SelectedNode.Name
        'create new report value object
        objReport = New clsReportValues
        'set the values for the Totals report
        'SR19012006 Fault 10483 03/02/2006
        If Len(strNodeName) > 4 Then
            ' Left does not throw on short strings, but the length check still skips the Level
            ' test for names of four characters or fewer.
            If Microsoft.VisualBasic.Left(strNodeName, 5) = "Level" Then
                ' Store the Division and Department for EYE Frontend details
                Call PopDeptDivLocForRptVal(objReport)
            End If
        End If
        ' Left returns the whole name when it is shorter than three characters, so short names
        ' fall through to company scope.
        If Microsoft.VisualBasic.Left(strNodeName, 3) = "Emp" Then
            objReport.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            objReport.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        Else
            objReport.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        End If
        objReport.ReportId = glng_R161_P60_HAND_SEAL
        'End SR19012006 Fault 10483 03/02/2006
        'Call the report sp
        InitReport(objReport, Nothing)

        'cleanup
        objReport = Nothing
        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsYearendP60HandSeal_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    ' 20060905 Fault 10328 New Report P60 HandSeal - only HC needs P60 - No other
    ' categories do P60s. These were previously disguised as P35s in Report ID 32
    Public Sub mnuReportsYearendP60PSeal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsYearendP60PSeal.Click

        Dim objTree As New TreeView
        Dim objReport As clsReportValues
        'SR19012006 Fault 10483 03/02/2006
        Dim strNodeName As String

        On Error GoTo ErrorHandler

        'SR19012006 Fault 10483 03/02/2006
        'Set treeview control so we can use the selected node to see what report we are running
        objTree = System.Windows.Forms.Application.OpenForms.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany")
        'get name of selected node
        strNodeName = objTree.SelectedNode.Name
        'create new report value object
        objReport = New clsReportValues
        'set the values for the Totals report
        'SR19012006 Fault 10483 03/02/2006
        objReport.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        If Len(strNodeName) > 4 Then
            If Microsoft.VisualBasic.Left(strNodeName, 5) = "Level" Then
                ' Store the Division and Department for EYE Frontend details
                Call PopDeptDivLocForRptVal(objReport)
            End If
        End If
        If Microsoft.VisualBasic.Left(strNodeName, 3) = "Emp" Then
            objReport.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            objReport.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        Else
            objReport.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        End If
        ' The printed-seal and hand-sealed P60 handlers differ only in the report id they set.
        objReport.ReportId = glng_R162_P60_PRESSURE_SEAL
        'End SR19012006 Fault 10483 03/02/2006
        'Call the report sp
        InitReport(objReport, Nothing)

        'cleanup
        objReport = Nothing
        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuReportsYearendP60PSeal_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub

    Private Sub mnuStatusReports_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStatusReports.CheckStateChanged

    End Sub

    Public Sub mnuStatusReports_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStatusReports.Click

        ' GetIndex turns the clicked item of the menu array into the Case value below. An index
        ' with no matching Case leaves ReportId unset, but InitReport is still called.
        Dim Index As Short = mnuStatusReports.GetIndex(eventSender)
        Dim objTree As New TreeView
        Dim lclsReports As clsReportValues
        Dim strNodeName As String

        On Error GoTo ErrorHandler

        'Set treeview control so we can use the selected node to see what report we are running
        objTree = System.Windows.Forms.Application.OpenForms.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany")

        'get name of selected node
        strNodeName = objTree.SelectedNode.Name()

        'create new report value object
        lclsReports = New clsReportValues

        ' FBIReport is True for every index except 10, which clears it again.
        lclsReports.FBIReport = True

        '22/10/2007
        Select Case Index
            Case 1 '21/01/2010
                'FBI300 - Flag empty file after run. No md, dh, ... or f
                lclsReports.ReportId = glng_R110_EOY_STATUS
            Case 2
                'End of Year FBI
                lclsReports.ReportId = glng_R112_P38A_STATUS
            Case 3
                'Check FBI file
                '20/08/2012 - 7546 - Multiple Companies
                lclsReports.MultiCompany = True
                lclsReports.ReportId = glng_R115_STATUS_P45_PART_1
            Case 4
                'Check FBI file
                '20/08/2012 - 7546 - Multiple Companies
                lclsReports.MultiCompany = True
                lclsReports.ReportId = glng_R116_STATUS_P45_PART_3
            Case 5
                'Send FBI file
                '20/08/2012 - 7546 - Multiple Companies
                lclsReports.MultiCompany = True
                lclsReports.ReportId = glng_R117_STATUS_P46
            Case 6
                'View file sent to HMRC
                '20/08/2012 - 7546 - Multiple Companies
                lclsReports.MultiCompany = True
                ' ReportId is assigned only when this folder exists on the local machine.
                ' Otherwise the case changes nothing beyond MultiCompany.
                If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
                    lclsReports.ReportId = glng_R165_P46_EX_PAT_STATUS
                End If
            Case 7
                'Response Checker Software
                '20/08/2012 - 7546 - Multiple Companies
                lclsReports.MultiCompany = True
                lclsReports.ReportId = glng_R169_P46_PENSION_STATUS
            Case 8
                'FBI WP
                If strNodeName.Substring(0, 3) = "Emp" Then
                    lclsReports.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                End If
                lclsReports.ReportId = 119

            Case 9
                'FBI Return Report
                lclsReports.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                lclsReports.ReportId = 129
            Case 10
                'FBI Return Report
                lclsReports.FBIReport = False
                lclsReports.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                lclsReports.ReportId = 130
        End Select

        'Call the report sp
        Call InitReport(lclsReports, Nothing)

        'cleanup
        lclsReports = Nothing
        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.mnuStatusReports_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub optQPay_Click()
        On Error GoTo ErrorHandler

        ' Call routine to change over buttons and change modes
        Call QPayMode()

        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.optQPay_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub
    Private Sub optCyneTec_Click()
        On Error GoTo ErrorHandler

        ' Call routine to change over buttons and change modes
        Call CyneTecMode()

        Exit Sub

ErrorHandler:
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmMDI.optCyneTec_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub


End Class
