' Drives part of the employee changes form: the age label, the brought-forward "already paying"
' and postponement date fields, deduction deletion, the already-paid pension amounts, SSP and PIW
' brought-forward values, a password reminder email and adding a benefit in kind. Edits set the
' form-wide Dirty flag. Section flags such as DirtyAEPension, DirtyPayParam, DirtyPostponement and
' DirtyPrevEmp are mostly set only once Populated is true, so loading values into controls does
' not mark those sections. Field checks go through ValidateControl in Validating handlers.
' Validated handlers then call EnableAlreadyPaidCheckBox, which ticks the matching checkbox once
' its date field holds a real date. Helper functions return True and handle errors by naming
' themselves as the error source and raising the error again; event handlers catch exceptions and
' show them.
Option Explicit On
Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the employee's age as "&lt;years&gt; yrs &lt;days&gt; days" from the date of birth
    ''' field, or blanks the label when there is no usable date. Age returns the whole years and is
    ''' given intDays, whose value after the call is shown as the days part.
    ''' </summary>
    Private Function DisplayAge() As Boolean

        ' Any error jumps to ErrLabel. If the source is "NORSAVEL" in any case, it is replaced
        ' with this method's qualified name, and the error is then raised to the caller.
        On Error GoTo ErrLabel

        Dim intAge As Integer
        Dim intDays As Integer

        ' The field counts as empty when it matches the DateEmpty() text, is blank, or does not
        ' parse as a date. CDate below runs only after IsDate has passed.
        If mecDOB.Text = modGeneric.DateEmpty() _
        Or mecDOB.Text = "" _
        Or Not IsDate(mecDOB.Text) Then
            lblAge.Text = ""
        Else
            intAge = Age(CDate(mecDOB.Text), Today(), intDays)
            lblAge.Text = intAge.ToString() & " yrs " & intDays.ToString() & " days"
        End If

        ' Returning here keeps the success path from falling into the error block below.
        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.DisplayAge"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' The age is recalculated each time focus leaves the date of birth field, so a newly typed
    ''' date shows its age straight away.
    ''' </summary>
    Private Sub mecDOB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDOB.LostFocus
        Call DisplayAge()
    End Sub

    ''' <summary>
    ''' Fills the brought-forward "already paying into AE scheme" date. Nothing happens unless the
    ''' fraAEBF frame is enabled and the employee has at least one pay record. The date comes from
    ''' the employee's enrolment history if a qualifying entry exists, and from the join or duty
    ''' start date if not. Returns True only when a date was written.
    ''' </summary>
    Private Function PopulateBFAlreadyPayingIntoAEScheme() As Boolean

        Dim blnOk As Boolean = False
        Dim colPays As VELRERIX.clsPays = New VELRERIX.clsPays
        Dim colAutoEnrolHistorys As VELRERIX.clsAutoEnrolHistorys = New VELRERIX.clsAutoEnrolHistorys
        Dim blnFoundType As Boolean = False
        Dim intARow As Integer

        On Error GoTo ErrLabel

        If fraAEBF.Enabled = True Then
            If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, colPays) Then
                If colPays.Count > 0 Then
                    ' If reading the history fails, the loop is skipped and blnFoundType stays
                    ' False, so the fallback date below is still used and the method still returns
                    ' True.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, colAutoEnrolHistorys, "") Then
                        ' The loop runs from the highest index down to 1, so when several entries
                        ' match, the one with the highest index supplies the date.
                        For intARow = colAutoEnrolHistorys.Count To 1 Step -1
                            ' A matching entry is one of the four enrolment activity types. An
                            ' entry of the "in qualifying scheme prior to staging" type also
                            ' matches, but only when the employee's QualTransferToAE is set.
                            If colAutoEnrolHistorys.Item(intARow).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled _
                            Or colAutoEnrolHistorys.Item(intARow).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EnrolmentOccurredAfterOptIn _
                            Or colAutoEnrolHistorys.Item(intARow).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolledAge22 _
                            Or colAutoEnrolHistorys.Item(intARow).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeContractuallyEnrolled _
                            Or (colAutoEnrolHistorys.Item(intARow).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmpInQualifyingSchemePriorToStaging And gobjGlobalData.CurrentEmployee.QualTransferToAE) Then
                                mecBFAlreadyPayingIntoAEScheme.Text = colAutoEnrolHistorys.Item(intARow).TypeDate
                                blnFoundType = True
                                Exit For
                            End If
                        Next intARow
                    End If
                    ' With no matching history, the later of the join date and the company's
                    ' DutyStart is used. A join date after DutyStart gives the join date. An equal
                    ' or earlier join date gives DutyStart.
                    If blnFoundType = False Then
                        If gobjGlobalData.CurrentEmployee.JoinDate > gobjGlobalData.CurrentCompany.DutyStart Then
                            mecBFAlreadyPayingIntoAEScheme.Text = gobjGlobalData.CurrentEmployee.JoinDate
                        Else
                            mecBFAlreadyPayingIntoAEScheme.Text = gobjGlobalData.CurrentCompany.DutyStart
                        End If
                    End If
                    blnOk = True
                End If
            End If
        End If

        Return blnOk

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateBFAlreadyPayingIntoAEScheme"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Ticks chkActiveAEPension or chkAlreadyInQualifyingScheme when the matching date field holds
    ''' a valid date. It only ever sets the boxes to checked. Clearing a date does not untick them.
    ''' </summary>
    Private Function EnableAlreadyPaidCheckBox() As Boolean

        On Error GoTo ErrLabel

        If IsDate(mecBFAlreadyPayingIntoAEScheme.Text) Then
            chkActiveAEPension.Checked = True
        End If

        If IsDate(mecBFAlreadyPayingIntoQualifyingScheme.Text) Then
            chkAlreadyInQualifyingScheme.Checked = True
        End If

        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableAlreadyPaidCheckBox"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Enables all seven brought-forward date and checkbox controls, then disables and clears the
    ''' ones that conflict with the first filled option. The order of precedence is: the AE
    ''' checkbox, then the qualifying-scheme checkbox, then a valid postponement date, then a valid
    ''' last opted-out date, then a valid ceased-contributions date. When none applies, every
    ''' control stays enabled.
    ''' </summary>
    Private Function EnableAlreadyPaidBFControls() As Boolean

        On Error GoTo ErrLabel

        mecBFAlreadyPayingIntoQualifyingScheme.Enabled = True
        chkAlreadyInQualifyingScheme.Enabled = True
        mecBFAlreadyPayingIntoAEScheme.Enabled = True
        chkActiveAEPension.Enabled = True
        mecPostponementDate.Enabled = True
        mecDateEmpLastOptedOut.Enabled = True
        mecDateEmpCeasedContribs.Enabled = True

        ' An active AE pension excludes every other option. The qualifying checkbox is unticked
        ' and disabled, and the four other date fields are emptied and locked.
        If chkActiveAEPension.Checked Then
            chkAlreadyInQualifyingScheme.Enabled = False
            chkAlreadyInQualifyingScheme.Checked = False
            ' Each field is cleared with its mask removed, and the date mask from DateMask() is
            ' put back afterwards. The result is an empty field that still takes dates. The same
            ' three steps are used throughout this method.
            mecBFAlreadyPayingIntoQualifyingScheme.Mask = ""
            mecBFAlreadyPayingIntoQualifyingScheme.Text = ""
            mecBFAlreadyPayingIntoQualifyingScheme.Mask = modGeneric.DateMask()
            mecBFAlreadyPayingIntoQualifyingScheme.Enabled = False
            mecPostponementDate.Mask = ""
            mecPostponementDate.Text = ""
            mecPostponementDate.Mask = modGeneric.DateMask()
            mecPostponementDate.Enabled = False
            mecDateEmpLastOptedOut.Mask = ""
            mecDateEmpLastOptedOut.Text = ""
            mecDateEmpLastOptedOut.Mask = modGeneric.DateMask()
            mecDateEmpLastOptedOut.Enabled = False
            mecDateEmpCeasedContribs.Mask = ""
            mecDateEmpCeasedContribs.Text = ""
            mecDateEmpCeasedContribs.Mask = modGeneric.DateMask()
            mecDateEmpCeasedContribs.Enabled = False
        Else
            If chkAlreadyInQualifyingScheme.Checked Then ' Already in qualifying scheme
                chkActiveAEPension.Enabled = False
                chkActiveAEPension.Checked = False
                mecBFAlreadyPayingIntoAEScheme.Mask = ""
                mecBFAlreadyPayingIntoAEScheme.Text = ""
                mecBFAlreadyPayingIntoAEScheme.Mask = modGeneric.DateMask()
                mecBFAlreadyPayingIntoAEScheme.Enabled = False
                mecPostponementDate.Mask = ""
                mecPostponementDate.Text = ""
                mecPostponementDate.Mask = modGeneric.DateMask()
                mecPostponementDate.Enabled = False
                mecDateEmpLastOptedOut.Mask = ""
                mecDateEmpLastOptedOut.Text = ""
                mecDateEmpLastOptedOut.Mask = modGeneric.DateMask()
                mecDateEmpLastOptedOut.Enabled = False
                mecDateEmpCeasedContribs.Mask = ""
                mecDateEmpCeasedContribs.Text = ""
                mecDateEmpCeasedContribs.Mask = modGeneric.DateMask()
                mecDateEmpCeasedContribs.Enabled = False
            Else
                ' With neither box ticked, a valid postponement date locks and empties the
                ' opt-out, ceased-contributions and both "already paying" date fields.
                If IsDate(mecPostponementDate.Text) Then
                    mecDateEmpLastOptedOut.Mask = ""
                    mecDateEmpLastOptedOut.Text = ""
                    mecDateEmpLastOptedOut.Mask = modGeneric.DateMask()
                    mecDateEmpLastOptedOut.Enabled = False
                    mecDateEmpCeasedContribs.Mask = ""
                    mecDateEmpCeasedContribs.Text = ""
                    mecDateEmpCeasedContribs.Mask = modGeneric.DateMask()
                    mecDateEmpCeasedContribs.Enabled = False
                    mecBFAlreadyPayingIntoQualifyingScheme.Mask = ""
                    mecBFAlreadyPayingIntoQualifyingScheme.Text = ""
                    mecBFAlreadyPayingIntoQualifyingScheme.Mask = modGeneric.DateMask()
                    mecBFAlreadyPayingIntoQualifyingScheme.Enabled = False
                    mecBFAlreadyPayingIntoAEScheme.Mask = ""
                    mecBFAlreadyPayingIntoAEScheme.Text = ""
                    mecBFAlreadyPayingIntoAEScheme.Mask = modGeneric.DateMask()
                    mecBFAlreadyPayingIntoAEScheme.Enabled = False
                Else
                    ' A valid last opted-out date is used only when there is no valid postponement
                    ' date. It locks and empties the postponement, ceased-contributions and both
                    ' "already paying" fields.
                    If IsDate(mecDateEmpLastOptedOut.Text) Then
                        mecDateEmpCeasedContribs.Mask = ""
                        mecDateEmpCeasedContribs.Text = ""
                        mecDateEmpCeasedContribs.Mask = modGeneric.DateMask()
                        mecDateEmpCeasedContribs.Enabled = False
                        mecPostponementDate.Mask = ""
                        mecPostponementDate.Text = ""
                        mecPostponementDate.Mask = modGeneric.DateMask()
                        mecPostponementDate.Enabled = False
                        mecBFAlreadyPayingIntoQualifyingScheme.Mask = ""
                        mecBFAlreadyPayingIntoQualifyingScheme.Text = ""
                        mecBFAlreadyPayingIntoQualifyingScheme.Mask = modGeneric.DateMask()
                        mecBFAlreadyPayingIntoQualifyingScheme.Enabled = False
                        mecBFAlreadyPayingIntoAEScheme.Mask = ""
                        mecBFAlreadyPayingIntoAEScheme.Text = ""
                        mecBFAlreadyPayingIntoAEScheme.Mask = modGeneric.DateMask()
                        mecBFAlreadyPayingIntoAEScheme.Enabled = False
                    Else
                        ' A valid ceased-contributions date counts only when the earlier date
                        ' options are all absent. It locks and empties the other four date fields.
                        If IsDate(mecDateEmpCeasedContribs.Text) Then
                            mecPostponementDate.Mask = ""
                            mecPostponementDate.Text = ""
                            mecPostponementDate.Mask = modGeneric.DateMask()
                            mecPostponementDate.Enabled = False
                            mecDateEmpLastOptedOut.Mask = ""
                            mecDateEmpLastOptedOut.Text = ""
                            mecDateEmpLastOptedOut.Mask = modGeneric.DateMask()
                            mecDateEmpLastOptedOut.Enabled = False
                            mecBFAlreadyPayingIntoQualifyingScheme.Mask = ""
                            mecBFAlreadyPayingIntoQualifyingScheme.Text = ""
                            mecBFAlreadyPayingIntoQualifyingScheme.Mask = modGeneric.DateMask()
                            mecBFAlreadyPayingIntoQualifyingScheme.Enabled = False
                            mecBFAlreadyPayingIntoAEScheme.Mask = ""
                            mecBFAlreadyPayingIntoAEScheme.Text = ""
                            mecBFAlreadyPayingIntoAEScheme.Mask = modGeneric.DateMask()
                            mecBFAlreadyPayingIntoAEScheme.Enabled = False
                        End If
                    End If
                End If
            End If
        End If
        ' After the cascade, an unticked checkbox always empties its date field, even if that
        ' field is still enabled. Clearing the text raises the field's TextChanged handler, which
        ' sets Dirty and, once populated, DirtyAEPension.
        If chkActiveAEPension.Checked = False Then
            mecBFAlreadyPayingIntoAEScheme.Mask = ""
            mecBFAlreadyPayingIntoAEScheme.Text = ""
            mecBFAlreadyPayingIntoAEScheme.Mask = modGeneric.DateMask()
        End If
        If chkAlreadyInQualifyingScheme.Checked = False Then
            mecBFAlreadyPayingIntoQualifyingScheme.Mask = ""
            mecBFAlreadyPayingIntoQualifyingScheme.Text = ""
            mecBFAlreadyPayingIntoQualifyingScheme.Mask = modGeneric.DateMask()
        End If

        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableAlreadyPaidBFControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Sets whether cmdDeleteDeduction is enabled. A selected deduction whose key (held in the list
    ''' item's Tag) already appears in any pay addition/deduction record counts as used.
    ''' </summary>
    Private Function EnableDeleteDeduction() As Boolean

        Dim blnEnabled As Boolean = True

        On Error GoTo ErrLabel

        If lvwDeduction.SelectedItems.Count > 0 Then
            Dim colPayAdditionDeductions As New VELRERIX.clsPayAdditionDeductions
            Dim lngAdditionDeduction As Long
            'Check if no deductions have been made
            lngAdditionDeduction = CLng(lvwDeduction.SelectedItems(0).Tag)
            If gobjVELRERIX.TorteTecSelectEntityByFK("PayAdditionDeduction", "AdditionDeduction", lngAdditionDeduction, colPayAdditionDeductions, "") Then
                If colPayAdditionDeductions.Count > 0 Then
                    blnEnabled = False
                End If
            End If
        End If

        ' An empty starting amount always disables the button. A positive amount on a used
        ' deduction also disables it. Anything else enables it. For example, "0.00" on a used
        ' deduction, or "50" with nothing selected, enables the button. Text that CDbl cannot
        ' convert raises an error, which the handler below passes on.
        If txtDeductionStartingAmount.Text = "" Then
            cmdDeleteDeduction.Enabled = False
        Else
            If CDbl(txtDeductionStartingAmount.Text) > 0 And blnEnabled = False Then
                cmdDeleteDeduction.Enabled = False
            Else
                cmdDeleteDeduction.Enabled = True
            End If
        End If

        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableDeleteDeduction"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub txtAlreadyPaidEEPension_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlreadyPaidEEPension.Enter
        SelectText(txtAlreadyPaidEEPension, 0)
    End Sub

    ''' <summary>
    ''' Filters keystrokes. ValidDigit returns a character code for an accepted key, or 0 to reject
    ''' it. A rejected key is marked Handled, so it never reaches the box. The SSP weeks field uses
    ''' the same call except for the last argument.
    ''' </summary>
    Private Sub txtAlreadyPaidEEPension_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlreadyPaidEEPension.KeyPress

        Dim iAsc As Short

        iAsc = Asc(e.KeyChar)

        iAsc = ValidDigit(iAsc, False, True)

        e.KeyChar = Chr(iAsc)

        If iAsc = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Every edit sets Dirty. DirtyAEPension is set only after the form is populated, so filling
    ''' the box during load does not flag the AE pension section. The same pattern is used for the
    ''' ERPension and AVCPension amounts and the two "already paying" date fields.
    ''' </summary>
    Private Sub txtAlreadyPaidEEPension_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlreadyPaidEEPension.TextChanged
        Dirty = True
        If Populated Then
            DirtyAEPension = True
        End If
    End Sub

    Private Sub txtAlreadyPaidERPension_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlreadyPaidERPension.Enter
        SelectText(txtAlreadyPaidERPension, 0)
    End Sub

    Private Sub txtAlreadyPaidERPension_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlreadyPaidERPension.KeyPress

        Dim iAsc As Short

        iAsc = Asc(e.KeyChar)

        iAsc = ValidDigit(iAsc, False, True)

        e.KeyChar = Chr(iAsc)

        If iAsc = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtAlreadyPaidERPension_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlreadyPaidERPension.TextChanged
        Dirty = True
        If Populated Then
            DirtyAEPension = True
        End If
    End Sub

    Private Sub txtAlreadyPaidAVCPension_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlreadyPaidAVCPension.Enter
        SelectText(txtAlreadyPaidAVCPension, 0)
    End Sub

    Private Sub txtAlreadyPaidAVCPension_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlreadyPaidAVCPension.KeyPress

        Dim iAsc As Short

        iAsc = Asc(e.KeyChar)

        iAsc = ValidDigit(iAsc, False, True)

        e.KeyChar = Chr(iAsc)

        If iAsc = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtAlreadyPaidAVCPension_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlreadyPaidAVCPension.TextChanged
        Dirty = True
        If Populated Then
            DirtyAEPension = True
        End If
    End Sub

    ''' <summary>
    ''' Enter selects from position 9 and GotFocus from position 0. When focus arrives, Enter is
    ''' raised before GotFocus, so the position-0 call is the later of the two.
    ''' </summary>
    Private Sub mecBFAlreadyPayingIntoQualifyingScheme_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecBFAlreadyPayingIntoQualifyingScheme.Enter
        SelectMaskedEditText(mecBFAlreadyPayingIntoQualifyingScheme, 9)
    End Sub

    Private Sub mecBFAlreadyPayingIntoQualifyingScheme_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecBFAlreadyPayingIntoQualifyingScheme.GotFocus
        SelectMaskedEditText(mecBFAlreadyPayingIntoQualifyingScheme, 0)
    End Sub

    Private Sub mecBFAlreadyPayingIntoQualifyingScheme_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecBFAlreadyPayingIntoQualifyingScheme.TextChanged
        Dirty = True
        If Populated Then
            DirtyAEPension = True
        End If
    End Sub

    Private Sub mecBFAlreadyPayingIntoAEScheme_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecBFAlreadyPayingIntoAEScheme.Enter
        SelectMaskedEditText(mecBFAlreadyPayingIntoAEScheme, 9)
    End Sub

    Private Sub mecBFAlreadyPayingIntoAEScheme_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecBFAlreadyPayingIntoAEScheme.GotFocus
        SelectMaskedEditText(mecBFAlreadyPayingIntoAEScheme, 0)
    End Sub

    Private Sub mecBFAlreadyPayingIntoAEScheme_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecBFAlreadyPayingIntoAEScheme.TextChanged
        Dirty = True
        If Populated Then
            DirtyAEPension = True
        End If
    End Sub

    ''' <summary>
    ''' The amount is formatted to two decimal places before ValidateControl checks it, so the check
    ''' sees the formatted text. Cancel starts from the incoming value and can only be set to True
    ''' here, so a cancel already requested is kept.
    ''' </summary>
    Private Sub txtAlreadyPaidEEPension_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAlreadyPaidEEPension.Validating

        Dim blnCancel As Boolean = e.Cancel

        FormatNumber_Renamed(txtAlreadyPaidEEPension, 2)

        If ValidateControl("txtAlreadyPaidEEPension") = False Then
            blnCancel = True
        End If

        e.Cancel = blnCancel

    End Sub

    Private Sub txtAlreadyPaidERPension_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAlreadyPaidERPension.Validating

        Dim blnCancel As Boolean = e.Cancel

        FormatNumber_Renamed(txtAlreadyPaidERPension, 2)

        If ValidateControl("txtAlreadyPaidERPension") = False Then
            blnCancel = True
        End If

        e.Cancel = blnCancel
    End Sub

    Private Sub txtAlreadyPaidAVCPension_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAlreadyPaidAVCPension.Validating

        Dim blnCancel As Boolean = e.Cancel

        FormatNumber_Renamed(txtAlreadyPaidAVCPension, 2)

        If ValidateControl("txtAlreadyPaidAVCPension") = False Then
            blnCancel = True
        End If

        e.Cancel = blnCancel

    End Sub

    Private Sub mecBFAlreadyPayingIntoAEScheme_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecBFAlreadyPayingIntoAEScheme.Validating
        Dim blnCancel As Boolean = e.Cancel
        If ValidateControl("mecBFAlreadyPayingIntoAEScheme") = False Then
            blnCancel = True
        End If
        e.Cancel = blnCancel
    End Sub

    ''' <summary>
    ''' Same focus handling as the other masked date fields, except that Enter uses position 4.
    ''' </summary>
    Private Sub mecBFLastPIWEndDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecBFLastPIWEndDate.Enter
        SelectMaskedEditText(mecBFLastPIWEndDate, 4)
    End Sub

    Private Sub mecBFLastPIWEndDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecBFLastPIWEndDate.GotFocus
        SelectMaskedEditText(mecBFLastPIWEndDate, 0)
    End Sub

    ''' <summary>
    ''' Changes to the PIW end date and the SSP weeks paid are tracked under DirtyPayParam rather
    ''' than the AE pension flag.
    ''' </summary>
    Private Sub mecBFLastPIWEndDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecBFLastPIWEndDate.TextChanged
        Dirty = True
        If Populated Then
            DirtyPayParam = True
        End If
    End Sub

    Private Sub mecBFLastPIWEndDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecBFLastPIWEndDate.Validating
        Dim blnCancel As Boolean = e.Cancel
        If ValidateControl("mecBFLastPIWEndDate") = False Then
            blnCancel = True
        End If
        e.Cancel = blnCancel
    End Sub

    Private Sub txtBFSSPWeeksPaid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBFSSPWeeksPaid.Enter
        SelectText(txtBFSSPWeeksPaid, 4)
    End Sub

    Private Sub txtBFSSPWeeksPaid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBFSSPWeeksPaid.KeyPress
        Dim iAsc As Short
        ' Whole weeks only: ValidDigit returns 0 for any other key, which is then not typed.
        iAsc = ValidDigit(Asc(e.KeyChar), False, False)
        e.KeyChar = Chr(iAsc)
        If iAsc = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtBFSSPWeeksPaid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBFSSPWeeksPaid.TextChanged
        Dirty = True
        If Populated Then
            DirtyPayParam = True
        End If
    End Sub

    Private Sub txtBFSSPWeeksPaid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBFSSPWeeksPaid.Validating
        Dim blnCancel As Boolean = e.Cancel
        If ValidateControl("txtBFSSPWeeksPaid") = False Then
            blnCancel = True
        End If
        e.Cancel = blnCancel
    End Sub

    ''' <summary>
    ''' Validated is raised only when Validating was not cancelled, so the checkboxes are re-ticked
    ''' only from a date that passed ValidateControl.
    ''' </summary>
    Private Sub mecBFAlreadyPayingIntoQualifyingScheme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecBFAlreadyPayingIntoQualifyingScheme.Validated
        EnableAlreadyPaidCheckBox()
    End Sub

    Private Sub mecBFAlreadyPayingIntoQualifyingScheme_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecBFAlreadyPayingIntoQualifyingScheme.Validating
        Dim blnCancel As Boolean = e.Cancel

        If ValidateControl("mecBFAlreadyPayingIntoQualifyingScheme") = False Then
            blnCancel = True
        End If
        e.Cancel = blnCancel
    End Sub

    Private Sub mecBFAlreadyPayingIntoAEScheme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecBFAlreadyPayingIntoAEScheme.Validated
        EnableAlreadyPaidCheckBox()
    End Sub

    ''' <summary>
    ''' The postponement, opted-out and ceased-contributions fields also call
    ''' EnableAlreadyPaidCheckBox. That method looks only at the two "already paying" date fields.
    ''' </summary>
    Private Sub mecPostponementDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecPostponementDate.Validated
        EnableAlreadyPaidCheckBox()
    End Sub

    Private Sub mecDateEmpLastOptedOut_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDateEmpLastOptedOut.Validated
        EnableAlreadyPaidCheckBox()
    End Sub

    Private Sub mecDateEmpCeasedContribs_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDateEmpCeasedContribs.Validated
        EnableAlreadyPaidCheckBox()
    End Sub

    ''' <summary>
    ''' Once populated, a change here marks both the AE pension and postponement sections and resets
    ''' the typed postponement date field to the DateEmpty() text.
    ''' </summary>
    Private Sub dtpPostponement_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dirty = True
        If Populated Then
            DirtyAEPension = True
            DirtyPostponement = True
            mecPostponementDate.Text = DateEmpty()
        End If
    End Sub

    ''' <summary>
    ''' Ticking "no postponement" disables the picker and switches it to a custom format of a single
    ''' space, so it shows blank. Unticking re-enables it in short date format. The click is
    ''' recorded in mblnNoPostponementClicked only after population, but Dirty is set either way.
    ''' </summary>
    Private Sub chkNoPostponement_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNoPostponement.CheckedChanged
        Try
            If Populated Then
                mblnNoPostponementClicked = True
            End If
            If chkNoPostponement.Checked Then
                dtpPostponement.Enabled = False
                dtpPostponement.Format = DateTimePickerFormat.Custom
                dtpPostponement.CustomFormat = " "
            Else
                dtpPostponement.Enabled = True
                dtpPostponement.Format = DateTimePickerFormat.Short
            End If
            Dirty = True
        Catch oException As Exception
            gobjMessage.DisplayExceptionError(oException)
        End Try
    End Sub

    ''' <summary>
    ''' The flags are set only after the form is populated. Switching between the two plan-type
    ''' options raises CheckedChanged on both buttons, and each sets the same flags.
    ''' </summary>
    Private Sub optPlanType1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPlanType1.CheckedChanged
        If Populated Then
            Dirty = True
            DirtyPrevEmp = True
        End If
    End Sub

    Private Sub optPlanType2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPlanType2.CheckedChanged
        If Populated Then
            Dirty = True
            DirtyPrevEmp = True
        End If
    End Sub

    Private Sub mecApprenticeshipEndDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecApprenticeshipEndDate.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Unlike most handlers here, this one sets Dirty and DirtyStaticData without checking
    ''' Populated, so text placed in the field while loading also marks the form.
    ''' </summary>
    Private Sub mecApprenticeshipEndDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecApprenticeshipEndDate.TextChanged
        Dirty = True
        DirtyStaticData = True
    End Sub

    ''' <summary>
    ''' A failed ValidateControl check cancels the focus change. A cancel already requested by
    ''' another handler is kept.
    ''' </summary>
    Private Sub mecApprenticeshipEndDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecApprenticeshipEndDate.Validating

        Dim blnCancel As Boolean = e.Cancel

        If ValidateControl("mecApprenticeshipEndDate") = False Then
            blnCancel = True
        Else

        End If

        e.Cancel = blnCancel

    End Sub

    ''' <summary>
    ''' Records the picker's value as PreSavePostponementDate only for a populated form in insert
    ''' mode. It is called from CloseUp and KeyUp, so it captures values the user picks or types,
    ''' not values set by code.
    ''' </summary>
    Private Sub SetPreSavePostponementDate()
        If Populated Then
            If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert Then
                PreSavePostponementDate = dtpPostponement.Value
            End If
        End If
    End Sub

    Private Sub dtpPostponement_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpPostponement.CloseUp
        SetPreSavePostponementDate()
    End Sub

    Private Sub dtpPostponement_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpPostponement.KeyUp
        SetPreSavePostponementDate()
    End Sub

    ''' <summary>
    ''' Only marks the form dirty. The pre-save date is updated by the CloseUp and KeyUp handlers
    ''' instead.
    ''' </summary>
    Private Sub dtpPostponement_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpPostponement.ValueChanged
        If Populated Then
            Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Dirty is set on every selection. After population, choosing an entry also flags the
    ''' postponement section and resets the typed postponement date to the DateEmpty() text.
    ''' </summary>
    Private Sub cboPostponementDate_SelectedIndexChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPostponementDate.SelectedIndexChanged
        Dirty = True
        If Populated Then
            DirtyPostponement = True
            mecPostponementDate.Text = DateEmpty()
        End If
    End Sub

    Private Sub mecPensionEndDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecPensionEndDate.MaskInputRejected

    End Sub

    Private Sub mecPensionEndDate_Validating1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecPensionEndDate.Validating
        Dim blnCancel As Boolean = e.Cancel

        If ValidateControl("mecPensionEndDate") = False Then
            blnCancel = True
        End If

        e.Cancel = blnCancel
    End Sub

    Private Sub mecDateJoined_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecDateJoined.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then sends the report password to the entered email address for the
    ''' current company. Any messages from the send are collected in colMessages. On failure, the
    ''' description of the first collected message is shown. Exceptions are displayed rather than
    ''' raised.
    ''' </summary>
    Private Sub btnEmailEmployeePassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmailEmployeePassword.Click
        Dim ofrmDisplayQuestion As New NORMEVEX.frmDisplayQuestion
        Dim ofrmDisplayMessage As New NORMEVEX.frmDisplayMessage
        Dim colCompanys As BRASAVEL.clsCompany = New BRASAVEL.clsCompany
        Dim colMessages As New List(Of BRASAVEL.clsBLLMessage)
        Try

            ofrmDisplayQuestion.strFormTitle = "Send Password Reminder?"
            ofrmDisplayQuestion.strMessage = "Are you sure you would like to send a password reminder to " & txtEmployeeEMailAddress.Text & "?"
            ofrmDisplayQuestion.strHyperlink = ""
            ofrmDisplayQuestion.ShowDialog()

            If ofrmDisplayQuestion.blnResult = True Then
                If BRASAVEL.Functions.clsEmail.SendReportPassword(gobjGlobalData.CurrentCompany.PKCompany, Me.txtEmployeeEMailAddress.Text, Me.txtEmailPassword.Text, colMessages) Then
                    ofrmDisplayMessage.strFormTitle = "Email reminder successfully sent"
                    ofrmDisplayMessage.strMessage = "Email reminder successfully sent to " & txtEmployeeEMailAddress.Text
                    ofrmDisplayMessage.strHyperlink = ""
                    ofrmDisplayMessage.ShowDialog()
                Else
                    ofrmDisplayMessage.strFormTitle = "Email reminder failed"
                    ofrmDisplayMessage.strMessage = "Unable to send email reminder to " & txtEmployeeEMailAddress.Text & Environment.NewLine & Environment.NewLine & "Failure Description: " & colMessages(0).MessageDescription
                    ofrmDisplayMessage.strHyperlink = ""
                    ofrmDisplayMessage.ShowDialog()
                End If
            End If
        Catch oException As Exception
            gobjMessage.DisplayExceptionError(oException)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the benefit in kind editor for a new entry, marked by a key of -1. An employee with no
    ''' key yet (zero or less) is saved first, with error messages suppressed, so the editor gets
    ''' the new employee key. The list view is then refreshed, and the caller's message-suppression
    ''' setting is restored.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddBenefitInKind.Click

        Dim frmBenefitInKind As New frmBenefitInKindType
        Dim blnSuppressEmployeeErrorMessages As Boolean = gobjGlobalData.SuppressEmployeeErrorMessages

        frmBenefitInKind.PKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

        If gobjGlobalData.CurrentEmployee.PKEmployee <= 0 Then
            blnSuppressEmployeeErrorMessages = gobjGlobalData.SuppressEmployeeErrorMessages
            ' The suppression is switched on only around the automatic save. The value taken
            ' before the save is written back at the end, whichever path ran.
            gobjGlobalData.SuppressEmployeeErrorMessages = True
            ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)
            frmBenefitInKind.PKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
            Dirty = True
        End If
        frmBenefitInKind.PKEmployeeBenefitInKind = -1

        frmBenefitInKind.ShowDialog()
        ' The list is reloaded after the modal editor closes, so entries added or changed in it
        ' appear at once.
        frmBenefitInKind = Nothing

        PopulateBenefitInKindListView()

        gobjGlobalData.SuppressEmployeeErrorMessages = blnSuppressEmployeeErrorMessages

    End Sub

    Private Sub lvwBenefitInKind_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwBenefitInKind.ColumnClick
        Dim colData As ColumnHeader = Me.lvwBenefitInKind.Columns.Item(e.Column)
    End Sub

End Class
