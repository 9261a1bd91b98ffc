' Part of the absence recording form. It checks an ShPP entry before it is saved, looks up a
' weekly band value for a tax year, and reacts to the form's controls. ValidateShPP shows a
' warning for each rule it finds broken and returns False. The list view selection sets which
' controls can be edited, and for ShPP it also moves some controls. The many TextChanged and
' CheckedChanged handlers set Dirty. In the functions, an error jumps to a handler that renames a
' NORSAVEL source and raises the error again, so callers get an exception rather than a False
' result.
Partial Class frmAbsenceRecording
    Inherits System.Windows.Forms.Form


#Region "Private enumerations"
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum
#End Region


#Region "Private functions"
    ''' <summary>
    ''' Starts True and clears blnValidateForm on each failed rule, so one call can show several
    ''' warnings. The caller should save only when it returns True. All dates are read from the
    ''' masked edit controls' Text, so the order of the checks matters. Required fields are checked
    ''' first, then the rules for the birth path or the adoption path. The 51-week upper limit runs
    ''' last, and only if every earlier rule passed.
    ''' </summary>
    Private Function ValidateShPP() As Boolean

        Dim blnValidateForm As Boolean
        ' Earliest allowed leave start, worked out only when a start date is too early and shown
        ' in the warning.
        Dim datEarliestDate As Date

        On Error GoTo ErrHandler

        blnValidateForm = True

        Dim datActual As Date
        ' Despite its name, this holds day counts in every use below, because each DateDiff uses
        ' DateInterval.Day.
        Dim intNumWeeks As Long
        'if either the expected or actual dates are populated, the other value should be filled as well
        If chkAdoption.CheckState = CheckState.Checked Then
            ' For adoption the actual date is overwritten with the expected date. So the
            ' required-field test and the later date arithmetic both run against the expected
            ' date, and the change is left in the control.
            mecActualDate.Text = mecExpectedDate.Text
        End If


        ' Or evaluates every operand, so all four conditions are always read. Any empty date or an
        ' unticked declaration stops all later checks.
        If mecExpectedDate.Text = DateEmpty() Or mecActualDate.Text = DateEmpty() Or mecLeaveStart.Text = DateEmpty() Or chkDeclarationProvided.Checked = False Then
            Call DisplayWarningMessage("All of the following fields must be entered before an ShPP record can be saved :- " & vbCrLf & vbCrLf & "Expected date, Actual date, Leave Start date and Declaration provided.")
            blnValidateForm = False
        Else
            ' CDate raises an error on text that is not a date, and that sends control to
            ' ErrHandler instead of returning False.
            Dim datLeaveStart As Date : datLeaveStart = CDate(mecLeaveStart.Text)
            datActual = mecActualDate.Text

            If chkAdoption.CheckState = CheckState.Unchecked Then
                Dim datJoinDate As Date
                ' Service is counted from the earlier of JoinDate and TUPE. The two are compared
                ' through CDate2Julian, and TUPE replaces the join date only when it is strictly
                ' earlier.
                datJoinDate = gobjGlobalData.CurrentEmployee.JoinDate
                If CDate2Julian(gobjGlobalData.CurrentEmployee.TUPE) < CDate2Julian(datJoinDate) Then
                    datJoinDate = gobjGlobalData.CurrentEmployee.TUPE
                End If

                ' The day count from the start date to the qualifying week, plus 7. For example, a
                ' start 160 days before the qualifying week gives 167, which fails the next test.
                ' A start 169 days before gives exactly 176, which passes.
                intNumWeeks = DateDiff(DateInterval.Day, datJoinDate, CDate(Me.lblQualifyingWeek.Text)) + 7
                ' The threshold is compared in days, because intNumWeeks holds DateDiff days here.
                If intNumWeeks < 176 Then
                    Dim strCalcDate As String
                    strCalcDate = FormatString(datEarliestDate, "dd/MM/yyyy")
                    Call DisplayWarningMessage("This employer is ineligible for ShPP because they have not " & _
                        "worked for their current employer for 26 weeks or more.")
                    blnValidateForm = False
                End If

                If blnValidateForm = True Then
                    ' Applies only when the deceased box is ticked and a death date is entered. In
                    ' that case the gender-based day rules below are skipped completely.
                    If chkDeceased.Checked = True And mecDeathDate.Text <> DateEmpty() Then
                        ' Leave starting on the death date itself passes, because only a strictly
                        ' earlier start is rejected.
                        If CDate2Julian(datLeaveStart) < CDate2Julian(mecDeathDate.Text) Then
                            blnValidateForm = False
                            Call DisplayWarningMessage("Leave start date must be later than the death date of the partner")
                        End If
                    Else
                        'checks to see if employee is male or female
                        If gobjGlobalData.CurrentEmployee.Gender = 1 Then
                            'if female check 
                            intNumWeeks = DateDiff(DateInterval.Day, datActual, datLeaveStart)
                            ' This count is in days. A leave start 14 or more days after the
                            ' actual date passes. The message offers the actual date plus 14 days.
                            If intNumWeeks < 14 Then
                                ' Worked example: an actual date of 3 March with leave starting 10
                                ' March gives 7 days, which is below 14. The message then offers
                                ' 17 March.
                                datEarliestDate = DateAdd(DateInterval.Day, 14, datActual)
                                Dim strEarliestDate As String
                                strEarliestDate = FormatString(datEarliestDate, "dd/MM/yyyy")
                                Call DisplayWarningMessage("The leave start date must be 2 weeks after the day the baby was born" & vbCrLf & vbCrLf & "The earliest date to start ShPP leave is " & strEarliestDate)
                                blnValidateForm = False
                            End If

                        ElseIf gobjGlobalData.CurrentEmployee.Gender = 0 Then
                            ' In the Gender = 0 branch, leave starting on the actual date gives 0
                            ' days and fails. A start one day later passes, and the suggested date
                            ' is the actual date plus 1. Other Gender values skip both day rules.
                            intNumWeeks = DateDiff(DateInterval.Day, datActual, datLeaveStart)
                            If intNumWeeks < 1 Then
                                datEarliestDate = DateAdd(DateInterval.Day, 1, datActual)
                                Dim StrEarliestDate As String
                                StrEarliestDate = FormatString(datEarliestDate, "dd/MM/yyyy")
                                Call DisplayWarningMessage("The leave start date must be 1 day after the day the baby was born" & vbCrLf & vbCrLf & "The earliest date to start ShPP leave is " & StrEarliestDate)
                                blnValidateForm = False
                            End If
                        End If
                    End If
                End If
                'checks for partner surname and forename, if empty, a warning message is displayed.
                If Trim(Me.txtSurname.Text).Length = 0 Or Trim(Me.txtForenames.Text).Length = 0 Then
                    ' This name check sits outside the blnValidateForm guard. It runs even after
                    ' an earlier failure, so the user can see an extra warning.
                    blnValidateForm = False
                    Call DisplayWarningMessage("You must enter partner surname and forename.")
                End If
            Else
                'adoption
                If chkAdoption.CheckState = CheckState.Checked Then
                    Dim dateSunday As Date
                    Dim dateSaturday As Date
                    Dim dateMatchDate As Date
                    Dim strDateStringWarningMessage As String
                    'workout the qualifying week for adoption case.
                    If mecDateCertificateIssued.Text = DateEmpty() Then
                        ' Without a certificate date there is no qualifying week to work out, so
                        ' the adoption path stops its service check here.
                        Call DisplayWarningMessage("The Date certificate issued must be entered before an adoption ShPP record can be saved.")
                        blnValidateForm = False
                    Else
                    ' The Sunday on or before the certificate date starts that date's week.
                    dateSunday = CDate(mecDateCertificateIssued.Text)
                    ' With FirstDayOfWeek.Sunday, Weekday returns 1 for Sunday. A certificate
                    ' issued on a Sunday leaves the loop at once, and a Wednesday steps back three
                    ' days.
                    Do Until Weekday(dateSunday, Microsoft.VisualBasic.FirstDayOfWeek.Sunday) = 1
                        dateSunday = DateAdd(DateInterval.Day, -1, dateSunday)
                    Loop
                    ' The Saturday ending the week that holds the certificate date.
                    dateSaturday = DateAdd(DateInterval.Day, 6, dateSunday)
                    ' For example, with a Saturday of 20 July, the match date is 175 days earlier.
                    ' An employee who joined on or before that day passes the next test, and one
                    ' who joined a day later fails.
                    dateMatchDate = DateAdd(DateInterval.Day, -175, dateSaturday)

                    ' Only JoinDate is used here. Unlike the birth path, TUPE is not considered.
                    If gobjGlobalData.CurrentEmployee.JoinDate > dateMatchDate Then
                        strDateStringWarningMessage = "The Employee is ineligible for ShPP because they " & _
                        "have not been employed by their company for 26 weeks or more."
                        Call DisplayInformationMessage(strDateStringWarningMessage)
                        blnValidateForm = False
                    End If
                    End If
                End If
                ' The day thresholds are 13 and 1. For both
                ' genders, the suggested earliest date is the actual date plus 140 days.
                If blnValidateForm = True Then
                    ' Runs only when the adoption service checks passed. datActual already equals
                    ' the expected date because of the copy made at the top.
                    If gobjGlobalData.CurrentEmployee.Gender = 1 Then
                        'employee is female
                        intNumWeeks = DateDiff(DateInterval.Day, datActual, datLeaveStart)
                        ' Example: an actual date of 1 May with leave starting on 10 May gives 9
                        ' days, which is below 13. The warning then suggests 1 May plus 140 days.
                        If intNumWeeks < 13 Then
                            datEarliestDate = DateAdd(DateInterval.Day, 140, datActual)
                            Dim strEarliestDate As String
                            strEarliestDate = FormatString(datEarliestDate, "dd/MM/yyyy")

                            Call DisplayWarningMessage("The leave start date must be 2 weeks after the day the baby was born" & vbCrLf & vbCrLf & "The earliest date to start ShPP leave is " & strEarliestDate)
                            blnValidateForm = False
                        End If
                    ElseIf gobjGlobalData.CurrentEmployee.Gender = 0 Then
                        'employee is male
                        intNumWeeks = DateDiff(DateInterval.Day, datActual, datLeaveStart)
                        ' A start on the actual date gives 0 and fails. Any later start passes
                        ' this test.
                        If intNumWeeks < 1 Then
                            datEarliestDate = DateAdd(DateInterval.Day, 140, datActual)
                            Dim strEarliestDate As String
                            strEarliestDate = FormatString(datEarliestDate, "dd/MM/yyyy")

                            Call DisplayWarningMessage("The leave start date must be 1 day after the day the baby was born" & vbCrLf & vbCrLf & "The earliest date to start ShPP leave is " & strEarliestDate)
                            blnValidateForm = False
                        End If
                    End If


                End If

            End If
                Dim datMaxDate As Date
                If blnValidateForm = True Then
                    ' DateAdd with WeekOfYear 51 adds 357 days. For example, an actual date of 1
                    ' January gives a limit 357 days later, and a leave start after that limit is
                    ' rejected.
                    datMaxDate = DateAdd(DateInterval.WeekOfYear, 51, datActual)

                    ' Leave start is not allowed to be further into the  Future - only 51 weeks
                    If datLeaveStart > datMaxDate Then
                        Dim strMaxDate As String
                        strMaxDate = FormatString(datMaxDate, "dd/MM/yyyy")
                        Dim strMaxDateMessage As String
                        strMaxDateMessage = "The ShPP start date can not be later than a year after actual " & _
                            "birth which is " & strMaxDate
                        Call DisplayInformationMessage(strMaxDateMessage)

                        blnValidateForm = False
                    End If

                End If


        End If


        ' False whenever any rule above failed. Runtime errors never reach this line.
        ValidateShPP = blnValidateForm

        Exit Function

ErrHandler:

        ' Only a source of NORSAVEL, compared case-insensitively, is replaced with this method's
        ' name. Other sources pass through unchanged before the error is raised again.
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.ValidateShPP"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    ''' <summary>
    ''' Picks a tax-year key from the qualifying week and writes a weekly band value into rdblLEL.
    ''' It returns True whenever it returns at all, because any PAYEX error is raised rather than
    ''' returned.
    ''' </summary>
    Private Function ReturnLEL(ByVal vdatQualifyingWeek As Date, ByRef rdblLEL As Double) As Boolean
    
        On Error GoTo ErrHandler

        Dim blnReturnLEL As Boolean

        Dim strTaxYearOneStartDate As String
        Dim strTaxYearStartDate As String
        Dim intKeyTaxYear As Integer

        ' The date one year before the base start, turned into a string. It is the lower of the
        ' two cut-offs that split qualifying weeks into three bands.
        strTaxYearOneStartDate = CStr(DateAdd(DateInterval.Year, -1, CDate("06/04/2017")))
        strTaxYearStartDate = "06/04/2017"

        ' The Date parameter is compared with strings, which VB converts to dates for this
        ' comparison. So the results depend on how the strings parse.
        If vdatQualifyingWeek < strTaxYearOneStartDate Then
            ' Taking the year part of the base string as 2017, qualifying weeks before the earlier
            ' cut-off use 2015. Weeks before the base start use 2016, and later weeks use 2017.
            intKeyTaxYear = RightString(strTaxYearStartDate, 4) - 2

            Dim objPayeX1 As BELDAVO.PAYEX
            objPayeX1 = New BELDAVO.PAYEX

            With objPayeX1

                .TaxYear = intKeyTaxYear
                ' PAYErr is set to 32767 before NIC runs. Afterwards any nonzero value is treated
                ' as a failure and raised.
                .PAYErr = 32767
                .PayDate = 1 'Calculate year end date

                .PAYErr = 32767
                Call .NIC()

                If .PAYErr <> 0 Then
                    Err.Raise(vbObjectError + 1, "frmEmployeeChanges.ValidateForm", "Error " & CStr(.PAYErr) & " occured in PAYE1718.DLL")
                End If

                ' The value comes from the first entry of NICBandW, passed through FormatString
                ' with a digits-only pattern, and is stored through the ByRef argument.
                rdblLEL = FormatString(.NICBandW(0), "######")

            End With

            ' The three branches differ only in the year key. Each one creates and releases its
            ' own PAYEX object.
            objPayeX1 = Nothing

            blnReturnLEL = True

        ElseIf vdatQualifyingWeek < strTaxYearStartDate Then
            intKeyTaxYear = RightString(strTaxYearStartDate, 4) - 1

            Dim objPayeX2 As BELDAVO.PAYEX
            objPayeX2 = New BELDAVO.PAYEX

            With objPayeX2

                .TaxYear = intKeyTaxYear
                .PAYErr = 32767
                .PayDate = 1 'Calculate year end date

                .PAYErr = 32767
                Call .NIC()

                If .PAYErr <> 0 Then
                    Err.Raise(vbObjectError + 1, "frmEmployeeChanges.ValidateForm", "Error " & CStr(.PAYErr) & " occured in PAYE1718.DLL")
                End If

                rdblLEL = FormatString(.NICBandW(0), "######")

            End With

            objPayeX2 = Nothing

            blnReturnLEL = True

        Else

            intKeyTaxYear = RightString(strTaxYearStartDate, 4)

            Dim objPayeX3 As BELDAVO.PAYEX
            objPayeX3 = New BELDAVO.PAYEX

            With objPayeX3

                .TaxYear = intKeyTaxYear
                .PAYErr = 32767
                .PayDate = 1 'Calculate year end date

                .PAYErr = 32767
                Call .NIC()

                If .PAYErr <> 0 Then
                    Err.Raise(vbObjectError + 1, "frmEmployeeChanges.ValidateForm", "Error " & CStr(.PAYErr) & " occured in PAYE1718.DLL")
                End If

                rdblLEL = FormatString(.NICBandW(0), "######")

            End With

            objPayeX3 = Nothing

            blnReturnLEL = True

        End If

        ReturnLEL = blnReturnLEL

        Exit Function

ErrHandler:

        ' Relabels a NORSAVEL error source before raising it again, so callers such as
        ' ValidateShPP see the error and not a False result.
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.ValidateForm"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
#End Region


#Region "Event Procedures"
    ''' <summary>
    ''' PopulateCurrentAbsence runs before the item is read. The focused item, or the first item
    ''' when nothing has focus, decides the control layout by its Text.
    ''' </summary>
    Private Sub lvwAbsence_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwAbsence.SelectedIndexChanged
        Dim iTag As String
        Dim objItem As ListViewItem

        Call PopulateCurrentAbsence()


        With lvwAbsence
            If .FocusedItem Is Nothing Then
                objItem = .Items(0)
            Else
                objItem = .FocusedItem
            End If
        End With

        iTag = objItem.Text

        If iTag = "SAP" Then
            ' SAP layout: the certificate date can be edited, and the adoption and stillborn boxes
            ' are display only.
            Call ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourControl(mecDateCertificateIssued, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypedisplay)
            lblBasicAdjustment.Enabled = True
            optBasicPayAdjustment(0).Enabled = True
            optBasicPayAdjustment(1).Enabled = True
            optBasicPayAdjustment(2).Enabled = True
            Call ShowControlColourControl(txtKITDaysTaken, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourControl(chkSelfCertProvided, qgControlTypeEnum.qgControlTypedisplay)

            cmdPartnersInfo.Enabled = False
            lblSMPStartDate.Enabled = False
            lblReturnToWorkDate.Enabled = False
            mecSMPStartDate.Enabled = False
            mecReturnToWorkDate.Enabled = False
        ElseIf iTag = "SMP" Then
            ' SMP layout: only the stillborn box of these three can be edited.
            Call ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourControl(mecDateCertificateIssued, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypeEdit)
            lblBasicAdjustment.Enabled = True
            optBasicPayAdjustment(0).Enabled = True
            optBasicPayAdjustment(1).Enabled = True
            optBasicPayAdjustment(2).Enabled = True
            Call ShowControlColourControl(txtKITDaysTaken, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourControl(chkSelfCertProvided, qgControlTypeEnum.qgControlTypedisplay)

            cmdPartnersInfo.Enabled = False
            lblSMPStartDate.Enabled = False
            lblReturnToWorkDate.Enabled = False
            mecSMPStartDate.Enabled = False
            mecReturnToWorkDate.Enabled = False
        ElseIf iTag = "SPP" Then
            ' SPP layout: the adoption, certificate date and stillborn controls can all be edited.
            Call ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourControl(mecDateCertificateIssued, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypeEdit)
            lblBasicAdjustment.Enabled = True
            optBasicPayAdjustment(0).Enabled = True
            optBasicPayAdjustment(1).Enabled = True
            optBasicPayAdjustment(2).Enabled = True
            Call ShowControlColourControl(txtKITDaysTaken, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourControl(chkSelfCertProvided, qgControlTypeEnum.qgControlTypedisplay)

            cmdPartnersInfo.Enabled = False
            lblSMPStartDate.Enabled = False
            lblReturnToWorkDate.Enabled = False
            mecSMPStartDate.Enabled = False
            mecReturnToWorkDate.Enabled = False
        ElseIf iTag = mstr_ShPP Then
            ' The ShPP layout is the only one that enables the partner button. It also changes the
            ' KIT label and the control positions below.
            Call ShowControlColourControl(chkAdoption, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourControl(mecDateCertificateIssued, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourControl(chkStillBorn, qgControlTypeEnum.qgControlTypeEdit)
            lblBasicAdjustment.Enabled = True
            optBasicPayAdjustment(0).Enabled = True
            optBasicPayAdjustment(1).Enabled = True
            optBasicPayAdjustment(2).Enabled = True
            cmdPartnersInfo.Enabled = True
            lblSMPStartDate.Enabled = False
            lblReturnToWorkDate.Enabled = False
            mecSMPStartDate.Enabled = False
            mecReturnToWorkDate.Enabled = False
            lblKITSplitDays.Enabled = True
            Call ShowControlColourControl(txtKITDaysTaken, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourControl(chkSelfCertProvided, qgControlTypeEnum.qgControlTypedisplay)
            cmdPartnersInfo.Enabled = True
            btnSMPForecast.Visible = False
            lblKITSplitDays.Text = "Split days taken"

            'following code section rearranges the controls for the ShPP screen
            txtKITDaysTaken.Visible = False
            ' Fixed coordinates put the split-days box where the KIT box sits on other layouts.
            txtSplitDaysTaken.Top = 234
            txtSplitDaysTaken.Left = 411
            txtSplitDaysTaken.Visible = True
            chkDeclarationProvided.Visible = True
            chkCertificate.Visible = False
            ' The declaration checkbox takes the place left by the certificate checkbox, which is
            ' hidden.
            chkDeclarationProvided.Left = 10
            chkDeclarationProvided.Top = 237

        End If


    End Sub

    Private Sub mecDateCertificateIssued_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDateCertificateIssued.GotFocus
        'moves cursor to first character.
        Call SelectMaskedEditText(mecDateCertificateIssued, 0)
    End Sub

    Private Sub mecDateCertificateIssued_MaskInputRejected(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecDateCertificateIssued.MaskInputRejected

    End Sub

    Private Sub mecExpectedDate_MaskInputRejected(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecExpectedDate.MaskInputRejected
    End Sub

    Private Sub chkCertificate_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCertificate.CheckedChanged
        ' Dirty marks the record as changed. Most handlers below set it on any text or check
        ' change in a field they track.
        Dirty = True
    End Sub

    Private Sub txtKITDaysTaken_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKITDaysTaken.TextChanged
        Dirty = True
    End Sub

    Private Sub cmdPartnersInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPartnersInfo.Click
        ' The partner panel replaces the main panel. cmdOk_Click switches them back.
        fraMain.Visible = False
        fraPartner.Visible = True
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        fraMain.Visible = True
        fraPartner.Visible = False
    End Sub

    Private Sub mecActualDate_MaskInputRejected(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecActualDate.MaskInputRejected
    End Sub

    Private Sub mecSMPStartDate_MaskInputRejected(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecSMPStartDate.MaskInputRejected
    End Sub

    Private Sub mecSMPStartDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecSMPStartDate.TextChanged
        Dirty = True
    End Sub

    Private Sub mecSMPStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecSMPStartDate.Validating
        ' Returning Cancel = True keeps focus in the date box until ValidateControl accepts the
        ' named control.
        Dim Cancel As Boolean = eventArgs.Cancel

        Cancel = Not ValidateControl("mecSMPStartDate")

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub mecReturnToWorkDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecReturnToWorkDate.TextChanged
        Dirty = True
    End Sub

    Private Sub mecReturnToWorkDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecReturnToWorkDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Same pattern as the SMP start date. The control's name tells ValidateControl which rule
        ' to apply.
        Cancel = Not ValidateControl("mecReturnToWorkDate")

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub mecDateEntitlementStopped_MaskInputRejected(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecDateEntitlementStopped.MaskInputRejected
    End Sub

    Private Sub mecReturnToWorkDate_MaskInputRejected(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecReturnToWorkDate.MaskInputRejected
    End Sub

    Private Sub chkSelfCertProvided_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelfCertProvided.CheckedChanged
        Dirty = True
    End Sub

    Private Sub txtAdd1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdd1.TextChanged
        Dirty = True
    End Sub

    Private Sub txtAdd2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdd2.TextChanged
        Dirty = True
    End Sub

    Private Sub txtAdd3_TextAlignChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdd3.TextAlignChanged
        Dirty = True
    End Sub

    Private Sub txtAdd4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdd4.TextChanged
        Dirty = True
    End Sub

    Private Sub txtCoAdd1_TextAlignChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCoAdd1.TextAlignChanged
    End Sub

    Private Sub txtCoAdd1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCoAdd1.TextChanged
        Dirty = True
    End Sub

    Private Sub txtCoAdd2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCoAdd2.TextChanged
        Dirty = True
    End Sub

    Private Sub txtCoAdd3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCoAdd3.TextChanged
        Dirty = True
    End Sub

    Private Sub txtCoAdd4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCoAdd4.TextChanged
        Dirty = True
    End Sub

    Private Sub txtCompanyName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyName.TextChanged
        Dirty = True
    End Sub
    Private Sub txtCoPostCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCoPostCode.TextChanged
        Dirty = True
    End Sub
    Private Sub txtForenames_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForenames.TextChanged
        Dirty = True
    End Sub

    Private Sub txtNINumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNINumber.KeyPress

        ' Works on the character code. ValidAlphaNumeric returns 0 for a key it rejects.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Make sure the key is an upper case alphanumeric character only
        ' Let backspace through though
        KeyAscii = ValidAlphaNumeric(KeyAscii, True, True)
        ' The replacement character is written back so the accepted form is what enters the box.
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            ' A rejected key is marked handled so it never reaches the text box.
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtNINumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNINumber.TextChanged
        Dirty = True
    End Sub


    Private Sub txtPostCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostCode.TextChanged
        Dirty = True
    End Sub

    Private Sub txtSurname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.TextChanged
        Dirty = True
    End Sub

    Private Sub chkAdoption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAdoption.CheckedChanged

        ' Labels and the actual-date controls are reset to their defaults first. Unticking
        ' adoption, or any absence type other than ShPP, therefore leaves the defaults in place.
        Me.lblExpectedDate.Text = "Expected Date"
        lblActualDate.Enabled = True
        mecActualDate.Enabled = True
        lblSMPStartDate.Text = "SMP Start Date"
        If chkAdoption.CheckState = CheckState.Checked Then
            ' Only an ShPP adoption disables the actual date. ValidateShPP copies the expected
            ' date into it instead.
            If cboAbsenceType.Text = mstr_ShPP Then
                lblExpectedDate.Text = "Child Placed Date"
                lblActualDate.Enabled = False
                mecActualDate.Enabled = False
                Me.lblSMPStartDate.Text = "SAP Start Date"
            End If
        End If

    End Sub
    Private Sub txtNINumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNINumber.Validating
        ' An empty NI number is allowed. Only entered text is checked.
        If txtNINumber.Text <> "" Then
            If Not IsValidNINumber(txtNINumber.Text) Then
                ' An 8-character invalid entry gets a specific message about the last character.
                ' Every other invalid value gets the general message, and either way focus stays
                ' in the box.
                If Len(txtNINumber.Text) = 8 Then
                    Call DisplayWarningMessage("Last character on NI Number must be a space or a valid character not blank.")
                    eventArgs.Cancel = True
                Else
                    Call DisplayWarningMessage("Invalid NI Number")
                    eventArgs.Cancel = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' The form's own KeyDown gets keys typed in child controls only when KeyPreview is set.
    ''' </summary>
    Private Sub frmAbsenceRecording_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim eKeyCode As Short = eventArgs.KeyCode

        Select Case eKeyCode

            Case System.Windows.Forms.Keys.F1
                Call ShowHelp(Me)

        End Select
    End Sub

    Private Sub btnSMPForecast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSMPForecast.Click

        Call SMPForecastReportChecks()

    End Sub

    Private Sub fraMain_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fraMain.Enter

    End Sub

    Private Sub chkDeclarationProvided_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDeclarationProvided.CheckedChanged
        Dirty = True
    End Sub

    Private Sub txtSplitDaysTaken_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSplitDaysTaken.TextChanged
        Dirty = True
    End Sub

#End Region

    ''' <summary>
    ''' Needs at least one list item. The report is run for the Long held in the Tag of the item's
    ''' third column (subitem index 2).
    ''' </summary>
    Private Function SMPForecastReportChecks() As Boolean
        On Error GoTo ErrHandler


        If lvwAbsence.Items.Count = 0 Then
            DisplayInformationMessage("There are no items selected.")
            Exit Function
        End If

        If lvwAbsence.FocusedItem Is Nothing Then
            ' With no focused item, the first item is selected so that SelectedItems(0) is that
            ' item.
            lvwAbsence.Items(0).Selected = True
            RunSMPForecastReport(CLng(lvwAbsence.SelectedItems(0).SubItems(2).Tag))
        Else
            RunSMPForecastReport(CLng(lvwAbsence.FocusedItem.SubItems(2).Tag))
        End If

        Exit Function

ErrHandler:
        ' Same error pattern as the other functions: the source is renamed only if it is NORSAVEL,
        ' then the error is raised again.
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.SMPForecastReportChecks"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
End Class
