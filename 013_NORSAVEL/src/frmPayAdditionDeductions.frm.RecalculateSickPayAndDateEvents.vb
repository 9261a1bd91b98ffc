' Handles the events of the form's addition, deduction, lvwAEO and absence tabs: list clicks load
' the chosen row into its edit controls, typing marks the matching Dirty flags, and leaving or
' validating an absence field recalculates the pay figures that depend on it. Leaving the start
' date works out average weekly earnings, and validating either date sends sick leave through
' RecalculateSickPay. RecalculateSickPay relies on RequiresRecalculationofWaitingDays and
' ReturnPreviousSickRecordWaitingDays, which look at the record just before the focused one.
' Leaving an SAP, SMP or SPP earnings box writes a derived weekly rate into each due record of
' that collection. Handlers that change fields themselves clear Populated, which silences change
' handlers that test it, and restore it at the end.
Option Strict Off
Option Explicit On

Imports BRASAVEL
Imports DORVAVO
Imports VELRERIX
Imports NORMEVEX
Imports TelreNia1718
Imports Microsoft.VisualBasic.Compatibility
Imports NORSAVEL.modEnums
Imports NORSAVEL.Helper
Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    Private Sub cboDeductionDescription_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDeductionDescription.SelectedIndexChanged
        ' Errors from the shown steps jump to ErrorHandler, which reports them and ends the event
        ' instead of letting them escape.
        On Error GoTo ErrorHandler

        'This code handles changing the selected deduction type from the add combo
        'whilst there is a deduction in the list selected for editing

        Dim litm As ListViewItem

        ' Nothing happens until the form is Populated, so filling the combo during load does not
        ' reload the edit line.
        If Populated Then
            If ModificationModeDeduction = modEnums.qgModificationModeEnum.qgModificationModeInsert Then
                ' In insert mode there is no list row to follow, so the edit line is filled from
                ' the chosen company deduction.
                PopulateEditLineForCompanyDeduction()
            Else
                If lvwDeduction.Items.Count > 0 Then
                    lvwDeduction.SelectedItems.Clear()

                    ' The combo's SelectedIndex is used directly as a row index into lvwDeduction,
                    ' which assumes both hold the same items in the same order; an index of -1 or
                    ' one past the end raises an error that ErrorHandler reports.
                    litm = lvwDeduction.Items.Item(cboDeductionDescription.SelectedIndex)

                    ' The row is made the focused item, which PopulateCurrentDeduction then reads
                    ' into the edit controls.
                    lvwDeduction.FocusedItem = litm

                    PopulateCurrentDeduction()
                Else
                    ClearEditLineDeduction()
                End If
            End If
        End If

        Exit Sub

ErrorHandler:
        ' Only errors whose source is this project are renamed to this handler; errors raised by
        ' other components keep their own source for the message.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.cboDeductionDescription_Click"
        End If

        DisplayErrorMessage(Err)

    End Sub

    Private Sub cboAdditionDescription_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAdditionDescription.TextChanged
        ' Any text change in the description marks both the form and the addition section as
        ' changed, whether or not the form is Populated.
        Dirty = True
        DirtyAddition = True
    End Sub

    Private Sub cboDeductionDescription_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDeductionDescription.TextChanged
        Dirty = True
        DirtyDeduction = True
    End Sub

    Private Sub lvwAbsences_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwAbsences.Click
        ' The clicked row is loaded first, so the sick leave test below reads the absence type
        ' that was just loaded.
        PopulateCurrentAbsence()

        EnableAbsenceControls(qgFormStateEnum.qgFormStateDefault)
        ' The SSP days frame is shown only when the loaded absence type matches the sick leave
        ' constant exactly.
        If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Then
            fraSSPDays.Visible = True
        Else
            fraSSPDays.Visible = False
        End If
    End Sub

    Private Sub lvwAbsences_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwAbsences.ColumnClick
        Dim CH As ColumnHeader
        CH = lvwAbsences.Columns(eventArgs.Column)
        ' Shows the clicked column's width in a message box, converted from pixels to twips.
        MsgBox(PixelsToTwipsXNET(CH.Width))
    End Sub

    Private Sub lvwAbsences_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)

    End Sub

    Private Sub lvwAddition_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwAddition.Click
        PopulateCurrentAddition()
    End Sub

    Private Sub lvwAddition_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwAddition.ColumnClick
        Dim CH As ColumnHeader
        CH = lvwAddition.Columns(eventArgs.Column)
        MsgBox(PixelsToTwipsXNET(CH.Width))
    End Sub

    Private Sub lvwAddition_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwAddition.DoubleClick
        cboAdditionDescription.Focus()
    End Sub

    Private Sub lvwAddition_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lvwAddition.KeyPress
        ' Converts the key to a character code so it can be compared with Keys.Return, and writes
        ' it back unchanged afterwards.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Return moves focus to the addition edit line, the same as a double click.
        If KeyAscii = System.Windows.Forms.Keys.Return Then
            cboAdditionDescription.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A code of 0 would mean the key had been cleared, and marking it handled stops the list
        ' from acting on it.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub lvwAEO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwAEO.Click
        PopulateCurrentAEO()
    End Sub

    Private Sub lvwAEO_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwAEO.ColumnClick
        Dim CH As ColumnHeader
        CH = lvwAEO.Columns(eventArgs.Column)
        MsgBox(PixelsToTwipsXNET(CH.Width))
    End Sub

    Private Sub lvwAEO_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwAEO.DoubleClick
        txtOrderType.Focus()
    End Sub

    Private Sub lvwAEO_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lvwAEO.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Return moves focus to the order type box, the same as a double click.
        If KeyAscii = System.Windows.Forms.Keys.Return Then
            txtOrderType.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub lvwDeduction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwDeduction.Click
        PopulateCurrentDeduction()
    End Sub

    Private Sub lvwDeduction_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwDeduction.ColumnClick
        Dim CH As ColumnHeader
        CH = lvwDeduction.Columns(eventArgs.Column)
        MsgBox(PixelsToTwipsXNET(CH.Width))
    End Sub

    Private Sub lvwDeduction_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwDeduction.DoubleClick
        cboDeductionDescription.Focus()
    End Sub

    Private Sub lvwDeduction_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)

    End Sub

    Private Sub lvwDeduction_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lvwDeduction.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Return moves focus to the deduction combo, the same as a double click.
        If KeyAscii = System.Windows.Forms.Keys.Return Then
            cboDeductionDescription.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub mecEndDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecEndDate.GotFocus
        ' Selects the masked text from the first character on so that typing replaces it.
        SelectMaskedEditText(mecEndDate, 0)
        With mecEndDate
            ' A date box that is out of the tab order is disabled while it has focus; the Leave
            ' handler turns it back on.
            If Not .TabStop Then .Enabled = False
        End With
    End Sub

    Private Sub mecEndDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecEndDate.TextChanged
        ' Changes count as edits only once an absence type is chosen, so clearing or loading dates
        ' with no type selected leaves the flags untouched.
        If Not cboAbsences.SelectedIndex = -1 Then
            Dirty = True
            DirtyAbsence = True
        End If

    End Sub

    Private Sub mecEndDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecEndDate.Enter
        SelectMaskedEditText(mecEndDate, 0)
        With mecEndDate
            If Not .TabStop Then .Enabled = False
        End With
    End Sub
    Private Sub mecEndDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecEndDate.Leave
        With mecEndDate
            If Not .TabStop Then .Enabled = True
        End With

        ' Leaving the end date refreshes the holiday taken figure even if validation has just run.
        PopulateHolidayTaken()

    End Sub
    Private Sub mecEndDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecEndDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrorHandler

        ' Sick pay is recalculated only when the date passes validation, while holiday taken is
        ' refreshed either way.
        Cancel = Not ValidateAbsenceControl("mecEndDate")
        If Not Cancel Then
            RecalculateSickPay()
        End If
        PopulateHolidayTaken()

        ' Skips the handler so the computed Cancel is copied back to the event arguments.
        GoTo EventExitSub

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.mecStartDate_Validate"
        End If

        DisplayErrorMessage(Err)

EventExitSub:
        ' A True Cancel keeps focus on the date box. If an error happens, Cancel keeps whatever
        ' value it had before the error.
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub mecStartDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecStartDate.GotFocus
        SelectMaskedEditText(mecStartDate, 0)
        With mecStartDate
            If Not .TabStop Then .Enabled = False
        End With
    End Sub
    Private Sub mecStartDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStartDate.TextChanged
        If Not cboAbsences.SelectedIndex = -1 Then
            Dirty = True
            DirtyAbsence = True
        End If

    End Sub
    Private Sub mecStartDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStartDate.Enter
        SelectMaskedEditText(mecStartDate, 0)
        With mecStartDate
            If Not .TabStop Then .Enabled = False
        End With
    End Sub
    Private Sub mecStartDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStartDate.Leave
        Dim ldblAverageWeeklyEarnings As Double
        Dim llngNumberWeeksConsidered As Integer
        'Calculate AWE. On Sick Leave absences this is used as the basis of SSP calculations
        On Error GoTo ErrorHandler


        Dim strDate As String
        Dim blnIsSickLeave As Boolean

        ' Re-enables a box that the Enter handler disabled because it is out of the tab order.
        If mecStartDate.TabStop = False Then
            mecStartDate.Enabled = True
        End If

        ' Earnings are worked out only when the masked box holds something other than its empty
        ' pattern.
        If mecStartDate.Text <> DateEmpty() Then

            strDate = Me.mecStartDate.Text

            ' Rebuilds the text in year-first order: the last four characters, then characters
            ' four and five, then the first two, joined with the system date separator, so that
            ' IsDate and CDate read the parts in a fixed order.
            strDate = RightString(strDate, 4) & DateSeparator() & Mid(strDate, 4, 2) & DateSeparator() & LeftString(strDate, 2)

            If IsDate(strDate) Then
                ' The sick leave flag tells CalculateAverageWeeklyEarnings which kind of absence
                ' the figure is for.
                If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Then
                    blnIsSickLeave = True
                Else
                    blnIsSickLeave = False
                End If
                ' Uses the employee and the tax period setting from mObjPay. The text box changes
                ' only when the calculation reports success, so a failed calculation leaves the
                ' previous figure in place.
                If modAbsenceRecording.CalculateAverageWeeklyEarnings(ldblAverageWeeklyEarnings, CDate(strDate), mObjPay.FKEmployee, CInt(mObjPay.TaxWM), llngNumberWeeksConsidered, blnIsSickLeave) = True Then
                    ' Four decimal places match the format applied when this box is validated.
                    Me.txtAverageWeeklySSP.Text = FormatString(ldblAverageWeeklyEarnings, "0.0000")
                End If
            End If

        End If

        Exit Sub

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.mecStartDate_LostFocus"
        End If

        DisplayErrorMessage(Err)

    End Sub
    Private Sub mecStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecStartDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrorHandler

        Cancel = Not ValidateAbsenceControl("mecStartDate")
        If Not Cancel Then
            RecalculateSickPay()
        End If
        PopulateHolidayTaken()

        GoTo EventExitSub

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.mecStartDate_Validate"
        End If

        DisplayErrorMessage(Err)

EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    Private Function RecalculateSickPay() As Object
        Dim blnProRataAvailable As Boolean = False
        Dim blnUsePreviousDays As Boolean = False
        Dim lngWaitingDays As Integer = 0
        'Only recalculate if the fields are populated
        On Error GoTo ErrorHandler

        Dim objPaySick As VELRERIX.clsPaySick

        ' Recalculates only for a sick leave absence that has both dates entered and at least one
        ' pay sick record loaded; otherwise the amount box is left as it is.
        If mecStartDate.Text <> DateEmpty() And Me.mecEndDate.Text <> DateEmpty() And cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE And mcolPaySicks.Count > 0 Then
            ' Only an existing record being edited is recalculated; in insert mode there is no
            ' focused record to update.
            If ModificationModeAbsence = qgModificationModeEnum.qgModificationModeUpdate Then

                ' The focused row's Tag is the key of its record in mcolPaySicks, and the
                ' neighbour checks below use the same Tag.
                objPaySick = mcolPaySicks.Item(CLng(Me.lvwAbsences.FocusedItem.Tag))

                With objPaySick
                    ' The record's dates are overwritten with the edited dates before the waiting
                    ' days are checked.
                    .SickStartDate = CDate(Me.mecStartDate.Text)
                    .SickEndDate = CDate(Me.mecEndDate.Text)
                    If RequiresRecalculationofWaitingDays(objPaySick) = True Then
                        ' When the waiting days must be worked out again, the running total is
                        ' carried over from the previous record and this record's own waiting days
                        ' are reset to 0. For example, if the previous record's total is 2, this
                        ' record starts with TotalWaitingDays 2 and WaitingDays 0.
                        If ReturnPreviousSickRecordWaitingDays(objPaySick, lngWaitingDays) = True Then
                            .TotalWaitingDays = lngWaitingDays
                            .WaitingDays = 0
                            blnUsePreviousDays = True
                        End If
                    Else
                        ' Otherwise a record whose running total has already reached 3 waiting
                        ' days has the pro rata option turned on.
                        If .TotalWaitingDays = 3 Then
                            blnProRataAvailable = True
                        End If
                    End If

                End With

                ' The SSP due for the edited record is shown to two decimals, based on its
                ' TotalWaitingDays and the two flags set above.
                Me.txtAbsenceAmount.Text = FormatString(Me.CalculateSSPDue(objPaySick, 0, objPaySick.TotalWaitingDays, 0, False, blnProRataAvailable, blnUsePreviousDays), "0.00")

            End If
        End If

        Exit Function

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.RecalculateSickPay"
        End If

        ' Errors are raised again, not shown here, so the calling Validating handler reports them
        ' and the calculation stops.
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function
    Private Function RequiresRecalculationofWaitingDays(ByVal vobjPaySick As VELRERIX.clsPaySick) As Object
        Dim blnRequiresRecalculation As Boolean = False

        On Error GoTo ErrorHandler

        ' Tag is compared without a type conversion because Option Strict is off. The first
        ' record, Tag 1, always needs its waiting days worked out again.
        If Me.lvwAbsences.FocusedItem.Tag = 1 Then
            blnRequiresRecalculation = True
        Else
            If Me.lvwAbsences.FocusedItem.Tag > 1 Then
                ' A later record needs them worked out again unless the record just before it has
                ' exactly 3 waiting days. For example, with Tag 4, the record keyed 3 is checked,
                ' and if it holds 3 the result is False.
                If mcolPaySicks.Item(CLng(Me.lvwAbsences.FocusedItem.Tag - 1)).WaitingDays = 3 Then
                    blnRequiresRecalculation = False
                Else
                    blnRequiresRecalculation = True
                End If
            End If
        End If

        ' A Tag below 1 leaves the False default, so no recalculation is asked for.
        RequiresRecalculationofWaitingDays = blnRequiresRecalculation


        Exit Function

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.RequiresRecalculationofWaitingDays"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    Private Function ReturnPreviousSickRecordWaitingDays(ByVal vobjPaySick As VELRERIX.clsPaySick, ByRef rlngTotalWaitingDays As Integer) As Object
        Dim blnReturnValue As Boolean = True

        On Error GoTo ErrorHandler

        ' The first record, or a Tag below 1, has no earlier record and gets a carried total of 0.
        If Me.lvwAbsences.FocusedItem.Tag = 1 Then
            rlngTotalWaitingDays = 0
        Else
            If Me.lvwAbsences.FocusedItem.Tag > 1 Then
                ' Otherwise the previous record's TotalWaitingDays is handed back through the
                ' ByRef argument.
                rlngTotalWaitingDays = mcolPaySicks.Item(CLng(Me.lvwAbsences.FocusedItem.Tag - 1)).TotalWaitingDays
            Else
                rlngTotalWaitingDays = 0
            End If

        End If
        ' The return value stays True unless an error is raised; the real result goes out through
        ' rlngTotalWaitingDays.
        ReturnPreviousSickRecordWaitingDays = blnReturnValue
        Exit Function

ErrorHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.ReturnPreviousSickRecordWaitingdays"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Sub optBasicAdjustment_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBasicAdjustment.CheckedChanged
        Dim Index As Short
        Dim vOption As qgOptPayAdjustment

        ' CheckedChanged fires for the button being cleared as well as the one being set, so only
        ' the newly checked button does anything.
        If eventSender.Checked Then
            Index = Me.optBasicAdjustment.GetIndex(CType(eventSender, RadioButton))
            Dirty = True
            DirtyAbsence = True
            Dim i As Integer
            ' Scans the whole group for the checked button and turns its position into the
            ' adjustment option; if several were checked, the last one found wins.
            For i = 0 To Me.optBasicAdjustment.Count - 1
                If Me.optBasicAdjustment(CShort(i)).Checked Then
                    vOption = i
                End If
            Next i

            ' The pay adjustment is recalculated at once for the chosen option.
            Me.CalculatePayAdjustment(vOption)
        End If
    End Sub

    Private Sub tabPayAdditionDeduction_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabPayAdditionDeduction.SelectedIndexChanged

        Static intCurrentTab As Short = tabPayAdditionDeduction.SelectedIndex

        ' While DisableTabs is set, any tab change is undone by restoring mlngCurrentTab, which
        ' keeps the user on the tab currently being edited.
        If DisableTabs = True Then
            tabPayAdditionDeduction.SelectedIndex = mlngCurrentTab
        Else

            ' Otherwise the controls for the newly selected tab are turned on.
            EnableTabs(tabPayAdditionDeduction.SelectedIndex)

            intCurrentTab = tabPayAdditionDeduction.SelectedIndex

        End If
    End Sub

    Private Sub txtAbsenceAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAbsenceAmount.TextChanged
        Dirty = True
        DirtyAbsence = True
    End Sub

    Private Sub txtAbsenceAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAbsenceAmount.Enter
        SelectText(txtAbsenceAmount, 0)
    End Sub

    Private Sub txtAbsenceAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAbsenceAmount.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' ValidDigit filters the key and returns 0 for a key it rejects, which is then marked
        ' handled. The absence amount passes False as its first flag where the addition amount
        ' passes True.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtAbsenceAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAbsenceAmount.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' The amount is formatted to two decimals before validation, so ValidateAbsenceControl
        ' checks the formatted text.
        FormatNumber_Renamed(txtAbsenceAmount, 2)

        ' An empty control name asks for a general check of the absence line, not a check on one
        ' date box.
        Cancel = Not ValidateAbsenceControl("")

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtAbsenceDescription_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAbsenceDescription.TextChanged
        Dirty = True
        DirtyAbsence = True
    End Sub

    Private Sub txtAbsenceDescription_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAbsenceDescription.Enter
        SelectText(txtAbsenceDescription, 0)
    End Sub

    Private Sub txtAbsenceDescription_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAbsenceDescription.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Cancel = Not ValidateAbsenceControl("")

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtAbsenceHours_Change()
        Dirty = True
        DirtyAbsence = True
    End Sub
    Private Sub txtAdditionAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdditionAmount.TextChanged
        ' Changes count only after the form is Populated, so values loaded by code do not mark the
        ' addition as edited.
        If Populated Then
            Dirty = True
            DirtyAddition = True
        End If

    End Sub

    Private Sub txtAdditionAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdditionAmount.Enter
        SelectText(txtAdditionAmount, 0)
    End Sub

    Private Sub txtAdditionAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAdditionAmount.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, True, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtAdditionAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAdditionAmount.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        FormatNumber_Renamed(txtAdditionAmount, 2)
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtAdditionRateFactor_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdditionRateFactor.Enter
        SelectText(txtAdditionRateFactor, 0)
    End Sub
    Private Sub txtAdditionRateHours_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdditionRateHours.TextChanged
        If Populated Then
            ' Hours changes mark the addition and its rate as changed but leave the form-level
            ' Dirty flag alone.
            DirtyAddition = True
            DirtyRate = True
        End If

    End Sub
    Private Sub txtAdditionRateHours_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdditionRateHours.Enter
        SelectText(txtAdditionRateHours, 0)
    End Sub

    Private Sub txtAverageWeeklySAP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageWeeklySAP.TextChanged
        ' Only the absence flag is set here; the form-level Dirty flag is not.
        DirtyAbsence = True

    End Sub

    Private Sub txtAverageWeeklySAP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageWeeklySAP.Leave
        Dim dblHMRCAPRate As Double
        Dim objItem As VELRERIX.clsPaySAP


        Dim blnPopulated As Boolean

        ' Populated is saved and cleared while this handler rewrites amounts, and restored at the
        ' end; handlers that test Populated do nothing in the meantime.
        blnPopulated = Populated
        Populated = False

        If txtAverageWeeklySAP.Text <> "" Then

            For Each objItem In mcolPaySAPs.CollectionObj

                With objItem
                    ' Records within the first six weeks get 90 percent of average weekly
                    ' earnings, with 0.005 added before rounding to two places. For example, 250
                    ' gives 250.005 times 0.9, which is 225.0045 and rounds to 225.00. All other
                    ' records get a flat 100.00.
                    If .FirstSixWeeks Then

                        dblHMRCAPRate = (CDbl(Me.txtAverageWeeklySAP.Text) + 0.005) * 0.9
                        dblHMRCAPRate = System.Math.Round(dblHMRCAPRate, 2)
                    Else
                        dblHMRCAPRate = 100.0#
                    End If

                    ' Records flagged SAPNotDue keep their existing amount.
                    If .SAPNotDue = False Then
                        .SAPAmount = dblHMRCAPRate
                    End If

                End With

            Next

            ' The amount box shows the rate from the last record in the loop, and only when
            ' Payable is unchecked. With no records the rate stays 0 and the box shows 0.00.
            If chkPayable.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                txtAbsenceAmount.Text = FormatString(dblHMRCAPRate, "0.00")
            End If

        End If

        Populated = blnPopulated

    End Sub

    Private Sub txtAverageWeeklySAP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAverageWeeklySAP.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Earnings are kept to five decimal places.
        FormatNumber_Renamed(txtAverageWeeklySAP, 5)

        eventArgs.Cancel = Cancel
    End Sub


    Private Sub txtAverageWeeklySMP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageWeeklySMP.TextChanged
        DirtyAbsence = True
    End Sub

    Private Sub txtAverageWeeklySMP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageWeeklySMP.Leave
        Dim dblHMRCAPRate As Double
        Dim objItem As VELRERIX.clsPaySMP


        Dim blnPopulated As Boolean

        ' Populated is saved, cleared while the amounts are rewritten, and restored afterwards, so
        ' handlers that test it do nothing in the meantime.
        blnPopulated = Populated
        Populated = False

        If txtAverageWeeklySMP.Text <> "" Then

            For Each objItem In mcolPaySMPs.CollectionObj

                With objItem
                    ' Uses the same rule as SAP: 90 percent with 0.005 added and rounded to two
                    ' places within the first six weeks, otherwise 100.00.
                    If .FirstSixWeeks Then
                        dblHMRCAPRate = (CDbl(Me.txtAverageWeeklySMP.Text) + 0.005) * 0.9
                        dblHMRCAPRate = System.Math.Round(dblHMRCAPRate, 2)
                    Else
                        dblHMRCAPRate = 100.0#
                    End If
                    ' Records flagged SMPNotDue keep their existing amount.
                    If .SMPNotDue = False Then
                        .SMPAmount = dblHMRCAPRate
                    End If
                End With

            Next

            ' Shows the rate from the last record processed, and only when Payable is unchecked.
            If chkPayable.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                txtAbsenceAmount.Text = FormatString(dblHMRCAPRate, "0.00")
            End If

        End If

        Populated = blnPopulated
    End Sub


    Private Sub txtAverageWeeklySMP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAverageWeeklySMP.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        FormatNumber_Renamed(txtAverageWeeklySMP, 5)

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtAverageWeeklySPP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageWeeklySPP.TextChanged
        DirtyAbsence = True
    End Sub

    Private Sub txtAverageWeeklySPP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageWeeklySPP.Leave
        Dim objItem As VELRERIX.clsPaySPP
        Dim dblHMRCAPRate As Double

        Dim blnPopulated As Boolean

        blnPopulated = Populated
        Populated = False

        If txtAverageWeeklySPP.Text <> "" Then

            ' SPP uses one rate for every record: 90 percent of earnings when that is under 100,
            ' or else 100.00. For example, 100 gives 90, which is under 100, so the rate is
            ' 100.005 times 0.9 rounded, which is 90.00. An entry of 200 gives 180, so the rate is
            ' 100.00.
            If (CDbl(Me.txtAverageWeeklySPP.Text) * 0.9) < 100 Then
                dblHMRCAPRate = (CDbl(Me.txtAverageWeeklySPP.Text) + 0.005) * 0.9
                dblHMRCAPRate = System.Math.Round(dblHMRCAPRate, 2)
            Else
                dblHMRCAPRate = 100.0#
            End If

            For Each objItem In mcolPaySPPs.CollectionObj

                With objItem
                    ' Records flagged SPPNotDue keep their existing amount.
                    If .SPPNotDue = False Then
                        .SPPAmount = dblHMRCAPRate
                    End If
                End With

            Next

            ' The amount box takes the rate only when Payable is unchecked.
            If chkPayable.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                txtAbsenceAmount.Text = FormatString(dblHMRCAPRate, "0.00")
            End If

        End If

        Populated = blnPopulated
    End Sub

    Private Sub txtAverageWeeklySPP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAverageWeeklySPP.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        FormatNumber_Renamed(txtAverageWeeklySPP, 5)

        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtAverageWeeklySSP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageWeeklySSP.TextChanged
        DirtyAbsence = True
    End Sub
    Private Sub txtAverageWeeklySSP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAverageWeeklySSP.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Four decimal places match what the start date Leave handler writes into this box.
        FormatNumber_Renamed(txtAverageWeeklySSP, 4)

        eventArgs.Cancel = Cancel
    End Sub

End Class
