' Drives the absence-recording form's SMP handling: one routine decides which controls are
' enabled, editable or visible, and the other validates and saves the SMP records held in
' mcolEmployeeSMPs. EnableControls works in three steps: first the form state (default or
' modification), then the selected absence type, then the adoption checkbox and the insert mode.
' Because the type step runs after the state step, its settings win where both touch the same
' control. UpdateEmployeeSMP walks the collection in order and keeps a running count that serves
' as each record's position in that same collection. Each record is inserted or updated through
' gobjVELRERIX and followed by an audit record. Processing stops at the first record that fails
' validation or saving.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports VELRERIX

Partial Friend Class frmAbsenceRecording
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' enable appropriate controls based on the type of absence and form state
    ''' </summary>
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        ' Only the default and modification states are handled. Any other state leaves the buttons
        ' and the list exactly as they were.
        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault

                lblExpectedDate.Text = "Expected Date"

                lblActualDate.Enabled = True
                mecActualDate.Enabled = True

                lblSMPStartDate.Text = "SMP Start Date"

                cmdAddNew.Enabled = True

                ' Delete is offered only when the list holds at least one item, because with an
                ' empty list there is nothing to delete.
                If lvwAbsence.SelectedItems Is Nothing Or lvwAbsence.Items.Count = 0 Then
                    cmdDelete.Enabled = False
                Else
                    cmdDelete.Enabled = True
                End If
                ' In the default state no edit is pending, so Save and Undo stay off.
                cmdSave.Enabled = False
                cmdUndo.Enabled = False

                With lvwAbsence
                    ' Keeping HideSelection False leaves the current row highlighted even when the
                    ' list loses focus, so the user can still see which record is selected.
                    .HideSelection = False
                    .Enabled = True
                End With

            Case qgFormStateEnum.qgFormStateModification

                cmdAddNew.Enabled = False
                cmdDelete.Enabled = False

                cmdUndo.Enabled = True
                cmdSave.Enabled = True

                ' During modification the list is disabled, so the user cannot switch to another
                ' record in the middle of an edit.
                With lvwAbsence
                    .FullRowSelect = True
                    .HideSelection = True
                    .Enabled = False
                End With

        End Select

        ' Type-specific layout keyed on the combo index. Index -1 means no type is chosen yet.
        ' Because this step runs after the state step, setting cmdSave.Enabled to False here
        ' overrides the True set by modification state.
        Select Case cboAbsenceType.SelectedIndex

            Case -1
                ' With no absence type chosen, every type-specific field is display-only and the
                ' SMP dates are disabled, so nothing meaningful can be entered or saved.
                ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(mecDateCertificateIssued, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(mecActualDate, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(mecDateEntitlementStopped, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(mecExpectedDate, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(mecLeaveStart, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(chkEntitlementStopped, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(chkMATB1, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(chkCertificate, qgControlTypeEnum.qgControlTypedisplay)
                optBasicPayAdjustment(0).Enabled = False
                optBasicPayAdjustment(1).Enabled = False
                optBasicPayAdjustment(2).Enabled = False
                lblBasicAdjustment.Enabled = False
                lblDateEntitlementStopped.Enabled = False
                cmdSave.Enabled = False
                lblKITSplitDays.Enabled = False
                ShowControlColourControl(txtKITDaysTaken, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(chkSelfCertProvided, qgControlTypeEnum.qgControlTypedisplay)
                cmdPartnersInfo.Enabled = False
                lblSMPStartDate.Enabled = False
                lblReturnToWorkDate.Enabled = False
                mecSMPStartDate.Enabled = False
                mecReturnToWorkDate.Enabled = False

                ' Adjust control for Split Days taken
                lblKITSplitDays.Text = "Kit days taken"
                txtKITDaysTaken.Visible = True
                txtSplitDaysTaken.Visible = False
                chkDeclarationProvided.Visible = False
                chkCertificate.Visible = True

            Case 0
                ' Index 0 forces the adoption box on and makes it display-only, so the user cannot
                ' clear it. That checked state later makes the certificate date editable in the
                ' check after this Select.
                chkAdoption.CheckState = System.Windows.Forms.CheckState.Checked
                ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(mecActualDate, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecDateEntitlementStopped, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecExpectedDate, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecLeaveStart, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(chkEntitlementStopped, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkMATB1, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(chkCertificate, qgControlTypeEnum.qgControlTypedisplay)
                optBasicPayAdjustment(0).Enabled = True
                optBasicPayAdjustment(1).Enabled = True
                optBasicPayAdjustment(2).Enabled = True
                lblBasicAdjustment.Enabled = True
                ShowControlColourControl(txtKITDaysTaken, qgControlTypeEnum.qgControlTypedisplay)
                lblKITSplitDays.Enabled = True
                ShowControlColourControl(txtKITDaysTaken, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkSelfCertProvided, qgControlTypeEnum.qgControlTypedisplay)
                cmdPartnersInfo.Enabled = False
                lblSMPStartDate.Enabled = False
                lblReturnToWorkDate.Enabled = False
                mecSMPStartDate.Enabled = False
                mecReturnToWorkDate.Enabled = False
                btnSMPForecast.Visible = False

                ' Adjust control for Split Days taken
                lblKITSplitDays.Text = "Kit days taken"
                txtKITDaysTaken.Visible = True
                txtSplitDaysTaken.Visible = False
                chkDeclarationProvided.Visible = False
                chkCertificate.Visible = True

            Case 1

                ' Index 1 differs from index 0 in three ways: still-birth and MATB1 become
                ' editable, adoption is left as the user set it, and it is the only type that
                ' shows btnSMPForecast.
                ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(mecActualDate, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecDateEntitlementStopped, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecExpectedDate, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecLeaveStart, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkEntitlementStopped, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkMATB1, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkCertificate, qgControlTypeEnum.qgControlTypedisplay)
                optBasicPayAdjustment(0).Enabled = True
                optBasicPayAdjustment(1).Enabled = True
                optBasicPayAdjustment(2).Enabled = True
                lblBasicAdjustment.Enabled = True
                ShowControlColourControl(txtKITDaysTaken, qgControlTypeEnum.qgControlTypedisplay)
                lblKITSplitDays.Enabled = True
                ShowControlColourControl(txtKITDaysTaken, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkSelfCertProvided, qgControlTypeEnum.qgControlTypedisplay)
                cmdPartnersInfo.Enabled = False
                lblSMPStartDate.Enabled = False
                lblReturnToWorkDate.Enabled = False
                mecSMPStartDate.Enabled = False
                mecReturnToWorkDate.Enabled = False
                btnSMPForecast.Visible = True

                ' Adjust control for Split Days taken
                lblKITSplitDays.Text = "Kit days taken"
                txtKITDaysTaken.Visible = True
                txtSplitDaysTaken.Visible = False
                chkDeclarationProvided.Visible = False
                chkCertificate.Visible = True

            Case 2

                ' Index 2 lets the user set adoption. The certificate checkbox is editable only
                ' while adoption is unchecked, so it reflects the box's state at the moment this
                ' routine runs.
                ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecActualDate, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecDateEntitlementStopped, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecExpectedDate, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecLeaveStart, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkEntitlementStopped, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkMATB1, qgControlTypeEnum.qgControlTypedisplay)
                If chkAdoption.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    ShowControlColourControl(chkCertificate, qgControlTypeEnum.qgControlTypeEdit)
                Else
                    ShowControlColourControl(chkCertificate, qgControlTypeEnum.qgControlTypedisplay)
                End If
                optBasicPayAdjustment(0).Enabled = True
                optBasicPayAdjustment(1).Enabled = True
                optBasicPayAdjustment(2).Enabled = True
                lblBasicAdjustment.Enabled = True
                lblKITSplitDays.Enabled = True
                ShowControlColourControl(txtKITDaysTaken, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkSelfCertProvided, qgControlTypeEnum.qgControlTypedisplay)
                cmdPartnersInfo.Enabled = False
                lblSMPStartDate.Enabled = False
                lblReturnToWorkDate.Enabled = False
                mecSMPStartDate.Enabled = False
                mecReturnToWorkDate.Enabled = False
                btnSMPForecast.Visible = False

                ' Adjust control for Split Days taken
                lblKITSplitDays.Text = "Kit days taken"
                txtKITDaysTaken.Visible = True
                txtSplitDaysTaken.Visible = False
                chkDeclarationProvided.Visible = False
                chkCertificate.Visible = True

            Case 3

                ' Index 3 replaces the KIT days box with the split-days box under a relabelled
                ' caption and shows the declaration checkbox in place of the certificate checkbox.
                ' It is also the only type that enables cmdPartnersInfo.
                ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecActualDate, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecDateEntitlementStopped, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecExpectedDate, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecLeaveStart, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(chkEntitlementStopped, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(chkMATB1, qgControlTypeEnum.qgControlTypedisplay)
                If chkAdoption.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    ShowControlColourControl(chkCertificate, qgControlTypeEnum.qgControlTypedisplay)
                Else
                    ShowControlColourControl(chkCertificate, qgControlTypeEnum.qgControlTypedisplay)
                End If
                optBasicPayAdjustment(0).Enabled = True
                optBasicPayAdjustment(1).Enabled = True
                optBasicPayAdjustment(2).Enabled = True
                lblBasicAdjustment.Enabled = True
                lblKITSplitDays.Enabled = True
                ShowControlColourControl(txtSplitDaysTaken, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(chkSelfCertProvided, qgControlTypeEnum.qgControlTypedisplay)
                cmdPartnersInfo.Enabled = True
                lblSMPStartDate.Enabled = False
                lblReturnToWorkDate.Enabled = False
                mecSMPStartDate.Enabled = False
                mecReturnToWorkDate.Enabled = False
                btnSMPForecast.Visible = False

                ' Adjust control for Split Days taken
                lblKITSplitDays.Text = "Split days taken"
                txtKITDaysTaken.Visible = False
                ' Fixed pixel positions move the split-days box and the declaration checkbox onto
                ' the spots used by the controls they replace. Other types only hide these
                ' controls and do not move them back.
                txtSplitDaysTaken.Top = 234
                txtSplitDaysTaken.Left = 411
                txtSplitDaysTaken.Visible = True

                chkDeclarationProvided.Visible = True
                chkCertificate.Visible = False
                chkDeclarationProvided.Left = 10
                chkDeclarationProvided.Top = 237

        End Select

        ' The certificate-issued date follows the adoption box for every type, including the box
        ' that index 0 forced on above.
        If chkAdoption.CheckState = System.Windows.Forms.CheckState.Checked Then
            ShowControlColourControl(mecDateCertificateIssued, qgControlTypeEnum.qgControlTypeEdit)
        Else
            ShowControlColourControl(mecDateCertificateIssued, qgControlTypeEnum.qgControlTypedisplay)
        End If

        ' The absence type can be chosen only while a new record is being inserted. An existing
        ' record keeps its type.
        If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then

            ShowControlColourcbo(cboAbsenceType, qgControlTypeEnum.qgControlTypeEdit)
        Else
            ShowControlColourcbo(cboAbsenceType, qgControlTypeEnum.qgControlTypedisplay)
        End If

        ' Whatever the type branch set, both day-count boxes end up display-only.
        ShowControlColourTextBox(txtKITDaysTaken, qgControlTypeEnum.qgControlTypedisplay)
        ShowControlColourControl(txtSplitDaysTaken, qgControlTypeEnum.qgControlTypedisplay)

    End Sub
    ''' <summary>
    ''' save the absence information to db
    ''' </summary>
	Private Function UpdateEmployeeSMP(ByVal vlngFKEmployee As Integer) As Boolean

        ' Any runtime error jumps to the handler at the end, which raises it again. In that case
        ' the caller gets the error rather than a Boolean result.
        On Error GoTo UpdateEmployeeSMP_ERR

        Dim objQTACerrors As clsTALMEVIKErrors
        Dim objemployeeSMP As clsEmployeeSMP
        Dim strMessage As String
        Dim blnOk As Boolean
        ' Receives the key produced by the insert call, which is then copied back onto the
        ' collection item.
        Dim lngPKEmployeeSMP As Long
        ' Counts loop passes, so it holds the position of the current record in mcolEmployeeSMPs.
        ' That position is used for the key write-back and for Remove.
        Dim lngItemCount As Integer
        Dim datExpectedSmpDate As Date
        ' The message is cleared once per call, not once per record. Text added while checking an
        ' earlier record, such as the leave-start note, is still present in a later record's
        ' warning.
        strMessage = ""

        For Each objemployeeSMP In mcolEmployeeSMPs.CollectionObj
            lngItemCount = lngItemCount + 1
            With objemployeeSMP
                ' Each record starts as valid, and any failed check below turns it invalid.
                blnOk = True

                ' It's only men who cannot claim SMP
                If gobjGlobalData.CurrentEmployee.Gender = qgGenderEnum.qgGenderMale Then
                    ' The gender test uses the current employee rather than the record, so it
                    ' fires on the first pass. Exit Function then returns the default False
                    ' without saving anything. With an empty collection the loop never runs and
                    ' the result is also False.
                    DisplayInformationMessage("Men cannot claim SMP")
                    blnOk = False
                    Exit Function
                End If

                ' Expected date content and sensibility checks
                datExpectedSmpDate = .ExpectedDate
                ' Steps back one day at a time to the Sunday on or before the expected date;
                ' Weekday returns 1 for Sunday when Sunday is the first day. For example, a
                ' Wednesday moves back 3 days. That Sunday is the base for the 11- and 16-week
                ' limits below.
                Do While Weekday(datExpectedSmpDate, FirstDayOfWeek.Sunday) <> 1
                    datExpectedSmpDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, datExpectedSmpDate)
                Loop
                ' A missing expected date blocks the save. The leave-start range checks below
                ' still run against the Sunday computed from it.
                If .ExpectedDate = DateNotDefined() Then
                    strMessage = strMessage & " - Expected date required" & vbNewLine
                    blnOk = False
                Else
                    ' Leave start can be empty - this means that the intention is to work up to the expected date
                    If .NotifiedLeaveStart = DateNotDefined() And .ActualDate = DateNotDefined() Then
                        strMessage = strMessage & " - Leave Start is empty. This means that the employee intends to work up" & vbNewLine & " to Expected Date." & vbNewLine
                        DisplayInformationMessage(strMessage)
                    End If

                    If .ActualDate <> DateNotDefined() Then
                        ' An actual date more than 180 days before the expected date blocks the
                        ' save. For example, an expected date 200 days after the actual date is
                        ' rejected.
                        If .ActualDate < DateAdd(Microsoft.VisualBasic.DateInterval.Day, -180, .ExpectedDate) Then
                            strMessage = strMessage & " - Check expected date" & vbNewLine
                            blnOk = False
                        End If
                    End If
                End If

                ' Leave should not be before 11 weeks prior to Expected Date for SMP

                If .NotifiedLeaveStart < DateAdd(Microsoft.VisualBasic.DateInterval.Day, -77, datExpectedSmpDate) And .NotifiedLeaveStart <> DateNotDefined() And .StillBirth = False Then
                    strMessage = strMessage & " -  Leave Start cannot be more than 11 weeks before Expected Date for SMP"
                    strMessage = strMessage & vbNewLine
                    blnOk = False
                ElseIf .NotifiedLeaveStart < DateAdd(Microsoft.VisualBasic.DateInterval.Day, -112, datExpectedSmpDate) And .NotifiedLeaveStart <> DateNotDefined() And .StillBirth = True Then
                    strMessage = strMessage & " -  Leave Start cannot be more than 16 weeks before Expected Date for SMP"
                    strMessage = strMessage & vbNewLine
                    blnOk = False
                End If

                ' This is informational only and does not affect blnOk.
                If .ActualDate < .NotifiedLeaveStart Then
                    DisplayInformationMessage("You must keep any medical evidence of pregnancy provided by the employee")
                End If

                If blnOk = True Then
                    ' A key of -1 marks a record that is not yet in the database. It is linked to
                    ' the employee passed in and inserted.
                    If .PKEmployeeSMP = -1 Then
                        objemployeeSMP.FKEmployee = vlngFKEmployee
                        blnOk = gobjVELRERIX.TorteTecInsertEntity("EmployeeSMP", objemployeeSMP, lngPKEmployeeSMP)

                        If blnOk Then
                            ' The audit record is written only after a successful insert. The new
                            ' key is then copied onto the collection item at the same position.
                            InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** INSERT Employee SMP Record" & " - Expected Date : " & CStr(objemployeeSMP.ExpectedDate), "", "", gobjGlobalData.CurrentUser.UserName, False)

                            ' Set the PK of the new object (so that the object in the collection has the correct PK)
                            mcolEmployeeSMPs(lngItemCount).PKEmployeeSMP = lngPKEmployeeSMP
                        End If
                    Else
                        ' On update, the audit record is written regardless of whether the update
                        ' call succeeded.
                        blnOk = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSMP", objemployeeSMP)
                        InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** Change Employee SMP Record " & " - Expected Date : " & CStr(objemployeeSMP.ExpectedDate), "", "", gobjGlobalData.CurrentUser.UserName, False)
                    End If
                Else
                    blnOk = False
                    ' A new record that fails validation is removed from the collection and the
                    ' form returns to insert mode, so the user can re-enter it. An existing record
                    ' that fails stays in the collection unchanged.
                    If .PKEmployeeSMP = -1 Then
                        ' if the record is to be inserted and there is incomplete information remove it from the collection to allow editing
                        mcolEmployeeSMPs.Remove(lngItemCount)
                        ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                    End If
                    ' The warning shows every message gathered so far in this call, not only the
                    ' one for this record.
                    DisplayInformationMessage("WARNING" & ":" & vbNewLine & vbNewLine & strMessage)
                End If
            End With
            ' The first failure ends the loop. Records already written stay saved, and later
            ' records are not attempted.
            If Not blnOk Then Exit For
        Next

        ' The result reflects only the last record processed, which is the failing one if the loop
        ' was cut short.
        UpdateEmployeeSMP = blnOk

        'Tidy up
        objemployeeSMP = Nothing
        objQTACerrors = Nothing

        Exit Function

' No saved record is rolled back here, so some records may already be written when the error
' propagates.
UpdateEmployeeSMP_ERR:

        With Err
            ' Only errors whose source is NORSAVEL, compared without case, are renamed. Other
            ' errors are raised again with their own source.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.UpdateEmployeeSMP"
            ' The error is raised again with its original number and description, so the caller
            ' sees the same error with the adjusted source.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Class
