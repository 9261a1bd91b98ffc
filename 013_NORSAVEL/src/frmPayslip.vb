' Lets the user pick a payslip layout for the current company, optionally saves that choice as the
' company's default, and then runs the matching payslip report. On load, ReturnPayslipIndex maps
' the company's stored payslip key to an option index so the matching button is pre-selected.
' Options are then enabled or hidden by the company's calculation type and the user's specialist
' flag. On OK, the chosen index drives both the key written to the company and the ReportId picked
' in a Select Case. SSRS reports go through RunReportDll and the rest through InitReport. The
' company's in-memory payslip key is shared global state, so cmdOK_Click puts the default back
' after the run, or on error.
Option Strict Off
Option Explicit On
Friend Class frmPayslip
	Inherits System.Windows.Forms.Form

	Private Const mstr_MODULE_NAME As String = "frmPayslip"

	Public myCaller As frmMDI

    ''' <summary>
    ''' When True, cmdOK_Click marks the report as global and does not work out a company, employee
    ''' or selection scope.
    ''' </summary>
    Private mblnGlobalReport As Boolean
    ''' <summary>
    ''' Set by the caller before OK is pressed; when present, it scopes the report to that selection
    ''' instead of the node selected in the main form's tree.
    ''' </summary>
    Private mobjSelection As GalneRen.Payroll.clsSelectionActivity

    Public Property SelectionActivity() As GalneRen.Payroll.clsSelectionActivity
        Get
            Return mobjSelection
        End Get
        Set(ByVal Value As GalneRen.Payroll.clsSelectionActivity)
            mobjSelection = Value
        End Set
    End Property

    Public Property GlobalReport() As Boolean
        Get
            Return mblnGlobalReport
        End Get
        Set(ByVal Value As Boolean)
            mblnGlobalReport = Value
        End Set
    End Property

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turns the selected option into a report request, records the layout on the company, runs the
    ''' report and then puts the company's default key back in memory.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        Dim systemsdevversion2 As Long
        Dim majorversion2 As Long
        Dim exeMajorMinorVersion2 As String
        Dim systemsdevversion As Long
        Dim majorversion As Long
        Dim strExeMajorMinorVersion As String
        Dim dsGlobal As New DataSet
        Dim i As Integer
        Dim lngDefaultPayslip As Integer
        Dim lngIndex As Integer
        Dim lngPayslip As Integer
        Dim blnDefaultRead As Boolean
        Dim objReportValue As clsReportValues
        Dim strNodeKey As String
        Dim tvMain As TreeView
        Dim col As FormCollection

        Dim objCalcAuditRpt As New clsCalcAuditRpt

        On Error GoTo PROC_ERR

        '---change the default payslip of the company---
        lngDefaultPayslip = CType(gobjGlobalData.CurrentCompany.FKPayslipReport, Integer)
        ' Marks that lngDefaultPayslip now holds the real key, so the error handler restores the
        ' company key only once it has been read.
        blnDefaultRead = True

        ' On Exit For, i keeps the index of the checked button; if none is checked, the loop
        ' leaves i at UBound + 1, and the Select Case below uses that value as it is.
        For i = 0 To Me.optPayslip.UBound
            If Me.optPayslip(i).Checked = True Then
                gobjGlobalData.CurrentCompany.FKPayslipReport = ReturnFKPayslip(Me.optPayslip(i).Text)
                Exit For
            End If
        Next i

        ' These radio buttons sit outside the optPayslip array, so each one sets i to its own
        ' fixed index from 19 to 23. These are the same numbers ReturnPayslipIndex gives back in
        ' frmPayslip_Load.
        If Me.radMachineSeal.Checked = True Then
            gobjGlobalData.CurrentCompany.FKPayslipReport = ReturnFKPayslip("Machine Seal Payslip Mailer QC99")
            i = 19
        End If

        If Me.radSageSelfSeal.Checked = True Then
            gobjGlobalData.CurrentCompany.FKPayslipReport = ReturnFKPayslip("Sage Self Seal Mailer")
            i = 20
        End If

        If Me.radBoxedSageSelfSeal.Checked = True Then
            gobjGlobalData.CurrentCompany.FKPayslipReport = ReturnFKPayslip("Boxed Sage Self Seal Payslip")
            i = 21
        End If

        If Me.RadUmbrella2.Checked = True Then
            gobjGlobalData.CurrentCompany.FKPayslipReport = ReturnFKPayslip("Umbrella 2")
            i = 22
        End If

        If Me.radMeritPayslip.Checked = True Then
            gobjGlobalData.CurrentCompany.FKPayslipReport = ReturnFKPayslip("Merit Payslip")
            i = 23
        End If

        ' The new key becomes the default only when this box is ticked. It is saved to the company
        ' record and copied into lngDefaultPayslip, so the restore at the end keeps the new choice
        ' rather than the old one.
        If Me.chkChangeDefault.CheckState = System.Windows.Forms.CheckState.Checked Then
            lngDefaultPayslip = CType(gobjGlobalData.CurrentCompany.FKPayslipReport, Integer)
            Call gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
        End If

        '-----run reports---
        objReportValue = New clsReportValues
        With objReportValue
            If Me.GlobalReport = True Then
                .GlobalReport = True
            Else
                ' Without a selection, the scope comes from the node selected in the main form's
                ' company tree, judged by the first letters of its key. Company nodes give a
                ' company id and employee nodes add the current employee. Level nodes also let
                ' PopDeptDivLocForRptVal add to the request.
                If mobjSelection Is Nothing Then
                    tvMain = New TreeView

                    col = System.Windows.Forms.Application.OpenForms
                    tvMain = CType(col.Item("frmMain").Controls("fraTreeView").Controls("tvwCompany"), TreeView)

                    strNodeKey = tvMain.SelectedNode.Name

                    If strNodeKey.Substring(0, 3) = "Com" Then
                        .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)

                    ElseIf strNodeKey.Substring(0, 3) = "Emp" Then
                        .EmployeeId = CInt(gobjGlobalData.CurrentEmployee.PKEmployee)
                        .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)

                    ElseIf strNodeKey.Substring(0, 5) = "Level" Then

                        .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
                        PopDeptDivLocForRptVal(objReportValue)

                    End If
                Else
                    .CompanyId = CInt(gobjGlobalData.CurrentCompany.PKCompany)
                    .SelectionActivity = True
                    .SelectionActivityObject = SelectionActivity
                End If
            End If

            ' Maps the chosen index to a report id; the SSRS flag set here decides which runner is
            ' used below. For example, optPayslip(3) gives i = 3 and ReportId 39, run through
            ' InitReport. radSageSelfSeal gives i = 20 and ReportId 184, run through RunReportDll.
            Select Case i

                ' Indexes 0 and 7 share report 15 and differ only in EmployeePayAdvice. The
                ' company is saved with the default key swapped back in, so the stored default
                ' does not change. The chosen key is then put back in memory for the report run.
                Case 0
                    gobjGlobalData.CurrentCompany.EmployeePayAdvice = False
                    .ReportId = 15
                    lngPayslip = CType(gobjGlobalData.CurrentCompany.FKPayslipReport, Integer)
                    gobjGlobalData.CurrentCompany.FKPayslipReport = lngDefaultPayslip
                    Call gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
                    gobjGlobalData.CurrentCompany.FKPayslipReport = lngPayslip

                Case 1
                    .ReportId = 38
                Case 3
                    .ReportId = 39
                Case 4
                    .ReportId = 83
                Case 6
                    .ReportId = 175
                    objReportValue.SSRS = True
                ' Indexes 5 and 2 each choose between a non-SSRS report and an SSRS one. If
                ' EXEMajorMinorVersion returns a systems dev version of 99, or the global
                ' dot-matrix flag is set, index 5 gives 92 and index 2 gives 35. Otherwise they
                ' give 176 and 177 with SSRS set.
                Case 5
                    strExeMajorMinorVersion = EXEMajorMinorVersion(majorversion, systemsdevversion)

                    If systemsdevversion = 99 Or gobjGlobalData.UseCrystalDotmatrixPayslip = True Then
                        .ReportId = 92
                    Else
                        .ReportId = 176
                        objReportValue.SSRS = True
                    End If
                Case 2
                    exeMajorMinorVersion2 = EXEMajorMinorVersion(majorversion2, systemsdevversion2)

                    If systemsdevversion2 = 99 Or gobjGlobalData.UseCrystalDotmatrixPayslip = True Then
                        .ReportId = 35
                    Else
                        .ReportId = 177
                        objReportValue.SSRS = True
                    End If
                Case 7
                    gobjGlobalData.CurrentCompany.EmployeePayAdvice = True
                    .ReportId = 15
                    lngPayslip = CType(gobjGlobalData.CurrentCompany.FKPayslipReport, Integer)
                    gobjGlobalData.CurrentCompany.FKPayslipReport = lngDefaultPayslip
                    Call gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
                    gobjGlobalData.CurrentCompany.FKPayslipReport = lngPayslip
                Case 8
                    .ReportId = 107
                Case 12
                    .ReportId = 114
                Case 13
                    .ReportId = 120
                Case 9
                    .ReportId = 123
                Case 21
                    .SSRS = True
                    .ReportId = 195
                Case 10
                    .ReportId = 134
                Case 11
                    .ReportId = 135
                Case 14
                    .ReportId = 139
                Case 15
                    .ReportId = 149
                Case 16
                    .ReportId = 159
                Case 17
                    .ReportId = 167
                Case 19
                    .ReportId = 171
                Case 20
                    .ReportId = 184
                    .SSRS = True
                Case 22
                    .ReportId = 185
                    .SSRS = True
                Case 23
                    .ReportId = 207
                    .SSRS = True
            End Select
        End With

        ' The form is hidden while the report runs and only closed afterwards.
        Me.Hide()

        If objReportValue.SSRS = True Then
            ' The request is also kept in gObjReportValues, the shared object that frmPayslip_Load
            ' reads on its next load.
            gObjReportValues = objReportValue
            RunReportDll(objReportValue.ReportId, dsGlobal, objReportValue.GlobalReport, SelectionActivity)
        Else
            InitReport(objReportValue, objCalcAuditRpt)
        End If

        objReportValue = Nothing

        ' Puts the default key back in memory so later code sees the company's saved default
        ' rather than this one-off choice.
        gobjGlobalData.CurrentCompany.FKPayslipReport = lngDefaultPayslip
        Me.Close()


        Exit Sub
PROC_ERR:
        ' Errors tagged with the project's source are relabelled with this form and method before
        ' they are shown. The company key is then restored only if it had already been read.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdOK_Click"
        End If
        Call DisplayErrorMessage(Err)
        If blnDefaultRead Then
            gobjGlobalData.CurrentCompany.FKPayslipReport = lngDefaultPayslip
        End If

    End Sub

    ''' <summary>
    ''' F1 opens help for this form through ShowHelp.
    ''' </summary>
    Private Sub frmPayslip_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'F1 - Display Help
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Call ShowHelp(Me)
        End If
    End Sub

    ''' <summary>
    ''' Pre-selects the button for the company's current payslip key, then enables options by
    ''' calculation type and user rights.
    ''' </summary>
    Private Sub frmPayslip_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim lngIndex As Integer

        On Error GoTo PROC_ERR

        Call DisplayFormIcon(Me)

        lngIndex = ReturnPayslipIndex(CType(gobjGlobalData.CurrentCompany.FKPayslipReport, Integer))
        ' Indexes 19 to 23 belong to the standalone radio buttons, matching the numbers
        ' cmdOK_Click gives them; any other index selects that element of optPayslip.
        If lngIndex = 19 Then
            Me.radMachineSeal.Checked = True

        ElseIf lngIndex = 20 Then
            Me.radSageSelfSeal.Checked = True
        ElseIf lngIndex = 21 Then
            Me.radBoxedSageSelfSeal.Checked = True
        ElseIf lngIndex = 22 Then
            Me.RadUmbrella2.Checked = True
        ElseIf lngIndex = 23 Then
            Me.radMeritPayslip.Checked = True
        Else
            Me.optPayslip(lngIndex).Checked = True
        End If


        ' Creates the shared request when none exists yet, so the GlobalReport check below has an
        ' object to read.
        If gObjReportValues Is Nothing Then gObjReportValues = New clsReportValues

        ' Calculation type 2 shows option 14 and Umbrella 2 and disables most other layouts. Every
        ' other type hides both and enables the rest, except option 13, which stays disabled in
        ' both branches.
        If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
            Me.optPayslip(14).Visible = True
            Me.optPayslip(1).Enabled = False
            Me.optPayslip(10).Enabled = False
            Me.optPayslip(16).Enabled = False
            Me.optPayslip(7).Enabled = False
            Me.optPayslip(13).Enabled = False
            Me.optPayslip(8).Enabled = False

            Me.optPayslip(12).Enabled = False
            Me.optPayslip(0).Enabled = False
            Me.optPayslip(11).Enabled = False
            Me.optPayslip(15).Enabled = False
            Me.optPayslip(4).Enabled = False
            Me.optPayslip(6).Enabled = False
            Me.optPayslip(5).Enabled = False
            Me.optPayslip(2).Enabled = False
            Me.optPayslip(9).Enabled = False
            Me.radSageSelfSeal.Enabled = False
            Me.radMachineSeal.Enabled = False
            RadUmbrella2.Visible = True

            Me.radBoxedSageSelfSeal.Enabled = False
            Me.radMeritPayslip.Enabled = False
        Else
            Me.optPayslip(14).Visible = False
            Me.optPayslip(1).Enabled = True
            Me.optPayslip(10).Enabled = True
            Me.optPayslip(16).Enabled = True
            Me.optPayslip(7).Enabled = True
            Me.optPayslip(13).Enabled = False
            Me.optPayslip(8).Enabled = True

            Me.optPayslip(12).Enabled = True
            Me.optPayslip(0).Enabled = True
            Me.optPayslip(11).Enabled = True
            Me.optPayslip(15).Enabled = True
            Me.optPayslip(4).Enabled = True
            Me.optPayslip(6).Enabled = True
            Me.optPayslip(5).Enabled = True
            Me.optPayslip(2).Enabled = True
            Me.optPayslip(9).Enabled = True
            Me.radSageSelfSeal.Enabled = True
            Me.radMachineSeal.Enabled = True
            RadUmbrella2.Visible = False
            Me.radBoxedSageSelfSeal.Enabled = True
            Me.radMeritPayslip.Enabled = True
        End If


        ' Outside a global report, options 12 and 13 are disabled unless the user has the
        ' Specialist flag. Because this runs after the block above, it overrides anything that
        ' block enabled. The shared request it reads may still hold values from an earlier run.
        If gObjReportValues.GlobalReport <> True Then
            If gobjGlobalData.Specialist <> True Then
                Me.optPayslip(12).Enabled = False
                Me.optPayslip(13).Enabled = False
            End If
        End If

        ' Hidden after the branches above, so this control stays hidden whatever the calculation
        ' type.
        Me._optPayslip_6.Visible = False

        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdOK_Click"
        End If

        Call DisplayErrorMessage(Err)

    End Sub

End Class
