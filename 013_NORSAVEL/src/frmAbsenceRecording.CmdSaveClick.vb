' Copies the absence record entered on this form into the form's in-memory collections. The
' absence type list picks one of four kinds: index 0 is SAP, 1 is SMP, 2 is OSPP (going by its
' messages) and 3 is shared leave, which also writes a partner record. In update mode the key
' stored on the selected list row picks an existing entry to overwrite. In any other mode a new
' entry is added with primary key -1. Three flags (blnValid, blnSave, blnOK) then decide whether
' the employee's pay status is written through gobjVELRERIX and whether ModificationActions is
' asked to save.
Imports VELRERIX

Partial Friend Class frmAbsenceRecording
	Inherits System.Windows.Forms.Form
	
	
    ''' <summary>
    ''' Save button handler. The date clash checks and the validation routines come first, and only
    ''' then are values copied, so a refused record leaves its collection entry untouched. Any
    ''' runtime error jumps to eh, and everything after the failing line is skipped. That includes a
    ''' CDate call on text that is not a date and a list with no selected row.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		
		' Unstructured handling: control never comes back to the failing statement, and the Sub
		' ends after eh reports the error.
		On Error GoTo eh
		
		' blnOK stays True unless ValidateShPP fails or, when adding, a partner name is missing.
		' It is the only flag that gates the final ModificationActions save.
		Dim blnOK As Boolean
		' blnSave is cleared when a date clash or a missing partner name refuses the record. It
		' gates only the leave-date status update, and that update later overwrites it with its
		' own result.
		Dim blnSave As Boolean
		' blnValid is set only inside the validation If, so it is still False whenever validation
		' failed.
		Dim blnValid As Boolean
		' Date handed to CheckStatutoryDate: the notified leave start, or the DateNotDefined()
		' sentinel when that is blank, replaced by the actual date whenever one is entered.
		Dim dtLeaveDate As Date
		Dim iCtr As Integer
		' Key read from the selected row. Despite its name, it indexes the SMP, SPP and shared
		' leave collections as well as the SAP one.
		Dim iPKEmployeeSAP As Integer
		Dim objmcolSAPs As clsEmployeeSAP
		Dim objSAP As clsEmployeeSAP
		Dim objmcolSMPs As clsEmployeeSMP
		Dim objSMP As clsEmployeeSMP
		Dim objmcolSPPs As clsEmployeeSPP
		Dim objSPP As clsEmployeeSPP
		Dim objmcolShPLs As clsEmployeeSharedPL
		Dim objShPL As clsEmployeeSharedPL
		Dim objmcolPartners As clsPartnerDetails
		Dim objPartner As clsPartnerDetails
		' Output argument filled by ReturnLEL and read only when ReturnLEL returns True.
		Dim dblLEL As Double
		' Holds whatever cursor was in force before the wait cursor, so it can be put back after
		' the save.
		Dim newCursor As System.Windows.Forms.Cursor
		
		' Both flags start True, so a branch only has to clear the flag its own failure affects.
		blnSave = True
		blnOK = True

        ' VB's And does not short-circuit, so ValidateForm runs even when ValidateControl fails.
        ' Only the record edits sit inside this If. The save call further down runs either way;
        ' the leave-date status update needs this If to pass.
        If ValidateControl("") And ValidateForm() Then
            ' Records that both validation calls passed. The status update after this If depends
            ' on it.
            blnValid = True
            ' Update mode edits the entry behind the selected row. Every other mode falls to Case
            ' Else, which adds a new entry.
            Select Case ModificationMode
                Case modEnums.qgModificationModeEnum.qgModificationModeUpdate
                    ' The record key sits in the Tag of the second column of the first selected
                    ' row. The Object tag converts implicitly to Integer. With no row selected,
                    ' SelectedItems(0) throws and control reaches eh before anything is changed.
                    iPKEmployeeSAP = lvwAbsence.SelectedItems(0).SubItems(1).Tag
                    ' A blank masked box matches DateEmpty(), which yields the DateNotDefined()
                    ' sentinel instead of sending empty text to CDate.
                    If mecLeaveStart.Text = DateEmpty() Then
                        dtLeaveDate = DateNotDefined()
                    Else
                        dtLeaveDate = CDate(mecLeaveStart.Text)
                    End If

                    ' The combo index selects the statutory type. An index outside 0 to 3, such as
                    ' -1 with nothing chosen, matches no Case. No entry is then edited, yet all
                    ' three flags stay True, so the status update and the save below still run.
                    Select Case cboAbsenceType.SelectedIndex
                        Case 0
                            ' An entered actual date takes precedence over the leave start. For
                            ' example, a leave start on the 1st and an actual date on the 5th send
                            ' the 5th to the clash check; a blank actual date leaves the 1st.
                            If mecActualDate.Text <> DateEmpty() Then
                                dtLeaveDate = CDate(mecActualDate.Text)
                            End If

                            ' Each statutory branch sets a different one of the three flags: SAP
                            ' the first, SMP the third, OSPP the second. A False result skips
                            ' every edit below, clears blnSave and shows the four-month warning.
                            If CheckStatutoryDate(True, False, False, dtLeaveDate) = True Then
                                ' The edits in the With block go to the SAP entry that the row key
                                ' selects.
                                objmcolSAPs = mcolEmployeeSAPs.Item(iPKEmployeeSAP)
                                With objmcolSAPs
                                    ' The date boxes all follow one rule. Blank text becomes
                                    ' DateNotDefined(), and any other text goes through CDate,
                                    ' which raises an error, and so jumps to eh, for text that is
                                    ' not a date.
                                    If mecActualDate.Text = DateEmpty() Then
                                        .ActualDate = DateNotDefined()
                                    Else
                                        .ActualDate = CDate(mecActualDate.Text)
                                    End If

                                    If mecExpectedDate.Text = DateEmpty() Then
                                        .ExpectedDate = DateNotDefined()
                                    Else
                                        .ExpectedDate = CDate(mecExpectedDate.Text)
                                    End If

                                    If mecLeaveStart.Text = DateEmpty() Then
                                        .NotifiedLeaveStart = DateNotDefined()
                                    Else
                                        .NotifiedLeaveStart = CDate(mecLeaveStart.Text)
                                    End If

                                    If mecDateCertificateIssued.Text = DateEmpty() Then
                                        .MatchNotified = DateNotDefined()
                                    Else
                                        .MatchNotified = CDate(mecDateCertificateIssued.Text)
                                    End If

                                    ' The stop date is assigned from the box text as it stands,
                                    ' leaving the conversion to the property's implicit conversion
                                    ' rather than CDate.
                                    If mecDateEntitlementStopped.Text = DateEmpty() Then
                                        .SAPStop = DateNotDefined()
                                    Else
                                        .SAPStop = mecDateEntitlementStopped.Text
                                    End If

                                    ' Stores the index of the checked option button, so option 2
                                    ' checked gives BasicAdjustment = 2. If none is checked the
                                    ' property keeps its existing value. If several were, the
                                    ' highest index would win, because the loop never stops early.
                                    For iCtr = 0 To optBasicPayAdjustment.Count() - 1
                                        If optBasicPayAdjustment(iCtr).Checked = True Then
                                            .BasicAdjustment = iCtr
                                        End If
                                    Next iCtr

                                    ' LEL is refreshed only when the qualifying week label holds a
                                    ' date and ReturnLEL reports success. Otherwise the entry
                                    ' keeps the LEL it already had. The returned figure is passed
                                    ' through FormatString with the ###### pattern.
                                    If IsDate(lblQualifyingWeek.Text) Then
                                        If ReturnLEL(lblQualifyingWeek.Text, dblLEL) Then
                                            .LEL = FormatString(dblLEL, "######")
                                        End If
                                    End If
                                End With
                            Else
                                ' This refusal clears only blnSave. blnOK stays True, so only the
                                ' leave-date status update is stopped.
                                blnSave = False
                                DisplayWarningMessage("There is an existing SAP record within 4 months.")
                            End If

                        ' SMP follows the same date precedence as SAP: actual date first, then
                        ' leave start.
                        Case 1

                            If mecActualDate.Text <> DateEmpty() Then
                                dtLeaveDate = CDate(mecActualDate.Text)
                            End If

                            ' The third flag is passed for SMP. On False the SMP entry is left
                            ' unchanged and the four-month SMP warning is shown.
                            If CheckStatutoryDate(False, False, True, dtLeaveDate) = True Then
                                ' Maternity Pay
                                objmcolSMPs = mcolEmployeeSMPs.Item(iPKEmployeeSAP)
                                ' The SMP entry is fetched with the same row key the SAP branch
                                ' uses, but from the SMP collection.
                                With objmcolSMPs
                                    If mecActualDate.Text = DateEmpty() Then
                                        .ActualDate = DateNotDefined()
                                    Else
                                        .ActualDate = CDate(mecActualDate.Text)
                                    End If

                                    If mecExpectedDate.Text = DateEmpty() Then
                                        .ExpectedDate = DateNotDefined()
                                    Else
                                        .ExpectedDate = CDate(mecExpectedDate.Text)
                                    End If

                                    If mecLeaveStart.Text = DateEmpty() Then
                                        .NotifiedLeaveStart = DateNotDefined()
                                    Else
                                        .NotifiedLeaveStart = CDate(mecLeaveStart.Text)
                                    End If

                                    If mecDateEntitlementStopped.Text = DateEmpty() Then
                                        .SMPStop = DateNotDefined()
                                    Else
                                        .SMPStop = mecDateEntitlementStopped.Text
                                    End If

                                    ' Only the Checked state counts as provided. Unchecked and
                                    ' Indeterminate both store False.
                                    If chkMATB1.CheckState = System.Windows.Forms.CheckState.Checked Then
                                        .MATB1Provided = True
                                    Else
                                        .MATB1Provided = False
                                    End If

                                    For iCtr = 0 To optBasicPayAdjustment.Count() - 1
                                        If optBasicPayAdjustment(iCtr).Checked = True Then
                                            .BasicAdjustment = iCtr
                                        End If
                                    Next iCtr

                                    ' The PRI start goes back to the sentinel on every SMP save in
                                    ' update mode, whatever it held before.
                                    .PRIstart = DateNotDefined()
                                    ' StillBirth receives the raw CheckState value (0 unchecked, 1
                                    ' checked, 2 indeterminate) through implicit conversion, not a
                                    ' Boolean.
                                    .StillBirth = chkStillBorn.CheckState

                                    If IsDate(lblQualifyingWeek.Text) Then
                                        If ReturnLEL(lblQualifyingWeek.Text, dblLEL) Then
                                            .LEL = FormatString(dblLEL, "######")
                                        End If
                                    End If
                                End With
                            Else
                                blnSave = False
                                DisplayWarningMessage("There is an existing SMP record within 4 months.")
                            End If

                        Case 2
                            ' Ospp
                            If mecActualDate.Text <> DateEmpty() Then
                                dtLeaveDate = CDate(mecActualDate.Text)
                            End If

                            ' The second flag is passed for OSPP, and a False result brings the
                            ' two-week warning instead of the four-month one.
                            If CheckStatutoryDate(False, True, False, dtLeaveDate) = True Then
                                ' The OSPP entry comes from the SPP collection, again keyed by the
                                ' selected row.
                                objmcolSPPs = mcolEmployeeSPPs.Item(iPKEmployeeSAP)
                                With objmcolSPPs
                                    If mecActualDate.Text = DateEmpty() Then
                                        .ActualDate = DateNotDefined()
                                    Else
                                        .ActualDate = CDate(mecActualDate.Text)
                                    End If

                                    If mecExpectedDate.Text = DateEmpty() Then
                                        .ExpectedDate = DateNotDefined()
                                    Else
                                        .ExpectedDate = CDate(mecExpectedDate.Text)
                                    End If

                                    If mecLeaveStart.Text = DateEmpty() Then
                                        .NotifiedLeaveStart = DateNotDefined()
                                    Else
                                        .NotifiedLeaveStart = CDate(mecLeaveStart.Text)
                                    End If

                                    ' The end date is always derived from the start, not entered.
                                    ' A start on the 1st gives an end on the 14th, i.e. 14 days
                                    ' counting both ends. An empty start leaves the end undefined
                                    ' too.
                                    If .NotifiedLeaveStart = DateNotDefined() Then
                                        .NotifiedLeaveEnd = DateNotDefined()
                                    Else
                                        .NotifiedLeaveEnd = .NotifiedLeaveStart.AddDays(13)
                                    End If

                                    ' Adoption and StillBirth both take the raw CheckState value,
                                    ' like the SMP still birth flag.
                                    .Adoption = chkAdoption.CheckState
                                    .StillBirth = chkStillBorn.CheckState

                                    If mecDateCertificateIssued.Text = DateEmpty() Then
                                        .MatchNotified = DateNotDefined()
                                    Else
                                        .MatchNotified = CDate(mecDateCertificateIssued.Text)
                                    End If

                                    If mecDateEntitlementStopped.Text = DateEmpty() Then
                                        .SPPStop = DateNotDefined()
                                    Else
                                        ' The stop date is assigned from the text directly, as in
                                        ' the SAP and SMP branches.
                                        .SPPStop = mecDateEntitlementStopped.Text
                                    End If

                                    For iCtr = 0 To optBasicPayAdjustment.Count() - 1
                                        If optBasicPayAdjustment(iCtr).Checked = True Then
                                            .BasicAdjustment = iCtr
                                        End If
                                    Next iCtr

                                    ' The SC3 flag is True only for the Checked state.
                                    If chkCertificate.CheckState = System.Windows.Forms.CheckState.Checked Then
                                        .SC3Provided = True
                                    Else
                                        .SC3Provided = False
                                    End If

                                    If IsDate(lblQualifyingWeek.Text) Then
                                        If ReturnLEL(lblQualifyingWeek.Text, dblLEL) Then
                                            .LEL = FormatString(dblLEL, "######")
                                        End If
                                    End If
                                End With
                            Else
                                blnSave = False
                                DisplayWarningMessage("There is an existing OSPP record within 2 weeks.")
                            End If

                        Case 3
                            ' Shared leave skips CheckStatutoryDate and relies on ValidateShPP. A
                            ' failure clears blnOK, so neither the status update nor the
                            ' ModificationActions save happens.
                            If ValidateShPP() Then
                                If mecActualDate.Text <> DateEmpty() Then
                                    dtLeaveDate = CDate(mecActualDate.Text)
                                End If

                                ' The shared leave entry is looked up with the same row key, in
                                ' the shared leave collection.
                                objmcolShPLs = mcolEmployeeShPLs.Item(iPKEmployeeSAP)
                                With objmcolShPLs
                                    If mecExpectedDate.Text = DateEmpty() Then
                                        .ExpectedDateofBirthOrAdoption = DateNotDefined()
                                    Else
                                        .ExpectedDateofBirthOrAdoption = CDate(mecExpectedDate.Text)
                                    End If

                                    If mecActualDate.Text = DateEmpty() Then
                                        .ActualDateofBirthOrAdoption = DateNotDefined()
                                    Else
                                        .ActualDateofBirthOrAdoption = CDate(mecActualDate.Text)
                                    End If
                                    If mecLeaveStart.Text = DateEmpty() Then
                                        .LeaveStartDate = DateNotDefined()
                                    Else
                                        .LeaveStartDate = CDate(mecLeaveStart.Text)
                                    End If

                                    ' Adoption receives the raw CheckState value here too.
                                    .Adoption = chkAdoption.CheckState

                                    If mecDateCertificateIssued.Text = DateEmpty() Then
                                        .DOBorAdoptionCertIssued = DateNotDefined()
                                    Else
                                        ' The certificate date and the stop date below are
                                        ' assigned from the text directly, not through CDate.
                                        .DOBorAdoptionCertIssued = mecDateCertificateIssued.Text
                                    End If

                                    If mecDateEntitlementStopped.Text = DateEmpty() Then
                                        .LeaveStopDate = DateNotDefined()
                                    Else
                                        .LeaveStopDate = mecDateEntitlementStopped.Text
                                    End If
                                    If chkDeclarationProvided.CheckState = System.Windows.Forms.CheckState.Checked Then
                                        .DeclarationProvided = True
                                    Else
                                        .DeclarationProvided = False
                                    End If

                                    ' The checked option index goes to BasicPayAdjustmentType
                                    ' here, rather than BasicAdjustment as in the other types.
                                    For iCtr = 0 To optBasicPayAdjustment.Count() - 1
                                        If optBasicPayAdjustment(iCtr).Checked = True Then
                                            .BasicPayAdjustmentType = iCtr
                                        End If
                                    Next iCtr

                                    ' LELOfCurrentTaxYear follows the same rule as LEL elsewhere:
                                    ' it changes only when the label holds a date and ReturnLEL
                                    ' succeeds.
                                    If IsDate(lblQualifyingWeek.Text) Then
                                        If ReturnLEL(lblQualifyingWeek.Text, dblLEL) Then
                                            .LELOfCurrentTaxYear = FormatString(dblLEL, "######")
                                        End If
                                    End If

                                    ' The partner always comes from mcolPartnerDetailss.Item(1),
                                    ' not from the row key. Update mode makes no partner name
                                    ' check, so blank names are stored as empty strings after
                                    ' trimming.
                                    objmcolPartners = mcolPartnerDetailss.Item(1)
                                    With objmcolPartners
                                        ' Only the two name fields are trimmed. Address lines,
                                        ' postcode and NI number are stored exactly as typed.
                                        .Surname = Trim(txtSurname.Text)
                                        .Forenames = Trim(txtForenames.Text)
                                        .Address1 = txtAdd1.Text
                                        .Address2 = txtAdd2.Text
                                        .Address3 = txtAdd3.Text
                                        .Address4 = txtAdd4.Text
                                        .PostCode = txtPostCode.Text
                                        .NINumber = txtNINumber.Text
                                        ' Links the partner record to the employee currently open
                                        ' in the global data.
                                        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

                                        ' The deceased flag maps straight to a Boolean from the
                                        ' Checked property.
                                        If chkDeceased.Checked Then
                                            .Deceased = True
                                        Else
                                            .Deceased = False
                                        End If

                                        ' A blank death date becomes the sentinel, so a partner
                                        ' not marked deceased normally carries DateNotDefined().
                                        If mecDeathDate.Text = DateEmpty() Then
                                            .DateOfDeath = DateNotDefined()
                                        Else
                                            .DateOfDeath = CDate(mecDeathDate.Text)
                                        End If

                                        ' The partner's employer name and address are copied as
                                        ' typed, with no trimming.
                                        .EmployersCompanyName = txtCompanyName.Text
                                        .EmployerAddress1 = txtCoAdd1.Text
                                        .EmployerAddress2 = txtCoAdd2.Text
                                        .EmployerAddress3 = txtCoAdd3.Text
                                        .EmployerAddress4 = txtCoAdd4.Text
                                        .EmployerPostCode = txtCoPostCode.Text
                                    End With
                                End With
                            Else
                                ' Only blnOK is cleared here. blnSave stays True, but the status
                                ' update below also needs blnOK, so it is skipped as well.
                                blnOK = False
                            End If
                    End Select
                ' Adding: each branch gets a fresh object from its collection's Add(""), sets its
                ' primary key to -1, and fills it from the same controls as the update path.
                Case Else
                    ' The same leave date rule as the update path: leave start, or the sentinel
                    ' when blank.
                    If mecLeaveStart.Text = DateEmpty() Then
                        dtLeaveDate = DateNotDefined()
                    Else
                        dtLeaveDate = CDate(mecLeaveStart.Text)
                    End If

                    Select Case cboAbsenceType.SelectedIndex
                        Case 0
                            If mecActualDate.Text <> DateEmpty() Then
                                dtLeaveDate = CDate(mecActualDate.Text)
                            End If

                            ' The clash check and its flags are the same as in the update SAP
                            ' branch. On False no entry is added.
                            If CheckStatutoryDate(True, False, False, dtLeaveDate) = True Then
                                ' The object returned by Add("") receives all the form values
                                ' below.
                                objSAP = mcolEmployeeSAPs.Add("")
                                With objSAP
                                    ' -1 is stored as the primary key instead of any real key
                                    ' value.
                                    .PKEmployeeSAP = -1

                                    If mecActualDate.Text = DateEmpty() Then
                                        .ActualDate = DateNotDefined()
                                    Else
                                        .ActualDate = CDate(mecActualDate.Text)
                                    End If

                                    If mecExpectedDate.Text = DateEmpty() Then
                                        .ExpectedDate = DateNotDefined()
                                    Else
                                        .ExpectedDate = CDate(mecExpectedDate.Text)
                                    End If


                                    If mecLeaveStart.Text = DateEmpty() Then
                                        .NotifiedLeaveStart = DateNotDefined()
                                    Else
                                        .NotifiedLeaveStart = CDate(mecLeaveStart.Text)
                                    End If

                                    If mecDateCertificateIssued.Text = DateEmpty() Then
                                        .MatchNotified = DateNotDefined()
                                    Else
                                        .MatchNotified = CDate(mecDateCertificateIssued.Text)
                                    End If

                                    If mecDateEntitlementStopped.Text = DateEmpty() Then
                                        .SAPStop = DateNotDefined()
                                    Else
                                        .SAPStop = mecDateEntitlementStopped.Text
                                    End If

                                    ' Last checked option index wins. With none checked, the new
                                    ' entry keeps whatever default the class gives it.
                                    For iCtr = 0 To optBasicPayAdjustment.Count() - 1
                                        If optBasicPayAdjustment(iCtr).Checked = True Then
                                            .BasicAdjustment = iCtr
                                        End If
                                    Next iCtr

                                    If IsDate(lblQualifyingWeek.Text) Then
                                        If ReturnLEL(lblQualifyingWeek.Text, dblLEL) Then
                                            .LEL = FormatString(dblLEL, "######")
                                        End If
                                    End If
                                    ' AverageWeeklyEarnings is filled from ReturnAWE only when
                                    ' adding. The update path never touches it, so edits keep the
                                    ' stored figure.
                                    .AverageWeeklyEarnings = ReturnAWE()
                                End With
                            Else
                                blnSave = False
                                DisplayWarningMessage("There is an existing SAP record within 4 months.")
                            End If

                        Case 1
                            If mecActualDate.Text <> DateEmpty() Then
                                dtLeaveDate = CDate(mecActualDate.Text)
                            End If

                            ' SMP clash check with the third flag. A False result adds nothing and
                            ' warns.
                            If CheckStatutoryDate(False, False, True, dtLeaveDate) = True Then
                                ' Maternity Pay
                                objSMP = mcolEmployeeSMPs.Add("")
                                With objSMP
                                    ' The new SMP entry also gets -1 as its primary key.
                                    .PKEmployeeSMP = -1
                                    If mecActualDate.Text = DateEmpty() Then
                                        .ActualDate = DateNotDefined()
                                    Else
                                        .ActualDate = CDate(mecActualDate.Text)
                                    End If

                                    If mecExpectedDate.Text = DateEmpty() Then
                                        .ExpectedDate = DateNotDefined()
                                    Else
                                        .ExpectedDate = CDate(mecExpectedDate.Text)
                                    End If

                                    If mecLeaveStart.Text = DateEmpty() Then
                                        .NotifiedLeaveStart = DateNotDefined()
                                    Else
                                        .NotifiedLeaveStart = CDate(mecLeaveStart.Text)
                                    End If

                                    If mecDateEntitlementStopped.Text = DateEmpty() Then
                                        .SMPStop = DateNotDefined()
                                    Else
                                        .SMPStop = mecDateEntitlementStopped.Text
                                    End If

                                    For iCtr = 0 To optBasicPayAdjustment.Count() - 1
                                        If optBasicPayAdjustment(iCtr).Checked = True Then
                                            .BasicAdjustment = iCtr
                                        End If
                                    Next iCtr

                                    ' The PRI start is set to the sentinel for every new SMP
                                    ' entry.
                                    .PRIstart = DateNotDefined()
                                    ' StillBirth again takes the raw CheckState value.
                                    .StillBirth = chkStillBorn.CheckState

                                    If chkMATB1.CheckState = System.Windows.Forms.CheckState.Checked Then
                                        .MATB1Provided = True
                                    Else
                                        .MATB1Provided = False
                                    End If

                                    If IsDate(lblQualifyingWeek.Text) Then
                                        If ReturnLEL(lblQualifyingWeek.Text, dblLEL) Then
                                            .LEL = FormatString(dblLEL, "######")
                                        End If
                                    End If

                                    ' The new SMP entry's earnings figure comes from ReturnAWE, as
                                    ' for SAP.
                                    .AverageWeeklyEarnings = ReturnAWE()
                                End With
                            Else
                                blnSave = False
                                DisplayWarningMessage("There is an existing SMP record within 4 months.")
                            End If

                        Case 2
                            ' Ospp
                            If mecActualDate.Text <> DateEmpty() Then
                                dtLeaveDate = CDate(mecActualDate.Text)
                            End If

                            ' OSPP clash check with the second flag. A False result adds nothing
                            ' and shows the two-week warning.
                            If CheckStatutoryDate(False, True, False, dtLeaveDate) = True Then
                                ' The new OSPP entry is added to the SPP collection with primary
                                ' key -1.
                                objSPP = mcolEmployeeSPPs.Add("")
                                With objSPP
                                    .PKEmployeeSPP = -1
                                    If mecActualDate.Text = DateEmpty() Then
                                        .ActualDate = DateNotDefined()
                                    Else
                                        .ActualDate = CDate(mecActualDate.Text)
                                    End If

                                    If mecExpectedDate.Text = DateEmpty() Then
                                        .ExpectedDate = DateNotDefined()
                                    Else
                                        .ExpectedDate = CDate(mecExpectedDate.Text)
                                    End If

                                    If mecLeaveStart.Text = DateEmpty() Then
                                        .NotifiedLeaveStart = DateNotDefined()
                                    Else
                                        .NotifiedLeaveStart = CDate(mecLeaveStart.Text)
                                    End If

                                    ' Same rule as the update path: the end is start plus 13 days,
                                    ' i.e. a two-week span, or undefined when the start is blank.
                                    If .NotifiedLeaveStart = DateNotDefined() Then
                                        .NotifiedLeaveEnd = DateNotDefined()
                                    Else
                                        .NotifiedLeaveEnd = .NotifiedLeaveStart.AddDays(13)
                                    End If
                                    ' Adoption takes the raw CheckState value, as in the update
                                    ' path.
                                    .Adoption = chkAdoption.CheckState

                                    If mecDateCertificateIssued.Text = DateEmpty() Then
                                        .MatchNotified = DateNotDefined()
                                    Else
                                        .MatchNotified = CDate(mecDateCertificateIssued.Text)
                                    End If

                                    If mecDateEntitlementStopped.Text = DateEmpty() Then
                                        .SPPStop = DateNotDefined()
                                    Else
                                        .SPPStop = mecDateEntitlementStopped.Text
                                    End If

                                    For iCtr = 0 To optBasicPayAdjustment.Count() - 1
                                        If optBasicPayAdjustment(iCtr).Checked = True Then
                                            .BasicAdjustment = iCtr
                                        End If
                                    Next iCtr

                                    ' StillBirth and the SC3 flag are set here in the opposite
                                    ' order to the update path, with the same values.
                                    .StillBirth = chkStillBorn.CheckState
                                    If chkCertificate.CheckState = System.Windows.Forms.CheckState.Checked Then
                                        .SC3Provided = True
                                    Else
                                        .SC3Provided = False
                                    End If

                                    If IsDate(lblQualifyingWeek.Text) Then
                                        If ReturnLEL(lblQualifyingWeek.Text, dblLEL) Then
                                            .LEL = FormatString(dblLEL, "######")
                                        End If
                                    End If
                                    ' The OSPP entry's earnings figure is filled from ReturnAWE
                                    ' only on add.
                                    .AverageWeeklyEarnings = ReturnAWE()
                                End With
                            Else
                                blnSave = False
                                DisplayWarningMessage("There is an existing OSPP record within 2 weeks.")
                            End If

                        Case 3
                            ' ValidateShPP runs before the partner name check, so a ValidateShPP
                            ' failure never shows the name warning.
                            If ValidateShPP() Then
                                If mecActualDate.Text <> DateEmpty() Then
                                    dtLeaveDate = CDate(mecActualDate.Text)
                                End If

                                ' The shared leave entry is only added once the partner name
                                ' check passes.
                                ' The name check runs only when adding. It trims first, so
                                ' names made only of spaces are rejected too.
                                If Trim(txtSurname.Text).Length = 0 Or Trim(txtForenames.Text).Length = 0 Then
                                    ' Clearing blnOK as well as blnSave stops both the status
                                    ' update and the final ModificationActions call. A date clash,
                                    ' by contrast, stops only the status update.
                                    blnOK = False
                                    blnSave = False
                                    DisplayWarningMessage("You must enter partner surname and forename.")
                                Else
                                ' The new shared leave entry is added only after both checks pass,
                                ' and its key is set to -1.
                                objShPL = mcolEmployeeShPLs.Add("")
                                With objShPL
                                    .PKEmployeeSharedPL = -1

                                    If mecExpectedDate.Text = DateEmpty() Then
                                        .ExpectedDateofBirthOrAdoption = DateNotDefined()
                                    Else
                                        .ExpectedDateofBirthOrAdoption = CDate(mecExpectedDate.Text)
                                    End If

                                    If mecActualDate.Text = DateEmpty() Then
                                        .ActualDateofBirthOrAdoption = DateNotDefined()
                                    Else
                                        .ActualDateofBirthOrAdoption = CDate(mecActualDate.Text)
                                    End If
                                    If mecLeaveStart.Text = DateEmpty() Then
                                        .LeaveStartDate = DateNotDefined()
                                    Else
                                        .LeaveStartDate = CDate(mecLeaveStart.Text)
                                    End If

                                    ' Adoption receives the raw CheckState value.
                                    .Adoption = chkAdoption.CheckState

                                    If mecDateCertificateIssued.Text = DateEmpty() Then
                                        .DOBorAdoptionCertIssued = DateNotDefined()
                                    Else
                                        ' The certificate date and the stop date are assigned from
                                        ' the text without CDate, as in the update path.
                                        .DOBorAdoptionCertIssued = mecDateCertificateIssued.Text
                                    End If

                                    If mecDateEntitlementStopped.Text = DateEmpty() Then
                                        .LeaveStopDate = DateNotDefined()
                                    Else
                                        .LeaveStopDate = mecDateEntitlementStopped.Text
                                    End If
                                    If chkDeclarationProvided.CheckState = System.Windows.Forms.CheckState.Checked Then
                                        .DeclarationProvided = True
                                    Else
                                        .DeclarationProvided = False
                                    End If

                                    ' The checked option index goes to BasicPayAdjustmentType, the
                                    ' shared leave name for the adjustment choice.
                                    For iCtr = 0 To optBasicPayAdjustment.Count() - 1
                                        If optBasicPayAdjustment(iCtr).Checked = True Then
                                            .BasicPayAdjustmentType = iCtr
                                        End If
                                    Next iCtr

                                    If IsDate(lblQualifyingWeek.Text) Then
                                        If ReturnLEL(lblQualifyingWeek.Text, dblLEL) Then
                                            .LELOfCurrentTaxYear = FormatString(dblLEL, "######")
                                        End If
                                    End If
                                    ' The shared leave entry's earnings figure is filled from
                                    ' ReturnAWE, as in the other add branches.
                                    .AverageWeeklyEarnings = ReturnAWE()

                                    ' Each successful shared leave add also calls Add("") on the
                                    ' partner collection and fills the returned object. It is not
                                    ' looked up as Item(1) the way the update path does.
                                    objPartner = mcolPartnerDetailss.Add("")
                                    With objPartner
                                        ' Names are trimmed here just as the check above trimmed
                                        ' them, so the stored names match what passed the check.
                                        .Surname = Trim(txtSurname.Text)
                                        .Forenames = Trim(txtForenames.Text)
                                        .Address1 = txtAdd1.Text
                                        .Address2 = txtAdd2.Text
                                        .Address3 = txtAdd3.Text
                                        .Address4 = txtAdd4.Text
                                        .PostCode = txtPostCode.Text
                                        .NINumber = txtNINumber.Text

                                        If chkDeceased.Checked Then
                                            .Deceased = True
                                        Else
                                            .Deceased = False
                                        End If

                                        If mecDeathDate.Text = DateEmpty() Then
                                            .DateOfDeath = DateNotDefined()
                                        Else
                                            .DateOfDeath = CDate(mecDeathDate.Text)
                                        End If

                                        ' Links the new partner record to the employee open in the
                                        ' global data.
                                        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

                                        ' The employer details are copied as typed.
                                        .EmployersCompanyName = txtCompanyName.Text
                                        .EmployerAddress1 = txtCoAdd1.Text
                                        .EmployerAddress2 = txtCoAdd2.Text
                                        .EmployerAddress3 = txtCoAdd3.Text
                                        .EmployerAddress4 = txtCoAdd4.Text
                                        .EmployerPostCode = txtCoPostCode.Text
                                    End With
                                End With
                                End If
                            Else
                                ' A failed ValidateShPP clears only blnOK, as in the update path.
                                ' That is enough to stop both the status update and the save.
                                blnOK = False
                            End If

                    End Select

            End Select

            ' The SMP forecast button is enabled whenever the type is SMP and validation passed,
            ' even when the clash check refused the record.
            If cboAbsenceType.SelectedIndex = 1 Then
                btnSMPForecast.Enabled = True
            End If
        End If

        ' This block sits outside the validation If. It runs only when validation passed and no
        ' branch above refused the record.
        If DirtyLeaveDate And blnValid And blnSave And blnOK Then

            ' The status is set on the in-memory employee before TorteTecUpdateEntity, so the stored
            ' employee carries it.
            gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusSavedAndEmpChanged

            ' blnSave takes the result of the employee update.
            blnSave = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

            ' Rebuilds the main window's tree for the current company after the employee update.
            frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)

        End If

        ' The current cursor is kept so it can be restored once ModificationActions returns.
        newCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The save request depends on blnOK alone. A date clash or failed form validation still
        ' leads to ModificationActions; a failed shared leave check or missing partner name does
        ' not.
        If blnOK Then
            ' Runs with the wait cursor showing, so the user sees the save in progress.
            ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)
        End If

        ' Restores the saved cursor. This line is reached only when no error occurred above.
        System.Windows.Forms.Cursor.Current = newCursor

        ' Keeps normal flow from falling into the error handler below.
        Exit Sub
eh:
        With Err()
            ' Any source that matches the project name, ignoring case, is replaced by a handler
            ' label before display, so the message names a place. Other sources pass through
            ' unchanged.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdSave_Click"
            ' The whole Err object goes to DisplayErrorMessage, and the Sub ends after it returns.
            DisplayErrorMessage(Err)
        End With

	End Sub
	
	
End Class
