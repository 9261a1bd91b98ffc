' Validates the absence recording form's masked date fields and derives the qualifying week from
' the expected date. Each date field's Validating handler passes its own name to ValidateControl,
' and a False result cancels the focus change. A "cmdSave" name, passed in or taken from the
' active control, instead gathers every eligibility failure into one message. Leave start
' validation reads the employee's pay records through gobjVELRERIX, then warns or blocks when the
' start falls before or inside periods already recorded. Both error handlers re-raise to the
' caller rather than showing the error here.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modEnums
Imports VELRERIX
Imports GalneRen.Generic.Constants

Partial Friend Class frmAbsenceRecording
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes lblQualifyingWeek each time focus leaves the expected date, but only for SMP,
    ''' SAP, mstr_ShPP, or SPP with the adoption box unticked. For any other absence type, or text
    ''' that IsDate rejects, the label keeps its previous value.
    ''' </summary>
    Private Sub mecExpectedDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecExpectedDate.Leave

        Dim datWeekendingDate As Date
        Dim datEndDate As Date

        On Error GoTo Err_Handler

        ' A field that is not a tab stop is re-enabled when focus leaves it.
        With mecExpectedDate
            If .TabStop = False Then
                .Enabled = True
            End If
        End With

        If IsDate(mecExpectedDate.Text) Then

            If cboAbsenceType.Text = "SMP" Or (cboAbsenceType.Text = "SPP" And chkAdoption.CheckState = System.Windows.Forms.CheckState.Unchecked) Or cboAbsenceType.Text = "SAP" Or cboAbsenceType.Text = mstr_ShPP Then

                ' Text equal to the DateEmpty() mask, or blank, counts as no date and clears the
                ' label.
                If mecExpectedDate.Text <> DateEmpty() And mecExpectedDate.Text <> "" Then

                    datWeekendingDate = CDate(mecExpectedDate.Text)

                    ' Find the week-ending date for this date (the inclusive Sunday)
                    Do
                        ' Weekday with Sunday as first day returns 1 only on a Sunday. The loop
                        ' therefore steps back at most six days, and a date that is already a
                        ' Sunday is kept.
                        If Weekday(datWeekendingDate, FirstDayOfWeek.Sunday) = 1 Then
                            Exit Do
                        End If
                        datWeekendingDate = DateAdd(DateInterval.Day, -1, datWeekendingDate)
                    Loop

                    ' Start date is exactly 15 weeks before the week ending date.
                    datEndDate = DateAdd(DateInterval.Day, -105, datWeekendingDate)

                    ' The label gets the Saturday that closes the qualifying week. For example, a
                    ' Wednesday steps back three days to its Sunday. 105 days is exactly 15 weeks,
                    ' so the start is again a Sunday, and adding 6 gives the Saturday. Option
                    ' Strict Off lets the Date be assigned to Text.
                    lblQualifyingWeek.Text = DateAdd(DateInterval.Day, 6, datEndDate)

                Else
                    lblQualifyingWeek.Text = ""
                End If

            End If

        End If

Exit_Here:
        Exit Sub

' Re-raises with the original number and description so the caller's handler receives the error.
' The source is renamed only when it is still the project default.
Err_Handler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.mecExpectedDate_Leave"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Sub cboAbsenceType_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAbsenceType.TextChanged

    End Sub

    ''' <summary>
    ''' Setting Cancel keeps focus in the field while ValidateControl returns False. The name is
    ''' passed explicitly so the case chosen does not depend on Me.ActiveControl.
    ''' </summary>
    Private Sub mecExpectedDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecExpectedDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Cancel = Not ValidateControl("mecExpectedDate")
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub mecLeaveStart_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecLeaveStart.GotFocus

        SelectMaskedEditText(mecLeaveStart, 0)

    End Sub

    Private Sub mecLeaveStart_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecLeaveStart.TextChanged

        ' Any edit to the leave start, including one made from code, marks the form as changed.
        Dirty = True

    End Sub
    ''' <summary>
    ''' Returns True when the named control, or the active control when no name is given, passes its
    ''' checks. Names with no matching Case also return True. Failures show their own message, and
    ''' some reselect the field's text.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As String = "") As Boolean

        Dim sControlToValidate As String
        Dim fOK As Boolean
        Dim booEmployeeFlag As Boolean
        Dim aobjBF As clsEmployeeBFs
        Dim aobjPayFrequency As clsLUPayFrequencys

        Dim aobjPay As New clsPays
        Dim datFinalStartDate As Date
        Dim datSMPStartDate As Date
        Dim datDODDate As Date
        Dim datEndDate As Date
        Dim datEndDate2 As Date
        Dim datStartDate As Date
        Dim datWeekendingDate As Date
        Dim strMessageText As String
        Dim strDate As String
        Dim lngCount As Integer
        Dim blnEmployeeSMP As Boolean

        ValidateControl = False
        booEmployeeFlag = False
        aobjBF = New clsEmployeeBFs

        On Error GoTo Err_Handler

        fOK = True
        With Me.ActiveControl
            '' Determine which control to validate (this is done to allow for validation in code)
            If vstrControlName <> "" Then
                sControlToValidate = vstrControlName
            Else
                sControlToValidate = .Name
            End If

            ' Each date case below treats text equal to DateEmpty() as "no date" and skips it.
            Select Case sControlToValidate
                Case "mecActualDate"
                    If mecActualDate.Text <> DateEmpty() Then
                        strDate = mecActualDate.Text
                        ' Rearranges the dd/MM/yyyy mask text into yyyy-sep-MM-sep-dd so IsDate
                        ' reads day and month unambiguously. For example, day 31 with month 02
                        ' becomes yyyy/02/31, which IsDate rejects.
                        strDate = RightString(strDate, 4) + DateSeparator() + Mid(strDate, 4, 2) + DateSeparator() + LeftString(strDate, 2)
                        If Not IsDate(strDate) Then
                            DisplayValidationMessage("Invalid Date")
                            SelectMaskedEditText(mecActualDate, 0)
                            fOK = False
                        End If
                    End If
                Case "mecSMPStartDate"
                    If mecSMPStartDate.Text <> DateEmpty() Then
                        strDate = mecSMPStartDate.Text
                        strDate = RightString(strDate, 4) + DateSeparator() + Mid(strDate, 4, 2) + DateSeparator() + LeftString(strDate, 2)
                        If Not IsDate(strDate) Then
                            DisplayValidationMessage("Invalid Date")
                            SelectMaskedEditText(mecSMPStartDate, 0)
                            fOK = False
                        End If
                    End If
                Case "mecReturnToWorkDate"
                    If mecReturnToWorkDate.Text <> DateEmpty() Then
                        strDate = mecReturnToWorkDate.Text
                        strDate = RightString(strDate, 4) + DateSeparator() + Mid(strDate, 4, 2) + DateSeparator() + LeftString(strDate, 2)
                        If Not IsDate(strDate) Then
                            DisplayValidationMessage("Invalid Date")
                            SelectMaskedEditText(mecReturnToWorkDate, 0)
                            fOK = False
                        End If
                    End If
                Case "mecDateEntitlementStopped"
                    If mecDateEntitlementStopped.Text <> DateEmpty() Then
                        strDate = mecDateEntitlementStopped.Text
                        strDate = RightString(strDate, 4) + DateSeparator() + Mid(strDate, 4, 2) + DateSeparator() + LeftString(strDate, 2)
                        If Not IsDate(strDate) Then
                            DisplayValidationMessage("Invalid Date")
                            SelectMaskedEditText(Me.ActiveControl, 0)
                            fOK = False
                        End If
                    End If
                Case "mecLeaveStart"
                    If mecLeaveStart.Text <> DateEmpty() Then
                        blnEmployeeSMP = False
                        strDate = mecLeaveStart.Text
                        strDate = RightString(strDate, 4) + DateSeparator() + Mid(strDate, 4, 2) + DateSeparator() + LeftString(strDate, 2)
                        If Not IsDate(strDate) Then
                            DisplayValidationMessage("Invalid Date")
                            SelectMaskedEditText(mecLeaveStart, 0)
                            fOK = False
                        Else
                            ''' Does the employee have an existing SSP/SMP entitlement.
                            aobjPay = New clsPays
                            ' When the pay lookup returns False, the loop is skipped and both
                            ' start dates keep their initial values.
                            If Not gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, aobjPay) Then
                                ' This must always return at least one record!
                            Else

                                ' Walks pay records from last to first. The first SMP record whose
                                ' frequency lookup succeeds fills datSMPStartDate and ends the
                                ' loop. Each non-SSP record met before it overwrites
                                ' datFinalStartDate, so the one nearest the SMP record wins.
                                For lngCount = aobjPay.Count To 1 Step -1
                                    Select Case aobjPay(lngCount).PayStatus
                                        Case modEnums.qgPayStatus.qgPayStatusAbsentSMP
                                            aobjPayFrequency = New clsLUPayFrequencys
                                            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", aobjPay(lngCount).FKLUPayFrequency, aobjPayFrequency) Then
                                                ' RetrieveLeaveStartDate is handed datSMPStartDate,
                                                ' along with this record's PayWM and the
                                                ' PayFrequency from the first looked-up row.
                                                RetrieveLeaveStartDate(datSMPStartDate, aobjPay(lngCount).PayWM, aobjPayFrequency(1).PayFrequency, datEndDate2)
                                                Exit For
                                            End If
                                        ' Select Case takes only the first matching case. This
                                        ' branch therefore covers every status except SMP and SSP,
                                        ' and an SMP record whose frequency lookup fails matches
                                        ' nothing. SSP records are ignored.
                                        Case Is <> modEnums.qgPayStatus.qgPayStatusAbsentSSP
                                            aobjPayFrequency = New clsLUPayFrequencys
                                            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", aobjPay(lngCount).FKLUPayFrequency, aobjPayFrequency) Then
                                                RetrieveLeaveStartDate(datFinalStartDate, aobjPay(lngCount).PayWM, aobjPayFrequency(1).PayFrequency, datEndDate2)
                                                blnEmployeeSMP = True
                                            End If
                                    End Select
                                Next

                            End If

                            ' The ordering check compares CDate2Julian day numbers. A leave start
                            ' on the expected date itself passes; only a later start fails, and
                            ' only for SMP.
                            If mecExpectedDate.Text <> DateEmpty() Then

                                ' Determine the death date for the use of the validation message.
                                If mecDeathDate.Text = DateEmpty() Then
                                    datDODDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE
                                Else
                                    datDODDate = CDate(mecDeathDate.Text)
                                End If

                                ' Determine if leave is eligible for SMP.
                                ' The date entered must be 17 days before the expected date, but 15 weeks is used as this is defined
                                ' by the base start date of SMP calculation.
                                If (cboAbsenceType.Text = "SMP") And (CDate2Julian(CDate(FormatString(mecLeaveStart.Text, "dd/MM/yyyy"))) > CDate2Julian(CDate(FormatString(mecExpectedDate.Text, "dd/MM/yyyy")))) Then
                                    DisplayInformationMessage("Leave start date must be earlier than expected date")
                                    fOK = False
                                End If
                            End If

                        End If

                        ' Without any qualifying non-SSP record, the final start equals the SMP
                        ' start, so the warning window below becomes empty.
                        If Not blnEmployeeSMP Then
                            datFinalStartDate = datSMPStartDate
                        End If

                        ' fOK is already False after an invalid date or a failed ordering check.
                        ' In that case the parses below never run on rejected text.
                        If fOK Then
                            ' A start after the SMP start but no later than the final start only
                            ' warns and sets DirtyLeaveDate. Validation still succeeds.
                            If (CDate2Julian(CDate(FormatString(mecLeaveStart.Text, "dd/MM/yyyy"))) > CDate2Julian(CDate(FormatString(CStr(datSMPStartDate), "dd/MM/yyyy")))) And (CDate2Julian(CDate(FormatString(mecLeaveStart.Text, "dd/MM/yyyy"))) <= CDate2Julian(CDate(FormatString(CStr(datFinalStartDate), "dd/MM/yyyy")))) Then
                                DisplayInformationMessage("Changing Employee status data on this screen will force an OPEN AND PAY," & vbNewLine & "losing pay details already input for this period.")
                                DirtyLeaveDate = True
                            ElseIf CDate2Julian(CDate(FormatString(mecLeaveStart.Text, "dd/MM/yyyy"))) < CDate2Julian(CDate(FormatString(CStr(datSMPStartDate), "dd/MM/yyyy"))) Then
                                If aobjPay.Count = 1 Then
                                    If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeBF", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, aobjBF, "") Then
                                        If aobjBF.Count > 0 Then
                                            booEmployeeFlag = True
                                        End If
                                    End If
                                    If Not booEmployeeFlag Then
                                        DisplayInformationMessage("Leave start date can not be before last pay period end date.")
                                        fOK = False
                                    End If
                                End If
                            End If
                        End If
                    End If
                Case "mecExpectedDate"
                    If mecExpectedDate.Text <> DateEmpty() Then
                        ' The same dd/MM/yyyy reordering and IsDate test as the other date cases.
                        strDate = mecExpectedDate.Text
                        strDate = RightString(strDate, 4) + DateSeparator() + Mid(strDate, 4, 2) + DateSeparator() + LeftString(strDate, 2)
                        If Not IsDate(strDate) Then
                            DisplayValidationMessage("Invalid Date")
                            SelectMaskedEditText(mecExpectedDate, 0)
                            fOK = False
                        End If

                        ' The saved expected date is read from the second column of the selected
                        ' row. This is checked only in update mode, and only when the list holds
                        ' at least one item.
                        If lvwAbsence.Items.Count > 0 Then
                            ' SMP, SAP, SPP and mstr_ShPP apply the same rule, and other absence
                            ' types may change the expected date. In update mode this needs a
                            ' selected row. Column 1's saved text is compared with the field after
                            ' CDate, so the test is on the date value.
                            Select Case cboAbsenceType.Text
                                Case "SMP"
                                    ' Can't change the expected date!!
                                    If mlngModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                                        If lvwAbsence.SelectedItems.Item(0).SubItems(1).Text <> CDate(mecExpectedDate.Text) Then
                                            DisplayValidationMessage("Expected date can not be changed once a record has been saved.")
                                            fOK = False
                                        End If
                                    End If
                                Case "SAP"
                                    ' Can't change the expected date!!
                                    If mlngModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                                        If lvwAbsence.SelectedItems.Item(0).SubItems(1).Text <> CDate(mecExpectedDate.Text) Then
                                            DisplayValidationMessage("Expected date can not be changed once a record has been saved.")
                                            fOK = False
                                        End If
                                    End If
                                Case "SPP"
                                    ' Can't change the expected date!!
                                    If mlngModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                                        If lvwAbsence.SelectedItems.Item(0).SubItems(1).Text <> CDate(mecExpectedDate.Text) Then
                                            DisplayValidationMessage("Expected date can not be changed once a record has been saved.")
                                            fOK = False
                                        End If
                                    End If
                                Case mstr_ShPP
                                    ' Can't change the expected date!!
                                    If mlngModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                                        If lvwAbsence.SelectedItems.Item(0).SubItems(1).Text <> CDate(mecExpectedDate.Text) Then
                                            DisplayValidationMessage("Expected date can not be changed once a record has been saved.")
                                            fOK = False
                                        End If
                                    End If
                            End Select
                        End If

                        ' Repeats the leave-start ordering rule from the mecLeaveStart case, so
                        ' whichever of the two fields is edited last enforces it.
                        If (mecExpectedDate.Text <> DateEmpty()) And (mecLeaveStart.Text <> DateEmpty()) Then

                            ' Determine the death date for the use of the validation message.
                            If mecDeathDate.Text = DateEmpty() Then
                                datDODDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE
                            Else
                                datDODDate = CDate(mecDeathDate.Text)
                            End If

                            ' Determine if leave is eligible for SMP.
                            ' The date entered must be 17 days before the expected date, but 105 days (15 weeks) is used as this is defined
                            ' by the base start date of SMP calculation.
                            If (cboAbsenceType.Text = "SMP") And (CDate2Julian(CDate(FormatString(mecLeaveStart.Text, "dd/MM/yyyy"))) > CDate2Julian(CDate(FormatString(mecExpectedDate.Text, "dd/MM/yyyy")))) Then
                                DisplayInformationMessage("Leave start date must be earlier than expected date")
                                fOK = False
                            End If

                        End If

                    End If
                Case "mecDateCertificateIssued"
                    If mecDateCertificateIssued.Text <> DateEmpty() Then
                        strDate = mecDateCertificateIssued.Text
                        strDate = RightString(strDate, 4) + DateSeparator() + Mid(strDate, 4, 2) + DateSeparator() + LeftString(strDate, 2)
                        If Not IsDate(strDate) Then
                            DisplayValidationMessage("Invalid Date")
                            SelectMaskedEditText(mecDateCertificateIssued, 0)
                            fOK = False
                        End If
                        ' The reminder appears for any filled-in certificate date, even one that
                        ' was just reported as invalid.
                        If mecDateCertificateIssued.Text <> "" And mecDateCertificateIssued.Text <> DateEmpty() Then
                            DisplayInformationMessage("Please keep self-certificate provided by employee")
                        End If
                    End If
                Case "cmdSave"
                    ' Each failing rule below appends a line to this text. The user then sees
                    ' every reason in a single message, and validation fails if any rule fails.
                    strMessageText = "Employee is ineligible for " & cboAbsenceType.Text & " for the following reasons:" & vbNewLine & vbNewLine
                    If cboAbsenceType.Text = "SMP" Then
                        ' SMP needs the MAT B1 box ticked and a non-male employee; both failures
                        ' can be reported together.
                        If chkMATB1.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                            strMessageText = strMessageText & " - Form MAT B1 Required" & vbNewLine
                            fOK = False
                        End If
                        If gobjGlobalData.CurrentEmployee.Gender = modEnums.qgGenderEnum.qgGenderMale Then
                            strMessageText = strMessageText & " - Men cannot claim SMP" & vbNewLine
                            fOK = False
                        End If
                    End If
                    ' Non-adoption SPP needs the self-certificate box ticked.
                    If (cboAbsenceType.Text = "SPP") And (chkAdoption.CheckState = System.Windows.Forms.CheckState.Unchecked) And (chkCertificate.CheckState = System.Windows.Forms.CheckState.Unchecked) Then
                        strMessageText = strMessageText & " - Self Certificate required from employee (SC3 tear off slip)" & vbNewLine
                        fOK = False
                    Else
                        If (mecDateCertificateIssued.Text <> "") And (mecDateCertificateIssued.Text <> DateEmpty()) Then
                        End If
                    End If
                    ' A JoinDate equal to DateNotDefined() fails at once and skips the continuity
                    ' check, which depends on a join date. An empty expected date also skips that
                    ' check.
                    If gobjGlobalData.CurrentEmployee.JoinDate = DateNotDefined() Then
                        strMessageText = strMessageText & " - Employees must have a date joined in order to claim " & cboAbsenceType.Text & ". Please enter a joined date in the Employee Maintenance menu."
                        fOK = False
                    ElseIf (mecExpectedDate.Text <> DateEmpty()) Then
                        ' For adopted SPP or SAP with a certificate date, the qualifying week is
                        ' the Sunday-to-Saturday week containing the certificate date. Otherwise
                        ' it is the same week that mecExpectedDate_Leave shows in
                        ' lblQualifyingWeek.
                        If (((cboAbsenceType.Text = "SPP") And (chkAdoption.CheckState = System.Windows.Forms.CheckState.Checked)) Or (cboAbsenceType.Text = "SAP")) And (mecDateCertificateIssued.Text <> DateEmpty()) Then
                            datStartDate = CDate(mecDateCertificateIssued.Text)

                            ' Find the week-ending date for this date (the inclusive Sunday)
                            Do
                                If Weekday(datStartDate, FirstDayOfWeek.Sunday) = 1 Then
                                    Exit Do
                                End If
                                datStartDate = DateAdd(DateInterval.Day, -1, datStartDate)
                            Loop

                            ' datEndDate is the Saturday closing that week, six days after the
                            ' Sunday found above.
                            datEndDate = DateAdd(DateInterval.Day, 6, datStartDate)
                        Else
                            datWeekendingDate = CDate(mecExpectedDate.Text)

                            ' Find the week-ending date for this date (the inclusive Sunday)
                            Do
                                If Weekday(datWeekendingDate, FirstDayOfWeek.Sunday) = 1 Then
                                    Exit Do
                                End If
                                datWeekendingDate = DateAdd(DateInterval.Day, -1, datWeekendingDate)
                            Loop

                            ' Start date is exactly 15 weeks before the week ending date.
                            datStartDate = DateAdd(DateInterval.Day, -105, datWeekendingDate)

                            datEndDate = DateAdd(DateInterval.Day, 6, datStartDate)
                        End If

                        ' #1/1/1800# marks "no TUPE date". When a TUPE date is set, it replaces
                        ' JoinDate as the start of continuous employment.
                        If (gobjGlobalData.CurrentEmployee.TUPE <> #1/1/1800#) Then
                            ' 175 days is 25 weeks, so the cut-off is also a Saturday. Starting on
                            ' or before it passes, starting on a later day fails, and the message
                            ' quotes the cut-off.
                            If (gobjGlobalData.CurrentEmployee.TUPE > DateAdd(DateInterval.Day, -175, datEndDate)) Then
                                strMessageText = strMessageText & " - Employee must have been continuously employed by Company since " & DateAdd(DateInterval.Day, -175, datEndDate)
                                fOK = False
                            End If
                        Else
                            If gobjGlobalData.CurrentEmployee.JoinDate > DateAdd(DateInterval.Day, -175, datEndDate) Then
                                strMessageText = strMessageText & " - Employee must have been continuously employed by Company since " & DateAdd(DateInterval.Day, -175, datEndDate)
                                fOK = False
                            End If
                        End If
                    End If
                    ' The collected reasons are shown only when at least one rule failed.
                    If fOK = False Then
                        DisplayInformationMessage(strMessageText)
                    End If

            End Select
        End With
        ' fOK stays True unless some check above set it False.
        ValidateControl = fOK

        Exit Function

' Same re-raise as in mecExpectedDate_Leave. A raised error leaves ValidateControl unset, so a
' failed lookup or conversion reaches the caller as an error, not as False.
Err_Handler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ValidateControl"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' While a non-tab-stop leave start field has focus it is disabled. mecLeaveStart_Leave
    ''' re-enables it.
    ''' </summary>
    Private Sub mecLeaveStart_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecLeaveStart.Enter
        SelectMaskedEditText(mecLeaveStart, 0)

        With mecLeaveStart
            If .TabStop = False Then
                .Enabled = False
            End If
        End With
    End Sub

    Private Sub mecLeaveStart_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecLeaveStart.Leave

        With mecLeaveStart
            If .TabStop = False Then
                .Enabled = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same pattern as the expected-date handler. A False result from the mecLeaveStart case keeps
    ''' focus in the field.
    ''' </summary>
    Private Sub mecLeaveStart_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecLeaveStart.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Cancel = Not ValidateControl("mecLeaveStart")
        eventArgs.Cancel = Cancel
    End Sub
End Class
