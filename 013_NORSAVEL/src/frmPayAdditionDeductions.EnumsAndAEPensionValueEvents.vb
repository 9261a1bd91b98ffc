' Handles the events for the form's auto-enrolment (AE) pension, salary-exchange, addition,
' deduction, shared parental pay and partner-details controls, and declares the private enums the
' form uses. Change handlers set the general Dirty flag, and most also set a flag for their own
' section, so the save logic can tell which parts were edited. KeyPress handlers pass each
' keystroke through ValidDigit. The AE Validating handlers turn blank text into 0, reject text
' that is not numeric, format it and copy the value into fields on the open frmMain instance. The
' Populated flag stops some handlers from reacting while the controls are being filled in code.
Imports VELRERIX

Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The explicit values 0 to 6 fix each entity's integer code, so reordering the members does
    ''' not change the number each one carries.
    ''' </summary>
    Private Enum qgCboEntityEnum
        qgPayAddition = 0
        qgPaydeduction = 1
        qgCompanyAddition = 2
        qgCompanydeduction = 3
        qgCompanyPensionFund = 4
        qgCompanySchemeType = 5
        qgAbsences = 6
    End Enum

    ''' <summary>
    ''' Only two states exist, so any state test is a choice between the default state and the
    ''' modification state.
    ''' </summary>
    Private Enum qgFormStateEnum
        'Default state
        qgFormStateDefault = 0

        'Modification state
        'The user can modify all principal fields that are linked to a particular record of the database table
        qgFormStateModification = 1
    End Enum

    ''' <summary>
    ''' The explicit values 0 to 2 keep each pay-adjustment option's code stable whatever order the
    ''' members are listed in.
    ''' </summary>
    Private Enum qgOptPayAdjustment
        qgReduceBasicPayBySSP = 0
        qgDoNotPayBasicPay = 1
        qgBasicPayAsEntered = 2
    End Enum

    Private Enum qgTaxBasis
        qgTaxBasisCumulative = 0
        qgTaxBasisWM1 = 1
    End Enum

    Private Enum qgPayRate
        qgPayRateSalaried = 0
        qgPayRateHourly = 1
    End Enum

    'Column parameter
    Private Enum qgBFNIColumn
        ''' <summary>
        ''' These members have no explicit values, so they take 0, 1, 2 and 3 in declaration order,
        ''' which makes qgBFNIColumnAll equal 3.
        ''' </summary>
        qgBFNIColumn1
        qgBFNIColumn2
        qgBFNIColumn3
        qgBFNIColumnAll
    End Enum

    ''' <summary>
    ''' The members take the implicit values 0 to 6 in declaration order, so inserting a member
    ''' shifts the value of every member after it.
    ''' </summary>
    Private Enum qgEmployeeFormTabsEnum
        qgPayAdditionDeductionTabAdditions
        qgPayAdditionDeductionTabDeductions
        qgPayAdditionDeductionTabAEO
        qgPayAdditionDeductionTabAbsenceRecording
        qgPayAdditionDeductionTabTaxCreditsStudentLoans
        qgPayAdditionDeductionTabPension
        qgPayAdditionDeductionTabAEPension
    End Enum

    ''' <summary>
    ''' The incoming e.Cancel is copied to a local and written back at PROC_EXIT, so setting the
    ''' local to True keeps focus in the box.
    ''' </summary>
    Private Sub txtAEEmployeeValue_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim Cancel = e.Cancel
        Dim ofrmMain As frmMain
        Dim frmL As FormCollection

        On Error GoTo PROC_ERR

        ' frmMain is looked up by name among the open forms rather than through a reference held
        ' by this form.
        frmL = System.Windows.Forms.Application.OpenForms
        ofrmMain = CType(frmL.Item("frmMain"), frmMain)

        ' Blank text is replaced with "0" so that an emptied box passes the numeric test and
        ' stores 0 instead of being rejected.
        If txtAEEmployeeValue.Text = "" Then
            txtAEEmployeeValue.Text = CStr(0)
        End If
        If IsNumericNet(txtAEEmployeeValue.Text) Then
            ' The text is reformatted with a precision argument of 2 before CDbl reads it back, so
            ' the value stored is the formatted figure.
            FormatNumber_Renamed(txtAEEmployeeValue, 2)
            'Validate the employee AE Pension value in the form
            'It returns true if it has passed all the tests and false otherwise
            If ValidateEeErValue(1) = False Then
                Cancel = True
            Else
                ' The value reaches frmMain only after ValidateEeErValue(1) passes, so a rejected
                ' entry leaves the saved figure unchanged.
                ofrmMain.mdblSaveAEPensionEeValue = CDbl(txtAEEmployeeValue.Text)
            End If
        Else
            Cancel = True
        End If

PROC_EXIT:
        ofrmMain = Nothing
        e.Cancel = Cancel
        Exit Sub

PROC_ERR:
        ' Only errors whose source is "NORSAVEL", compared case-insensitively, get this handler's
        ' name as their source; errors from any other source keep theirs. Err.Raise then passes
        ' the error on to the caller.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction.txtEmployeeValue_Validate"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Both the general Dirty flag and the AE pension section flag are set, so the save logic sees
    ''' a change in that section.
    ''' </summary>
    Private Sub chkEeAVCPercentage_CheckedChanged(sender As Object, e As EventArgs)
        Me.Dirty = True
        Me.DirtyAEPension = True
    End Sub

    Private Sub txtEmployeeAVCValue_Enter(sender As Object, e As System.EventArgs)
        SelectText(txtEmployeeAVCValue, 0)
    End Sub

    Private Sub txtEmployeeAVCValue_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' The keystroke is turned into a character code for ValidDigit, whose first argument is
        ' True only when the percentage box is unchecked. A result of 0 means the key was
        ' rejected.
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If chkEeAVCPercentage.CheckState = CheckState.Unchecked Then
            KeyAscii = ValidDigit(KeyAscii, True, True)
        Else
            KeyAscii = ValidDigit(KeyAscii, False, True)
        End If

        ' The filtered character is written back first; when it is 0, Handled is also set so that
        ' the keystroke never reaches the box.
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtEmployeeAVCValue_TextChanged(sender As Object, e As EventArgs)
        Me.Dirty = True
        Me.DirtyAEPension = True
    End Sub

    Private Sub txtEmployeeAVCValue_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim Cancel = e.Cancel

        On Error GoTo PROC_ERR

        ' As in the AE employee handler, blank becomes "0" so that the numeric test passes and
        ' zero is stored.
        If txtEmployeeAVCValue.Text = "" Then
            txtEmployeeAVCValue.Text = CStr(0)
        End If
        If IsNumericNet(txtEmployeeAVCValue.Text) Then
            FormatNumber_Renamed(txtEmployeeAVCValue, 2)

            'Validate the employee Salary Ex AVC value in the form
            'It returns true if it has passed all the tests and false otherwise
            If ValidateEeErValue(1) = False Then
                Cancel = True
            Else
                ' After validation the AVC figure is stored on frmMain as mdblSaveAEAVCPenEeValue.
                frmMain.mdblSaveAEAVCPenEeValue = CDbl(txtEmployeeAVCValue.Text)
            End If
        Else
            Cancel = True
        End If

PROC_EXIT:
        e.Cancel = Cancel
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction.txtEmployerValue_Validate"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT
    End Sub

    Private Sub cboAddDepartment_Click(sender As Object, e As EventArgs) Handles cboAddDepartment.Click
        Me.Dirty = True
        Me.DirtyAddition = True
    End Sub

    Private Sub cboAddDepartment_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAddDepartment.SelectedIndexChanged
        ' SelectedIndexChanged also fires when the list is filled or set in code, so checking
        ' Populated keeps loading from marking the addition as edited.
        If Populated Then
            Me.Dirty = True
            Me.DirtyAddition = True
        End If
    End Sub

    ''' <summary>
    ''' Click fires only on user interaction, so this handler sets the dirty flags without checking
    ''' Populated.
    ''' </summary>
    Private Sub cboGLCodeAddition_Click(sender As Object, e As EventArgs) Handles cboGLCodeAddition.Click
        Me.Dirty = True
        Me.DirtyAddition = True
    End Sub

    Private Sub cboGLCodeAddition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGLCodeAddition.SelectedIndexChanged
        If Populated Then
            Me.Dirty = True
            Me.DirtyAddition = True
        End If
    End Sub

    Private Sub cboDedDepartment_Click(sender As Object, e As EventArgs)
        Me.Dirty = True
        Me.DirtyDeduction = True
    End Sub

    ''' <summary>
    ''' Unlike the addition combo, this handler has no Populated check, so any index change,
    ''' including one made in code, marks the deduction section dirty.
    ''' </summary>
    Private Sub cboDedDepartment_SelectedIndexChanged(sender As Object, e As EventArgs)
        Me.Dirty = True
        Me.DirtyDeduction = True
    End Sub

    Private Sub cboGLCodeDeduction_Click(sender As Object, e As EventArgs)
        Me.Dirty = True
        Me.DirtyDeduction = True
    End Sub

    Private Sub cboGLCodeDeduction_SelectedIndexChanged(sender As Object, e As EventArgs)
        Me.Dirty = True
        Me.DirtyDeduction = True
    End Sub

    Private Sub chkAEEmployeePercentage_CheckedChanged(sender As Object, e As EventArgs) Handles chkAEEmployeePercentage.CheckedChanged
        Me.Dirty = True
        Me.DirtyAEPension = True
    End Sub

    Private Sub chkAEEmployerPercentage_CheckedChanged(sender As Object, e As EventArgs) Handles chkAEEmployerPercentage.CheckedChanged
        Me.Dirty = True
        Me.DirtyAEPension = True
    End Sub

    Private Sub txtAEEmployeeValue_Enter1(sender As Object, e As System.EventArgs) Handles txtAEEmployeeValue.Enter
        SelectText(txtAEEmployeeValue, 0)
    End Sub

    Private Sub txtAEEmployeeValue_KeyPress1(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAEEmployeeValue.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' The same key filter is applied as for the AVC box, this time keyed on the employee
        ' percentage check box.
        If chkAEEmployeePercentage.CheckState = CheckState.Unchecked Then
            KeyAscii = ValidDigit(KeyAscii, True, True)
        Else
            KeyAscii = ValidDigit(KeyAscii, False, True)
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtAEEmployeeValue_TextChanged_1(sender As Object, e As EventArgs) Handles txtAEEmployeeValue.TextChanged
        Me.Dirty = True
        Me.DirtyAEPension = True
    End Sub

    Private Sub txtAEEmployerValue_Enter1(sender As Object, e As System.EventArgs) Handles txtAEEmployerValue.Enter
        SelectText(txtAEEmployerValue, 0)
    End Sub

    Private Sub txtAEEmployerValue_KeyPress1(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAEEmployerValue.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' The employer box uses its own percentage check box to choose the first ValidDigit
        ' argument.
        If chkAEEmployerPercentage.CheckState = CheckState.Unchecked Then
            KeyAscii = ValidDigit(KeyAscii, True, True)
        Else
            KeyAscii = ValidDigit(KeyAscii, False, True)
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtAEEmployerValue_TextChanged_1(sender As Object, e As EventArgs) Handles txtAEEmployerValue.TextChanged
        Me.Dirty = True
        Me.DirtyAEPension = True
    End Sub
    Private Sub txtEmployeeAVCValue_Enter1(sender As Object, e As System.EventArgs) Handles txtEmployeeAVCValue.Enter
        SelectText(txtEmployeeAVCValue, 0)
    End Sub

    Private Sub txtEmployeeAVCValue_KeyPress1(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeeAVCValue.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If chkEeAVCPercentage.CheckState = CheckState.Unchecked Then
            KeyAscii = ValidDigit(KeyAscii, True, True)
        Else
            KeyAscii = ValidDigit(KeyAscii, False, True)
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtEmployeeAVCValue_TextChanged_1(sender As Object, e As EventArgs) Handles txtEmployeeAVCValue.TextChanged
        Me.Dirty = True
        Me.DirtyAEPension = True
    End Sub

    Private Sub txtSalExAVCValue_TextChanged(sender As Object, e As EventArgs)
        Me.Dirty = True
        Me.DirtyAEPension = True
    End Sub

    ''' <summary>
    ''' Unlike the handler above, this one calls no ValidateEeErValue, so any numeric text is
    ''' accepted, formatted and copied to mdblSaveAEPensionEeValue.
    ''' </summary>
    Private Sub txtAEEmployeeValue_Validating1(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtAEEmployeeValue.Validating
        Dim Cancel = e.Cancel
        Dim ofrmMain As frmMain
        Dim frmL As FormCollection

        On Error GoTo PROC_ERR

        frmL = System.Windows.Forms.Application.OpenForms
        ofrmMain = CType(frmL.Item("frmMain"), frmMain)

        If txtAEEmployeeValue.Text = "" Then
            txtAEEmployeeValue.Text = CStr(0)
        End If
        If IsNumericNet(txtAEEmployeeValue.Text) Then
            FormatNumber_Renamed(txtAEEmployeeValue, 2)

            ofrmMain.mdblSaveAEPensionEeValue = CDbl(txtAEEmployeeValue.Text)
        Else
            Cancel = True
        End If

PROC_EXIT:
        ofrmMain = Nothing
        e.Cancel = Cancel
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction.txtEmployeeValue_Validate"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' This follows the same blank-to-zero, numeric-check and format steps as the employee handler,
    ''' but stores the result in mdblSaveAEPensionErValue.
    ''' </summary>
    Private Sub txtAEEmployerValue_Validating1(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtAEEmployerValue.Validating
        Dim Cancel = e.Cancel
        Dim ofrmMain As frmMain
        Dim frmL As FormCollection

        On Error GoTo PROC_ERR

        frmL = System.Windows.Forms.Application.OpenForms
        ofrmMain = CType(frmL.Item("frmMain"), frmMain)

        ' An emptied employer box becomes "0", so zero is the stored employer value.
        If txtAEEmployerValue.Text = "" Then
            txtAEEmployerValue.Text = CStr(0)
        End If
        If IsNumericNet(txtAEEmployerValue.Text) Then
            FormatNumber_Renamed(txtAEEmployerValue, 2)

            ofrmMain.mdblSaveAEPensionErValue = CDbl(txtAEEmployerValue.Text)
        Else
            Cancel = True
        End If

PROC_EXIT:
        ofrmMain = Nothing
        e.Cancel = Cancel
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction.txtAEEmployerValue_Validate"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' The AVC figure follows the same flow and is stored in mdblSaveAEAVCPenEeValue without range
    ''' validation.
    ''' </summary>
    Private Sub txtEmployeeAVCValue_Validating1(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtEmployeeAVCValue.Validating
        Dim Cancel = e.Cancel
        Dim ofrmMain As frmMain
        Dim frmL As FormCollection

        On Error GoTo PROC_ERR

        frmL = System.Windows.Forms.Application.OpenForms
        ofrmMain = CType(frmL.Item("frmMain"), frmMain)

        If txtEmployeeAVCValue.Text = "" Then
            txtEmployeeAVCValue.Text = CStr(0)
        End If
        If IsNumericNet(txtEmployeeAVCValue.Text) Then
            FormatNumber_Renamed(txtEmployeeAVCValue, 2)

            ofrmMain.mdblSaveAEAVCPenEeValue = CDbl(txtEmployeeAVCValue.Text)
        Else
            Cancel = True
        End If

PROC_EXIT:
        ofrmMain = Nothing
        e.Cancel = Cancel
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction.txtEmployeeAVCValue_Validate"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Once the form is populated, any user change is undone by resetting the box to the
    ''' SalaryExchange value of the first fund in mcolPayPensionFunds whose AEPension is True.
    ''' Changes made while Populated is False, such as during loading, pass silently.
    ''' </summary>
    Private Sub chkSalaryExchange_CheckedChanged_1(sender As Object, e As System.EventArgs) Handles chkSalaryExchange.CheckedChanged
        Dim pobjPayPensionFund As clsPayPensionFund
        Dim blnPopulated As Boolean

        On Error GoTo PROC_ERR

        If Populated Then
            For Each pobjPayPensionFund In mcolPayPensionFunds.CollectionObj
                If pobjPayPensionFund.AEPension = True Then
                    ' Setting Checked raises this event again, so Populated is cleared around the
                    ' assignment to make the nested call skip the reset, then restored to its
                    ' saved value.
                    blnPopulated = Populated
                    Populated = False
                    chkSalaryExchange.Checked = pobjPayPensionFund.SalaryExchange
                    Populated = blnPopulated
                    Exit For
                End If
            Next
            ' The warning is shown even when no AE pension fund is found and the box keeps the
            ' user's change.
            DisplayWarningMessage("A salary exchange pension tick box can only be changed in the Pension form.")
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction.chkSalaryExchange_CheckedChanged"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT
    End Sub

    Private Sub txtShPPTotal_Enter(sender As Object, e As System.EventArgs) Handles txtShPPTotal.Enter
        SelectText(txtShPPTotal, 0)
    End Sub

    Private Sub txtShPPTotal_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtShPPTotal.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' The shared parental pay total always uses the same ValidDigit arguments, because it has
        ' no percentage option.
        KeyAscii = ValidDigit(KeyAscii, True, True)

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtShPPTotal_TextChanged(sender As Object, e As EventArgs) Handles txtShPPTotal.TextChanged
        ' Only the absence section flag is set here; the general Dirty flag is not changed.
        Me.DirtyAbsence = True
    End Sub

    Private Sub txtShPPTotal_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtShPPTotal.Validating
        Dim Cancel = e.Cancel

        On Error GoTo PROC_ERR

        ' No blank or numeric check is made here and Cancel keeps its incoming value, so this
        ' handler never holds focus in the box itself.
        FormatNumber_Renamed(txtShPPTotal, 2)

PROC_EXIT:
        e.Cancel = Cancel
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction.txtShPPTotal_Validating"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT
    End Sub

    Private Sub cmdPartnersInfo_Click(sender As Object, e As EventArgs) Handles cmdPartnersInfo.Click
        Dim ofrmPartnerDetails As frmPartnerDetails

        On Error GoTo PROC_ERR

        ofrmPartnerDetails = New frmPartnerDetails
        ' An empty string is added when PartnerDetailss has no entries, so the collection holds at
        ' least one item when the dialog opens.
        If PartnerDetailss.Count = 0 Then
            PartnerDetailss.Add("")
        End If

        With ofrmPartnerDetails
            ' ShowDialog blocks until the dialog closes, and a form shown modally is not disposed
            ' on close, so Dispose is called explicitly.
            .ShowDialog()
            .Dispose()
        End With

PROC_EXIT:
        ofrmPartnerDetails = Nothing
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction.cmdPartnersInfo_Click"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT
    End Sub

    Private Sub chkERNISavingIncluded_CheckedChanged(sender As Object, e As EventArgs) Handles chkERNISavingIncluded.CheckedChanged
        ' This check box sets only the general Dirty flag, not a section flag.
        Me.Dirty = True
    End Sub

    Private Sub optPlanType1_CheckedChanged(sender As Object, e As EventArgs) Handles optPlanType1.CheckedChanged
        ' Each plan-type option sets Dirty on any change of its checked state, so switching
        ' between the two options fires both handlers.
        Me.Dirty = True
    End Sub

    Private Sub optPlanType2_CheckedChanged(sender As Object, e As EventArgs) Handles optPlanType2.CheckedChanged
        Me.Dirty = True
    End Sub

End Class
