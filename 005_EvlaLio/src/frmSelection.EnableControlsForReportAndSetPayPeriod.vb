' Part of the selection form. It saves the employee's NINO through gobjVELRERIX, maps group-level
' names to qgLevelCbo values and enables controls from a comma-separated selection code. It also
' stops the second and third grouping levels from repeating a level, and picks the starting pay
' period for the report. Report state lives in gObjReportValues and the current employee in
' gobjGlobalData. The functions rethrow errors as frmSelection.MethodName when the error arose in
' this assembly, while the two validators show the error instead.
Option Explicit On

Imports VELRERIX

Partial Friend Class frmSelection
	Inherits System.Windows.Forms.Form

    Public Function UpdateEmployeeNINO() As Boolean
        On Error GoTo ErrLabel

        With gObjReportValues
            ' Five text boxes are joined with no separators. Only the first and last parts are
            ' uppercased, so the middle parts are stored exactly as typed.
            .NINO = UCase(Me._txtNINo_0.Text) & Me._txtNINo_1.Text & Me._txtNINo_2.Text & Me._txtNINo_3.Text & UCase(Me._txtNINo_4.Text)
        End With

        With gobjGlobalData
            ' The value is copied into the current employee before the whole entity is saved, so
            ' gObjReportValues and gobjGlobalData agree after success.
            .CurrentEmployee.NINumber = gObjReportValues.NINO
            gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
        End With

        UpdateEmployeeNINO = True
        Exit Function

ErrLabel:
        With Err()
            ' Only errors from this assembly get a new source. An error already tagged by another
            ' component keeps its source when rethrown.
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection" & "." & "UpdateEmployeeNINO"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Private Function ReturnLevelCboValue(ByVal vstrLevelValue As String) As modEnums.qgLevelCbo

        On Error GoTo ErrLabel

        ' Any text other than these four exact, case-sensitive names leaves the function's default
        ' return value.
        Select Case vstrLevelValue
            Case Is = "Department"
                ReturnLevelCboValue = modEnums.qgLevelCbo.qgLevelCboDepartment
            Case Is = "Division"
                ReturnLevelCboValue = modEnums.qgLevelCbo.qgLevelCboDivision
            Case Is = "Location"
                ReturnLevelCboValue = modEnums.qgLevelCbo.qgLevelCboLocation
            Case Is = "Company"
                ReturnLevelCboValue = modEnums.qgLevelCbo.qgLevelCboCompany
        End Select

        Exit Function

ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection" & "." & "ReturnLevelCboValue"
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function

    End Function

    Public Function EnableControlsForReport(ByVal vstrSelectionCode As String) As Boolean
        On Error GoTo ErrLabel
        Dim vblnenabled As Boolean
        Dim strTempstring As String
        vblnenabled = True
        ' The loop ends only when vstrSelectionCode becomes empty, so GetNextStr must remove each
        ' code from it. An empty input enables nothing and still returns True.
        While Len(vstrSelectionCode) <> 0
            strTempstring = GetNextStr(vstrSelectionCode, ",")
            ' vblnenabled is never set to False here, so every listed code is enabled.
            Call EnableControlsByCode(strTempstring, vblnenabled)
        End While

        EnableControlsForReport = True
        Exit Function
ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection" & "." & "EnableControlsForReport"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Private Sub cboGroupbylvl2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboGroupbylvl2.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrLabel

        ' Company may appear at several levels, so it skips the duplicate check and leaves Cancel
        ' as it came in.
        If cboGroupbylvl2.Text = "Company" Then
            'Okey, all is so beautiful
            Exit Sub
        End If

        ' For example, Department at level 1 and again at level 2 shows the message, and setting
        ' Cancel keeps focus on this combo box.
        If cboGroupbylvl2.Text = cboGroupbylvl1.Text Or cboGroupbylvl2.Text = Me.cboGroupbylvl3.Text Then
            Call modGeneric.DisplayValidationMessage("You can not select " & cboGroupbylvl2.Text & " twice.")
            Cancel = True
        End If

        GoTo EventExitSub

ErrLabel:
        With Err()
            ' Errors here are shown in a message box rather than rethrown. Execution then falls
            ' through to write Cancel back.
            MsgBox(.Description & "  " & .Number)
        End With

EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub cboGroupbylvl3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboGroupbylvl3.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrLabel

        If cboGroupbylvl3.Text = "Company" Then
            'Okey, all is so beautiful
            Exit Sub
        End If

        If cboGroupbylvl3.Text = cboGroupbylvl1.Text Or cboGroupbylvl3.Text = Me.cboGroupbylvl2.Text Then
            Call modGeneric.DisplayValidationMessage("You can not select " & cboGroupbylvl3.Text & " twice.")
            Cancel = True
        End If

        GoTo EventExitSub

ErrLabel:
        With Err()
            ' Unlike the level 2 handler, this one tags the source and passes Err to
            ' modselection.DisplayErrorMessage. The EVLALIO comparison ignores case.
            If UCase(.Source) = "EVLALIO" Then .Source = "frmSelection" & "." & "cboGroupbylvl3_Validate"
            Call modselection.DisplayErrorMessage(Err)
        End With

EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    Public Function SetPayPeriod(ByVal vstrPayFrequency As String, ByRef rlngMostPopularPayPeriod As Integer) As Boolean
        'Sets the pay period combo box based on the pay frequency of the selected employee or company.

        Dim vlngSetPayPeriod As Integer
        Dim vtvwTree As New TreeView
        Dim vfrmMain As Form
        Dim vobjcolPayFrequencys As clsLUPayFrequencys
        Dim vobjPayFrequency As clsLUPayFrequency
        Const DEF_PAY_PERIOD As Integer = 1

        On Error GoTo ErrLabel

        ' frmMain must be open, with a tvwCompany tree inside fraTreeView that has a selected
        ' node. Otherwise the resulting error is rethrown.
        vfrmMain = Application.OpenForms("frmMain")

        vtvwTree = CType(vfrmMain.Controls("fraTreeView").Controls("tvwCompany"), TreeView)

        ' The first three characters of the selected node's Name pick the source. An Emp node uses
        ' the employee's LastPayWM, with 0 mapped to 1. Any other node asks for the most popular
        ' period for this frequency.
        Select Case vtvwTree.SelectedNode.Name.Substring(0, 3)
            Case "Emp"
                vlngSetPayPeriod = CInt(gobjGlobalData.CurrentEmployee.LastPayWM)
                If vlngSetPayPeriod = 0 Then vlngSetPayPeriod = 1
            Case Else
                Call modselection.GetMostPopularPayPeriodForPayFreq(vstrPayFrequency, vlngSetPayPeriod, modEnums.qgPayActionEnum.qgPayActionNone, 0)
        End Select

        If (gObjReportValues.ReportId = 186 Or gObjReportValues.ReportId = 82 Or gObjReportValues.ReportId = 129 _
            Or gObjReportValues.ReportId = 133 Or gObjReportValues.ReportId = 170) Then
            'If the report was one of the ones defined above and the pay frequency in use was not monthly, then make sure the pay wm selected is within
            'tax year, as based on the pay frequency. This is only needed on these error reports as they don;t generally apply to prior year.

            vobjcolPayFrequencys = New clsLUPayFrequencys
            ' The lookup table is loaded on each call. The loop stops at the first entry matching
            ' vstrPayFrequency, and a Monthly or unmatched frequency leaves the period unchanged.
            If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.FldSel_Default, vobjcolPayFrequencys, False, False) Then
                With vobjcolPayFrequencys
                    For Each vobjPayFrequency In .CollectionObj
                        If vobjPayFrequency.PayFrequency = vstrPayFrequency Then
                            If vobjPayFrequency.PayFrequency = "Weekly" Or vobjPayFrequency.PayFrequency = "2-weekly" Or _
                                vobjPayFrequency.PayFrequency = "4-weekly" Then
                                vlngSetPayPeriod = SetNewTaxWM(vlngSetPayPeriod, "Weekly", "Monthly")
                            End If
                            Exit For
                        End If
                    Next
                End With
            End If
        End If

        ' Ticks the matching option button and clamps out-of-range periods. Weekly below 1 becomes
        ' 1, Monthly outside 1 to 12 becomes 1, 2-weekly below 1 becomes 2, and 4-weekly below 1
        ' becomes 4. An unknown frequency ticks nothing and keeps the period, even 0.
        Select Case vstrPayFrequency
            Case "Weekly"
                Me.optPayFrequency(1).Checked = True
                If vlngSetPayPeriod < 1 Then vlngSetPayPeriod = DEF_PAY_PERIOD
            Case "Monthly"
                Me.optPayFrequency(4).Checked = True
                If vlngSetPayPeriod < 1 Or vlngSetPayPeriod > 12 Then vlngSetPayPeriod = DEF_PAY_PERIOD
            Case "2-weekly"
                Me.optPayFrequency(2).Checked = True
                If vlngSetPayPeriod < 1 Then vlngSetPayPeriod = 2
            Case "4-weekly"
                Me.optPayFrequency(3).Checked = True
                If vlngSetPayPeriod < 1 Then vlngSetPayPeriod = 4
        End Select

        ' The period is shown in cboStart and also handed back through the ByRef argument for the
        ' caller.
        Me.cboStart.Text = CStr(vlngSetPayPeriod)
        rlngMostPopularPayPeriod = vlngSetPayPeriod

        SetPayPeriod = True

        Exit Function

ErrLabel:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection" & "." & "SetPayPeriod"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

End Class
