' Checks input on the pay additions and deductions form before it is accepted: the chosen
' deduction, an addition amount, and absence dates and details. Each function starts from True,
' sets the result to False when a rule fails and shows its own message, so the caller only needs
' the Boolean. The absence check works from a control name, either passed in or taken from the
' focused control. It compares dates against the company's pay-period calendar, loaded through
' gobjVELRERIX and matched on mObjPay.TaxWM. Every function ends in the same handler pattern that
' raises the error again, so runtime errors such as a failed date conversion reach the caller
' instead of returning False.
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modMain

Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when no deduction is chosen, when the chosen deduction type already exists on
    ''' another row of mcolPayDeductions, or when the amount or description text is blank. Checks
    ''' stop at the first failure, so only one message is shown.
    ''' </summary>
    Private Function ValidateDeductionControl() As Boolean
        On Error GoTo ErrLabel
        Dim strMessage As String
        Dim intIndex As Integer
        Dim objAdditionDeduction As VELRERIX.clsPayAdditionDeduction
        Dim idAdditionDeduction As DataItem
        Dim lngCurrentIndex As Integer
        Dim lngIndex As Integer

        ValidateDeductionControl = True

        If cboDeductionDescription.SelectedIndex < 0 Then
            DisplayValidationMessage("A Deduction must be selected")
            ValidateDeductionControl = False
            Exit Function
        Else
            ' The combo holds DataItem objects. The ID of the selected one is the deduction type
            ' key, and it is matched against each existing deduction's FKAdditionDeduction.
            idAdditionDeduction = cboDeductionDescription.Items(cboDeductionDescription.SelectedIndex)
            lngIndex = idAdditionDeduction.ID
            intIndex = 0
            ' intIndex counts positions in collection order and is compared with the list view row
            ' being edited, so this relies on row n of lvwDeduction showing the n-th object of
            ' mcolPayDeductions.
            For Each objAdditionDeduction In mcolPayDeductions.CollectionObj
                With objAdditionDeduction
                    ' When inserting, any existing deduction of the same type counts as a
                    ' duplicate, wherever it sits.
                    If ModificationModeDeduction = qgModificationModeEnum.qgModificationModeInsert Then
                        If .FKAdditionDeduction = lngIndex Then
                            ValidateDeductionControl = False
                            Exit For
                        End If
                    Else
                        ' When editing, a match is ignored only at the row being edited, and with
                        ' no focused row that is row 0. Example: while editing row 2, a same-type
                        ' deduction at position 2 is the row itself and passes, while one at
                        ' position 0 fails.
                        If lvwDeduction.FocusedItem Is Nothing Then
                            lngCurrentIndex = 0
                        Else
                            lngCurrentIndex = lvwDeduction.FocusedItem.Index
                        End If
                        If .FKAdditionDeduction = lngIndex And lngCurrentIndex <> intIndex Then
                            ValidateDeductionControl = False
                            Exit For
                        End If
                    End If
                End With
                intIndex = intIndex + 1
            Next

            If ValidateDeductionControl = False Then
                ' ie an addition deduction exists for this description.
                DisplayValidationMessage("Deduction already exists")
            Else
                ' Amount and description are checked only after the duplicate test passes. Trim
                ' makes whitespace-only input count as blank.
                If Trim(txtDeductionAmount.Text) = "" Then
                    strMessage = "You must enter an amount."
                    DisplayWarningMessage(strMessage)
                    ValidateDeductionControl = False
                    Exit Function
                Else
                    If Trim(cboDeductionDescription.Text) = "" Then
                        strMessage = "You must enter an Deduction Description."
                        DisplayWarningMessage(strMessage)
                        ValidateDeductionControl = False
                        Exit Function
                    Else
                    End If
                End If

            End If

        End If

        ' Normal exit, so a successful run does not fall into the handler below.
        Exit Function
' Errors whose Source is "NORSAVEL" (any case) are re-raised with this method's name as Source.
' Errors from other sources keep their own Source.
ErrLabel:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmPayAdditionDeduction.ValidateDeductionControl"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

    ''' <summary>
    ''' Returns True without testing any input. Its handler re-raises like the other validators.
    ''' </summary>
    Private Function ValidatePayControl() As Boolean
        On Error GoTo ErrLabel

        ValidatePayControl = True

        Exit Function
ErrLabel:
        Dim objError As ErrObject

        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmPayAdditionDeduction.ValidatePayControl"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

    ''' <summary>
    ''' Validates one absence field, named by vstrControlName or, when that is empty, by whichever
    ''' control has focus. Date boxes get range checks, the absence combo gets a maternity check,
    ''' and the save button gets the full set of required fields, with all failures gathered into
    ''' one message.
    ''' </summary>
    Private Function ValidateAbsenceControl(Optional ByVal vstrControlName As String = "") As Boolean
        On Error GoTo ErrLabel

        Dim objControl As Control
        Dim strMessage As String
        Dim strControlName As String
        Dim strFirstLine As String : strFirstLine = ""
        ValidateAbsenceControl = True

        If vstrControlName = "" Then

            ' If no control has focus, ActiveControl is Nothing, reading Name raises, and the
            ' handler passes the error on.
            objControl = Me.ActiveControl
            strControlName = objControl.Name
        Else
            strControlName = vstrControlName
        End If

        Select Case strControlName

            Case "mecEndDate", "mecStartDate"

                ' objControl is reset to the named date box, so the checks below read that box
                ' even when another control had focus.
                If strControlName = "mecStartDate" Then
                    objControl = Me.mecStartDate
                Else
                    objControl = Me.mecEndDate
                End If

                ' An empty mask means nothing was typed, so an empty date box passes every date
                ' rule in this branch.
                If objControl.Text <> DateEmpty() Then

                    Dim strDate As String : strDate = objControl.Text
                    ' The masked text is read day-first: RightString supplies the four-character
                    ' year, Mid characters 4 and 5 the month, and LeftString the two-character
                    ' day. They are joined with DateSeparator() so that IsDate receives them in
                    ' year, month, day order.
                    strDate = RightString(strDate, 4) & DateSeparator() & Mid(strDate, 4, 2) & DateSeparator() & LeftString(strDate, 2)
                    If IsDate(strDate) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(objControl)
                        ValidateAbsenceControl = False
                    End If

                    ' Only a date that parsed goes on to the CDate comparisons below. Skipping
                    ' them after a failure keeps CDate from being run on bad text.
                    If ValidateAbsenceControl = True Then
                        ' Sick leave in update mode uses its own week rule instead of the
                        ' pay-period window. In that case the start-after-end and leave-date
                        ' checks further down are not run.
                        If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE And ModificationModeAbsence = qgModificationModeEnum.qgModificationModeUpdate Then
                            ' Weekday with Sunday as the first day returns 1 to 7, so end minus
                            ' Weekday plus 1 is the Sunday that starts the end date's week, and
                            ' the start must not fall before it. Example: an end date on a
                            ' Wednesday gives Weekday 4, so the bound is end minus 3 days, the
                            ' Sunday before. The other date box is converted here without the
                            ' IsDate step, so bad text there raises into the handler.
                            If mecStartDate.Text <> DateEmpty() AndAlso mecEndDate.Text <> DateEmpty() AndAlso CDate(mecStartDate.Text) < DateTime.FromOADate(CDate(mecEndDate.Text).ToOADate - Weekday(CDate(mecEndDate.Text), FirstDayOfWeek.Sunday) + 1) Then
                                DisplayValidationMessage("Start and End dates for SSP must be in each week")
                                ValidateAbsenceControl = False
                            End If
                        Else
                            With gobjGlobalData
                                ' Only weekly, two-weekly, four-weekly and monthly frequencies get
                                ' a window check. Any other value goes straight to the start/end
                                ' and leave-date checks.
                                Select Case .PayFrequency
                                    Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                                        ' Validate dates against current payweek

                                        Dim objCompanyWeeks As VELRERIX.clsCompanyWeeks
                                        Dim objCompanyWeek As VELRERIX.clsCompanyWeek
                                        Dim objCurrentCompanyWeek As VELRERIX.clsCompanyWeek
                                        Dim dteDate As Date

                                        ' Every company week is loaded and scanned, and only a
                                        ' week whose WeekNumber equals mObjPay.TaxWM sets the
                                        ' window. If none matches, no range check happens; if
                                        ' several match, each one checks and may show its own
                                        ' message.
                                        objCompanyWeeks = New VELRERIX.clsCompanyWeeks
                                        gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(.CurrentCompany.PKCompany, objCompanyWeeks)
                                        For Each objCompanyWeek In objCompanyWeeks.CollectionObj
                                            objCurrentCompanyWeek = objCompanyWeek

                                            With objCurrentCompanyWeek
                                                If mObjPay.TaxWM = .WeekNumber Then
                                                    If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Or cboAbsences.Text = mstr_ABSENCE_AUTHORISED Or cboAbsences.Text = mstr_ABSENCE_UNAUTHORISED Or cboAbsences.Text = mstr_ABSENCE_HOLIDAY Then
                                                        ' The window runs from a point before this week's
                                                        ' WeekStartDate up to its WeekEndDate. The four
                                                        ' listed absence types reach back 12 weeks, and
                                                        ' anything else reaches back NoWksPay weeks; for
                                                        ' example, NoWksPay 2 gives WeekStartDate minus 14
                                                        ' days.
                                                        dteDate = DateAdd(DateInterval.WeekOfYear, -12, .WeekStartDate)
                                                    Else
                                                        dteDate = DateAdd(DateInterval.WeekOfYear, (mObjPay.NoWksPay * -1), .WeekStartDate)
                                                    End If

                                                    ' Both bounds are inclusive, so a date equal to the
                                                    ' window start or to WeekEndDate passes.
                                                    If CDate(objControl.Text) < dteDate Then
                                                        DisplayValidationMessage("Entered date is before start of Valid dates" & vbNewLine & vbNewLine & "Valid dates runs from " & dteDate & " to " & .WeekEndDate)
                                                        ValidateAbsenceControl = False
                                                    End If

                                                    If CDate(objControl.Text) > .WeekEndDate Then
                                                        DisplayValidationMessage("Entered date is after end of Valid dates" & vbNewLine & vbNewLine & "Valid dates runs from " & dteDate & " to " & .WeekEndDate)
                                                        ValidateAbsenceControl = False
                                                    End If

                                                End If
                                            End With
                                        Next

                                    Case qgPayFrequencyEnum.qgPayFrequency2Weekly
                                        ' Validate dates against current payweek
                                        Dim objCompanyTwoWeeks As VELRERIX.clsCompanyTwoWeeks
                                        Dim objCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek
                                        Dim objCurrentCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek
                                        Dim lngWeek As Integer
                                        Dim dteDate As Date

                                        ' Same scan as the weekly case, run over the company's
                                        ' two-week periods.
                                        objCompanyTwoWeeks = New VELRERIX.clsCompanyTwoWeeks
                                        gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(.CurrentCompany.PKCompany, objCompanyTwoWeeks)
                                        For Each objCompanyTwoWeek In objCompanyTwoWeeks.CollectionObj
                                            objCurrentCompanyTwoWeek = objCompanyTwoWeek

                                            With objCurrentCompanyTwoWeek
                                                If mObjPay.TaxWM = .WeekNumber Then
                                                    ' A one-week pay still reaches back a full two
                                                    ' weeks. Otherwise the reach is NoWksPay weeks, so 3
                                                    ' gives minus 3, and 0 gives 0, starting the window
                                                    ' at WeekStartDate.
                                                    If mObjPay.NoWksPay = 1 Then
                                                        lngWeek = -2
                                                    Else
                                                        lngWeek = mObjPay.NoWksPay * -1
                                                    End If
                                                    ' For these four absence types the 12-week reach
                                                    ' replaces the lngWeek value just worked out.
                                                    If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Or cboAbsences.Text = mstr_ABSENCE_AUTHORISED Or cboAbsences.Text = mstr_ABSENCE_UNAUTHORISED Or cboAbsences.Text = mstr_ABSENCE_HOLIDAY Then
                                                        dteDate = DateAdd(DateInterval.WeekOfYear, -12, .WeekStartDate)
                                                    Else
                                                        dteDate = DateAdd(DateInterval.WeekOfYear, lngWeek, .WeekStartDate)
                                                    End If
                                                    If CDate(objControl.Text) < dteDate Then
                                                        DisplayValidationMessage("Entered date is before start of Valid dates" & vbNewLine & vbNewLine & "Valid dates runs from " & dteDate & " to " & .WeekEndDate)
                                                        ValidateAbsenceControl = False
                                                    End If

                                                    If CDate(objControl.Text) > .WeekEndDate Then
                                                        DisplayValidationMessage("Entered date is after end of Valid dates" & vbNewLine & vbNewLine & "Valid dates runs from " & dteDate & " to " & .WeekEndDate)
                                                        ValidateAbsenceControl = False
                                                    End If

                                                End If
                                            End With
                                        Next

                                    Case qgPayFrequencyEnum.qgPayFrequency4Weekly
                                        ' Validate dates against current payweek
                                        Dim objCompanyFourWeeks As VELRERIX.clsCompanyFourWeeks
                                        Dim objCompanyFourWeek As VELRERIX.clsCompanyFourWeek
                                        Dim objCurrentCompanyFourWeek As VELRERIX.clsCompanyFourWeek
                                        Dim lngWeek As Integer
                                        Dim dteDate As Date

                                        ' Same scan again, run over the company's four-week
                                        ' periods.
                                        objCompanyFourWeeks = New VELRERIX.clsCompanyFourWeeks
                                        gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(.CurrentCompany.PKCompany, objCompanyFourWeeks)
                                        For Each objCompanyFourWeek In objCompanyFourWeeks.CollectionObj
                                            objCurrentCompanyFourWeek = objCompanyFourWeek

                                            With objCurrentCompanyFourWeek
                                                If mObjPay.TaxWM = .WeekNumber Then
                                                    ' Any NoWksPay below 4 reaches back four weeks, and
                                                    ' 4 or more reaches back that many weeks. For
                                                    ' example, 6 gives WeekStartDate minus 42 days.
                                                    If mObjPay.NoWksPay < 4 Then
                                                        lngWeek = -4
                                                    Else
                                                        lngWeek = mObjPay.NoWksPay * -1
                                                    End If

                                                    If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Or cboAbsences.Text = mstr_ABSENCE_AUTHORISED Or cboAbsences.Text = mstr_ABSENCE_UNAUTHORISED Or cboAbsences.Text = mstr_ABSENCE_HOLIDAY Then
                                                        dteDate = DateAdd(DateInterval.WeekOfYear, -12, .WeekStartDate)
                                                    Else
                                                        dteDate = DateAdd(DateInterval.WeekOfYear, lngWeek, .WeekStartDate)
                                                    End If

                                                    If CDate(objControl.Text) < dteDate Then
                                                        DisplayValidationMessage("Entered date is before start of Valid dates" & vbNewLine & vbNewLine & "Valid dates runs from " & dteDate & " to " & .WeekEndDate)
                                                        ValidateAbsenceControl = False
                                                    End If

                                                    If CDate(objControl.Text) > .WeekEndDate Then
                                                        DisplayValidationMessage("Entered date is after end of Valid dates" & vbNewLine & vbNewLine & "Valid dates runs from " & dteDate & " to " & .WeekEndDate)
                                                        ValidateAbsenceControl = False
                                                    End If

                                                End If
                                            End With
                                        Next
                                    Case qgPayFrequencyEnum.qgPayFrequencyMonthly

                                        ' Validate dates against current payweek
                                        Dim objCompanyMonths As VELRERIX.clsCompanyMonths
                                        Dim objCompanyMonth As VELRERIX.clsCompanyMonth
                                        Dim objCurrentCompanyMonth As VELRERIX.clsCompanyMonth
                                        Dim dteDate As Date

                                        ' Monthly periods are matched on MonthNumber instead of
                                        ' WeekNumber, using the same TaxWM value.
                                        objCompanyMonths = New VELRERIX.clsCompanyMonths
                                        gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(.CurrentCompany.PKCompany, objCompanyMonths)
                                        For Each objCompanyMonth In objCompanyMonths.CollectionObj
                                            objCurrentCompanyMonth = objCompanyMonth

                                            With objCurrentCompanyMonth
                                                If mObjPay.TaxWM = .MonthNumber Then
                                                    If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Or cboAbsences.Text = mstr_ABSENCE_AUTHORISED Or cboAbsences.Text = mstr_ABSENCE_UNAUTHORISED Or cboAbsences.Text = mstr_ABSENCE_HOLIDAY Then
                                                        ' Monthly windows are measured in calendar months
                                                        ' and end at MonthEndDate. They start three months
                                                        ' before MonthStartDate for the four listed types
                                                        ' and one month before for the rest.
                                                        dteDate = DateAdd(DateInterval.Month, -3, .MonthStartDate)
                                                    Else
                                                        dteDate = DateAdd(DateInterval.Month, -1, .MonthStartDate)
                                                    End If

                                                    If CDate(objControl.Text) < dteDate Then
                                                        DisplayValidationMessage("Entered date is before start of Valid dates" & vbNewLine & vbNewLine & "Valid dates runs from " & dteDate & " to " & .MonthEndDate)
                                                        ValidateAbsenceControl = False
                                                    End If

                                                    If CDate(objControl.Text) > .MonthEndDate Then
                                                        DisplayValidationMessage("Entered date is after end of Valid dates" & vbNewLine & vbNewLine & "Valid dates runs from " & dteDate & " to " & .MonthEndDate)
                                                        ValidateAbsenceControl = False
                                                    End If

                                                End If
                                            End With
                                        Next
                                End Select


                                ' Runs for every frequency once either date box is validated and
                                ' compares both boxes. And evaluates both emptiness tests, but
                                ' CDate is reached only when both boxes hold text.
                                If mecEndDate.Text <> DateEmpty() And mecStartDate.Text <> DateEmpty() Then
                                    If CDate(mecStartDate.Text) > CDate(mecEndDate.Text) Then
                                        DisplayValidationMessage("Absence end date cannot be before the absence start date.")
                                        ' The box passed to SelectMaskedEditText is the one being
                                        ' validated, which need not be the box holding the
                                        ' out-of-order value.
                                        SelectMaskedEditText(objControl)
                                        ValidateAbsenceControl = False
                                    End If
                                Else
                                End If

                                ' The leave-date test runs only while the result is still True,
                                ' and a LeaveDate equal to the literal below skips it.
                                If objControl.Name = "mecStartDate" Then
                                    If ValidateAbsenceControl = True Then
                                        If gobjGlobalData.CurrentEmployee.LeaveDate <> #1/1/1800# Then
                                            If CDate(mecStartDate.Text) > gobjGlobalData.CurrentEmployee.LeaveDate Then
                                                DisplayValidationMessage("Absence start date cannot be later than the date the employee left the company.")
                                                SelectMaskedEditText(objControl)
                                                ValidateAbsenceControl = False
                                            End If
                                        End If
                                    End If
                                End If
                                ' Same leave-date test, applied to the end date box.
                                If objControl.Name = "mecEndDate" Then
                                    If ValidateAbsenceControl = True Then
                                        If gobjGlobalData.CurrentEmployee.LeaveDate <> #1/1/1800# Then
                                            If CDate(mecEndDate.Text) > gobjGlobalData.CurrentEmployee.LeaveDate Then
                                                DisplayValidationMessage("Absence end date cannot be later than the date the employee left the company.")
                                                SelectMaskedEditText(objControl)
                                                ValidateAbsenceControl = False
                                            End If
                                        End If
                                    End If
                                End If
                            End With
                        End If
                    End If
                End If

            Case "cboAbsences"

                ' Applies only while the current user's QPayMode is on. Gender 0 combined with the
                ' maternity absence is refused, and focus goes back to the combo.
                If gobjGlobalData.CurrentEmployee.Gender = 0 And cboAbsences.Text = mstr_ABSENCE_MATERNITY And gobjGlobalData.CurrentUser.QPayMode = True Then
                    DisplayValidationMessage("Men cannot claim SMP")
                    ValidateAbsenceControl = False
                    cboAbsences.Focus()
                    Exit Select
                End If

            Case "cmdSaveAbsence"
                ' Messages in this branch are appended to strFirstLine instead of shown one by
                ' one, so the user sees every missing item in a single message at the end. A
                ' missing absence selection fails only when totals are not entered manually and at
                ' least one date has been typed.
                If (cboAbsences.SelectedIndex < 0 And chkEnterTotalsManually.CheckState = 0) And (mecStartDate.Text <> DateEmpty() Or mecEndDate.Text <> DateEmpty()) Then
                    strFirstLine &= " - An absence must be selected" & vbNewLine
                    ValidateAbsenceControl = False
                End If
                ' Both dates are required once any absence text is present, whether or not it was
                ' picked from the list.
                If mecStartDate.Text = DateEmpty And (cboAbsences.Text <> "") Then
                    strFirstLine &= " - Please put a start date." & vbNewLine
                    ValidateAbsenceControl = False
                End If
                If mecEndDate.Text = DateEmpty And (cboAbsences.Text <> "") Then
                    strFirstLine &= " - Please put an end date." & vbNewLine
                    ValidateAbsenceControl = False
                End If

                ' Shared parental leave needs the first partner record in mcolPartnerDetailss,
                ' indexed from 1, with both names filled in. An empty collection fails with the
                ' same text.
                If cboAbsences.Text = mstr_ABSENCE_SHARED_PARENTAL_LEAVE Then
                    ' Check that partner details have been entered (forename and surname).

                    If mcolPartnerDetailss.Count = 0 Then
                        strFirstLine &= "You must enter a surname and Forename for partner."
                        ValidateAbsenceControl = False
                    Else
                        If mcolPartnerDetailss.Item(1).Surname = "" Or mcolPartnerDetailss.Item(1).Forenames = "" Then
                            strFirstLine &= "You must enter a surname and Forename for partner."
                            ValidateAbsenceControl = False
                        End If
                    End If
                End If

                ' Sick leave needs a non-zero average weekly earnings figure and at least one
                ' qualifying day.
                If cboAbsences.Text = mstr_ABSENCE_SICK_LEAVE Then
                    If txtAverageWeeklySSP.Text = "" Then
                        strFirstLine &= " - Please put Average Weekly Earnings for SSP" & vbNewLine
                        ValidateAbsenceControl = False
                        ShowControlColourTextBox(txtAverageWeeklySSP, qgControlTypeEnum.qgControlTypeEdit)
                    Else
                        ' Comparing the text with 0 converts it to a number, so text such as 0.00
                        ' also fails. Text that is not numeric raises into the handler instead of
                        ' returning False.
                        If txtAverageWeeklySSP.Text = 0 Then
                            strFirstLine &= " - Please put Average Weekly Earnings for SSP" & vbNewLine
                            ValidateAbsenceControl = False
                            ShowControlColourTextBox(txtAverageWeeklySSP, qgControlTypeEnum.qgControlTypeEdit)
                        End If

                    End If
                    ' blnQualifyingDayChecked starts False. The loop visits chkQualifyingDays
                    ' indexes 0 to 6 and sets the flag when any box has CheckState 1, the checked
                    ' state.
                    Dim blnQualifyingDayChecked As Boolean
                    Dim iDayCounter As Integer = 0
                    Do
                        If Me.chkQualifyingDays.Item(CShort(iDayCounter)).CheckState = 1 Then
                            blnQualifyingDayChecked = True
                        End If
                        iDayCounter += 1
                    Loop Until iDayCounter = 7
                    If Not blnQualifyingDayChecked Then
                        strFirstLine &= " - You must have at least one qualifying day in a week" & vbNewLine
                        ValidateAbsenceControl = False
                    End If
                End If

                ' One combined message covers all the failures collected above, and nothing is
                ' shown when every save check passes.
                If ValidateAbsenceControl = False Then
                    strMessage = strFirstLine
                    DisplayValidationMessage(strMessage)


                End If
            ' Any other control name is accepted with no checks, so the result stays True.
            Case Else
                ' do nothing
        End Select

        Exit Function
ErrLabel:
        Dim objError As ErrObject

        ' Errors from CDate, the text-to-number comparison or the calendar loads above end up
        ' here. They are raised again rather than turned into False.
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmPayAdditionDeduction.ValidateAbsenceControl"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function
    ''' <summary>
    ''' With gross-up checked, only the employee's calculation type is tested and the amount and
    ''' description are not. Without gross-up, a blank amount fails before the description is looked
    ''' at.
    ''' </summary>
    Private Function ValidateAdditionControl() As Boolean
        On Error GoTo ErrLabel

        Dim strMessage As String

        ValidateAdditionControl = True
        If chkAdditionGrossUp.CheckState = CheckState.Checked Then
            ' CalculationType 1 is the value the message calls Net to Gross.
            If gobjGlobalData.CurrentEmployee.CalculationType = 1 Then
                strMessage = "You can not create an addition if the Employee calculation type is Net to Gross and the addition is Gross up addition"
                DisplayWarningMessage(strMessage)
                ValidateAdditionControl = False
                Exit Function
            End If
        Else
            If Trim(txtAdditionAmount.Text) = "" Then
                ' The amount box holds hours when the hours box is ticked, so the message names
                ' whichever one the user is entering.
                If chkAdditionHours.CheckState = CheckState.Checked Then
                    strMessage = "You must enter the number of hours."
                Else
                    strMessage = "You must enter an amount."
                End If
                DisplayWarningMessage(strMessage)
                ValidateAdditionControl = False
                Exit Function
            Else
                If Trim(cboAdditionDescription.Text) = "" Then
                    strMessage = "You must enter an Addition Description."
                    DisplayWarningMessage(strMessage)
                    ValidateAdditionControl = False
                    Exit Function
                End If
            End If
        End If

        Exit Function
ErrLabel:
        Dim objError As ErrObject

        ' Raises the error again, as the other validators do, so the caller sees the original
        ' error number and description.
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmPayAdditionDeduction.ValidateAdditionControl"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

End Class
