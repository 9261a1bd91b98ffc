' Menu handlers on the MDI parent that start the per-pay-period payment-method lists, payroll
' label reports and payslip output. Most of them follow one pattern. They read the selected node
' name from the tvwCompany tree on the open frmMain, fill a new clsReportValues with the current
' company and a fixed ReportId, and narrow the scope through PopDeptDivLocForRptVal when the key
' starts with "Level". The filled object is then passed to InitReport. The BACS path can take a
' clsSelectionActivity in place of the tree selection, and payslips open frmPayslip only after the
' company's RTI credential check passes. Errors are trapped with On Error GoTo in every method
' except the two one-line click handlers, which delegate to methods that have their own trap.
Imports GalneRen.Payroll

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The menu click passes no selection, so the report scope comes from the node selected in
    ''' frmMain's tree.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodBACSList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodBACSList.Click
        OpenBacsExportForm()
    End Sub

    ''' <summary>
    ''' Adds an error trap around mnuReportsPayperiodPaymethodBACSListClick and passes objSelection
    ''' through unchanged. Callers can supply a prepared clsSelectionActivity to run the report for
    ''' that selection, while Nothing behaves exactly like the menu click.
    ''' </summary>
    Public Sub OpenBacsExportForm(Optional objSelection As clsSelectionActivity = Nothing)
        On Error GoTo ErrLabel
        mnuReportsPayperiodPaymethodBACSListClick(objSelection)
        Exit Sub
ErrLabel:
        With Err()
            ' UCase makes the comparison case-insensitive. An error raised with the NORSAVEL
            ' source gets this method's name so the message shows where it was trapped, and any
            ' other source is left as raised.
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPaymethodBACSList_Click"
            End If
            ' DisplayErrorMessage receives the Err object itself, so the rewritten Source is shown
            ' together with the original number and description.
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Builds the request for ReportId 24 and runs it through InitReport. With no selection the
    ''' scope comes from the tree key. With a selection the key stays empty, so the Level test
    ''' further down is never reached and scope comes only from the selection object.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodBACSListClick(Optional ByVal objSelection As clsSelectionActivity = Nothing)
        Dim tvwClientTemp As TreeView = New TreeView
        Dim frmMainTemp As frmMain
        Dim strNodeKey As String = ""
        On Error GoTo ErrLabel
        ' When a selection is supplied the tree is never touched, so this path works even if
        ' frmMain has no node selected.
        If objSelection Is Nothing Then
            With Application.OpenForms
                ' Finds the tree by control names on the open frmMain. If that form, the
                ' fraTreeView container or the tvwCompany control is absent, the chained lookup
                ' throws and control jumps to ErrLabel before any report is built.
                tvwClientTemp = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
            End With
            ' SelectedNode is Nothing when no node is selected, so reading Name raises an error
            ' and no report starts.
            strNodeKey = tvwClientTemp.SelectedNode.Name
        End If

        Dim objReportValues As clsReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 24
            If objSelection Is Nothing Then
                ' The length test guards Substring(0, 5). A four-character key such as "Emp1" is
                ' skipped instead of throwing, while "Level3" passes the test and matches.
                If strNodeKey.Length > 4 Then
                    If strNodeKey.Substring(0, 5) = "Level" Then
                        ' PopDeptDivLocForRptVal fills objReportValues from the selected Level
                        ' node. Company and employee keys fall through, leaving only CompanyId and
                        ' ReportId set.
                        Call PopDeptDivLocForRptVal(objReportValues)
                    End If
                End If
            Else
                ' SelectionActivityObject and the SelectionActivity flag are both set only on this
                ' branch. Tree-driven runs leave them at whatever clsReportValues starts with.
                .SelectionActivityObject = objSelection
                .SelectionActivity = True
            End If
        End With

        ' Every InitReport call in this file passes Nothing as the second argument.
        Call InitReport(objReportValues, Nothing)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPaymethodBACSListClick"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Uses ReportId 22 with the same Level scoping but offers no selection option. The tree key is
    ''' always read, so this menu needs a node selected in frmMain.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodBankGiroList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodBankGiroList.Click
        Dim tvwClientTemp As TreeView = New TreeView
        Dim frmMainTemp As frmMain
        On Error GoTo ErrLabel
        With Application.OpenForms
            tvwClientTemp = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        End With
        Dim strNodeKey As String = tvwClientTemp.SelectedNode.Name
        Dim objReportValues As clsReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 22
            If strNodeKey.Length > 4 Then
                If strNodeKey.Substring(0, 5) = "Level" Then
                    Call PopDeptDivLocForRptVal(objReportValues)
                End If
            End If
        End With

        Call InitReport(objReportValues, Nothing)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPaymethodBankGiroList_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Splits the click from mnuReportsPayperiodPaymethodBOBSListRun, which takes no event
    ''' arguments and can therefore also be called directly.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodBOBSList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodBOBSList.Click
        On Error GoTo ErrLabel
        mnuReportsPayperiodPaymethodBOBSListRun()
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPaymethodBOBSList_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Runs ReportId 25 scoped by the tree selection. It has its own error trap, so a direct caller
    ''' does not need a surrounding handler.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodBOBSListRun()
        Dim tvwClientTemp As TreeView = New TreeView
        Dim frmMainTemp As frmMain
        On Error GoTo ErrLabel
        With Application.OpenForms
            tvwClientTemp = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        End With
        Dim strNodeKey As String = tvwClientTemp.SelectedNode.Name
        Dim objReportValues As clsReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 25
            If strNodeKey.Length > 4 Then
                If strNodeKey.Substring(0, 5) = "Level" Then
                    Call PopDeptDivLocForRptVal(objReportValues)
                End If
            End If
        End With

        Call InitReport(objReportValues, Nothing)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPaymethodBOBSList_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Sets CompanyId before the Level scoping, as the other lists do. ReportId 17 is assigned only
    ''' after PopDeptDivLocForRptVal, so it replaces any ReportId that call might set.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodCashReceiptList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodCashReceiptList.Click
        Dim tvwClientTemp As TreeView = New TreeView
        Dim frmMainTemp As frmMain
        On Error GoTo ErrLabel
        With Application.OpenForms
            tvwClientTemp = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        End With
        Dim strNodeKey As String = tvwClientTemp.SelectedNode.Name
        Dim objReportValues As clsReportValues = New clsReportValues
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        If strNodeKey.Length > 4 Then
            If strNodeKey.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End If
        objReportValues.ReportId = 17

        Call InitReport(objReportValues, Nothing)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPaymethodCashReceiptList_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' The report object is created before the tree lookup but is passed on only if the lookup and
    ''' scoping succeed. An error leaves it unused.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodChequeList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodChequeList.Click
        Dim tvwClientTemp As TreeView = New TreeView
        Dim frmMainTemp As frmMain
        On Error GoTo ErrLabel
        Dim objReportValues As clsReportValues = New clsReportValues
        With Application.OpenForms
            tvwClientTemp = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        End With
        Dim strNodeKey As String = tvwClientTemp.SelectedNode.Name
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 20
            If strNodeKey.Length > 4 Then
                If strNodeKey.Substring(0, 5) = "Level" Then
                    Call PopDeptDivLocForRptVal(objReportValues)
                End If
            End If
        End With

        Call InitReport(objReportValues, Nothing)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPaymethodChequeList_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Coin analysis uses ReportId 26.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodCoinAnalysis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodCoinAnalysis.Click
        Dim tvwClientTemp As TreeView = New TreeView
        Dim frmMainTemp As frmMain
        On Error GoTo ErrLabel
        With Application.OpenForms
            tvwClientTemp = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        End With
        Dim strNodeKey As String = tvwClientTemp.SelectedNode.Name
        Dim objReportValues As clsReportValues = New clsReportValues
        If strNodeKey.Length > 4 Then
            If strNodeKey.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End If
        ' CompanyId is assigned after PopDeptDivLocForRptVal here, so it overrides any CompanyId
        ' that call sets. The other payment-method handlers set CompanyId first.
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        objReportValues.ReportId = 26

        Call InitReport(objReportValues, Nothing)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPaymethodCoinAnalysis_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Uses ReportId 36 with the shared rule: only keys of five or more characters that begin with
    ''' "Level" narrow the scope.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodFaxpayList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodFaxpayList.Click
        Dim tvwClientTemp As TreeView = New TreeView
        Dim frmMainTemp As frmMain
        On Error GoTo ErrLabel
        With Application.OpenForms
            tvwClientTemp = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        End With
        Dim strNodeKey As String = tvwClientTemp.SelectedNode.Name
        Dim objReportValues As clsReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 36
            If strNodeKey.Length > 4 Then
                If strNodeKey.Substring(0, 5) = "Level" Then
                    Call PopDeptDivLocForRptVal(objReportValues)
                End If
            End If
        End With

        Call InitReport(objReportValues, Nothing)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPaymethodFaxpayList_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Uses ReportId 21, built and scoped exactly like the bank giro list.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodGiros_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodGiros.Click
        Dim tvwClientTemp As TreeView = New TreeView
        Dim frmMainTemp As frmMain
        On Error GoTo ErrLabel
        With Application.OpenForms
            tvwClientTemp = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        End With
        Dim strNodeKey As String = tvwClientTemp.SelectedNode.Name
        Dim objReportValues As clsReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 21
            If strNodeKey.Length > 4 Then
                If strNodeKey.Substring(0, 5) = "Level" Then
                    Call PopDeptDivLocForRptVal(objReportValues)
                End If
            End If
        End With

        Call InitReport(objReportValues, Nothing)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPaymethodGiros_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Uses ReportId 45, built and scoped exactly like the bank giro list.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodPayflowlist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodPayflowlist.Click
        Dim tvwClientTemp As TreeView = New TreeView
        Dim frmMainTemp As frmMain
        On Error GoTo ErrLabel
        With Application.OpenForms
            tvwClientTemp = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        End With
        Dim strNodeKey As String = tvwClientTemp.SelectedNode.Name
        Dim objReportValues As clsReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 45
            If strNodeKey.Length > 4 Then
                If strNodeKey.Substring(0, 5) = "Level" Then
                    Call PopDeptDivLocForRptVal(objReportValues)
                End If
            End If
        End With

        Call InitReport(objReportValues, Nothing)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPaymethodPayflowlist_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Uses ReportId 37, built and scoped exactly like the bank giro list.
    ''' </summary>
    Public Sub mnuReportsPayperiodPaymethodTelepayList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPaymethodTelepayList.Click
        Dim tvwClientTemp As TreeView = New TreeView
        Dim frmMainTemp As frmMain
        On Error GoTo ErrLabel
        With Application.OpenForms
            tvwClientTemp = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        End With
        Dim strNodeKey As String = tvwClientTemp.SelectedNode.Name
        Dim objReportValues As clsReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 37
            If strNodeKey.Length > 4 Then
                If strNodeKey.Substring(0, 5) = "Level" Then
                    Call PopDeptDivLocForRptVal(objReportValues)
                End If
            End If
        End With

        Call InitReport(objReportValues, Nothing)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPaymethodTelepayList_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Label report 16 recognises three key prefixes instead of one. CompanyId is set before the
    ''' branch, so a "Com" key just keeps it and an "Emp" key adds the current employee's PKEmployee
    ''' on top of it. A "Level" key hands the scoping to PopDeptDivLocForRptVal.
    ''' </summary>
    Public Sub mnuReportsPayperiodPayrolllabels_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPayrolllabels.Click
        Dim tvwClientTemp As TreeView = New TreeView
        Dim frmMainTemp As frmMain
        On Error GoTo ErrLabel
        With Application.OpenForms
            tvwClientTemp = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        End With
        Dim strNodeKey As String = tvwClientTemp.SelectedNode.Name
        Dim objReportValues As clsReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 16
            ' There is no length guard here. A key shorter than three characters makes Substring
            ' throw, and so does one shorter than five that matches neither "Com" nor "Emp" (for
            ' example "Lev"). Either way the method ends at ErrLabel with no report.
            If strNodeKey.Substring(0, 3) = "Com" Then
                objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf strNodeKey.Substring(0, 3) = "Emp" Then
                objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf strNodeKey.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End With

        Call InitReport(objReportValues, Nothing)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPayrolllabels_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Uses the same three-prefix scoping as mnuReportsPayperiodPayrolllabels_Click, with ReportId
    ''' 77. Here the report object is created before the tree lookup.
    ''' </summary>
    Public Sub mnuReportsPayperiodPayrolllabels38mm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPayrolllabels38mm.Click
        Dim tvwClientTemp As TreeView = New TreeView
        Dim frmMainTemp As frmMain
        On Error GoTo ErrLabel
        Dim objReportValues As clsReportValues = New clsReportValues
        With Application.OpenForms
            tvwClientTemp = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        End With
        Dim strNodeKey As String = tvwClientTemp.SelectedNode.Name
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 77
            If strNodeKey.Substring(0, 3) = "Com" Then
                objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf strNodeKey.Substring(0, 3) = "Emp" Then
                objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf strNodeKey.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End With

        Call InitReport(objReportValues, Nothing)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPayrolllabels_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' The menu click passes no selection, so frmPayslip receives Nothing as its SelectionActivity.
    ''' </summary>
    Public Sub mnuReportsPayperiodPayslips_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsPayperiodPayslips.Click
        OpenPayslipSelectionForm()
    End Sub

    ''' <summary>
    ''' Opens the payslip form. When RTIActionAfterPayslip is qgSubmitFPSXML or qgCreateFPSXML, the
    ''' company's SenderId and AuthenicationValue must both be present first. Any other action value
    ''' opens the form without that check.
    ''' </summary>
    Public Sub OpenPayslipSelectionForm(Optional objSelection As clsSelectionActivity = Nothing)
        On Error GoTo ErrLabel
        ' Or evaluates both comparisons, and only these two action values lead into the credential
        ' check.
        If gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip = qgRTIActionAfterPayslip.qgSubmitFPSXML Or _
        gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip = qgRTIActionAfterPayslip.qgCreateFPSXML Then
            ' SenderId is compared as it stands, while AuthenicationValue is trimmed, so a value
            ' made only of spaces counts as missing only for the latter. Because Or is not
            ' short-circuiting, Trim runs even when SenderId is already empty.
            If gobjGlobalData.CurrentCompany.SenderId = "" Or _
                 gobjGlobalData.CurrentCompany.AuthenicationValue.Trim() = "" Then
                DisplayWarningMessage(gobjGlobalData.CurrentCompany.CompanyName & " File by Internet (FBI) User ID and Password are missing.")
                ' CompanyTab is stored in shared state before frmCompany is created and shown
                ' modally. frmPayslip is not opened on this path, so after entering the details
                ' the user has to choose the payslip menu again.
                gobjGlobalData.CompanyTab = 10 'FBI Tab
                Dim frmCompanyTemp As New frmCompany
                frmCompanyTemp.ShowDialog(Me)
                frmCompanyTemp = Nothing
            Else
                ' frmPayslip is shown modeless, so this method returns at once. SelectionActivity,
                ' which may be Nothing, and GlobalReport = False are assigned before Show so they
                ' are in place when the form first loads.
                With New frmPayslip
                    .SelectionActivity = objSelection
                    .GlobalReport = False
                    .Show()
                End With
            End If
        Else
            ' Sets up the form the same way as the branch where credentials are present, for
            ' companies whose RTI action needs no credential check.
            With New frmPayslip
                .SelectionActivity = objSelection
                .GlobalReport = False
                .Show()
            End With
        End If
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPayslips_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub


    ''' <summary>
    ''' Builds a clsReportValues scoped by the selected node's prefix, tested in the order Com, Emp,
    ''' Level so the first match wins. It reads the tree through frmMain's tvwCompany member and
    ''' LeftString instead of the control-name lookup, then clears both references.
    ''' </summary>
    Private Sub mnuReportsPayperiodPayslipsAddress_Click()
        On Error GoTo ErrLabel
        Dim tvwClientTemp As TreeView
        Dim frmMainTemp As frmMain
        With Application.OpenForms
            frmMainTemp = .Item("frmMain")
        End With
        Dim objReportValues As clsReportValues = New clsReportValues
        With objReportValues
            ' Unlike the payment-method handlers, CompanyId is set only for a "Com" key. An "Emp"
            ' key sets only EmployeeId.
            If LeftString(frmMainTemp.tvwCompany.SelectedNode.Name, 3) = "Com" Then
                objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf LeftString(frmMainTemp.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
                objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf LeftString(frmMainTemp.tvwCompany.SelectedNode.Name, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End With
        objReportValues = Nothing
        frmMainTemp = Nothing
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPayslipsAddress_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Uses the same prefix scoping as the address variant, with ReportId 39 set before the branch.
    ''' </summary>
    Private Sub mnuReportsPayperiodPayslipsPressureseal_Click()
        On Error GoTo ErrLabel
        Dim tvwClientTemp As TreeView
        Dim frmMainTemp As frmMain
        Dim objReportValues As clsReportValues = New clsReportValues
        With Application.OpenForms
            frmMainTemp = .Item("frmMain")
        End With
        With objReportValues
            .ReportId = 39
            If LeftString(frmMainTemp.tvwCompany.SelectedNode.Name, 3) = "Com" Then
                objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf LeftString(frmMainTemp.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
                objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf LeftString(frmMainTemp.tvwCompany.SelectedNode.Name, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End With
        objReportValues = Nothing
        frmMainTemp = Nothing
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPayslipsPressureseal_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub
    ''' <summary>
    ''' Uses ReportId 83 and otherwise follows the same steps as
    ''' mnuReportsPayperiodPayslipsPressureseal_Click.
    ''' </summary>
    Private Sub mnuReportsPayperiodPayslipsPressuresealOPHZ1_Click()
        On Error GoTo ErrLabel
        Dim tvwClientTemp As TreeView
        Dim frmMainTemp As frmMain
        With Application.OpenForms
            frmMainTemp = .Item("frmMain")
        End With
        Dim objReportValues As clsReportValues = New clsReportValues
        With objReportValues
            .ReportId = 83
            If LeftString(frmMainTemp.tvwCompany.SelectedNode.Name, 3) = "Com" Then
                objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf LeftString(frmMainTemp.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
                objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf LeftString(frmMainTemp.tvwCompany.SelectedNode.Name, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End With
        objReportValues = Nothing
        frmMainTemp = Nothing
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPayslipsPressureseal_Click"
            End If
            DisplayErrorMessage(Err())
        End With
    End Sub
    ''' <summary>
    ''' Sets CompanyId and SSRS = True up front along with ReportId 177. A "Com" match only
    ''' reassigns the same company id, and the Emp and Level branches keep it alongside their own
    ''' scoping.
    ''' </summary>
    Private Sub mnuReportsPayperiodPayslipsSecurity_Click()
        On Error GoTo ErrLabel
        Dim tvwClientTemp As TreeView
        Dim frmMainTemp As frmMain
        With Application.OpenForms
            frmMainTemp = .Item("frmMain")
        End With
        Dim objReportValues As clsReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .SSRS = True
            .ReportId = 177
            If LeftString(frmMainTemp.tvwCompany.SelectedNode.Name, 3) = "Com" Then
                objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf LeftString(frmMainTemp.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
                objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf LeftString(frmMainTemp.tvwCompany.SelectedNode.Name, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(objReportValues)
            End If
        End With
        objReportValues = Nothing
        frmMainTemp = Nothing
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source() = "frmMDI.mnuReportsPayperiodPayslipsSecurity_Click"
            End If
            DisplayErrorMessage(Err())
        End With

    End Sub
End Class
