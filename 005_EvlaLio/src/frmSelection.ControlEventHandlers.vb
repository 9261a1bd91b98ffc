' Handles the selection form's control events: it keeps the start and end period combos
' consistent, stops a grouping level being chosen twice, validates the join dates and sends the
' print, preview, alignment and printer-setup buttons to their routines. Many handlers depend on
' shared state: the report id in gObjReportValues, the current company in gobjGlobalData and the
' form's Populated flag. Report and company settings change what a handler does, and Populated
' holds some handlers back until the form is filled. For report 186 the due date is recalculated
' through ReturnDueDate whenever the end period or the company selection changes. Most handlers
' show errors in a message box, while some re-raise them with a source naming the handler.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clamps the end period so it is never before the start. For report 186 with quarterly HMRC
    ''' payment, it also keeps the end no more than two periods after the start. It then refreshes
    ''' the due date and the average hours.
    ''' </summary>
    Private Sub cboEnd_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEnd.SelectedIndexChanged
        On Error GoTo LocalErr
        Dim strDueDate As String

        ' strDueDate starts empty and is copied into mecDueDate after ReturnDueDate has run with
        ' it.
        strDueDate = ""

        If cboStart.Text <> "" And cboEnd.Text <> "" Then
            ' CInt raises an error on non-numeric text, and LocalErr reports it in a message box.
            If CInt(cboEnd.Text) < CInt(cboStart.Text) Then
                cboEnd.Text = cboStart.Text
            End If
        End If

        If gObjReportValues.ReportId = 186 And gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly Then
            ' Limits the span to three periods. For example, start 4 and end 7 gives 7 > 6, so the
            ' end becomes 6.
            If cboEnd.Text > CLng(cboStart.Text) + 2 Then
                cboEnd.Text = CStr(CLng(cboStart.Text) + 2)
            End If
        End If

        If gObjReportValues.ReportId = 186 Then
            ReturnDueDate(strDueDate, cboStart.Text, cboEnd.Text, gobjGlobalData.CurrentCompany.PayDirect)
            mecDueDate.Text = strDueDate
        End If

        ' Runs for every report whenever the end period changes, not only for report 186.
        SetAverageHours()

        Exit Sub
LocalErr:
        MsgBox(Err.Description & "  " & CStr(Err.Number))
    End Sub

    Private Sub cboGroupbylvl1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGroupbylvl1.SelectedIndexChanged
        On Error GoTo LocalErr

        ' Runs even before the form is populated; only the grouping-level enabling waits for
        ' Populated.
        EnableDivDeptLocControls()
        If Populated Then
            EnableGroupBylvlControls(cboGroupbylvl1)
        End If

        Exit Sub
LocalErr:
        MsgBox(Err.Description & "  " & CStr(Err.Number))
    End Sub

    ''' <summary>
    ''' "Company" may appear at more than one level, but any other value at level 1 must differ from
    ''' levels 2 and 3. Setting Cancel keeps focus on the combo until that holds.
    ''' </summary>
    Private Sub cboGroupbylvl1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboGroupbylvl1.Validating
        ' Cancel is copied out of eventArgs and written back at EventExitSub, so both the normal
        ' path and the error path pass the result back.
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo LocalErr

        If cboGroupbylvl1.Text <> "Company" Then
            If cboGroupbylvl1.Text = cboGroupbylvl2.Text Or cboGroupbylvl1.Text = cboGroupbylvl3.Text Then
                DisplayValidationMessage("You can not select " & cboGroupbylvl1.Text & " twice.")
                Cancel = True
            End If
        End If

        ' Skips the message box but still falls through to EventExitSub.
        GoTo EventExitSub
LocalErr:
        MsgBox(Err.Description & "  " & CStr(Err.Number))
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub cboGroupbylvl2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGroupbylvl2.SelectedIndexChanged
        On Error GoTo LocalErr

        ' Items added before Populated is True do not trigger EnableGroupBylvlControls.
        If Populated Then
            EnableGroupBylvlControls(cboGroupbylvl2)
        End If

        Exit Sub
LocalErr:
        MsgBox(Err.Description & "  " & CStr(Err.Number))
    End Sub

    Private Sub cboGroupbylvl3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGroupbylvl3.SelectedIndexChanged
        On Error GoTo LocalErr

        If Populated Then
            EnableGroupBylvlControls(cboGroupbylvl3)
        End If

        Exit Sub
LocalErr:
        MsgBox(Err.Description & "  " & CStr(Err.Number))
    End Sub

    Private Sub cboSection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSection.SelectedIndexChanged
        Dim item As DataItem
        Dim strName As String = ""
        On Error GoTo LocalErr

        If Populated = True Then
            ' Each entry is a DataItem whose ID is the section key. It is used first to fetch the
            ' description and then to set gobjGlobalData.PKSection.
            item = CType(cboSection.Items.Item(cboSection.SelectedIndex), DataItem)
            SetSectionDescription(CInt(item.ID), strName)
            txtDescription.Text = strName

            item = CType(cboSection.Items.Item(cboSection.SelectedIndex), DataItem)
            ' The global section key is stored before the company list is rebuilt.
            gobjGlobalData.PKSection = CLng(item.ID)

            PopulateCompanyListFaster()
        End If

        Exit Sub
LocalErr:
        MsgBox(Err.Description & "  " & CStr(Err.Number))
    End Sub

    Private Sub cboStart_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboStart.SelectedIndexChanged
        On Error GoTo LocalErr

        ' Behaviour is chosen by report. The listed reports force a single period with end equal
        ' to start, and report 72 leaves the end untouched.
        Select Case gObjReportValues.ReportId

            Case 24, 49, 67, 70, 64, 61, 54, 65, 129, 133, 105, 178
                cboEnd.Text = cboStart.Text
            Case 72
                Exit Sub
            Case Else
                ' Report 114, and report 186 when payment is quarterly, rebuild the end list as
                ' start, start+1 and start+2, capped at 12. For example, start 11 gives items 11
                ' and 12, and start 12 gives only 12.
                If gObjReportValues.ReportId = 114 Or (gObjReportValues.ReportId = 186 And gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly) Then
                    cboEnd.Items.Clear()
                    cboEnd.Items.Add(CStr(CInt(cboStart.Text)))
                    If CInt(cboStart.Text) < 12 Then
                        cboEnd.Items.Add(CStr(CInt(cboStart.Text) + 1))
                    End If
                    If CInt(cboStart.Text) < 11 Then
                        cboEnd.Items.Add(CStr(CInt(cboStart.Text) + 2))
                    End If
                    ' Selecting the last item raises cboEnd_SelectedIndexChanged, so the clamp,
                    ' due date and average hours run for the new end.
                    cboEnd.SelectedIndex = cboEnd.Items.Count - 1

                Else
                    ' For other reports, the end is pushed up to the start when it is not after
                    ' it, and filled from the start when blank.
                    If cboStart.Text <> "" And cboEnd.Text <> "" Then
                        If CInt(cboStart.Text) >= CInt(cboEnd.Text) Then
                            cboEnd.Text = cboStart.Text
                        End If
                    End If

                    If cboEnd.Text = "" Then
                        cboEnd.Text = cboStart.Text
                    End If
                End If
        End Select

        Exit Sub
LocalErr:
        MsgBox(Err.Description & "  " & CStr(Err.Number))
    End Sub

    Private Sub chkAllPayFreq_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAllPayFreq.CheckStateChanged
        Dim Index As Short = chkAllPayFreq.GetIndex(eventSender)

        On Error GoTo LocalErr

        Dim intCount As Integer

        ' When checked, the pay-frequency frame and options 1 to 4 are disabled and the full range
        ' is selected, from the first start item to the last end item. The combos are in edit
        ' style while their indices are set and are left in display style afterwards.
        If chkAllPayFreq(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
            fraPayFrequency.Enabled = False
            For intCount = 1 To 4
                optPayFrequency(intCount).Enabled = False
            Next

            ShowControlColourcbo(cboEnd, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourcbo(cboStart, qgControlTypeEnum.qgControlTypeEdit)
            If cboStart.Items.Count > 0 Then
                cboStart.SelectedIndex = 0
            End If
            If cboEnd.Items.Count > 0 Then
                cboEnd.SelectedIndex = cboEnd.Items.Count - 1
            End If
            ShowControlColourcbo(cboEnd, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourcbo(cboStart, qgControlTypeEnum.qgControlTypedisplay)
        Else
            ' When unchecked, the frequency options are re-enabled and the combos return to edit
            ' style; their selections are kept.
            fraPayFrequency.Enabled = True
            For intCount = 1 To 4
                optPayFrequency(intCount).Enabled = True
            Next
            ShowControlColourcbo(cboEnd, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourcbo(cboStart, qgControlTypeEnum.qgControlTypeEdit)

        End If
        ' Reports 78 and 32 force the box back to Checked. If the user cleared it, this raises
        ' CheckStateChanged again and the checked branch runs, so those reports stay on all
        ' frequencies.
        If gObjReportValues.ReportId = 78 Or gObjReportValues.ReportId = 32 Then
            chkAllPayFreq(Index).CheckState = System.Windows.Forms.CheckState.Checked
        End If
        Exit Sub

LocalErr:
        MsgBox(Err.Description & "  " & CStr(Err.Number))
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Dim Index As Short = cmdCancel.GetIndex(eventSender)

        ' The form is hidden rather than closed, so the caller can still read mblnCancelled and
        ' the other selections.
        mblnCancelled = True
        Me.Hide()
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        Dim Index As Short = cmdPrint.GetIndex(eventSender)

        On Error GoTo LocalErr
        PrintReport()

        Exit Sub

LocalErr:
        MsgBox(Err.Description & "  " & CStr(Err.Number))
    End Sub

    Private Sub cmdPrinterAlignment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrinterAlignment.Click
        Dim Index As Short = cmdPrinterAlignment.GetIndex(eventSender)


        On Error GoTo LocalErr
        AlignPrinter()

        Exit Sub

LocalErr:
        MsgBox(Err.Description & "  " & CStr(Err.Number))
    End Sub

    Private Sub cmdPrinterSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrinterSetup.Click
        Dim Index As Short = cmdPrinterSetup.GetIndex(eventSender)
        Dim pobjPrinterSettings As New frmPrinter
        On Error GoTo LocalErr
        ' Reports 92, 93, 120 and 35, or the UseTalmevikPrinterForm setting, use the frmPrinter
        ' dialog, which is disposed after it closes. All other reports go through PrinterSetup.
        ' PDFProWarning runs after either path.
        If gObjReportValues.ReportId = 92 Or gObjReportValues.ReportId = 93 Or
            gObjReportValues.ReportId = 120 Or gObjReportValues.ReportId = 35 Or gobjGlobalData.UseTalmevikPrinterForm Then
            pobjPrinterSettings.ShowDialog()
            pobjPrinterSettings.Dispose()
            pobjPrinterSettings = Nothing
        Else
            PrinterSetup()
        End If
        PDFProWarning()

        Exit Sub
LocalErr:
        ' If the error source is still the assembly name, it is replaced with this handler's name.
        ' The error is then raised again, so it leaves the handler instead of being shown here.
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.cmdPrinterSetup_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Sub

    Private Sub cmdPrintPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintPreview.Click
        Dim Index As Short = cmdPrintPreview.GetIndex(eventSender)

        On Error GoTo LocalErr
        PrintPreview()

        Exit Sub

LocalErr:
        MsgBox(Err.Description & "  " & CStr(Err.Number))
    End Sub

    Private Sub cmdTestPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTestPrint.Click
        Dim Index As Short = cmdTestPrint.GetIndex(eventSender)


        ' The default printer is saved before the test report runs. There is no error handler, so
        ' failures propagate out of the click.
        SaveDefaultPrinter()

        RunTestReport()
    End Sub

    Private Sub frmSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo LocalErr

        ' Errors from Initialise are shown in a message box, and loading continues.
        Initialise()

        Exit Sub

LocalErr:

        MsgBox(Err.Description & "  " & CStr(Err.Number))

    End Sub

    Private Sub frmSelection_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo LocalErr


        If PrinterValuesSavedForReport(gObjReportValues.ReportId) Then

        End If

        ' Any close, including the window's close box, marks the form as cancelled.
        mblnCancelled = True


        Exit Sub
LocalErr:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.Form_Unload"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub MaskEdBox1_Change()

    End Sub

    Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged
        On Error GoTo LocalErr
        Dim strDueDate As String
        strDueDate = ""

        ' ControlIndex picks which element of the cmdPrintPreview and cmdPrint arrays becomes
        ' enabled after any selection change.
        cmdPrintPreview(CShort(ControlIndex)).Enabled = True
        cmdPrint(CShort(ControlIndex)).Enabled = True
        ' The due date is recalculated only when exactly one company is selected. With none or
        ' several selected, mecDueDate keeps its previous value.
        If gObjReportValues.ReportId = 186 And lstCompany.SelectedItems.Count > 0 And lstCompany.SelectedItems.Count < 2 Then
            ReturnDueDate(strDueDate, cboStart.Text, cboEnd.Text, gobjGlobalData.CurrentCompany.PayDirect)
            mecDueDate.Text = strDueDate
        End If
        Exit Sub
LocalErr:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.lstCompany_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub lstCompany_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles lstCompany.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo LocalErr


        ' This counts list items, not selections. For report 129, a list holding more than one
        ' company collapses the range to a single period by copying the end into the start.
        If gObjReportValues.ReportId = 129 Then
            If lstCompany.Items.Count > 1 Then
                cboStart.Text = cboEnd.Text
            End If
        End If

        GoTo EventExitSub
LocalErr:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.lstCompany_Validate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub mecJoinFrom_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecJoinFrom.TextChanged
        SelectMaskedEditText(mecJoinFrom, 0)
    End Sub

    Private Sub mecJoinFrom_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecJoinFrom.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo LocalErr

        ' Text equal to DateEmpty() is accepted as no date. Anything else must pass IsDate, or the
        ' message is shown and focus stays on the field.
        If mecJoinFrom.Text <> DateEmpty() Then
            If Not IsDate(mecJoinFrom.Text) Then
                DisplayValidationMessage("Invalid Date")
                Cancel = True
            End If
        End If

        GoTo EventExitSub
LocalErr:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.mecJoinFrom_Validate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub MecJoinTo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MecJoinTo.TextChanged
        SelectMaskedEditText(MecJoinTo, 0)
    End Sub

    Private Sub MecJoinTo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MecJoinTo.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo LocalErr

        ' Same rule as mecJoinFrom, applied to the upper join date.
        If MecJoinTo.Text <> DateEmpty() Then
            If Not IsDate(MecJoinTo.Text) Then
                DisplayValidationMessage("Invalid Date")
                Cancel = True
            End If
        End If

        GoTo EventExitSub
LocalErr:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.MecJoinTo_Validate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub optAverageHours_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAverageHours.CheckedChanged
        ' CheckedChanged fires for the option losing its check as well as the one gaining it.
        ' Testing eventSender.Checked runs SetAverageHours once per switch, and the late-bound
        ' Checked call relies on Option Strict Off.
        If eventSender.Checked Then
            Dim Index As Short = optAverageHours.GetIndex(eventSender)
            On Error GoTo LocalErr
            SetAverageHours()

            Exit Sub
LocalErr:
            With Err()
                If .Source = My.Application.Info.AssemblyName Then
                    .Source = "frmSelection.optAverageHours_Click"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End If

    End Sub

End Class
