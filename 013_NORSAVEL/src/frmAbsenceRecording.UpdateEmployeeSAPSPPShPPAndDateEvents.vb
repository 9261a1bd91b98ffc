' Validates and saves the employee's adoption pay (SAP), paternity pay (OSPP) and shared parental
' pay (ShPP) records, and handles the absence list click and the date edit controls. Each Update
' function walks its own form-level collection (mcolEmployeeSAPs, mcolEmployeeSPPs,
' mcolEmployeeShPLs) in order. It checks each record's dates, collects messages in one string, and
' then inserts a record whose key is -1 or updates any other record through gobjVELRERIX.
' Successful saves are logged with InsertAuditRecord. The first record that fails validation or
' saving stops the loop; if that record was new, it is removed from the collection and
' ModificationMode returns to insert. The control handlers share the Dirty and Populated flags and
' call ValidateControl, so edits are tracked and checked before focus moves on.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VELRERIX

Partial Friend Class frmAbsenceRecording
    Inherits System.Windows.Forms.Form

    'SAP  (Statutory Adoption Pay)
    'SMP  (Statutory Maternity Pay)
    'SPP  (Statutory Paternity Pay)
    'SSP  (Statutory Sick Pay)
    'OSPP (Ordinary Statutory Paternity Pay)
    'ShPP (Shared Parental Pay)

    Private Function UpdateEmployeeSAP(ByVal vlngFKEmployee As Integer) As Boolean

        ' Any runtime error in the loop, including one raised inside the entity insert or update
        ' calls, jumps to ErrLabel and is raised again to the caller, so the caller gets an error
        ' rather than a False result.
        On Error GoTo ErrLabel

        Dim sngTotalWorkingDays As Single
        Dim lngCount As Integer
        Dim lngCounter As Integer
        Dim lobjClassSAP As clsEmployeeSAP
        Dim lblnDataToSave As Boolean
        Dim lobjErrors As clsTALMEVIKErrors
        Dim blnOK As Boolean
        Dim lstrMessage As String

        ' The message is cleared only once, before the loop, so text appended while checking one
        ' record is still present when the next record is checked.
        lstrMessage = ""

        ' If the collection is empty the loop body never runs and the function returns its default
        ' value of False.
        For Each lobjClassSAP In mcolEmployeeSAPs.CollectionObj

            ' Counts from 1, so lngCounter is the 1-based position of the current record, which
            ' Remove uses below if a new record must be dropped.
            lngCounter = lngCounter + 1

            With lobjClassSAP

                ' Each record starts as savable; a failed rule clears the flag but the remaining
                ' checks still run, so every message for the record is collected before anything
                ' is shown.
                lblnDataToSave = True

                'Mat Cert Issued can not be blank BUG 653
                If .MatchNotified = DateNotDefined() Then
                    ' The certificate date is required for every SAP record, whatever other dates
                    ' are filled in.
                    lstrMessage = lstrMessage & " - Date Certificate Issued required for SAP." & VB.vbNewLine
                    lblnDataToSave = False
                End If

                'If its not all expected date, Actual Date can not be blank
                If .ExpectedDate = DateNotDefined() And .ActualDate = DateNotDefined() Then
                    ' At least one of Expected or Actual must be present; unlike most messages
                    ' here, no new line is appended after this one.
                    lstrMessage = lstrMessage & " - Expected date or Actual Date required"
                    lblnDataToSave = False
                Else
                    ' Informational only: the notice is shown at once but lblnDataToSave is left
                    ' unchanged, so the record can still be saved.
                    If .NotifiedLeaveStart = DateNotDefined() And .ActualDate = DateNotDefined() Then
                        lstrMessage = lstrMessage & " - Leave Start is empty. This means that the employee intends to work up" & VB.vbNewLine & " to Expected Date." & VB.vbNewLine
                        DisplayInformationMessage(lstrMessage)
                    End If
                End If

                'Should check SAP date is within 14 days of Expected Date
                If .NotifiedLeaveStart <> DateNotDefined() Then
                    ' Example: Expected 15 March gives a limit of 1 March, so a Leave Start of 28
                    ' February is rejected and 1 March passes, because the comparison is strictly
                    ' less than.
                    If .NotifiedLeaveStart < DateAdd(DateInterval.Day, -14, .ExpectedDate) Then
                        lstrMessage = lstrMessage & " - Leave Start cannot be more than 2 weeks before Expected Date for SAP"
                        lblnDataToSave = False
                    End If

                    'Check Leave Start is not later than Actual Date BUG 629
                    If .NotifiedLeaveStart > .ActualDate And .ActualDate <> DateNotDefined() Then
                        lstrMessage = lstrMessage & " - Leave Start cannot be later than the Actual Date for SAP"
                        lblnDataToSave = False
                    End If
                End If

                ' Only a record with no failed rule reaches the database; a key of -1 marks a
                ' record that has not yet been inserted.
                If lblnDataToSave = True Then
                    'Save all the data
                    If .PKEmployeeSAP = -1 Then
                        ' The employee key is stamped on the object before the insert so the new
                        ' row belongs to the employee passed in.
                        .FKEmployee = vlngFKEmployee
                        ' The insert result becomes the function's value, and that value decides
                        ' below whether the loop moves on to the next record.
                        UpdateEmployeeSAP = gobjVELRERIX.TorteTecInsertEntity("EmployeeSAP", lobjClassSAP, -1)
                        If UpdateEmployeeSAP Then
                            ' The audit entry is written only when the insert reported success.
                            InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** INSERT Employee SAP Record - Expected Date : " & CStr(lobjClassSAP.ExpectedDate), "", "", gobjGlobalData.CurrentUser.UserName, False)
                        End If
                    Else
                        UpdateEmployeeSAP = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSAP", lobjClassSAP)
                        If UpdateEmployeeSAP Then
                            ' As with inserts, a change is audited only when the update succeeded.
                            InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** Change Employee SAP Record - Expected Date : " & CStr(lobjClassSAP.ExpectedDate), "", "", gobjGlobalData.CurrentUser.UserName, False)
                        End If
                    End If
                Else
                    ' Returning False stops the loop at this record, so later records in the
                    ' collection are not saved in this call.
                    UpdateEmployeeSAP = False
                    'Remove the record just added
                    If .PKEmployeeSAP = -1 Then
                        ' A new record that failed validation is dropped at its 1-based position
                        ' and the form goes back to insert mode, so the user can enter it again.
                        mcolEmployeeSAPs.Remove(lngCounter)
                        ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                    End If
                    ' All messages collected so far are shown together under a WARNING heading.
                    DisplayInformationMessage("WARNING:" & VB.vbNewLine & VB.vbNewLine & lstrMessage)
                End If

            End With

            ' The first failure, whether from validation or from the database call, ends
            ' processing of the collection.
            If Not UpdateEmployeeSAP Then
                Exit For
            End If

        Next lobjClassSAP

        ' Releases the loop references before the normal exit.
        lobjClassSAP = Nothing
        lobjErrors = Nothing

        Exit Function

ErrLabel:
        With Err
            ' Only errors whose Source is NORSAVEL are relabelled with this routine's name before
            ' being raised again to the caller. Errors from other sources keep their own Source.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.UpdateEmployeeSAP"
            ' The error number and description are passed on unchanged; only a NORSAVEL Source is
            ' replaced, as noted above.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        UpdateEmployeeSAP = blnOK

    End Function


    ''' <summary>
    ''' Validates and saves OSPP records using different date rules for birth and adoption cases,
    ''' chosen by the Adoption flag. It follows the same save, audit, remove-on-failure and
    ''' stop-on-first-failure pattern as the SAP routine.
    ''' </summary>
    Private Function UpdateEmployeeSPP(ByVal vlngFKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim lngCount As Integer
        Dim lngCounter As Integer
        Dim lobjClassSPP As clsEmployeeSPP
        Dim lblnDataToSave As Boolean
        Dim dtmMatchPlus49 As Date
        Dim lobjErrors As clsTALMEVIKErrors
        Dim blnOK As Boolean
        Dim lstrMessage As String

        lstrMessage = ""

        For Each lobjClassSPP In mcolEmployeeSPPs.CollectionObj

            lngCounter = lngCounter + 1

            With lobjClassSPP

                lblnDataToSave = True

                ' Birth case: an Expected Date is mandatory, and the Leave Start rules below apply
                ' only when a Leave Start was entered.
                If Not .Adoption Then
                    If .ExpectedDate = DateNotDefined() Then
                        lstrMessage = lstrMessage & " - Expected Date required." & VB.vbNewLine
                        lblnDataToSave = False
                    End If

                    If .NotifiedLeaveStart <> DateNotDefined() Then
                        ' Leave Start may not precede the Actual Date.
                        If .NotifiedLeaveStart < .ActualDate Then
                            lstrMessage = lstrMessage & " - Leave Start date cannot be before Actual Date for OSPP"
                            lstrMessage = lstrMessage & VB.vbNewLine
                            lblnDataToSave = False
                        End If

                        ' The comparison with the Expected Date applies only while no Actual Date
                        ' is known; once the Actual Date is set, the check against it above
                        ' applies instead.
                        If .NotifiedLeaveStart < .ExpectedDate And .ActualDate = DateNotDefined() Then 'Should check OSPP < expected date
                            lstrMessage = lstrMessage & " - Leave Start Date cannot be before Expected Date for OSPP."
                            lstrMessage = lstrMessage & VB.vbNewLine
                            lblnDataToSave = False
                        End If

                        ' The limit is the later of Actual+49 and Expected+49 days. Example:
                        ' Actual 10 January and Expected 1 January give 28 February and 19
                        ' February, so the limit is 28 February and a Leave Start of 1 March is
                        ' rejected.
                        dtmMatchPlus49 = DateAdd(DateInterval.Day, 49, .ActualDate)
                        If DateAdd(DateInterval.Day, 49, .ExpectedDate) > dtmMatchPlus49 Then
                            dtmMatchPlus49 = DateAdd(DateInterval.Day, 49, .ExpectedDate)
                        End If
                        ' In the birth case the 49-day limit applies only once an Actual Date
                        ' exists.
                        If .NotifiedLeaveStart > dtmMatchPlus49 And .ActualDate <> DateNotDefined() Then
                            lstrMessage = lstrMessage & " - Leave Start date cannot be later than 49 days after Actual Date"
                            lstrMessage = lstrMessage & VB.vbNewLine
                            lblnDataToSave = False
                        End If
                    End If
                Else
                    'Adoption/Match only cant have blank Match date
                    If .MatchNotified = DateNotDefined() Then
                        ' Adoption case: the certificate date held in MatchNotified is mandatory.
                        lstrMessage = lstrMessage & " - Date Certificate Issued required."
                        lstrMessage = lstrMessage & VB.vbNewLine
                        lblnDataToSave = False
                    End If

                    ' At least one of Expected or Actual must be present.
                    If .ExpectedDate = DateNotDefined() And .ActualDate = DateNotDefined() Then
                        lstrMessage = lstrMessage & "Either Actual Date or Expected Date required for OSPP."
                        lstrMessage = lstrMessage & VB.vbNewLine
                        lblnDataToSave = False
                    End If

                    If .NotifiedLeaveStart <> DateNotDefined() Then
                        ' Unlike the birth case, the adoption checks on Leave Start run whether or
                        ' not an Actual Date has been entered.
                        If .NotifiedLeaveStart < .ActualDate Then
                            lstrMessage = lstrMessage & " - Leave Start Date cannot be before Actual Date for OSPP."
                            lstrMessage = lstrMessage & VB.vbNewLine
                            lblnDataToSave = False
                        End If

                        'Expected date can be blank as long as Match date entered...BUG 619
                        If .NotifiedLeaveStart < .ExpectedDate Then
                            lstrMessage = lstrMessage & " - Leave Start date cannot be before Expected Date for OSPP."
                            lstrMessage = lstrMessage & VB.vbNewLine
                            lblnDataToSave = False
                        End If

                        ' Same later-of-two 49-day limit as the birth case, but here it applies
                        ' without requiring an Actual Date.
                        dtmMatchPlus49 = DateAdd(DateInterval.Day, 49, .ActualDate)
                        If DateAdd(DateInterval.Day, 49, .ExpectedDate) > dtmMatchPlus49 Then
                            dtmMatchPlus49 = DateAdd(DateInterval.Day, 49, .ExpectedDate)
                        End If
                        If .NotifiedLeaveStart > dtmMatchPlus49 Then
                            lstrMessage = lstrMessage & " - Leave Start date cannot be later than 49 days after Actual Date for OSPP"
                            lstrMessage = lstrMessage & VB.vbNewLine
                            lblnDataToSave = False
                        End If
                    End If
                End If

                If lblnDataToSave = True Then
                    ' A key of -1 means insert after stamping the employee key; any other key
                    ' means update.
                    If .PKEmployeeSPP = -1 Then
                        .FKEmployee = vlngFKEmployee
                        UpdateEmployeeSPP = gobjVELRERIX.TorteTecInsertEntity("EmployeeSPP", lobjClassSPP, -1)
                        If UpdateEmployeeSPP Then
                            InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** INSERT Employee OSPP Record - Expected Date : " & CStr(lobjClassSPP.ExpectedDate), "", "", gobjGlobalData.CurrentUser.UserName, False)
                        End If
                    Else
                        UpdateEmployeeSPP = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSPP", lobjClassSPP)
                        ' In the update path the audit entry is written whatever the update
                        ' returned, unlike the insert path.
                        InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** Change Employee OSPP Record  - Expected Date : " & CStr(lobjClassSPP.ExpectedDate), "", "", gobjGlobalData.CurrentUser.UserName, False)
                    End If
                    ' This replaces the collected text and is shown whenever validation passed,
                    ' whether or not the save itself succeeded.
                    lstrMessage = "Please retain self certificate provided by employee"
                    DisplayInformationMessage(lstrMessage)
                Else
                    ' Returning False stops the loop after the warning is shown.
                    UpdateEmployeeSPP = False
                    'Remove the record just added
                    If .PKEmployeeSPP = -1 Then
                        ' A failed new record is removed at its 1-based position and the form
                        ' returns to insert mode.
                        mcolEmployeeSPPs.Remove(lngCounter)
                        ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                    End If
                    DisplayInformationMessage("WARNING:" & VB.vbNewLine & VB.vbNewLine & lstrMessage)
                End If

            End With

            ' The first failure ends the loop, leaving later OSPP records unsaved.
            If Not UpdateEmployeeSPP Then
                Exit For
            End If

        Next lobjClassSPP

        lobjClassSPP = Nothing
        lobjErrors = Nothing

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.UpdateEmployeeSPP"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        UpdateEmployeeSPP = blnOK

    End Function


    ''' <summary>
    ''' Validates ShPP records with birth or adoption rules and saves them together with the partner
    ''' details they reference. A new record either inserts the first partner details entry and
    ''' links to its new key, or links to that entry's existing key. An existing record updates the
    ''' partner details and then the ShPP row.
    ''' </summary>
    Private Function UpdateEmployeeShPP(ByVal vlngFKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim sngTotalWorkingDays As Single
        Dim lngCount As Integer
        Dim lngCounter As Integer
        Dim lobjClassShPP As clsEmployeeSharedPL
        Dim lngPartnerDetailsCount As Integer
        Dim lblnDataToSave As Boolean
        Dim lobjClassPartnerDetails As clsPartnerDetails
        Dim lngPartnerDetailID As Long
        Dim lobjErrors As clsTALMEVIKErrors
        Dim blnOK As Boolean
        Dim lstrMessage As String

        lstrMessage = ""

        For Each lobjClassShPP In mcolEmployeeShPLs.CollectionObj

            lngCounter = lngCounter + 1

            With lobjClassShPP

                lblnDataToSave = True

                If Not .Adoption Then
                    ' Birth case: the Expected Date is mandatory.
                    If .ExpectedDateofBirthOrAdoption = DateNotDefined() Then
                        lstrMessage = lstrMessage & " - Expected Date required." & VB.vbNewLine
                        lblnDataToSave = False
                    End If

                    If .LeaveStartDate <> DateNotDefined() Then
                        ' Leave Start may not precede the Actual Date of birth.
                        If .LeaveStartDate < .ActualDateofBirthOrAdoption Then
                            lstrMessage = lstrMessage & " - Leave Start date cannot be before Actual Date for ShPP"
                            lstrMessage = lstrMessage & VB.vbNewLine
                            lblnDataToSave = False
                        End If

                        ' The Expected Date comparison applies only while no Actual Date has been
                        ' entered.
                        If .LeaveStartDate < .ExpectedDateofBirthOrAdoption And .ActualDateofBirthOrAdoption = DateNotDefined() Then
                            lstrMessage = lstrMessage & " - Leave Start Date cannot be before Expected Date for ShPP."
                            lstrMessage = lstrMessage & VB.vbNewLine
                            lblnDataToSave = False
                        End If
                    End If

                Else

                    ' For adoption, the Actual date field must be filled in; the message shown
                    ' refers to it as the certificate date.
                    If .ActualDateofBirthOrAdoption = DateNotDefined() Then
                        lstrMessage = lstrMessage & " - Date Certificate Issued required."
                        lstrMessage = lstrMessage & VB.vbNewLine
                        lblnDataToSave = False
                    End If

                    ' Because a missing Actual Date has already failed above, this adds a second
                    ' message only when both dates are empty.
                    If .ExpectedDateofBirthOrAdoption = DateNotDefined() And .ActualDateofBirthOrAdoption = DateNotDefined() Then
                        lstrMessage = lstrMessage & "Either Actual Date or Expected Date required for ShPP."
                        lstrMessage = lstrMessage & VB.vbNewLine
                        lblnDataToSave = False
                    End If

                    ' In the adoption branch the Leave Start checks run only when an Expected Date
                    ' is set and a Leave Start was entered.
                    If .ExpectedDateofBirthOrAdoption <> DateNotDefined() And .LeaveStartDate <> DateNotDefined() Then
                        If .LeaveStartDate < .ActualDateofBirthOrAdoption Then
                            lstrMessage = lstrMessage & " - Leave Start Date cannot be before Actual Date for ShPP."
                            lstrMessage = lstrMessage & VB.vbNewLine
                            lblnDataToSave = False
                        End If

                        If .LeaveStartDate < .ExpectedDateofBirthOrAdoption Then
                            lstrMessage = lstrMessage & " - Leave Start date cannot be before Expected Date for ShPP."
                            lstrMessage = lstrMessage & VB.vbNewLine
                            lblnDataToSave = False
                        End If
                    End If

                End If

                If lblnDataToSave = True Then
                    If .PKEmployeeSharedPL = -1 Then
                        ' The employee key is stamped before either insert path below.
                        .FKEmployee = vlngFKEmployee

                        'Only 1 entry !!! Check for partner details already existing
                        If mcolEmployeeShPLs.Count = 1 Then
                            'BUG 521 SAVE PARTNER CHANGES TO DB
                            mcolPartnerDetailss(1).FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                            ' Partner details are inserted first; lngPartnerDetailID is read after
                            ' the call and its value becomes the ShPP record's FKPartnerDetails
                            ' before the ShPP insert, so the new ShPP row points at the new
                            ' partner row.
                            If gobjVELRERIX.TorteTecInsertEntity("PartnerDetails", mcolPartnerDetailss(1), lngPartnerDetailID) Then
                                .FKPartnerDetails = lngPartnerDetailID
                                UpdateEmployeeShPP = gobjVELRERIX.TorteTecInsertEntity("EmployeeSharedPL", lobjClassShPP, -1)
                                If UpdateEmployeeShPP Then
                                    InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** INSERT Employee ShPP Record - Expected Date : " & CStr(lobjClassShPP.ExpectedDateofBirthOrAdoption), "", "", gobjGlobalData.CurrentUser.UserName, False)
                                End If
                            Else
                                ' The ShPP record is not inserted here. Since this path runs only
                                ' when the collection holds a single record, the function value
                                ' has not yet been set and stays False, which ends the loop.
                                DisplayValidationMessage("There was a problem inserting partner details.")
                            End If

                        Else
                            ' With more than one ShPP record, the new record reuses the key
                            ' already held on the first partner details entry instead of inserting
                            ' partner details again.
                            .FKPartnerDetails = mcolPartnerDetailss(1).PKPartnerDetails
                            UpdateEmployeeShPP = gobjVELRERIX.TorteTecInsertEntity("EmployeeSharedPL", lobjClassShPP, -1)
                            If UpdateEmployeeShPP Then
                                ' The insert is audited only on success, as in the single-record
                                ' path.
                                InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** INSERT Employee ShPP Record - Expected Date : " & CStr(lobjClassShPP.ExpectedDateofBirthOrAdoption), "", "", gobjGlobalData.CurrentUser.UserName, False)
                            End If
                        End If
                    Else
                        'BUG 521 UPDATE PARTNER CHANGES DIRECT TO DB
                        UpdateEmployeeShPP = gobjVELRERIX.TorteTecUpdateEntity("PartnerDetails", mcolPartnerDetailss(1))
                        ' Partner details are written before the ShPP record. The value returned
                        ' is True only if both the partner update and this ShPP update succeed.
                        UpdateEmployeeShPP = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSharedPL", lobjClassShPP) And UpdateEmployeeShPP
                        'Audit changes every time
                        InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** Change Employee ShPP Record  - Expected Date : " & CStr(lobjClassShPP.ExpectedDateofBirthOrAdoption), "", "", gobjGlobalData.CurrentUser.UserName, False)
                    End If
                Else
                    ' Validation failed: return False so the loop stops at this record.
                    UpdateEmployeeShPP = False
                    'Remove the record just added
                    If .PKEmployeeSharedPL = -1 Then
                        ' A new record that failed validation is dropped at its 1-based position
                        ' and the form returns to insert mode.
                        mcolEmployeeShPLs.Remove(lngCounter)
                        ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                    End If
                    ' The collected messages are shown together under a WARNING heading.
                    DisplayInformationMessage("WARNING:" & VB.vbNewLine & VB.vbNewLine & lstrMessage)
                End If

            End With

            ' The first failure, from validation or from either database call, ends the loop.
            If Not UpdateEmployeeShPP Then
                Exit For
            End If

        Next lobjClassShPP

        lobjClassShPP = Nothing
        lobjErrors = Nothing

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.UpdateEmployeeShPP"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        UpdateEmployeeShPP = blnOK

    End Function

    ''' <summary>
    ''' Fills the edit controls from the chosen record, then sets which of the adoption, certificate
    ''' and stillborn controls can be edited for the record's absence type. In every listed case the
    ''' basic pay adjustment label and all three option buttons are enabled.
    ''' </summary>
    Private Sub lvwAbsence_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)

        'Fill the controls with the current record's contents
        Call PopulateCurrentAbsence()

        ' Indexes 0 to 3 stand for SAP, SMP, SPP and ShPP; any other index, such as -1 after
        ' ClearEditLineAbsence, leaves the controls as they were.
        Select Case cboAbsenceType.SelectedIndex
            Case 0 'SAP

                ' For SAP, adoption is display-only while the certificate date can be edited.
                ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(mecDateCertificateIssued, qgControlTypeEnum.qgControlTypeEdit)

                ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypedisplay)

                lblBasicAdjustment.Enabled = True
                optBasicPayAdjustment(0).Enabled = True
                optBasicPayAdjustment(1).Enabled = True
                optBasicPayAdjustment(2).Enabled = True

            Case 1 'SMP

                ' For SMP, adoption and the certificate date are display-only, and only the
                ' stillborn flag can be edited.
                ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourControl(mecDateCertificateIssued, qgControlTypeEnum.qgControlTypedisplay)

                ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypeEdit)

                lblBasicAdjustment.Enabled = True
                optBasicPayAdjustment(0).Enabled = True
                optBasicPayAdjustment(1).Enabled = True
                optBasicPayAdjustment(2).Enabled = True

            Case 2 'SPP

                ' For SPP, all three controls can be edited.
                ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourControl(mecDateCertificateIssued, qgControlTypeEnum.qgControlTypeEdit)

                ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypeEdit)

                lblBasicAdjustment.Enabled = True

                optBasicPayAdjustment(0).Enabled = True
                optBasicPayAdjustment(1).Enabled = True
                optBasicPayAdjustment(2).Enabled = True

            Case 3 'ShPP
                ' ShPP uses the same editable set as SPP.
                ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypeEdit)

                ShowControlColourControl(mecDateCertificateIssued, qgControlTypeEnum.qgControlTypeEdit)

                ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypeEdit)


                lblBasicAdjustment.Enabled = True
                optBasicPayAdjustment(0).Enabled = True
                optBasicPayAdjustment(1).Enabled = True
                optBasicPayAdjustment(2).Enabled = True

        End Select

    End Sub

    ''' <summary>
    ''' Empties every edit control so a new absence can be typed in, and returns True when no error
    ''' is raised.
    ''' </summary>
    Private Function ClearEditLineAbsence() As Boolean

        On Error GoTo ErrLabel

        Dim lobjErrors As clsTALMEVIKErrors
        Dim blnOK As Boolean

        blnOK = True

        'Clear the controls on the form so new item can be entered

        cboAbsenceType.SelectedIndex = -1

        ' For each masked date field, the mask is removed, the text is emptied, and then DateMask
        ' is put back, leaving the field blank but still set up for date entry; each Text change
        ' also fires its TextChanged handler.
        mecActualDate.Mask = ""
        mecActualDate.Text = ""
        mecActualDate.Mask = DateMask

        mecExpectedDate.Mask = ""
        mecExpectedDate.Text = ""
        mecExpectedDate.Mask = DateMask

        mecLeaveStart.Mask = ""
        mecLeaveStart.Text = ""
        mecLeaveStart.Mask = DateMask

        mecDateCertificateIssued.Mask = ""
        mecDateCertificateIssued.Text = ""
        mecDateCertificateIssued.Mask = DateMask

        ' A new entry starts with Adoption ticked, while the entitlement-stopped and
        ' self-certificate boxes start unticked.
        chkAdoption.CheckState = System.Windows.Forms.CheckState.Checked

        mecDateEntitlementStopped.Mask = ""
        mecDateEntitlementStopped.Text = ""
        mecDateEntitlementStopped.Mask = DateMask

        chkEntitlementStopped.CheckState = System.Windows.Forms.CheckState.Unchecked

        chkSelfCertProvided.CheckState = System.Windows.Forms.CheckState.Unchecked

        ' The qualifying week label has no mask and is simply blanked.
        lblQualifyingWeek.Text = ""

        ClearEditLineAbsence = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.ClearEditLineAbsence"
            .Raise(Err.Number, .Source, Err.Description)
        End With

        ClearEditLineAbsence = blnOK

    End Function

    Private Sub mecActualDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecActualDate.GotFocus
        ' Calls SelectMaskedEditText with 0 each time the field receives focus.
        SelectMaskedEditText(mecActualDate, 0)
    End Sub

    Private Sub mecActualDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecActualDate.TextChanged
        ' TextChanged also fires for changes made in code, such as when the form is cleared or
        ' loaded, so those changes set Dirty as well.
        Dirty = True

    End Sub

    Private Sub mecActualDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecActualDate.Enter

        SelectMaskedEditText(mecActualDate, 0)
        With mecActualDate
            'If it cant be tabbed into or clicked on then prevent the cursor from entering it
            If Not .TabStop Then
                .Enabled = False
            End If
        End With
    End Sub

    Private Sub mecActualDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecActualDate.Leave


        On Error GoTo ErrLabel

        With mecActualDate

            'On Lost focus return to original state
            If Not .TabStop Then
                ' Undoes the disabling done on Enter, so a field that is not a tab stop still
                ' shows as enabled when it does not have focus.
                .Enabled = True
            End If

        End With

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.mecExpectedDate_Leave"
            ' Errors from this handler are raised to the caller with a relabelled Source when it
            ' is NORSAVEL.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub mecActualDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecActualDate.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        ' When ValidateControl returns False, Cancel is set, which in Windows Forms keeps focus in
        ' the field until its value passes.
        Cancel = Not ValidateControl("mecActualDate")
        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' Subscribed to the drag feedback event but performs no action.
    ''' </summary>
    Private Sub mecDateCertificateIssued_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles mecDateCertificateIssued.GiveFeedback

    End Sub

    Private Sub mecDateCertificateIssued_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateCertificateIssued.TextChanged
        ' Any change to the certificate date, by the user or in code, sets Dirty.
        Dirty = True

    End Sub

    Private Sub mecDateCertificateIssued_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateCertificateIssued.Enter

        SelectMaskedEditText(mecDateCertificateIssued, 0)

        With mecDateCertificateIssued
            'If it cant be tabbed into or clicked on then prevent the cursor from entering it
            If Not .TabStop Then
                ' As with the Actual Date field, entry into a field that is not a tab stop
                ' disables it until Leave.
                .Enabled = False
            End If
        End With
    End Sub

    Private Sub mecDateCertificateIssued_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateCertificateIssued.Leave
        With mecDateCertificateIssued

            'On Lost focus return to original state
            If Not .TabStop Then
                ' Enables the field again on leaving, reversing the disabling done on Enter.
                .Enabled = True
            End If
        End With
    End Sub

    Private Sub mecDateCertificateIssued_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecDateCertificateIssued.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        ' The certificate date must pass ValidateControl before focus can move on.
        Cancel = Not ValidateControl("mecDateCertificateIssued")
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub mecDateEntitlementStopped_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDateEntitlementStopped.GotFocus
        ' Calls SelectMaskedEditText with 0 each time the field receives focus.
        SelectMaskedEditText(mecDateEntitlementStopped, 0)
    End Sub

    Private Sub mecDateEntitlementStopped_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateEntitlementStopped.TextChanged
        ' Changes to the entitlement-stopped date set Dirty.
        Dirty = True
    End Sub

    Private Sub mecDateEntitlementStopped_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecDateEntitlementStopped.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        ' Blocks leaving the field while ValidateControl rejects its value.
        Cancel = Not ValidateControl("mecDateEntitlementStopped")
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub mecExpectedDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecExpectedDate.GotFocus
        ' Calls SelectMaskedEditText with 0 each time the field receives focus.
        SelectMaskedEditText(mecExpectedDate, 0)
    End Sub

    Private Sub mecExpectedDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecExpectedDate.TextChanged
        Dirty = True
        ' When Populated is False, each change to the Expected Date also runs the field's Leave
        ' handler straight away, passing a new empty EventArgs, instead of waiting for focus to
        ' leave. When Populated is True, a change only sets Dirty.
        If Not Populated Then
            mecExpectedDate_Leave(mecExpectedDate, New System.EventArgs())
        End If
    End Sub

    Private Sub mecExpectedDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecExpectedDate.Enter

        SelectMaskedEditText(mecExpectedDate, 0)

        With mecExpectedDate
            'If it cant be tabbed into or clicked on then prevent the cursor from entering it
            If Not .TabStop Then
                ' Same rule as the other date fields: a field that is not a tab stop is disabled
                ' when the cursor enters it.
                .Enabled = False
            End If
        End With
    End Sub

End Class
