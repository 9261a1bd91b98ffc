' Handles control events for the auto-enrolment pension part of the employee changes form, plus a
' few handlers for department, GL code, payroll ID and pay parameter controls. Most handlers
' follow one pattern: they set the form-wide Dirty flag and, when Populated is True, a section
' flag such as DirtyAEPension, so that loading values into controls is not counted as a user edit
' to that section. Date and number boxes select their text on entry, filter keystrokes through
' ValidDigit, reformat to two decimals, and then ask ValidateControl by control name, cancelling
' the focus change if it fails. Choosing an AE fund loads that fund's record and copies its rates,
' postponement rules, group, payment source and salary-exchange settings into the controls,
' turning Populated off for part of the work. Two functions fill the group and payment-source
' combos with sorted ID/text items, and errors are re-raised with the form and method name as
' their source.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form
#Region "'General form controls'"


	
	Private Sub chkAEEmployerPercentage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAEEmployerPercentage.CheckedChanged
		
		
		' Dirty is set on every change, even while the form is being filled; the section flags
		' below are set only once Populated is True.
		Dirty = True
		If Populated Then
			DirtyAEPension = True
			' Unlike the employee percentage checkbox, a change here also marks the contribution
			' rate itself as changed.
			DirtyAEPensionRate = True
		End If
		
	End Sub
	
	Private Sub txtAESchemeReference_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAESchemeReference.Enter
		
		' Selects the box's text on entry, so typing replaces the whole value.
		SelectText(txtAESchemeReference, 0)
		
	End Sub
	
	Private Sub txtAESchemeReference_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAESchemeReference.TextChanged
		
		
		Dirty = True
		If Populated Then DirtyAEPension = True
		
	End Sub
	
	''' <summary>
	''' Runs when a different fund is picked, but only after the form is populated; before that it
	''' only sets Dirty. Both branches look the chosen fund up by its DataItem ID and copy its
	''' settings into the AE controls.
	''' </summary>
	Private Sub cboAEFundName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAEFundName.SelectedIndexChanged
				
        On Error GoTo cboAEFundName_Click_Error


        Dim objAEPension As VELRERIX.clsPensionFunds
        Dim objDataItem As DataItem
        Dim lngID As Integer
        Dim objAEPensionData As VELRERIX.clsPensionFund
        ' Holds Populated while it is switched off below; it stays False if an error is raised
        ' before it is assigned, which the error handler relies on.
        Dim blnCurrentState As Boolean

        Dirty = True

        If Populated Then

            DirtyAEPension = True

            If Me.cboAEFundName.Text = "(None)" Then

                ' The key text is set aside and written back after ClearPensionFund, so clearing
                ' the fund's fields leaves the employee pension fund key as it was.
                Dim dataProv As String = Me.txtAEPKEmployeePensionFund.Text

                ClearPensionFund(qgPensionFundType.qgAEPension)
                fraAEBF.Enabled = False
                fraAEAlreadyPaid.Enabled = False
                Me.txtAEPKEmployeePensionFund.Text = dataProv

                ' The selected item's ID is still looked up for "(None)"; the record loaded for it
                ' supplies rates, group and payment source for the cleared controls.
                objDataItem = Me.cboAEFundName.Items.Item(Me.cboAEFundName.SelectedIndex)
                lngID = objDataItem.ID
                objAEPension = New VELRERIX.clsPensionFunds

                ' Controls are updated only when the lookup returns True; otherwise they stay as
                ' ClearPensionFund left them.
                If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lngID, objAEPension) Then
                    objAEPensionData = objAEPension.Item(1)
                    With objAEPensionData

                        ' A zero rate leaves its checkbox and value box untouched; for example,
                        ' EePercentage 0 and ErPercentage 3 tick only the employer box and write 3
                        ' with the currency format.
                        If .EePercentage <> 0 Then
                            Me.chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Checked
                            Me.txtAEEmployeeValue.Text = FormatString(.EePercentage, mstr_CURRENCY_FORMAT)
                        End If

                        If .ErPercentage <> 0 Then
                            Me.chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Checked
                            Me.txtAEEmployerValue.Text = FormatString(.ErPercentage, mstr_CURRENCY_FORMAT)
                        End If

                        ' Setting Checked raises CheckedChanged if the value changes, and with
                        ' Populated True that handler rebuilds the list through
                        ' PopulatePostponementDate. Clearing the list afterwards discards that
                        ' rebuild and leaves only the single fixed entry, selected at index 0.
                        If .SCONCOSR.Length > 0 Then
                            chkDBTransitionalPeriod.Checked = True
                            chkDBTransitionalPeriod.Enabled = True
                            cboPostponementDate.Items.Clear()
                            cboPostponementDate.Tag = ""
                            cboPostponementDate.Items.Add(FormatString("01/10/2017", DateFormat))
                            cboPostponementDate.SelectedIndex = 0
                        Else
                            ' An employee who already has an active AE pension keeps the current
                            ' postponement list, but it is locked.
                            If gobjGlobalData.CurrentEmployee.ActiveAEPension Then
                                cboPostponementDate.Enabled = False
                            Else

                                chkDBTransitionalPeriod.Checked = False
                                chkDBTransitionalPeriod.Enabled = False

                                ' Without SCONCOSR the transitional option is unavailable, and the
                                ' list is rebuilt from the pay frequency and enabled only if at
                                ' least one date results.
                                PopulatePostponementDate(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
                                If cboPostponementDate.Items.Count = 0 Then
                                    cboPostponementDate.Enabled = False
                                Else
                                    cboPostponementDate.Enabled = True
                                End If

                            End If
                        End If

                        ' Both -1 and 0 select the first item. Any other ID is searched for by
                        ' value, because the combo is sorted by name and an item's position does
                        ' not match its ID.
                        If .FKAEGroup = -1 Or .FKAEGroup = 0 Then
                            Me.cboAEGroup.SelectedIndex = 0
                        Else
                            Me.cboAEGroup.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboAEGroup, .FKAEGroup)
                        End If

                        If .FKPaymentSource = -1 Or .FKPaymentSource = 0 Then
                            Me.cboPaymentSource.SelectedIndex = 0
                        Else
                            Me.cboPaymentSource.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboPaymentSource, .FKPaymentSource)
                        End If

                        ' This branch resets NIC reinvestment to 0 but leaves the salary exchange
                        ' checkbox as it is.
                        Me.txtNICReinvestment.Text = CStr(0)

                    End With
                End If

            Else
                ' For a real fund, the postponement list is first rebuilt from the employee's pay
                ' frequency; the fund's own settings below may then replace that list or lock it.
                PopulatePostponementDate(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)

                objDataItem = Me.cboAEFundName.Items.Item(Me.cboAEFundName.SelectedIndex)
                lngID = objDataItem.ID
                objAEPension = New VELRERIX.clsPensionFunds


                If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lngID, objAEPension) Then
                    'this bit is always set to 1 in the database for a pension fund selected here included Alt Group Un/Known
                    objAEPensionData = objAEPension.Item(1)
                    With objAEPensionData

                        If .EePercentage <> 0 Then
                            Me.chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Checked
                            Me.txtAEEmployeeValue.Text = FormatString(.EePercentage, mstr_CURRENCY_FORMAT)
                        End If

                        If .ErPercentage <> 0 Then
                            Me.chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Checked
                            Me.txtAEEmployerValue.Text = FormatString(.ErPercentage, mstr_CURRENCY_FORMAT)
                        End If

                        ' These are the same postponement rules as the "(None)" branch, and
                        ' Populated is still True here, so the CheckedChanged rebuild is again
                        ' overwritten by the clear-and-add.
                        If .SCONCOSR.Length > 0 Then
                            chkDBTransitionalPeriod.Checked = True
                            chkDBTransitionalPeriod.Enabled = True
                            cboPostponementDate.Items.Clear()
                            cboPostponementDate.Tag = ""
                            cboPostponementDate.Items.Add(FormatString("01/10/2017", DateFormat))
                            cboPostponementDate.SelectedIndex = 0
                        Else
                            ''not a salary and consequently ring fenced employee
                            If gobjGlobalData.CurrentEmployee.ActiveAEPension Then
                                cboPostponementDate.Enabled = False
                            Else

                                chkDBTransitionalPeriod.Checked = False
                                chkDBTransitionalPeriod.Enabled = False

                                PopulatePostponementDate(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
                                If cboPostponementDate.Items.Count = 0 Then
                                    cboPostponementDate.Enabled = False
                                Else
                                    cboPostponementDate.Enabled = True
                                End If


                            End If
                        End If

                        ' Populated is off while the remaining controls are filled, so the change
                        ' handlers those assignments raise only set Dirty and skip their
                        ' Populated-gated work. DirtyAEPension was already set above, so the
                        ' section still counts as changed.
                        blnCurrentState = Populated
                        Populated = False

                        ' With salary exchange, the box is ticked and NIC reinvestment shows
                        ' ErNICReinvestment in the currency format; without it, the box is cleared
                        ' and the amount is "0.00".
                        If .SalaryExchange Then
                            Me.chkSalaryExchange.CheckState = System.Windows.Forms.CheckState.Checked
                            Me.txtNICReinvestment.Text = .ErNICReinvestment.ToString(mstr_CURRENCY_FORMAT)
                        Else
                            Me.chkSalaryExchange.CheckState = System.Windows.Forms.CheckState.Unchecked
                            Me.txtNICReinvestment.Text = "0.00"
                        End If

                        If .FKAEGroup = -1 Or .FKAEGroup = 0 Then
                            Me.cboAEGroup.SelectedIndex = 0
                        Else
                            Me.cboAEGroup.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboAEGroup, .FKAEGroup)
                        End If

                        If .FKPaymentSource = -1 Or .FKPaymentSource = 0 Then
                            Me.cboPaymentSource.SelectedIndex = 0
                        Else
                            Me.cboPaymentSource.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboPaymentSource, .FKPaymentSource)
                        End If

                        ' The contractual enrolment box and the AE controls are enabled for
                        ' modification before Populated is restored.
                        Me.mecContractualEnrolment.Enabled = True
                        EnableAEPensionControls(qgFormStateEnum.qgFormStateModification)

                        Populated = blnCurrentState

                    End With
                End If

            End If

        End If

        Exit Sub

        ' Handle errors
cboAEFundName_Click_Error:

        ' If the error is raised after Populated was switched off, Populated is False and
        ' blnCurrentState is True, so it is restored to True. If the error comes before that
        ' point, Populated is still True and this step is skipped.
        If Not Populated Then Populated = blnCurrentState

        ' The error is re-raised. Its Source is replaced by the form and method name when it
        ' matches the fixed name compared in upper case, so the caller sees where it failed; any
        ' other source is kept.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cboAEFundName_Click"
            End If
            .Raise(Err().Number, .Source, Err().Description)
        End With
		
	End Sub

	Private Sub txtAEEmployeeValue_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAEEmployeeValue.Validating
		Dim Cancel As Boolean = e.Cancel
		
		' The value is formatted to two decimals before ValidateControl runs, so the check sees
		' the formatted text. A Cancel already set by an earlier handler is never cleared, only
		' added to.
		FormatNumber_Renamed(Me.txtAEEmployeeValue, 2)
		
		If Not ValidateControl("txtAEEmployeeValue") Then Cancel = True
		e.Cancel = Cancel
	End Sub
	
	Private Sub txtAEEmployerValue_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAEEmployerValue.Validating
		Dim Cancel As Boolean = e.Cancel
		
		FormatNumber_Renamed(Me.txtAEEmployerValue, 2)
		
		If Not ValidateControl("txtAEEmployerValue") Then Cancel = True
		e.Cancel = Cancel
	End Sub
	
	Private Sub chkAEEmployeePercentage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAEEmployeePercentage.CheckedChanged
		
		
		Dirty = True
		If Populated Then DirtyAEPension = True
		
	End Sub
	
	''' <summary>
	''' Checkboxes go through the same name-keyed ValidateControl as the text boxes; a failure keeps
	''' focus on the checkbox.
	''' </summary>
	Private Sub chkAEEmployerPercentage_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkAEEmployerPercentage.Validating
		Dim Cancel As Boolean = e.Cancel


        If Not ValidateControl("chkAEEmployerPercentage") Then Cancel = True
		e.Cancel = Cancel
	End Sub
	
	Private Sub chkAEEmployeePercentage_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkAEEmployeePercentage.Validating
		Dim Cancel As Boolean = e.Cancel
		
		If Not ValidateControl("chkAEEmployeePercentage") Then Cancel = True
		e.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' TextChanged also fires when a new selection changes the shown text, so both this handler and
	''' SelectedIndexChanged mark the section.
	''' </summary>
	Private Sub cboAEFundName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAEFundName.TextChanged
		
		Dirty = True
		If Populated Then DirtyAEPension = True
		
	End Sub
	
	Private Sub cboAEFundName_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboAEFundName.Validating
		Dim Cancel As Boolean = e.Cancel
		
		If Not ValidateControl("cboAEFundName") Then Cancel = True
		e.Cancel = Cancel
	End Sub

	''' <summary>
	''' Enter passes 9 and GotFocus passes 0 to SelectMaskedEditText. WinForms raises Enter before
	''' GotFocus, so the call with 0 runs last on each focus change.
	''' </summary>
	Private Sub mecOptIn_Enter1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecOptInReceived.Enter
		
		SelectMaskedEditText(Me.mecOptInReceived, 9)
		
	End Sub
	
	Private Sub mecOptIn_GotFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecOptInReceived.GotFocus
		
		SelectMaskedEditText(Me.mecOptInReceived, 0)
		
	End Sub
	
	Private Sub mecOptIn_TextChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecOptInReceived.TextChanged
		
		
		' Each masked date box below follows the same Dirty/DirtyAEPension pattern on every text
		' change, including mask characters typed one by one.
		Dirty = True
		If Populated Then DirtyAEPension = True
		
	End Sub
	Private Sub mecOptOut_Enter1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecOptOut.Enter
		
		SelectMaskedEditText(Me.mecOptOut, 9)
		
	End Sub
	
	Private Sub mecOptOut_GotFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecOptOut.GotFocus
		
		SelectMaskedEditText(Me.mecOptOut, 0)
		
	End Sub
	
	Private Sub mecOptOut_TextChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecOptOut.TextChanged
		
		Dirty = True
		If Populated Then DirtyAEPension = True
		
	End Sub
	Private Sub mecPensionEndDate_Enter1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPensionEndDate.Enter
		
		SelectMaskedEditText(Me.mecPensionEndDate, 9)
		
	End Sub
	
	Private Sub mecPensionEndDate_GotFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPensionEndDate.GotFocus
		
		SelectMaskedEditText(Me.mecPensionEndDate, 0)
		
	End Sub
	
	Private Sub mecPensionEndDate_TextChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPensionEndDate.TextChanged
		
		
		Dirty = True
		If Populated Then DirtyAEPension = True
		
	End Sub

    ''' <summary>
    ''' When populated, picking a postponement entry blanks the typed postponement date through
    ''' DateEmpty so the two cannot disagree. Blanking raises that box's TextChanged, which in turn
    ''' sets DirtyAEPension.
    ''' </summary>
    Private Sub cboPostponementDate_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dirty = True
        If Populated Then
            DirtyPostponement = True
            Me.mecPostponementDate.Text = DateEmpty()
        End If
    End Sub
	
	Private Sub mecOCPensionEndDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecOCPensionEndDate.Enter
		
		' This box passes 8 rather than 9 on Enter, and 0 again on GotFocus.
		SelectMaskedEditText(Me.mecOCPensionEndDate, 8)
		
	End Sub
	
	Private Sub mecOCPensionEndDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecOCPensionEndDate.GotFocus
		
		SelectMaskedEditText(Me.mecOCPensionEndDate, 0)
		
	End Sub
	
	Private Sub mecOCPensionEndDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecOCPensionEndDate.TextChanged
		' This end date belongs to the other pension section, so it sets DirtyPension rather than
		' DirtyAEPension.
		Dirty = True
		If Populated Then DirtyPension = True
		
	End Sub
	
	
	Private Sub mecOCPensionEndDate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecOCPensionEndDate.Validating
		Dim Cancel As Boolean = e.Cancel
		
		If Not ValidateControl("mecOCPensionEndDate") Then Cancel = True
		e.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' When populated, the already-paid and brought-forward controls are refreshed so their enabled
	''' state follows this checkbox; while loading, that refresh is skipped.
	''' </summary>
	Private Sub chkActiveAEPension_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkActiveAEPension.CheckedChanged
		
		Dirty = True
		If Populated Then
			DirtyAEPension = True
			EnableAlreadyPaidBFControls()
		End If
		
	End Sub
	
	''' <summary>
	''' Same refresh as the active AE pension checkbox, so either checkbox can change which
	''' brought-forward controls are usable.
	''' </summary>
	Private Sub chkAlreadyInQualifyingScheme_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlreadyInQualifyingScheme.CheckedChanged
		
		Dirty = True
		If Populated Then
			DirtyAEPension = True
			EnableAlreadyPaidBFControls()
		End If
		
	End Sub
	
	Private Sub cboEmpPostponementEndDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		' Marks only the AE pension section; the postponement list handler above uses
		' DirtyPostponement instead.
		Dirty = True
		If Populated Then DirtyAEPension = True
		
	End Sub
	
	Private Sub mecDateEmpLastOptedOut_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecDateEmpLastOptedOut.Enter
		
		SelectMaskedEditText(Me.mecDateEmpLastOptedOut, 9)
		
	End Sub
	
	Private Sub mecDateEmpLastOptedOut_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecDateEmpLastOptedOut.GotFocus
		
		SelectMaskedEditText(Me.mecDateEmpLastOptedOut, 0)
		
	End Sub
	
	Private Sub mecDateEmpLastOptedOut_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecDateEmpLastOptedOut.TextChanged
		
		
		Dirty = True
		If Populated Then DirtyAEPension = True
		
	End Sub
	
	Private Sub mecDateEmpCeasedContribs_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecDateEmpCeasedContribs.Enter
		
		SelectMaskedEditText(Me.mecDateEmpCeasedContribs, 9)
		
	End Sub
	
	Private Sub mecDateEmpCeasedContribs_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecDateEmpCeasedContribs.GotFocus
		
		SelectMaskedEditText(Me.mecDateEmpCeasedContribs, 0)
		
	End Sub
	
	Private Sub mecDateEmpCeasedContribs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecDateEmpCeasedContribs.TextChanged
		
		
		Dirty = True
		If Populated Then DirtyAEPension = True
		
	End Sub
	
	Private Sub txtEmployeeAVCValue_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployeeAVCValue.Enter
		
		' The length limit is chosen on each entry from the percentage checkbox: 5 characters fits
		' a percentage such as "12.50", and 8 fits an amount such as "12345.67".
		If chkEeAVCPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
			Me.txtEmployeeAVCValue.MaxLength = 5
		Else
			Me.txtEmployeeAVCValue.MaxLength = 8
		End If
		
	End Sub
	
	Private Sub txtEmployeeAVCValue_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeeAVCValue.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		
		' ValidDigit returns the key code to accept, or 0 to reject. A rejected key is marked
		' Handled so nothing is inserted.
		KeyAscii = ValidDigit(KeyAscii, False, True)
		e.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then e.Handled = True
	End Sub
	
	Private Sub txtEmployeeAVCValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployeeAVCValue.TextChanged
		
		Dirty = True
		If Populated Then DirtyAEPension = True
		
	End Sub
	
	Private Sub txtEmployeeAVCValue_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEmployeeAVCValue.Validating
		Dim Cancel As Boolean = e.Cancel


        ' The value is formatted to two decimals before ValidateControl, as for the contribution
        ' boxes.
        FormatNumber_Renamed(Me.txtEmployeeAVCValue, 2)

		
		If Not ValidateControl("txtEmployeeAVCValue") Then Cancel = True
		e.Cancel = Cancel
	End Sub
	
	Private Sub mecPostponementDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPostponementDate.Enter
		
		
		' Unlike the other masked boxes, this one passes 0 on both Enter and GotFocus.
		SelectMaskedEditText(Me.mecPostponementDate, 0)
		
	End Sub
	
	Private Sub mecPostponementDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPostponementDate.GotFocus
		
		
		SelectMaskedEditText(Me.mecPostponementDate, 0)
		
	End Sub
	
	Private Sub mecPostponementDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPostponementDate.TextChanged
		
		Dirty = True
		If Populated Then DirtyAEPension = True
		
	End Sub
	
	''' <summary>
	''' Every masked date box is validated by name through ValidateControl; on failure, focus stays
	''' in the box.
	''' </summary>
	Private Sub mecOptInReceived_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecOptInReceived.Validating
		Dim Cancel As Boolean = e.Cancel
		
		If Not ValidateControl("mecOptInReceived") Then Cancel = True
		e.Cancel = Cancel
	End Sub

	
	
	Private Sub mecOptOut_Validating1(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecOptOut.Validating
		Dim Cancel As Boolean = e.Cancel
		
		If Not ValidateControl("mecOptOut") Then Cancel = True
		e.Cancel = Cancel
	End Sub

	Private Sub mecPostponementDate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecPostponementDate.Validating
		Dim Cancel As Boolean = e.Cancel
		
		If Not ValidateControl("mecPostponementDate") Then Cancel = True
		e.Cancel = Cancel
	End Sub
	
	
	Private Sub mecDateEmpCeasedContribs_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecDateEmpCeasedContribs.Validating
		Dim Cancel As Boolean = e.Cancel
		
		If Not ValidateControl("mecDateEmpCeasedContribs") Then Cancel = True
		e.Cancel = Cancel
	End Sub
	
	Private Sub mecDateEmpLastOptedOut_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecDateEmpLastOptedOut.Validating
		Dim Cancel As Boolean = e.Cancel
		
		If Not ValidateControl("mecDateEmpLastOptedOut") Then Cancel = True
		e.Cancel = Cancel
	End Sub
	
	Private Sub chkImpracticalToReportWork_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImpracticalToReportWork.CheckedChanged
		
		' Unlike most handlers, both flags are gated here, so a change during loading does not
		' even set Dirty. It marks pay parameters rather than the AE section.
		If Populated Then
			Dirty = True
			DirtyPayParam = True
		End If
		
	End Sub
	
	Private Sub txtOptOutRef_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOptOutRef.TextChanged
		
		Dirty = True
		' The opt-out reference counts as AE pension data, like the opt-out date.
		If Populated Then DirtyAEPension = True
		
	End Sub
	
	
	Private Sub mecOptOut_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecOptOut.MaskInputRejected
		
	End Sub


    Private Sub chkOldPayrollIDUnknown_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' These payroll ID and IRPR handlers set only Dirty, with no section flag and no Populated
        ' check.
        Dirty = True
    End Sub

	Private Sub chkEeAVCPercentage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEeAVCPercentage.CheckedChanged
		
		Dirty = True
		' Toggling the AVC percentage checkbox does not resize the AVC box at once; the new length
		' limit applies the next time that box is entered.
		If Populated Then DirtyAEPension = True
		
	End Sub

	
	Private Sub _lblFormLabel_52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblFormLabel_52.Click
		
	End Sub
	
	''' <summary>
	''' The department and GL code handlers for additions and deductions set their flags without
	''' checking Populated, so a selection made while the form is being filled also marks those
	''' sections dirty.
	''' </summary>
	Private Sub cboDedDepartment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		Dirty = True
		DirtyDeduction = True
		
	End Sub
	
	Private Sub cboDedDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		Dirty = True
		DirtyDeduction = True
		
	End Sub
	
	Private Sub cboAddDepartment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAddDepartment.Click
		
		' A user pick raises both Click and SelectedIndexChanged; setting the same flags twice has
		' no further effect.
		Dirty = True
		DirtyAddition = True
		
	End Sub
	
	Private Sub cboAddDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAddDepartment.SelectedIndexChanged
		
		Dirty = True
		DirtyAddition = True
		
	End Sub
	
	Private Sub cboGLCodeAddition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGLCodeAddition.Click
		
		Dirty = True
		DirtyAddition = True
		
	End Sub
	
	Private Sub cboGLCodeAddition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGLCodeAddition.SelectedIndexChanged
		
		Dirty = True
		DirtyAddition = True
		
	End Sub
	
	Private Sub cboGLCodeDeduction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		Dirty = True
		DirtyDeduction = True
		
	End Sub
	
	Private Sub cboGLCodeDeduction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		Dirty = True
		DirtyDeduction = True
		
	End Sub


    Private Sub chkOldPayrollIDUnknown_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOldPayrollIDUnknown.CheckedChanged
        Dirty = True
    End Sub


    Private Sub chkOldPayrollIDUnknown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOldPayrollIDUnknown.Click
        Dirty = True
    End Sub
    Private Sub txtIRPRNumber_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIRPRNumber.TextChanged
        Dirty = True
    End Sub

    Private Sub chkDBTransitionalPeriod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDBTransitionalPeriod.CheckedChanged

        ' CheckedChanged fires only when the value changes. When populated, the postponement list
        ' is rebuilt from the pay frequency to match the new state.
        On Error GoTo chkDBTransitionalPeriod_CheckedChanged_Error

        Dirty = True

        If Populated Then
            DirtyAEPension = True
            PopulatePostponementDate(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
        End If


        Exit Sub

        ' Handle errors
chkDBTransitionalPeriod_CheckedChanged_Error:

        ' The error is re-raised with this method's name when the source matches the fixed name,
        ' as in the other handlers.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.chkDBTransitionalPeriod_CheckedChanged"
            End If
            .Raise(Err().Number, .Source, Err().Description)
        End With
    End Sub

    ''' <summary>
    ''' The date logic runs even when Populated is False; only the section flag is gated. A user
    ''' click also raises CheckedChanged, so when unchecking after population the list can be
    ''' rebuilt by both handlers.
    ''' </summary>
    Private Sub chkDBTransitionalPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDBTransitionalPeriod.Click

        On Error GoTo chkDBTransitionalPeriod_Click_Error

        Dirty = True

        If Populated Then
            DirtyAEPension = True
        End If

        If chkDBTransitionalPeriod.Checked Then
            ' MaxDate is set before Value so the value assigned never lies above the picker's
            ' maximum. The fixed date becomes both the latest allowed choice and the selected one.
            Me.dtpPostponement.MaxDate = CDate("01/10/2017")
            Me.dtpPostponement.Value = CDate("01/10/2017")
        Else
            PopulatePostponementDate(gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
        End If
        Exit Sub

        ' Handle errors
chkDBTransitionalPeriod_Click_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.chkDBTransitionalPeriod_Click"
            End If
            .Raise(Err().Number, .Source, Err().Description)
        End With
    End Sub

    Private Sub mecContractualEnrolment_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecContractualEnrolment.Enter

        ' The contractual enrolment box uses the same 9-then-0 selection calls on Enter and
        ' GotFocus as the opt-in and opt-out boxes.
        SelectMaskedEditText(Me.mecContractualEnrolment, 9)

    End Sub

    Private Sub mecContractualEnrolment_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecContractualEnrolment.GotFocus

        SelectMaskedEditText(Me.mecContractualEnrolment, 0)

    End Sub

    Private Sub mecContractualEnrolment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecContractualEnrolment.TextChanged


        Dirty = True
        If Populated Then DirtyAEPension = True

    End Sub

    Private Sub mecContractualEnrolment_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecContractualEnrolment.Validating
        Dim Cancel As Boolean = e.Cancel

        ' A failed check cancels the focus change, so an invalid enrolment date cannot be left
        ' behind.
        If Not ValidateControl("mecContractualEnrolment") Then Cancel = True
        e.Cancel = Cancel
    End Sub

    Private Sub chkExludedFromAE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExludedFromAE.CheckedChanged


        Dirty = True
        If Populated Then DirtyAEPension = True

    End Sub

    Private Sub chkExludedFromAE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExludedFromAE.Click

        ' Click and CheckedChanged both set the same flags, so either event alone is enough to
        ' mark the change.
        Dirty = True
        If Populated Then DirtyAEPension = True

    End Sub
    ''' <summary>
    ''' Fills the AE group combo from mcolAEGroups. The fund handler then selects from it by group
    ''' ID.
    ''' </summary>
    Private Function PopulateAEGroupCombo() As Boolean


        On Error GoTo LocalErr

        ' Purpose : Populate the AEGroup combo


        Dim msngCurVol As Cursor
        Dim mrecAEGroup As VELRERIX.clsAEGroup

        'Show the hourgalss pointer
        msngCurVol = Cursor.Current
        ' The current cursor is saved so it can be put back after the list is filled.
        Cursor.Current = Cursors.WaitCursor

        With Me.cboAEGroup

            ' Sorting is switched on before items are added, so the list is ordered by group name
            ' rather than by load order. This is why callers look up an ID's position instead of
            ' assuming it.
            .Sorted = True

            'Clear the list
            .Items.Clear()

            'Populate the combo
            For	Each mrecAEGroup In mcolAEGroups.CollectionObj
                ' Each item pairs the group's key with its display name; the key is what
                ' GetListIndexFromItemDataCbo matches later.
                .Items.Add(New DataItem(mrecAEGroup.PKAEGroup, mrecAEGroup.AEGroup))
            Next mrecAEGroup

        End With

        ' The function returns True on success. The error path always re-raises, so a caller never
        ' receives False from it.
        PopulateAEGroupCombo = True

        'Restore the mouse pointer
        Cursor.Current = msngCurVol

        Exit Function

LocalErr:

        ' The error is re-raised with this function's name when the source matches the fixed name.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateAEGroupCombo"
            End If
            .Raise(Err().Number, .Source, Err().Description)
        End With

    End Function

    ''' <summary>
    ''' Fills the payment source combo the same way from mcolPaymentSources, so the fund handler can
    ''' select a payment source by its ID.
    ''' </summary>
    Private Function PopulatePaymentSourceCombo() As Boolean


        On Error GoTo LocalErr

        ' Purpose : Populate the PaymentSource combo

        Dim msngCurVol As Cursor
        Dim mrecPaymentSource As VELRERIX.clsPaymentSource

        'Show the hourgalss pointer
        msngCurVol = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        With Me.cboPaymentSource
            'Clear the list
            .Items.Clear()
            ' Sorting after clearing gives the same result as for the group combo, because the
            ' list is empty at this point.
            .Sorted = True

            'Populate the combo
            For	Each mrecPaymentSource In mcolPaymentSources.CollectionObj


                ' Each item holds the payment source key and its name; index 0 is the first name
                ' in sort order, which is what a fund with no payment source selects.
                .Items.Add(New DataItem(mrecPaymentSource.PKPaymentSource, mrecPaymentSource.PaymentSource))

            Next mrecPaymentSource

        End With

        PopulatePaymentSourceCombo = True

        'Restore the mouse pointer
        Cursor.Current = msngCurVol

        Exit Function

LocalErr:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulatePaymentSourceCombo"
            End If
            .Raise(Err().Number, .Source, Err().Description)
        End With

    End Function

    Private Sub cboAEGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAEGroup.SelectedIndexChanged

        Dirty = True
        ' This handler also fires when the fund handler selects a group, but Populated is off
        ' then, so only Dirty is set.
        If Populated Then DirtyAEPension = True

    End Sub

    Private Sub cboPaymentSource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaymentSource.SelectedIndexChanged

        Dirty = True
        If Populated Then DirtyAEPension = True

    End Sub

    Private Sub chkSalaryExchange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalaryExchange.CheckedChanged
        On Error GoTo chkSalaryExchange_CheckedChanged_Error

        Dirty = True
        ' This flag is skipped while the fund handler ticks or clears the box with Populated
        ' switched off.
        If Populated Then DirtyAEPension = True

        Exit Sub

        ' Handle errors
chkSalaryExchange_CheckedChanged_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.chkSalaryExchange_CheckedChanged"
            End If
            .Raise(Err().Number, .Source, Err().Description)
        End With
    End Sub

    Private Sub txtNICReinvestment_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNICReinvestment.EnabledChanged

    End Sub

    Private Sub txtNICReinvestment_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNICReinvestment.Enter

        ' Selects the NIC reinvestment text on entry, as for the scheme reference box.
        SelectText(Me.txtNICReinvestment, 0)

    End Sub

    Private Sub txtNICReinvestment_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNICReinvestment.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' Keystrokes are filtered by ValidDigit with the same arguments as the AVC box, and a
        ' rejected key is dropped.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtNICReinvestment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNICReinvestment.TextChanged

        Dirty = True
        If Populated Then DirtyAEPension = True

    End Sub

    Private Sub txtNICReinvestment_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNICReinvestment.Validating
        Dim Cancel As Boolean = e.Cancel

        ' The amount is formatted to two decimals before ValidateControl, matching the "0.00" text
        ' the fund handler writes when there is no salary exchange.
        FormatNumber_Renamed(Me.txtNICReinvestment, 2)

        If Not ValidateControl("txtNICReinvestment") Then Cancel = True
        e.Cancel = Cancel
    End Sub

    Private Sub mecDOB_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecDOB.MaskInputRejected

    End Sub

    Private Sub mecOptInReceived_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecOptInReceived.MaskInputRejected

    End Sub

#End Region
End Class
