' Event handlers for the company form's pay calendar, payment file format, general ledger code and
' accounts reference controls. Most handlers set the form's Dirty flag so an edit counts as
' unsaved, but the pay period and payslip date handlers act only once Populated is True, so values
' loaded into the form neither mark it dirty nor change which generate buttons are enabled. The
' date fields share one pattern: entering the field calls SelectMaskedEditText, editing it decides
' again whether cmdMonths or cmdWeeks may be pressed, and Validating asks ValidateControl, by the
' control's name, whether focus may leave. Changing the payment file format runs SetBACSControls,
' which relabels the reference fields and sets their maximum lengths, and the accounts reference
' boxes filter keys and move focus on once each holds its set length. Handlers with an error trap
' relabel errors raised in the project's own code with the form and method name before reporting
' them.
Option Strict Off
Option Explicit On

Imports BRASAVEL
Imports TelreNia1718
Imports VELRERIX
Imports NORMEVEX
Imports SysaVio

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds the tax-month calendar from the first month's pay period end date, using the pattern
    ''' chosen by the option buttons. It then refreshes the shown month, marks the form dirty and
    ''' disables itself; a month date edit made while tax month 1 is shown enables it again.
    ''' </summary>
    Private Sub cmdMonths_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMonths.Click

        ' Any runtime error, such as CInt failing on non-numeric day text, jumps to ErrorHandler,
        ' which reports it. The button stays enabled because the disabling step is never reached.
        On Error GoTo ErrorHandler

        ' The order of the tests sets the priority: the fixed-day option comes first, then the
        ' last-day radio, then the weekday option. If none is checked, no months are generated,
        ' but the current month is still refreshed, the form marked dirty and the button disabled.
        If optMonthRepeatedType(0).Checked = True Then
            'actually same date every month
            'For all Tax months, set the same date as the first.
            If Len(Me.txtDayNumber.Text) > 0 Then
                ' The day number comes straight from txtDayNumber, so the text "15" gives day 15
                ' for every month. The end date is passed through FormatString with a
                ' day/month/year pattern.
                GenerateTaxMonthsWithSameDates(CInt(Me.txtDayNumber.Text), FormatString(mecMonthPayPeriodEnd.Text, "dd/MM/yyyy"))
            Else
                'inform the user a value is required for day
                Call DisplayValidationMessage("A value is required for day number.")
                ' Leaving here skips the disabling below, so the user can enter a day and press
                ' the button again.
                Exit Sub
            End If
        Else
            If radLastDayOfMonth.Checked = True Then
                ' The last day of the month is requested as day 31, through the same routine that
                ' handles a fixed day number.
                GenerateTaxMonthsWithSameDates(CInt("31"), FormatString(mecMonthPayPeriodEnd.Text, "dd/MM/yyyy"))
            Else
                If optMonthRepeatedType(1).Checked = True Then
                    ' Both combo indexes are zero-based. The day gets one added, so the third
                    ' entry becomes 3, while the week number index is passed unchanged, so its
                    ' first entry gives 0.
                    GenerateTaxMonthsWithDifferentDates(Me.cboDay.SelectedIndex + 1, Me.cboWeekNumber.SelectedIndex, FormatString(Me.mecMonthPayPeriodEnd.Text, "dd/MM/yyyy"))
                End If
            End If
        End If

        ' This runs after generation so that the month fields show the new dates for the selected
        ' tax month.
        Call PopulateCurrentMonthDetails()
        Me.Dirty = True

        'Disable the command button to prevent it being pressed again.
        Me.cmdMonths.Enabled = False

        Exit Sub

ErrorHandler:

        With Err
            ' UCase makes the test case-insensitive. Only errors whose source is the project's own
            ' name get this form and method as their source; errors from other components keep
            ' theirs.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cmdMonths_Click"
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' The text event and the selection event of the format combo both run SetBACSControls, so one
    ''' pick can run it twice. A second run changes nothing, because each run resets the fields and
    ''' then applies the rules for the format.
    ''' </summary>
    Private Sub cboBACSFileFormat_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBACSFileFormat.TextChanged
        Me.Dirty = True
        Call SetBACSControls()
    End Sub


    Private Sub cboBACSFileFormat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBACSFileFormat.SelectedIndexChanged
        Me.Dirty = True
        Call SetBACSControls()
    End Sub

    ''' <summary>
    ''' Marks the form changed and rebuilds the payslip type choices through PopulatePayslipType
    ''' after the calculation method changes.
    ''' </summary>
    Private Sub cboCoCalcMeth_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Dirty = True
        Call PopulatePayslipType()
    End Sub

    ''' <summary>
    ''' The pay frequency choice only marks the form dirty; nothing else on the form is adjusted
    ''' here.
    ''' </summary>
    Private Sub cboCoPayFreq_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Dirty = True
    End Sub

    Private Sub cboNIMethod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNIMethod.SelectedIndexChanged
        Me.Dirty = True
    End Sub

    Private Sub chkAcceptDates_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAcceptDates.CheckStateChanged
        ' The check box text is black while dates are accepted and red while they are not.
        If chkAcceptDates.Checked = True Then
            chkAcceptDates.ForeColor = Drawing.Color.Black
        Else
            chkAcceptDates.ForeColor = Drawing.Color.Red
        End If
        Me.Dirty = True
    End Sub

    Private Sub Label25_Click()

    End Sub

    Private Sub Label29_Click()

    End Sub

    ''' <summary>
    ''' Sets up the bank reference fields for the chosen payment file format: the label captions,
    ''' which reference box is shown and the maximum lengths. Matching is on the exact combo text,
    ''' so text that differs in any character falls to the default branch.
    ''' </summary>
    Private Sub SetBACSControls()

        On Error GoTo ErrorHandler

        ' Both reference boxes are reset first, so every branch starts from the same state; only
        ' the third branch swaps txtBACSReference in.
        Me.txtAutopayReference.Visible = True
        Me.txtBACSReference.Visible = False

        If Me.cboBACSFileFormat.Text = "Apacs 18" Then
            Me.lblCustNo.Text = "Submission Serial Number"
            Me.lblReference.Text = "Company BACS Number"
            ' In this branch it is the customer number that is cut to six characters. MaxLength
            ' only limits further typing, so text that is already longer has to be cut with
            ' Substring.
            If Me.txtAutopayCustomerNumber.Text.Length > 6 Then
                Me.txtAutopayCustomerNumber.Text = Me.txtAutopayCustomerNumber.Text.Substring(0, 6)
            End If
            Me.txtAutopayReference.MaxLength = 6
            Me.txtAutopayCustomerNumber.MaxLength = 6
        ElseIf Me.cboBACSFileFormat.Text = "Northern Bank" Then
            Me.lblCustNo.Text = "Customer Number"
            Me.lblReference.Text = "Company BACS Number"
            ' Here the reference, not the customer number, is cut to six characters; the customer
            ' number may hold up to eight.
            If Me.txtAutopayReference.Text.Length > 6 Then
                Me.txtAutopayReference.Text = Me.txtAutopayReference.Text.Substring(0, 6)
            End If
            Me.txtAutopayReference.MaxLength = 6
            Me.txtAutopayCustomerNumber.MaxLength = 8
        ElseIf Me.cboBACSFileFormat.Text = "SEB" Or Me.cboBACSFileFormat.Text = "Lloyds Online Commercial Banking" Then
            Me.txtAutopayReference.Visible = False
            Me.txtBACSReference.Visible = True
            ' txtBACSReference is placed over the hidden txtAutopayReference, at the same position
            ' and size, so the swap does not shift the layout.
            Me.txtBACSReference.Location = Me.txtAutopayReference.Location
            Me.txtBACSReference.Size = Me.txtAutopayReference.Size
            Me.lblCustNo.Text = "Customer Number"
            Me.lblReference.Text = "Reference"
            ' The 18-character cut applies to the hidden txtAutopayReference, whose text stays
            ' behind the visible box.
            If Me.txtAutopayReference.Text.Length > 18 Then
                Me.txtAutopayReference.Text = Me.txtAutopayReference.Text.Substring(0, 18)
            End If
            Me.txtAutopayReference.MaxLength = 18
            Me.txtAutopayCustomerNumber.MaxLength = 8
        Else
            ' Default branch for every other format. The reference is limited to four characters,
            ' so "ABCDEFG" becomes "ABCD", and the customer number may hold up to eight.
            Me.lblCustNo.Text = "Customer Number"
            Me.lblReference.Text = "Reference"
            If Me.txtAutopayReference.Text.Length > 4 Then
                Me.txtAutopayReference.Text = Me.txtAutopayReference.Text.Substring(0, 4)
            End If
            Me.txtAutopayReference.MaxLength = 4
            Me.txtAutopayCustomerNumber.MaxLength = 8
        End If

        Exit Sub

ErrorHandler:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.SetBACSControls"
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub lblCustomerNO_Click(ByRef Index As Short)

    End Sub

    ''' <summary>
    ''' Copies the selected general ledger format line into the category and length boxes. When the
    ''' category is Company, the length also becomes the maximum length of txtCompanyGLCode.
    ''' </summary>
    Private Sub lstGLCodeFormat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstGLCodeFormat.SelectedIndexChanged

        On Error GoTo ErrorHandler

        Dim intPos As Integer
        Dim strLine As String


        ' SelectedIndex is -1 when nothing is selected, and in that case the boxes keep their
        ' current values.
        If Me.lstGLCodeFormat.SelectedIndex >= 0 Then
            strLine = GetItemStringNET(Me.lstGLCodeFormat, Me.lstGLCodeFormat.SelectedIndex)

            ' The category is read as a fixed width of 11 characters of the item text, which is
            ' why the comparison below trims it.
            Me.txtCategory.Text = LeftString(strLine, 11)

            ' InStr is one-based and returns 0 when there is no tab. In that case
            ' txtCategoryLength keeps whatever it held before, which can be the previous item's
            ' length.
            intPos = InStr(1, strLine, vbTab)
            If intPos > 0 Then
                ' Everything after the first tab is taken as the length, so a line ending in a tab
                ' followed by 6 puts "6" in the length box.
                Me.txtCategoryLength.Text = Mid(strLine, intPos + 1)
            End If

            If Me.txtCategoryLength.Text <> "" Then
                If Trim(Me.txtCategory.Text) = "Company" Then
                    ' The comparison is case-sensitive and uses the trimmed category. A length of
                    ' "6" limits txtCompanyGLCode to six characters, and a non-numeric length
                    ' makes CInt raise an error, which the handler reports.
                    Me.txtCompanyGLCode.MaxLength = CInt(Me.txtCategoryLength.Text)
                End If
            End If
        End If

        Exit Sub

ErrorHandler:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.lstGLCodeFormat_Click"
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub lstGLCodeFormat_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lstGLCodeFormat.KeyUp

        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData holds the modifier flags above the low 16 bits, so integer division by &H10000
        ' moves them down into Shift.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' The Delete key removes the selected category through RemoveCategory; other keys do
        ' nothing here.
        If KeyCode = System.Windows.Forms.Keys.Delete Then
            Call RemoveCategory()
        End If

    End Sub

    Private Sub mecDateCessation_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecDateCessation.GotFocus
        ' GotFocus and Enter both call SelectMaskedEditText, so the same selection runs whether
        ' the field is reached by mouse or by keyboard.
        SelectMaskedEditText(mecDateCessation, 0)
    End Sub
    Private Sub mecDateCessation_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateCessation.TextChanged
        ' The cessation date sets Dirty even while the form is being filled, unlike the pay period
        ' and payslip date fields.
        Me.Dirty = True
    End Sub
    Private Sub mecDateCessation_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateCessation.Enter
        SelectMaskedEditText(mecDateCessation, 0)
    End Sub
    Private Sub mecDateCessation_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecDateCessation.Validating
        ' Starting from the incoming Cancel keeps a cancel that is already set. A False from
        ' ValidateControl cancels, which keeps focus in the field. The control is named by a
        ' string, so renaming the control means changing the string too.
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecDateCessation") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub mecFourWeekPayPeriodEnd_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecFourWeekPayPeriodEnd.GotFocus
        SelectMaskedEditText(mecFourWeekPayPeriodEnd, 0)
    End Sub
    Private Sub mecFourWeekPayPeriodEnd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecFourWeekPayPeriodEnd.TextChanged
        ' The Populated check stops values loaded into the form from marking it dirty or changing
        ' cmdWeeks.
        If Me.Populated = True Then
            Me.Dirty = True
            ' cmdWeeks is enabled only while the weekly, two-weekly and four-weekly combos read
            ' exactly "1", "2" and "4"; any other value in any of the three disables it.
            If Me.cboTaxWeek.Text <> "1" Then
                Me.cmdWeeks.Enabled = False
            ElseIf Me.cboTaxTwoWeek.Text <> "2" Then
                Me.cmdWeeks.Enabled = False
            ElseIf Me.cboTaxFourWeek.Text <> "4" Then
                Me.cmdWeeks.Enabled = False
            Else
                Me.cmdWeeks.Enabled = True
            End If
        End If
    End Sub
    Private Sub mecFourWeekPayPeriodEnd_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecFourWeekPayPeriodEnd.Enter
        SelectMaskedEditText(mecFourWeekPayPeriodEnd, 0)
    End Sub
    Private Sub mecFourWeekPayPeriodEnd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecFourWeekPayPeriodEnd.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecFourWeekPayPeriodEnd") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub mecFourWeekPayslipDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecFourWeekPayslipDate.GotFocus
        SelectMaskedEditText(mecFourWeekPayslipDate, 0)
    End Sub
    Private Sub mecFourWeekPayslipDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecFourWeekPayslipDate.TextChanged
        If Me.Populated = True Then
            Me.Dirty = True
            If Me.cboTaxWeek.Text <> "1" Then
                Me.cmdWeeks.Enabled = False
            ElseIf Me.cboTaxTwoWeek.Text <> "2" Then
                Me.cmdWeeks.Enabled = False
            ElseIf Me.cboTaxFourWeek.Text <> "4" Then
                Me.cmdWeeks.Enabled = False
            Else
                Me.cmdWeeks.Enabled = True
            End If
        End If
    End Sub
    Private Sub mecFourWeekPayslipDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecFourWeekPayslipDate.Enter
        SelectMaskedEditText(mecFourWeekPayslipDate, 0)
    End Sub
    Private Sub mecFourWeekPayslipDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecFourWeekPayslipDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecFourWeekPayslipDate") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub mecMonthPayPeriodEnd_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecMonthPayPeriodEnd.Enter
        SelectMaskedEditText(mecMonthPayPeriodEnd, 0)
    End Sub
    Private Sub mecMonthPayPeriodEnd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecMonthPayPeriodEnd.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecMonthPayPeriodEnd") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub mecMonthPayslipDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecMonthPayslipDate.Enter
        SelectMaskedEditText(mecMonthPayslipDate, 0)
    End Sub
    Private Sub mecTwoWeekPayPeriodEnd_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecTwoWeekPayPeriodEnd.GotFocus
        SelectMaskedEditText(mecTwoWeekPayPeriodEnd, 0)
    End Sub
    ''' <summary>
    ''' This handler applies the same cmdWeeks rule as the four-weekly date handlers. A change to
    ''' that rule has to be repeated in all six weekly, two-weekly and four-weekly date TextChanged
    ''' handlers.
    ''' </summary>
    Private Sub mecTwoWeekPayPeriodEnd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecTwoWeekPayPeriodEnd.TextChanged

        If Me.Populated = True Then
            If Me.cboTaxWeek.Text <> "1" Then
                Me.cmdWeeks.Enabled = False
            ElseIf Me.cboTaxTwoWeek.Text <> "2" Then
                Me.cmdWeeks.Enabled = False
            ElseIf Me.cboTaxFourWeek.Text <> "4" Then
                Me.cmdWeeks.Enabled = False
            Else
                Me.cmdWeeks.Enabled = True
            End If
            Me.Dirty = True
        End If

    End Sub
    Private Sub mecTwoWeekPayPeriodEnd_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecTwoWeekPayPeriodEnd.Enter
        SelectMaskedEditText(mecTwoWeekPayPeriodEnd, 0)
    End Sub
    Private Sub mecTwoWeekPayPeriodEnd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecTwoWeekPayPeriodEnd.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecTwoWeekPayPeriodEnd") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub mecTwoWeekPayslipDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecTwoWeekPayslipDate.GotFocus
        SelectMaskedEditText(mecTwoWeekPayslipDate, 0)
    End Sub
    Private Sub mecTwoWeekPayslipDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecTwoWeekPayslipDate.TextChanged

        If Me.Populated = True Then
            If Me.cboTaxWeek.Text <> "1" Then
                Me.cmdWeeks.Enabled = False
            ElseIf Me.cboTaxTwoWeek.Text <> "2" Then
                Me.cmdWeeks.Enabled = False
            ElseIf Me.cboTaxFourWeek.Text <> "4" Then
                Me.cmdWeeks.Enabled = False
            Else
                Me.cmdWeeks.Enabled = True
            End If
            Me.Dirty = True
        End If

    End Sub
    Private Sub mecTwoWeekPayslipDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecTwoWeekPayslipDate.Enter
        SelectMaskedEditText(mecTwoWeekPayslipDate, 0)
    End Sub
    Private Sub mecTwoWeekPayslipDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecTwoWeekPayslipDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecTwoWeekPayslipDate") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub mecWeekPayPeriodEnd_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecWeekPayPeriodEnd.Enter
        SelectMaskedEditText(mecWeekPayPeriodEnd, 0)
    End Sub
    Private Sub mecWeekPayPeriodEnd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecWeekPayPeriodEnd.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecWeekPayPeriodEnd") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub mecWeekPayslipDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecWeekPayslipDate.Enter
        SelectMaskedEditText(mecWeekPayslipDate, 0)
    End Sub
    Private Sub mecWeekPayslipDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecWeekPayslipDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecWeekPayslipDate") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub mecMonthPayslipDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecMonthPayslipDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("mecMonthPayslipDate") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub cboCoCalcMeth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Dirty = True
        Call PopulatePayslipType()
    End Sub
    Private Sub cboCoPayFreq_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Dirty = True
    End Sub
    Private Sub cboNIMethod_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNIMethod.TextChanged
        Me.Dirty = True
    End Sub
    ''' <summary>
    ''' Editing the combo text marks the form dirty. The selection handler below does not set Dirty
    ''' itself; it only shows the chosen month's details through PopulateCurrentMonthDetails.
    ''' </summary>
    Private Sub cboTaxMonth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxMonth.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub cboTaxMonth_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxMonth.SelectedIndexChanged
        Call PopulateCurrentMonthDetails()
    End Sub
    Private Sub cboTaxWeek_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxWeek.TextChanged
        Me.Dirty = True
    End Sub
    ''' <summary>
    ''' Every tax-period combo follows the same split: TextChanged marks the form dirty, and
    ''' SelectedIndexChanged loads that period's details through its own PopulateCurrent routine.
    ''' </summary>
    Private Sub cboTaxWeek_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxWeek.SelectedIndexChanged
        Call PopulateCurrentWeekDetails()
    End Sub
    Private Sub cboTaxTwoWeek_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxTwoWeek.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub cboTaxTwoWeek_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxTwoWeek.SelectedIndexChanged
        Call PopulateCurrentTwoWeekDetails()
    End Sub
    Private Sub cboTaxFourWeek_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxFourWeek.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub cboTaxFourWeek_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxFourWeek.SelectedIndexChanged
        Call PopulateCurrentfourWeekDetails()
    End Sub
    Private Sub chkSmallEmployer_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSmallEmployer.CheckStateChanged
        Me.Dirty = True
    End Sub
    Private Sub mecMonthPayPeriodEnd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecMonthPayPeriodEnd.TextChanged

        ' cmdMonths is enabled only while tax month "1" is shown. After generation has disabled
        ' it, the button comes back only when a month date is edited on month 1.
        If Me.Populated = True Then
            If Me.cboTaxMonth.Text = "1" Then
                Me.cmdMonths.Enabled = True
            Else
                Me.cmdMonths.Enabled = False
            End If
            Me.Dirty = True
        End If

    End Sub

    ''' <summary>
    ''' Uses the same rule as the month pay period end field, so the two month date handlers have to
    ''' be kept in step.
    ''' </summary>
    Private Sub mecMonthPayslipDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecMonthPayslipDate.TextChanged
        If Me.Populated = True Then
            Me.Dirty = True
            If Me.cboTaxMonth.Text = "1" Then
                Me.cmdMonths.Enabled = True
            Else
                Me.cmdMonths.Enabled = False
            End If
        End If
    End Sub
    Private Sub mecWeekPayPeriodEnd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecWeekPayPeriodEnd.TextChanged
        If Me.Populated = True Then
            Me.Dirty = True
            If Me.cboTaxWeek.Text <> "1" Then
                Me.cmdWeeks.Enabled = False
            ElseIf Me.cboTaxTwoWeek.Text <> "2" Then
                Me.cmdWeeks.Enabled = False
            ElseIf Me.cboTaxFourWeek.Text <> "4" Then
                Me.cmdWeeks.Enabled = False
            Else
                Me.cmdWeeks.Enabled = True
            End If
        End If
    End Sub
    Private Sub mecWeekPayslipDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecWeekPayslipDate.TextChanged
        If Me.Populated = True Then
            Me.Dirty = True
            If Me.cboTaxWeek.Text <> "1" Then
                Me.cmdWeeks.Enabled = False
            ElseIf Me.cboTaxTwoWeek.Text <> "2" Then
                Me.cmdWeeks.Enabled = False
            ElseIf Me.cboTaxFourWeek.Text <> "4" Then
                Me.cmdWeeks.Enabled = False
            Else
                Me.cmdWeeks.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the company picked in the list and updates the main form to match. frmMain is looked
    ''' up by name among the open forms, and it must be open, because its tree view and company box
    ''' are used without a check.
    ''' </summary>
    Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged
        Dim objReg As frmMain
        objReg = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)

        'load the selected company
        If Me.Populated = True Then
            If Me.lstCompany.SelectedIndex >= 0 Then
                ' The load comes first because the tree view and the company box below read
                ' gobjGlobalData.CurrentCompany afterwards.
                Call PopulateCurrentCompany(Me.lstCompany.SelectedIndex)
                'update the treeview
                objReg.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                ' The client number is shown when it is not empty; otherwise the company name is
                ' shown.
                If Len(gobjGlobalData.CurrentCompany.ClientNumber) > 0 Then
                    objReg.txtCompany.Text = gobjGlobalData.CurrentCompany.ClientNumber
                Else
                    objReg.txtCompany.Text = gobjGlobalData.CurrentCompany.CompanyName
                End If

                ' These run after the load, so the staging date and pension controls are enabled
                ' to suit the newly loaded company.
                EnableStagingDate()

                EnableControlsAEPension()
            End If
        End If
    End Sub

    Private Sub optCosting_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCosting.CheckedChanged
        ' CheckedChanged fires both for the button that loses its check and for the one that gains
        ' it; testing Checked makes one switch count only once.
        If eventSender.Checked Then
            Dim Index As Short = optCosting.GetIndex(eventSender)
            Me.Dirty = True
        End If
    End Sub
    Private Sub tabCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabCompany.SelectedIndexChanged
        ' Static keeps PreviousTab between calls, and its initialiser runs only on the first call.
        Static PreviousTab As Short = tabCompany.SelectedIndex
        ' EnableTabs receives the index of the tab just selected.
        EnableTabs(tabCompany.SelectedIndex)
        PreviousTab = tabCompany.SelectedIndex
    End Sub
    Private Sub Text1_Change()

    End Sub
    Private Sub Text1_KeyPress(ByRef KeyAscii As Short)

    End Sub
    Private Sub txtAccountNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountNo.TextChanged
        ' The account number boxes mark the form dirty on every edit and call SelectText when
        ' entered.
        Me.Dirty = True
    End Sub
    Private Sub txtAccountNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountNo.Enter
        SelectText(txtAccountNo, 0)
    End Sub
    Private Sub txtAccountNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountNumber.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub txtAccountNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountNumber.Enter
        SelectText(txtAccountNumber, 0)
    End Sub
    Private Sub txtAccountsRef1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccountsRef1.GotFocus
    End Sub
    Private Sub txtAccountsRef1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountsRef1.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub txtAccountsRef1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountsRef1.Enter
        SelectText(txtAccountsRef1, 0)
    End Sub
    Private Sub txtAccountsRef1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAccountsRef1.KeyPress
        ' ValidDigit returns 0 for a key it rejects. Handled then stops the key from reaching the
        ' box, so the Chr(0) written back is never typed.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtAccountsRef1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtAccountsRef1.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error GoTo ErrorHandler

        ' Releasing Shift is ignored, so letting go of Shift cannot trigger the focus move by
        ' itself.
        If KeyCode = System.Windows.Forms.Keys.ShiftKey Then
            Exit Sub
        Else
            ' Once the box holds exactly three characters, any key release moves focus to
            ' txtAccountsRef3, so typing "123" jumps on the release of the 3. The test is on
            ' length only, so a key such as Backspace that leaves three characters also jumps.
            If Len(Me.txtAccountsRef1.Text) = 3 Then
                Me.txtAccountsRef3.Focus()
            End If
        End If

        Exit Sub

ErrorHandler:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.txtAccountsRef1_KeyUp"
            Call DisplayErrorMessage(Err)
        End With

    End Sub
    Private Sub txtAccountsRef1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAccountsRef1.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' The reference boxes use the same validation pattern as the date fields, naming each
        ' control by string to ValidateControl.
        If ValidateControl("txtAccountsRef1") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtAccountsRef3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountsRef3.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub txtAccountsRef3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountsRef3.Enter
        SelectText(txtAccountsRef3, 0)
    End Sub
    Private Sub txtAccountsRef3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAccountsRef3.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' This box filters keys with ValidAlpha instead of ValidDigit; a result of 0 suppresses
        ' the key, as in the first reference box.
        KeyAscii = ValidAlpha(KeyAscii, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtAccountsRef3_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtAccountsRef3.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error GoTo ErrorHandler

        If KeyCode = System.Windows.Forms.Keys.ShiftKey Then
            Exit Sub
        Else
            ' One character fills this box, so the first accepted key moves focus to
            ' txtAccountsRef4.
            If Len(Me.txtAccountsRef3.Text) = 1 Then
                Me.txtAccountsRef4.Focus()
            End If
        End If

        Exit Sub

ErrorHandler:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.txtAccountsRef3_KeyUp"
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub txtAccountsRef3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAccountsRef3.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("txtAccountsRef3") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtAccountsRef4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountsRef4.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub txtAccountsRef4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountsRef4.Enter
        SelectText(txtAccountsRef4, 0)
    End Sub
    Private Sub txtAccountsRef4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAccountsRef4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtAccountsRef4_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtAccountsRef4.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error GoTo ErrorHandler

        If KeyCode = System.Windows.Forms.Keys.ShiftKey Then
            Exit Sub
        Else
            ' Seven characters fill this box and send focus on to txtAccountsRef5.
            If Len(Me.txtAccountsRef4.Text) = 7 Then
                Me.txtAccountsRef5.Focus()
            End If
        End If

        Exit Sub

ErrorHandler:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.txtAccountsRef4_KeyUp"
            Call DisplayErrorMessage(Err)
        End With

    End Sub
    Private Sub txtAccountsRef4_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAccountsRef4.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If ValidateControl("txtAccountsRef4") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' The last reference box only marks the form dirty; no key filter or focus move is attached to
    ''' it here.
    ''' </summary>
    Private Sub txtAccountsRef5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountsRef5.TextChanged
        Me.Dirty = True
    End Sub
End Class
