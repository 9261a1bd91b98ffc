' Checks one field of the employee changes form, chosen by the name passed in or, when none is
' passed, by the form's active control. A single Select Case on that name runs that field's own
' rules. Date fields are rebuilt year-first, parsed, and compared with related dates on the form.
' Tax code, NI, bank, tax district, address, name and percentage fields are checked against
' lookups, allowed characters and ranges. A failure shows a message, usually reselects a field and
' makes the function return False; some cases also write corrected values back or store dates on
' gobjGlobalData.CurrentEmployee, and any runtime error is raised again to the caller.
Option Explicit On
Imports VELRERIX
Imports System.Windows.Forms

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the chosen field passes and False otherwise. Several cases stop early with
    ''' Return False, so later checks in that case never run. Others keep going after a failure, so
    ''' one call can show more than one message.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As String = "") As Boolean

        Dim llngNICode As Long
        Dim lsngAgeDiff As Short
        Dim lintCounter As Integer
        ' Holds parsed percentage values despite its name; being a Double, a value such as 100.5
        ' is compared unrounded and fails the 0 to 100 limit.
        Dim llngCounter As Double
        Dim ldteChild As Date
        Dim lstrSearchMessage As String
        Dim lstrIecrs As String
        Dim lintTypeIndex As Integer
        Dim llngSortCode As Long

        Dim ldteAge As Date

        Dim lintPaymentFrequency As Integer
        Dim lintPayFrequency As Integer

        Dim marRetVal As qgMaritalStatusEnum
        Dim lblnMarriageAllowance As Boolean

        Dim lcolPays As clsPays
        Dim lobjNextPay As clsPay
        Dim lobjPayFrequency As clsLUPayFrequencys
        Dim lobjPays As clsPays
        Dim lobjPay As clsPay
        Dim blnFound As Boolean
        Dim strMessage As String
        Dim blnReturnValue As Boolean
        Dim ldteStartLeaveDate As Date
        Dim ldteEndLeaveDate As Date
        Dim ldteNextPayDate As Date
        Dim ldteCurrentYearStart As Date
        Dim ldteCurrentYearEnd As Date
        Dim lintWagesCounterIndex As Integer
        Dim lintCounterWages As Integer
        Dim lobjLUBank As clsLUBank
        Dim lobjTaxDistrict As clsTaxDistrict
        Dim strDateToWorkWith As String
        Dim ldteSSPStartDate As Date
        Dim strControlName As String
        Dim ldtePrevMonday As Date
        Dim ldteMonth As Date
        Dim ldteEndTaxYear As Date
        Dim lstrValidateDirectorMessage As String
        Dim strPostcode As String
        ' Starts empty and is filled with the reason text by IsValidHMRCPayrollID when a payroll
        ' ID is refused.
        Dim strError As String = ""
        Dim lobjControl As Control
        ' Holds the parsed holiday gross pay percentage, not a date.
        Dim dateDir As Double
        Dim lintControlIndex As Integer


        ' Any runtime error below, such as CDate or CDbl on text that is not a date or number,
        ' jumps to ErrorHandler, which raises it again; the caller then gets an error instead of a
        ' False result.
        On Error GoTo ErrorHandler

            Dim strTaxCode As String

            Dim lstrControl As String
            Dim lobjHolidayPay As VELRERIX.clsLUHolidayPayYear

            ' The result starts as True. Most checks only set it to False, but a few cases assign
            ' the whole result from a call (NICodeValidation, ValidateStartPayWM) or set True
            ' outright.
            ValidateControl = True

            strDateToWorkWith = ""

            ' The active control is read even when a name is given, because many cases skip their
            ' checks when lobjControl is Nothing; passing a name alone does not force those checks
            ' to run.
            lobjControl = ActiveControl()

            'get the last control name that had focus, unless one is specified.
            If vstrControlName <> "" Then
                strControlName = vstrControlName
            Else    'Default
                ' With no name given and no active control, reading Name on Nothing raises an
                ' error that goes to ErrorHandler.
                strControlName = lobjControl.Name
            End If

            ' Names are matched exactly. A name not listed as its own case falls to Case Else and
            ' its nested checks; a name matched nowhere there returns True.
            Select Case strControlName

                ' This case and the seven that follow it only check that a non-blank entry is a
                ' real calendar date. A blank mask (equal to DateEmpty) passes, and so does any
                ' entry when no control is active.
                Case "mecApprenticeshipEndDate"
                    If Not lobjControl Is Nothing Then
                        If mecApprenticeshipEndDate.Text <> DateEmpty() Then
                            strDateToWorkWith = mecApprenticeshipEndDate.Text
                            ' Mask text is day/month/year and is rebuilt year-first with the
                            ' global separator so IsDate reads it in a fixed order. For
                            ' '25/12/2023' the right four characters give '2023', Mid from
                            ' position 4 gives '12' and the left two give '25', producing
                            ' '2023/12/25' when the separator is '/'. '31/02/2023' becomes
                            ' '2023/02/31', which IsDate rejects.
                            strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                            If Not IsDate(strDateToWorkWith) Then
                                DisplayValidationMessage("Invalid Date")
                                ValidateControl = False
                                SelectMaskedEditText(mecApprenticeshipEndDate, 0)
                            End If
                        End If
                    End If

                ' The contractual enrolment date gets the same format-only check.
                Case "mecContractualEnrolment"
                    If Not lobjControl Is Nothing Then
                        If mecContractualEnrolment.Text <> DateEmpty() Then
                            strDateToWorkWith = mecContractualEnrolment.Text
                            strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                            If Not IsDate(strDateToWorkWith) Then
                                DisplayValidationMessage("Invalid Date")
                                ValidateControl = False
                                SelectMaskedEditText(mecContractualEnrolment, 0)
                            End If
                        End If
                    End If

                ' The pension end date in this group has no ordering rule, unlike the
                ' mecPensionEndDate case further down.
                Case "mecOCPensionEndDate"
                    If Not lobjControl Is Nothing Then
                        If mecOCPensionEndDate.Text <> DateEmpty() Then
                            strDateToWorkWith = mecOCPensionEndDate.Text
                            strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                            If Not IsDate(strDateToWorkWith) Then
                                DisplayValidationMessage("Invalid Date")
                                ValidateControl = False
                                SelectMaskedEditText(mecOCPensionEndDate, 0)
                            End If
                        End If
                    End If

                Case "mecPostponementDate"
                    If Not lobjControl Is Nothing Then
                        If mecPostponementDate.Text <> DateEmpty() Then
                            strDateToWorkWith = mecPostponementDate.Text
                            strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                            If Not IsDate(strDateToWorkWith) Then
                                DisplayValidationMessage("Invalid Date")
                                ValidateControl = False
                                SelectMaskedEditText(mecPostponementDate, 0)
                            End If
                        End If
                    End If

                Case "mecDateEmpLastOptedOut"
                    If Not lobjControl Is Nothing Then
                        If mecDateEmpLastOptedOut.Text <> DateEmpty() Then
                            strDateToWorkWith = mecDateEmpLastOptedOut.Text
                            strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                            If Not IsDate(strDateToWorkWith) Then
                                DisplayValidationMessage("Invalid Date")
                                ValidateControl = False
                                SelectMaskedEditText(mecDateEmpLastOptedOut, 0)
                            End If
                        End If
                    End If

                ' This date and the qualifying scheme date below are checked for format only;
                ' neither is compared with the joining date.
                Case "mecBFAlreadyPayingIntoAEScheme"
                    If Not lobjControl Is Nothing Then
                        If mecBFAlreadyPayingIntoAEScheme.Text <> DateEmpty() Then
                            strDateToWorkWith = mecBFAlreadyPayingIntoAEScheme.Text
                            strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                            If Not IsDate(strDateToWorkWith) Then
                                DisplayValidationMessage("Invalid Date")
                                ValidateControl = False
                                SelectMaskedEditText(mecBFAlreadyPayingIntoAEScheme, 0)
                            End If
                        End If
                    End If

                Case "mecBFAlreadyPayingIntoQualifyingScheme"
                    If Not lobjControl Is Nothing Then
                        If mecBFAlreadyPayingIntoQualifyingScheme.Text <> DateEmpty() Then
                            strDateToWorkWith = mecBFAlreadyPayingIntoQualifyingScheme.Text
                            strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                            If Not IsDate(strDateToWorkWith) Then
                                DisplayValidationMessage("Invalid Date")
                                ValidateControl = False
                                SelectMaskedEditText(mecBFAlreadyPayingIntoQualifyingScheme, 0)
                            End If
                        End If
                    End If

                Case "mecDateEmpCeasedContribs"
                    If Not lobjControl Is Nothing Then
                        If mecDateEmpCeasedContribs.Text <> DateEmpty() Then
                            strDateToWorkWith = mecDateEmpCeasedContribs.Text
                            strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                            If Not IsDate(strDateToWorkWith) Then
                                DisplayValidationMessage("Invalid Date")
                                ValidateControl = False
                                SelectMaskedEditText(mecDateEmpCeasedContribs, 0)
                            End If
                        End If
                    End If

                ' The opt-in received date must parse and then must not be earlier than the
                ' joining date.
                Case "mecOptInReceived"
                    If Not lobjControl Is Nothing Then
                        If mecOptInReceived.Text <> DateEmpty() Then
                            strDateToWorkWith = mecOptInReceived.Text
                            strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                            If Not IsDate(strDateToWorkWith) Then
                                DisplayValidationMessage("Invalid Date")
                                ValidateControl = False
                                SelectMaskedEditText(mecOptInReceived, 0)
                            Else
                                ' The joining date comparison runs only when that field is filled.
                                ' Equal dates pass because only a strictly earlier opt-in date is
                                ' rejected; for example, joined 01/05/2020 with opt-in 30/04/2020
                                ' fails.
                                If mecDateJoined.Text <> DateEmpty() Then
                                    'UTC-10536 - Compare dates not strings
                                    If CDate2Julian(strDateToWorkWith) < CDate2Julian(mecDateJoined.Text) Then
                                        DisplayValidationMessage("Opt in date must be after join in date.")
                                        ValidateControl = False
                                        SelectMaskedEditText(mecOptInReceived, 0)
                                    End If
                                End If
                            End If
                        End If
                    End If

                ' Account name has no rules, and this empty case keeps it out of Case Else, so it
                ' always returns True.
                Case "txtAccountName"

                Case "mecTUPE"
                    ' The raw text is tested with IsDate before the year-first rebuild. Text that
                    ' fails that first test gets the 'Invalid Date.' message at the end of this
                    ' case.
                    If mecTUPE.Text <> DateEmpty() Then
                        If IsDate(mecTUPE.Text) Then
                            ' The date is stored on CurrentEmployee.TUPE as soon as the raw text
                            ' parses and before any ordering check, so a date later rejected
                            ' against the join date or birth date has still been stored.
                            gobjGlobalData.CurrentEmployee.TUPE = CDate(mecTUPE.Text)
                            strDateToWorkWith = mecTUPE.Text
                            strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                            If Not IsDate(strDateToWorkWith) Then
                                DisplayValidationMessage("Invalid Date")
                                SelectMaskedEditText(mecTUPE, 0)
                                ValidateControl = False
                            End If
                            ' Each later check runs only if all earlier ones passed, so at most
                            ' one TUPE message appears. A TUPE date equal to the join date passes;
                            ' joined 01/05/2020 with TUPE 02/05/2020 is rejected.
                            If ValidateControl Then
                                If IsDate(mecDateJoined.Text) Then
                                    If CDate(mecDateJoined.Text) < CDate(strDateToWorkWith) Then
                                        DisplayValidationMessage("TUPE Transfer Date must be earlier than the Date of Joining")
                                        SelectMaskedEditText(mecTUPE, 0)
                                        ValidateControl = False
                                    End If
                                End If
                            End If
                            ' A TUPE date on the birth date itself passes; only a birth date
                            ' strictly after it fails.
                            If ValidateControl Then
                                If IsDate(mecDOB.Text) Then
                                    If CDate(mecDOB.Text) > CDate(strDateToWorkWith) Then
                                        DisplayValidationMessage("TUPE Transfer Date must be later than the Date of Birth")
                                        SelectMaskedEditText(mecTUPE, 0)
                                        ValidateControl = False
                                    End If
                                End If
                            End If
                        Else
                            DisplayValidationMessage("Invalid Date.")
                            SelectMaskedEditText(mecTUPE, 0)
                            ValidateControl = False
                        End If
                    Else
                        ' A blank field clears the stored TUPE value with DateNotDefined rather
                        ' than keeping the previous date.
                        gobjGlobalData.CurrentEmployee.TUPE = DateNotDefined()
                    End If

                ' This name validates the opt-in received field, not a field of its own. It builds
                ' the year-first string with the DateSeparator function instead of
                ' gobjGlobalData.DateSeparator.
                Case "mecOptIn"
                    If mecOptInReceived.Text <> DateEmpty() Then
                        strDateToWorkWith = mecOptInReceived.Text
                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & DateSeparator() & Mid(strDateToWorkWith, 4, 2) & DateSeparator() & LeftString(strDateToWorkWith, 2)
                        If Not IsDate(strDateToWorkWith) Then
                            DisplayValidationMessage("Invalid Opt in Date")
                            SelectMaskedEditText(mecOptInReceived, 0)
                            ValidateControl = False
                        End If
                    End If

                ' The 'no postponement' entry and a blank or empty entry skip the check. A text
                ' that does not parse resets the list to its first entry instead of reselecting
                ' text.
                Case "cboPostponementDate"
                    If cboPostponementDate.Text <> mstr_NO_POSTPONEMENT Then
                        If cboPostponementDate.Text <> DateEmpty() And cboPostponementDate.Text <> "" Then
                            strDateToWorkWith = cboPostponementDate.Text
                            strDateToWorkWith = RightString(strDateToWorkWith, 4) & DateSeparator() & Mid(strDateToWorkWith, 4, 2) & DateSeparator() & LeftString(strDateToWorkWith, 2)
                            If Not IsDate(strDateToWorkWith) Then
                                DisplayValidationMessage("Invalid Postponement Date")
                                cboPostponementDate.SelectedIndex = 0
                                ValidateControl = False
                            End If
                        End If
                    End If

                ' The pension end date must parse and must not be earlier than an opt-in date that
                ' is set.
                Case "mecPensionEndDate"

                    If mecPensionEndDate.Text <> DateEmpty() Then
                        strDateToWorkWith = mecPensionEndDate.Text
                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & DateSeparator() & Mid(strDateToWorkWith, 4, 2) & DateSeparator() & LeftString(strDateToWorkWith, 2)
                        If Not IsDate(strDateToWorkWith) Then
                            DisplayValidationMessage("Invalid Pension End Date")
                            SelectMaskedEditText(mecPensionEndDate, 0)
                            ValidateControl = False
                        Else
                            ' A blank opt-in mask leaves nothing to compare. Otherwise the opt-in
                            ' text goes straight to CDate, so non-date text there raises an error
                            ' to the handler. Only opt-in dates after 1 January 1901 are compared,
                            ' and on failure the opt-in field is the one reselected.
                            If mecOptInReceived.Text = "  /  /" Then
                            ElseIf CDate(mecOptInReceived.Text) > #1/1/1901# Then
                                'UTC-10536 - Compare dates not strings
                                If CDate2Julian(strDateToWorkWith) < CDate2Julian(mecOptInReceived.Text) Then
                                    DisplayValidationMessage("Pension end date must be after opt in date")
                                    SelectMaskedEditText(mecOptInReceived, 0)
                                    ValidateControl = False
                                End If
                            End If
                        End If
                    End If

                ' The opt-out date follows the same pattern as the pension end date.
                Case "mecOptOut"
                    If mecOptOut.Text <> DateEmpty() Then
                        strDateToWorkWith = mecOptOut.Text
                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & DateSeparator() & Mid(strDateToWorkWith, 4, 2) & DateSeparator() & LeftString(strDateToWorkWith, 2)
                        If Not IsDate(strDateToWorkWith) Then
                            DisplayValidationMessage("Invalid Opt Out Date")
                            SelectMaskedEditText(mecOptOut, 0)
                            ValidateControl = False
                        Else
                            ' Here the opt-in text is guarded by IsDate first, so unparseable
                            ' opt-in text simply skips the comparison. An opt-out date equal to
                            ' the opt-in date passes.
                            If IsDate(mecOptInReceived.Text) Then
                                If CDate(mecOptInReceived.Text) > #1/1/1901# Then
                                    'UTC-10536 - Compare dates not strings
                                    If CDate2Julian(strDateToWorkWith) < CDate2Julian(mecOptInReceived.Text) Then
                                        DisplayValidationMessage("Opt Out Date must be after opt in date")
                                        SelectMaskedEditText(mecOptOut, 0)
                                        ValidateControl = False
                                    End If
                                End If
                            End If
                        End If
                    End If

                ' The text must be exactly six characters or empty. Anything else, for example
                ' '12345', returns False at once and skips the lookup.
                Case "cboBankSortCode"
                    If Not Len(cboBankSortCode.Text) = 6 And Not Len(cboBankSortCode.Text) = 0 Then
                        DisplayValidationMessage("Please Enter a 6 digit Sort Code")
                        cboBankSortCode.Focus()
                        Return False
                    End If

                    ' A sort code that passes the length test must also equal an entry in
                    ' mcolLUBanks. The first match returns True immediately. If the matching
                    ' entry's sort code is empty, which is how empty text can match, the list is
                    ' reset to its first entry.
                    For Each lobjLUBank In mcolLUBanks.CollectionObj

                        If lobjLUBank.BankSortCode = cboBankSortCode.Text Then
                            blnFound = True
                            If lobjLUBank.BankSortCode = "" Then cboBankSortCode.SelectedIndex = 0
                            Return blnFound

                        End If
                    Next lobjLUBank

                    ' Reached only when no bank matched, including empty text when the list has no
                    ' empty entry. The form switches to tab index 3 before focusing the combo.
                    DisplayValidationMessage("Please enter a Sort Code from the dropdown list.")
                    tabEmployee.SelectedIndex = 3
                    cboBankSortCode.Focus()
                    ValidateControl = False

                Case "mecPrevLeaveDate"

                    'UTC-10181 - Do Full Gap Check
                    If mecPrevLeaveDate.Text <> DateEmpty() Then

                        ' This is the start of the tax year six years before the current one, for
                        ' 2017 "06/04/2011". Previous leave dates before it are
                        ' rejected below.
                        Dim strSixYearsPrior As String = "06/04/" & CDbl(mstrCurrentTaxYear) - 6
                        strDateToWorkWith = mecPrevLeaveDate.Text
                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                        ' The three range checks below run only once the rebuilt string parses.
                        If Not IsDate(strDateToWorkWith) Then
                            DisplayValidationMessage("Invalid Date")
                            SelectMaskedEditText(mecPrevLeaveDate, 0)
                            ValidateControl = False
                        Else

                            ' These three range checks run independently of each other, so one
                            ' entry can raise several messages, and each one reselects the date of
                            ' birth field. A leave date equal to the birth date passes.
                            If IsDate(mecDOB.Text) And mecDOB.Text <> DateEmpty() Then
                                If CDate2Julian(strDateToWorkWith) < CDate2Julian(mecDOB.Text) Then
                                    DisplayValidationMessage("Previous Leave Date is before date of birth.")
                                    SelectMaskedEditText(mecDOB, 0)
                                    ValidateControl = False
                                End If
                            End If

                            ' Now.AddMonths(1) keeps the current time of day, so the limit is one
                            ' calendar month from this moment. On 15/03, a leave date of 15/04
                            ' (midnight) still passes.
                            If CDate(strDateToWorkWith) > Now.AddMonths(1) Then
                                DisplayValidationMessage("Previous Leave Date can be no more than 1 month in the future.")
                                SelectMaskedEditText(mecDOB, 0)
                                ValidateControl = False

                            End If

                            ' This check reads the field's raw day-first text, not the rebuilt
                            ' string. The cutoff string is built by subtraction before
                            ' concatenation, because - binds tighter than &.
                            If CDate2Julian(mecPrevLeaveDate.Text) < CDate2Julian(strSixYearsPrior) Then
                                DisplayValidationMessage("Previous Leave Date can be no more than 6 years into the past.")
                                SelectMaskedEditText(mecDOB, 0)
                                ValidateControl = False
                            End If

                            ' The P11 tax is zeroed only after every range check passed and only
                            ' when IsDateWithinTaxYear says the date is outside the current tax
                            ' year. The text comparison is exact, so '0' or '0.0' in the box is
                            ' still overwritten with '0.00' and the message shown.
                            If ValidateControl Then
                                If Not IsDateWithinTaxYear(mstrCurrentTaxYear, CDate(mecPrevLeaveDate.Text)) And txtP11Tax.Text <> "0.00" Then
                                    DisplayInformationMessage("P11 tax set to zero because Previous leave date in previous tax year.")
                                    txtP11Tax.Text = "0.00"
                                End If
                            End If

                        End If

                    End If

                ' The rebuilt start date must parse and then pass ValidateDirectorDate.
                Case "mecDirectorStartDate"
                    strDateToWorkWith = mecDirectorStartDate.Text
                    If mecDirectorStartDate.Text <> DateEmpty() Then
                        If IsDate(mecDirectorStartDate.Text) Then
                            ' The pay history is read only when mobjEmployee is set, the pay
                            ' lookup succeeds and at least one pay exists. The pay at the highest
                            ' index is compared. A start date before its pay date is moved to the
                            ' following day, so pay date 31/03/2024 sets the field to 01/04/2024
                            ' in dd/MM/yyyy form. The user is only informed, not refused.
                            lcolPays = New clsPays
                            If Not mobjEmployee Is Nothing Then
                                If gobjVELRERIX.TorteTecSelectPayForEmployee(mobjEmployee.PKEmployee, lcolPays) Then
                                    If lcolPays.Count > 0 Then
                                        If CDate2Julian(mecDirectorStartDate.Text) < CDate2Julian(lcolPays.Item(lcolPays.Count).PayDate) Then
                                            DisplayInformationMessage("Employee has already been paid up to " & lcolPays.Item(lcolPays.Count).PayDate)
                                            mecDirectorStartDate.Text = FormatString(CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, lcolPays.Item(lcolPays.Count).PayDate)), "dd/MM/yyyy")
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' The field is read again after the possible adjustment above, so the
                        ' value checked from here on is the moved date.
                        strDateToWorkWith = mecDirectorStartDate.Text
                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                        If Not IsDate(strDateToWorkWith) Then
                            DisplayValidationMessage("Invalid Date")
                            SelectMaskedEditText(mecDirectorStartDate, 0)
                            ValidateControl = False
                        Else

                            'UTC-10053 - Director start date dialog in leave screen - only dates are compared
                            If ValidateDirectorDate(mecDateJoined.Text, mecDateLeft.Text, strDateToWorkWith, lstrValidateDirectorMessage, mstrCurrentTaxYear) = False Then

                                ' ValidateDirectorDate receives the join date, the leave date, the
                                ' rebuilt start date and the current tax year, and fills
                                ' lstrValidateDirectorMessage with the text shown when it returns
                                ' False.
                                DisplayValidationMessage(lstrValidateDirectorMessage)
                                SelectMaskedEditText(mecDirectorStartDate, 0)
                                ValidateControl = False
                            End If

                        End If

                    End If

                ' The rebuilt birth date must parse and fall in a plausible year range. The age
                ' warning and the joining date comparison follow.
                Case "mecDOB"
                    If mecDOB.Text <> DateEmpty() Then

                        strDateToWorkWith = mecDOB.Text
                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                        If Not IsDate(strDateToWorkWith) Then
                            DisplayValidationMessage("Invalid Date")
                            SelectMaskedEditText(mecDOB, 0)
                            ValidateControl = False
                        Else
                            'UTC-10053 - Check if the birth date is after 1900

                            If DateAndTime.Year(CDate(strDateToWorkWith)) < 1900 Then
                                DisplayValidationMessage("Birth date is before 1900.")
                                SelectMaskedEditText(mecDOB, 0)
                                ValidateControl = False
                            Else

                                ' Only the year part is compared, so any birth date in the current
                                ' or next calendar year passes. In 2024, 31/12/2025 passes and
                                ' 01/01/2026 fails.
                                If DateAndTime.Year(CDate(strDateToWorkWith)) > DateAndTime.Year(Now()) + 1 Then
                                    DisplayValidationMessage("Birth date is in the future.")
                                    SelectMaskedEditText(mecDOB, 0)
                                    ValidateControl = False
                                Else
                                    ' An age under 16 only warns: the message is shown but the
                                    ' result is set to True. Age is given the raw field text,
                                    ' #1/1/1800# and a zero counter.
                                    ldteAge = CDate(mecDOB.Text)
                                    ldteNextPayDate = #1/1/1800#
                                    lintCounter = 0
                                    If Age(ldteAge, ldteNextPayDate, lintCounter) < 16 Then
                                        DisplayValidationMessage("WARNING - DOB may be incorrect")
                                        SelectMaskedEditText(mecDOB, 0)
                                        ValidateControl = True
                                    End If
                                End If

                            End If

                            'UTC-10536 - Compare dates not strings
                            If (IsDate(mecDateJoined.Text) = True And IsDate(strDateToWorkWith) = True) Then
                                ' This join date comparison runs whatever the year checks above
                                ' decided, so a birth date before 1900 can also produce this
                                ' second message. Equal birth and join dates pass.
                                If CDate(mecDateJoined.Text) < CDate(strDateToWorkWith) Then
                                    DisplayValidationMessage("Date of Birth must be before Date of Joining Company")
                                    SelectMaskedEditText(mecDOB, 0)
                                    ValidateControl = False
                                End If
                            End If
                        End If

                        'UTC-10053 - Calculates and displays the age
                        DisplayAge()

                    End If


                ' The join date is stored, then checked against 1900 and against the director
                ' start, SSP start and birth dates.
                Case "mecDateJoined"
                    If mecDateJoined.Text <> DateEmpty() Then
                        If IsDate(mecDateJoined.Text) Then
                            ' The join date is written to CurrentEmployee.JoinDate as soon as the
                            ' raw text parses and before any ordering check, so it holds the new
                            ' value even if this call returns False.
                            gobjGlobalData.CurrentEmployee.JoinDate = CDate(mecDateJoined.Text)
                            strDateToWorkWith = mecDateJoined.Text
                            strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                            If Not IsDate(strDateToWorkWith) Then
                                DisplayValidationMessage("Invalid Date")
                                SelectMaskedEditText(mecDateJoined, 0)
                                ValidateControl = False
                            End If
                            ' Unlike the TUPE case, the checks under this condition are not
                            ' chained. After the year test each comparison runs, so several
                            ' messages can appear, and all of them reselect the join date field.
                            If ValidateControl Then
                                If DateAndTime.Year(CDate(strDateToWorkWith)) < 1900 Then
                                    DisplayValidationMessage("Join date is before 1900.")
                                    SelectMaskedEditText(mecDateJoined, 0)
                                    ValidateControl = False
                                End If

                                If IsDate(mecDirectorStartDate.Text) Then
                                    If CDate(mecDirectorStartDate.Text) < CDate(strDateToWorkWith) Then
                                        DisplayValidationMessage("Director Start Date is before Date of Joining")
                                        SelectMaskedEditText(mecDateJoined, 0)
                                        ValidateControl = False
                                    End If
                                End If

                                If IsDate(mecSSPStartDate.Text) Then
                                    ' An SSP start whose text is exactly '30/12/1899' is not
                                    ' compared. Any other parseable SSP start before the join date
                                    ' fails.
                                    If mecSSPStartDate.Text <> "30/12/1899" Then
                                        If CDate(mecSSPStartDate.Text) < CDate(strDateToWorkWith) Then
                                            DisplayValidationMessage("SSP Start Date is before Date of Joining")
                                            SelectMaskedEditText(mecDateJoined, 0)
                                            ValidateControl = False
                                        End If
                                    End If
                                End If

                                ' As in the date of birth case, equal birth and join dates pass.
                                If IsDate(mecDOB.Text) Then
                                    If CDate(mecDOB.Text) > CDate(strDateToWorkWith) Then
                                        DisplayValidationMessage("Date of Birth must be before Date of Joining Company")
                                        SelectMaskedEditText(mecDateJoined, 0)
                                        ValidateControl = False
                                    End If
                                End If
                            End If
                        Else
                            DisplayValidationMessage("Invalid Date.")
                            SelectMaskedEditText(mecDateJoined, 0)
                            ValidateControl = False
                        End If
                    Else
                        gobjGlobalData.CurrentEmployee.JoinDate = DateNotDefined()
                    End If

                Case "mecDateLeft"
                    If mecDateLeft.Text <> DateEmpty() Then

                        strDateToWorkWith = mecDateLeft.Text
                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                        If Not IsDate(strDateToWorkWith) Then
                            DisplayValidationMessage("Invalid Date")
                            SelectMaskedEditText(mecDateLeft, 0)
                            ValidateControl = False
                        Else
                            ' The leave date passes through a chain of tests: year 1900, the
                            ' six-year cutoff, the 30-day limit, the tax-year window, and then the
                            ' status and ordering checks.
                            If DateAndTime.Year(CDate(strDateToWorkWith)) < 1900 Then
                                DisplayValidationMessage("Date Left is before 1900.")
                                SelectMaskedEditText(mecDateLeft, 0)
                                ValidateControl = False
                            Else
                                ' The cutoff is six years before the current tax year starts, for
                                ' 2017 06/04/2011.
                                ' Earlier leave dates are rejected whatever the payroll status.
                                If CDate(strDateToWorkWith) < DateAdd(Microsoft.VisualBasic.DateInterval.Year, -6, CDate("06/04/" & gobjGlobalData.TaxYear.Substring(0, 4))) Then
                                    DisplayValidationMessage("Date Left is more than 6 years ago.")
                                    SelectMaskedEditText(mecDateLeft, 0)
                                    ValidateControl = False
                                Else
                                    ' The 30-day limit applies only when the status combo already
                                    ' reads Left, compared case-insensitively. DateAdd on Now
                                    ' keeps the time of day, so a date exactly 30 days ahead
                                    ' passes.
                                    If CDate(strDateToWorkWith) > DateAdd(Microsoft.VisualBasic.DateInterval.Day, 30, Now) And UCase(cboPayrollStatus.Text) = UCase("Left") Then
                                        DisplayValidationMessage("Date Left is over 30 days in the future.")
                                        SelectMaskedEditText(mecDateLeft, 0)
                                        ValidateControl = False
                                    Else


                                        ' With status Left, the date must fall in the tax year
                                        ' given by the first four characters of TaxYear, or in the
                                        ' year before it, as IsDateWithinTaxYear decides. The
                                        ' message range is built from the same four characters: a
                                        ' TaxYear starting '2017' gives 06/04/2016 to 05/04/2017.
                                        If Not (IsDateWithinTaxYear(CStr(CDbl(gobjGlobalData.TaxYear.Substring(0, 4)) - 1), CDate(strDateToWorkWith))) And Not (IsDateWithinTaxYear(gobjGlobalData.TaxYear.Substring(0, 4), CDate(strDateToWorkWith))) And UCase(cboPayrollStatus.Text) = UCase("Left") Then
                                            Dim ldtePrevTaxYearStart As Date = CDate("06/04/" & CStr(CDbl(gobjGlobalData.TaxYear.Substring(0, 4)) - 1))
                                            Dim ldteCurrentTaxYearEnd As Date = CDate("05/04/" & gobjGlobalData.TaxYear.Substring(0, 4))

                                            ValidateControl = False
                                            DisplayValidationMessage("Date Left must be between " & ldtePrevTaxYearStart & " and " & ldteCurrentTaxYearEnd)
                                            SelectMaskedEditText(mecDateLeft, 0)
                                        Else
                                            ' For any status other than Due to Leave, Left or
                                            ' Deceased, the status is set from the pay history.
                                            ' The loop walks pays from the highest index down and
                                            ' stops at the first with PayStatus 3. That pay's
                                            ' frequency is looked up, and RetrieveLeaveStartDate
                                            ' is given ldteEndLeaveDate and ldteStartLeaveDate
                                            ' with the pay's PayWM and frequency.
                                            If Not (UCase(cboPayrollStatus.Text) = UCase("Due to Leave")) And Not (UCase(cboPayrollStatus.Text) = UCase("Left")) And Not (UCase(cboPayrollStatus.Text) = UCase("Deceased")) Then
                                                lcolPays = New clsPays
                                                If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, lcolPays) Then
                                                    For lintPayIndex As Integer = lcolPays.Count To 1 Step -1

                                                        If lcolPays.Item(lintPayIndex).PayStatus = 3 Then

                                                            lobjPayFrequency = New clsLUPayFrequencys

                                                            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lcolPays.Item(lintPayIndex).FKLUPayFrequency, lobjPayFrequency) Then
                                                                RetrieveLeaveStartDate(ldteEndLeaveDate, lcolPays.Item(lintPayIndex).PayWM, lobjPayFrequency.Item(1).PayFrequency, ldteStartLeaveDate)

                                                                Exit For

                                                            End If
                                                        End If
                                                    Next

                                                    'UTC-10723 - CDate2Julian
                                                    If CDate2Julian(mecDateLeft.Text) <= CDate2Julian(ldteEndLeaveDate) Then
                                                        ' A leaving date on or before ldteEndLeaveDate sets
                                                        ' the status to Left, and a later one to Due to
                                                        ' Leave. When no pay has status 3, ldteEndLeaveDate
                                                        ' keeps the default Date value it was declared with.
                                                        cboPayrollStatus.Text = "Left"
                                                    ElseIf CDate2Julian(mecDateLeft.Text) > CDate2Julian(ldteEndLeaveDate) Then
                                                        cboPayrollStatus.Text = "Due to Leave"
                                                    End If
                                                Else
                                                    ' When the pay lookup itself fails, the status
                                                    ' becomes Left without any date comparison.
                                                    cboPayrollStatus.Text = "Left"
                                                End If
                                            End If

                                            ' Every leave date that got past the range tests also
                                            ' faces these three checks: statutory payments,
                                            ' director start and SSP start. Each adds its own
                                            ' message, and a director or SSP start on the leaving
                                            ' date itself passes.
                                            If Not CheckLastStatutoryDate() Then
                                                DisplayWarningMessage("Employee cannot be paid statutory payments after their leaving date.")
                                                ValidateControl = False
                                            End If

                                            If IsDate(mecDirectorStartDate.Text) Then
                                                If CDate(mecDirectorStartDate.Text) > CDate(strDateToWorkWith) Then
                                                    DisplayValidationMessage("Director Start Date is after Date of Leaving")
                                                    SelectMaskedEditText(mecDateLeft, 0)
                                                    ValidateControl = False
                                                End If
                                            End If
                                            If IsDate(mecSSPStartDate.Text) Then
                                                If CDate(mecSSPStartDate.Text) > CDate(strDateToWorkWith) Then
                                                    DisplayValidationMessage("SSP Start Date is after Date of Leaving")
                                                    SelectMaskedEditText(mecDateLeft, 0)
                                                    ValidateControl = False
                                                End If
                                            End If
                                        End If
                                    End If

                                End If

                            End If
                        End If
                    End If

                Case "mecPrevLeaveDate"

                    If mecPrevLeaveDate.Text <> DateEmpty() Then
                        Dim ldtePrevYearStart As Date = CDate("06" & gobjGlobalData.DateSeparator & "04" & gobjGlobalData.DateSeparator & CInt(mstrCurrentTaxYear))
                        ldteCurrentYearEnd = CDate("05" & gobjGlobalData.DateSeparator & "04" & gobjGlobalData.DateSeparator & CInt(mstrCurrentTaxYear) + 1)
                        ldteNextPayDate = ReturnLatestStartPeriod()
                        'UTC-10536 - CDate2Julian
                        If CDate2Julian(mecPrevLeaveDate.Text) < CDate2Julian(ldtePrevYearStart) Then
                            txtP45GrossPay.Text = "0.00"
                            txtP45TaxPaid.Text = "0.00"
                            txtP11Tax.Text = "0.00"
                        End If

                        'UTC-10536 - Compare dates not strings
                        If CDate2Julian(mecPrevLeaveDate.Text) < CDate2Julian(CDate(DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, CDbl("-6"), Now))) And
                               CDate2Julian(mecPrevLeaveDate.Text) < CDate2Julian(ldteNextPayDate) Then
                        Else
                            If CDate2Julian(mecPrevLeaveDate.Text) > CDate2Julian(ldteCurrentYearEnd) Then
                                DisplayValidationMessage("Date not within current Tax Year.")

                                SelectMaskedEditText(mecPrevLeaveDate, 0)
                                ValidateControl = False
                            Else
                                If Not ValidateLeavingDate(CDate(mecPrevLeaveDate.Text), strError, ValidateControl, mstrCurrentTaxYear) Then

                                    DisplayValidationMessage(strError)
                                    SelectMaskedEditText(mecPrevLeaveDate, 0)
                                    ValidateControl = False
                                End If
                            End If
                        End If

                    End If

                ' Long-term sick date: a format check only, with the field reselected when it
                ' fails.
                Case "mecLongTermSick"
                    If mecLongTermSick.Text <> DateEmpty() Then

                        strDateToWorkWith = mecLongTermSick.Text
                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                        If Not IsDate(strDateToWorkWith) = True Then
                            DisplayValidationMessage("Invalid Date")
                            ValidateControl = False
                        End If
                        If Not ValidateControl Then
                            SelectMaskedEditText(mecLongTermSick, 0)
                        End If

                    End If

                ' The SSP start date must parse, fall in the current tax year and lie between the
                ' join and leave dates.
                Case "mecSSPStartDate"
                    If mecSSPStartDate.Text <> DateEmpty() Then

                        strDateToWorkWith = mecSSPStartDate.Text
                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)

                        If Not IsDate(strDateToWorkWith) Then
                            DisplayValidationMessage("Invalid Date")
                            ValidateControl = False
                        Else
                            ' Tax-year membership is tested on the raw day-first field text,
                            ' through IsDateWithinTaxYear with the module's current tax year.
                            If Not (IsDateWithinTaxYear(mstrCurrentTaxYear, CDate(mecSSPStartDate.Text))) Then
                                DisplayValidationMessage("SSP Start Date must be within current tax year.")
                                ValidateControl = False
                            End If
                        End If

                        ' The join and leave comparisons run even after a failed tax-year check,
                        ' so one entry can show up to three messages. The final line reselects the
                        ' field once for any failure.
                        If IsDate(mecDateJoined.Text) Then
                            If CDate(strDateToWorkWith) < CDate(mecDateJoined.Text) Then
                                DisplayValidationMessage("SSP Start Date is before Date of Joining")
                                SelectMaskedEditText(mecSSPStartDate, 0)
                                ValidateControl = False
                            End If
                        End If
                        If IsDate(mecDateLeft.Text) Then
                            If CDate(strDateToWorkWith) > CDate(mecDateLeft.Text) Then
                                DisplayValidationMessage("SSP Start Date is after Date of Leaving")
                                SelectMaskedEditText(mecSSPStartDate, 0)
                                ValidateControl = False
                            End If

                        End If

                        If ValidateControl = False Then SelectMaskedEditText(mecSSPStartDate, 0)
                    End If

                Case Else

                    ' These four AEO-related date fields share one block. Their text is tested
                    ' with IsDate as typed, without the year-first rebuild used elsewhere.
                    If strControlName = "mecStartDate" _
                    Or strControlName = "mecAEOStartDate" _
                    Or strControlName = "mecAEODateReceived" _
                    Or strControlName = "mecDateofIssue" Then

                        If Not lobjControl Is Nothing Then

                            Select Case strControlName
                                Case "mecStartDate"
                                    strDateToWorkWith = mecStartDate.Text
                                Case "mecDateofIssue"
                                    strDateToWorkWith = mecDateofIssue.Text
                                Case "mecAEOStartDate"
                                    strDateToWorkWith = mecAEOStartDate.Text
                                Case "mecAEODateReceived"
                                    strDateToWorkWith = mecAEODateReceived.Text
                            End Select

                            If strDateToWorkWith <> DateEmpty() Then

                                If Not IsDate(strDateToWorkWith) Then
                                    DisplayValidationMessage("Invalid Date")
                                    ' An unparseable date stops validation at once with False.
                                    ' SelectAEODateText maps the field name back to its control.
                                    SelectAEODateText(strControlName)
                                    Return False
                                End If

                                'Gap check.. Only allows date to be 20 years before or 5 years after current date
                                If (DateAndTime.Year(CDate(strDateToWorkWith)) < DateAndTime.Year(Now) - 20) Or
                                (DateAndTime.Year(CDate(strDateToWorkWith)) > DateAndTime.Year(Now) + 5) Then

                                    ' Only calendar years are compared, so in 2024 any date from
                                    ' 01/01/2004 to 31/12/2029 passes. Failing here does not stop
                                    ' the ordering checks below.
                                    DisplayValidationMessage("Invalid Date")
                                    SelectAEODateText(strControlName)
                                    ValidateControl = False

                                End If

                                ' The ordering rules are issue date before or on received date,
                                ' received date before or on AEO start, and issue date before or
                                ' on AEO start. Each pair is checked only when the edited field
                                ' belongs to it and both fields are filled. Equal dates pass, and
                                ' the first broken rule returns False.
                                If strControlName = "mecAEODateReceived" Or strControlName = "mecDateofIssue" Then
                                    If mecAEODateReceived.Text <> DateEmpty() And mecDateofIssue.Text <> DateEmpty() Then
                                        If CDate(mecAEODateReceived.Text) < CDate(mecDateofIssue.Text) Then
                                            DisplayValidationMessage("Date AEO received can not be before date AEO issued")

                                            If strControlName = "mecAEODateReceived" Then
                                                SelectMaskedEditText(mecAEODateReceived, 0)
                                            Else
                                                SelectMaskedEditText(mecDateofIssue, 0)
                                            End If
                                            Return False
                                        End If
                                    End If
                                End If

                                If strControlName = "mecAEODateReceived" Or strControlName = "mecAEOStartDate" Then
                                    If mecAEODateReceived.Text <> DateEmpty() And mecAEOStartDate.Text <> DateEmpty() Then
                                        If CDate(mecAEOStartDate.Text) < CDate(mecAEODateReceived.Text) Then
                                            DisplayValidationMessage("AEO start date can not be before date AEO Received")

                                            If strControlName = "mecAEODateReceived" Then
                                                SelectMaskedEditText(mecAEODateReceived, 0)
                                            Else
                                                SelectMaskedEditText(mecAEOStartDate, 0)
                                            End If

                                            Return False
                                        End If
                                    End If
                                End If

                                ' This pair always reselects the AEO start date, whichever of the
                                ' two fields was edited.
                                If strControlName = "mecDateofIssue" Or strControlName = "mecAEOStartDate" Then
                                    If mecDateofIssue.Text <> DateEmpty() And mecAEOStartDate.Text <> DateEmpty() Then

                                        If CDate(mecAEOStartDate.Text) < CDate(mecDateofIssue.Text) Then
                                            DisplayValidationMessage("AEO start date can not be before date AEO issued")
                                            SelectMaskedEditText(mecAEOStartDate, 0)
                                            Return False
                                        End If

                                    End If
                                End If

                            End If
                        End If

                    Else
                        ' Names other than the four AEO dates are first offered to the finish-date
                        ' check. Names not listed there pass through untouched before the tax code
                        ' and later checks.
                        Select Case strControlName

                            Case "mecFinishDate"
                                If Not lobjControl Is Nothing Then
                                    strDateToWorkWith = mecFinishDate.Text

                                    If strDateToWorkWith <> DateEmpty() Then
                                        ' The finish date gets the year-first rebuild. Its year
                                        ' window is 20 years either side of now, so in 2024 years
                                        ' 2004 to 2044 pass.
                                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                                        If Not IsDate(strDateToWorkWith) Then
                                            DisplayValidationMessage("Invalid Date")
                                            SelectMaskedEditText(mecFinishDate, 0)
                                            Return False
                                        Else
                                            If (DateAndTime.Year(CDate(strDateToWorkWith)) < DateAndTime.Year(Now) - 20) Or (DateAndTime.Year(CDate(strDateToWorkWith)) > DateAndTime.Year(Now) + 20) Then
                                                DisplayValidationMessage("Invalid Date")
                                                SelectMaskedEditText(mecFinishDate, 0)
                                                ValidateControl = False
                                            End If
                                        End If

                                        ' The finish date must not precede the AEO start, issue or
                                        ' received date, checked in that order on the raw field
                                        ' texts. The first failure returns False, so only one
                                        ' ordering message appears, and these checks still run
                                        ' after a year-window failure.
                                        If mecAEOStartDate.Text <> DateEmpty() And mecFinishDate.Text <> DateEmpty() Then
                                            If CDate(mecFinishDate.Text) < CDate(mecAEOStartDate.Text) Then
                                                DisplayValidationMessage("Finish date can not be before AEO start date")
                                                SelectMaskedEditText(mecFinishDate, 0)
                                                Return False
                                            End If
                                        End If

                                        If mecDateofIssue.Text <> DateEmpty() And mecFinishDate.Text <> DateEmpty() Then
                                            If CDate(mecFinishDate.Text) < CDate(mecDateofIssue.Text) Then
                                                DisplayValidationMessage("Finish date can not be before Issue date")
                                                SelectMaskedEditText(mecFinishDate, 0)
                                                Return False
                                            End If
                                        End If

                                        If mecAEODateReceived.Text <> DateEmpty() And mecFinishDate.Text <> DateEmpty() Then
                                            If CDate(mecFinishDate.Text) < CDate(mecAEODateReceived.Text) Then
                                                DisplayValidationMessage("Finish date can not be before date AEO received")
                                                SelectMaskedEditText(mecFinishDate, 0)
                                                Return False
                                            End If
                                        End If

                                    End If
                                End If

                            Case Else
                        End Select

                    End If

                    If strControlName = "txtTaxCode" _
                    Or strControlName = "txtPrevTaxCode" _
                    Or strControlName = "txtNewTaxCode" Then

                        ' The same rules serve three tax code fields. strTaxCode holds the text of
                        ' whichever field is being checked and is written back to that field after
                        ' leading zeros are removed.
                        If strControlName = "txtTaxCode" Then
                            strTaxCode = txtTaxCode.Text
                        ElseIf strControlName = "txtPrevTaxCode" Then
                            strTaxCode = txtPrevTaxCode.Text
                        Else
                            strTaxCode = txtNewTaxCode.Text
                        End If

                        ' A code starting 'K0' is refused, but checking continues, so
                        ' IsValidTaxCode can add a second message.
                        If LeftString(strTaxCode, 2) = "K0" Then
                            DisplayValidationMessage("Invalid Tax Code")
                            SelectText(txtTaxCode, 0)
                            ValidateControl = False
                        End If

                        ' Empty text returns at once with the current result, which is still True
                        ' because the K0 test cannot fail on empty text.
                        If strTaxCode = "" Then Return ValidateControl

                        ' For a subcontractor only the four listed codes are accepted. This is on
                        ' top of IsValidTaxCode, which still runs next.
                        If chkSubcontractor.Checked Then
                            If Not strTaxCode = "CT" And Not strTaxCode = "CT0" And Not strTaxCode = "CTI" And Not strTaxCode = "LTD" Then
                                DisplayValidationMessage("Tax Code must be CT, CT0, CTI or LTD for subcontractor.")
                                SelectText(txtTaxCode, 0)
                                ValidateControl = False
                            End If
                        End If

                        'UTC-10695 - Added the Variable strTaxCode as a parameter
                        If IsValidTaxCode(strTaxCode) = False Then
                            DisplayValidationMessage("Invalid Tax Code")
                            SelectText(txtTaxCode, 0)
                            ValidateControl = False
                        Else
                            ' InStr returns the position of the first '0', and any non-zero
                            ' position counts as True, so any code containing a zero enters the
                            ' loop. A code such as '1250L' enters but loses nothing, since it does
                            ' not start with '0'.
                            If InStr(strTaxCode, "0") Then

                                ' Leading zeros are dropped one at a time, but a leading '0T' is
                                ' kept. '00120L' becomes '0120L' and then '120L'. '00T' becomes
                                ' '0T', and Exit While stops there because the loop condition
                                ' would stay true forever.
                                While LeftString(strTaxCode, 1) = "0" Or LeftString(strTaxCode, 2) = "0T"

                                    If Mid(strTaxCode, 1, 1) = "0" Then
                                        If Not Mid(strTaxCode, 2, 1) = "T" Then
                                            strTaxCode = RightString(strTaxCode, Len(strTaxCode) - 1)
                                        End If

                                    End If
                                    If LeftString(strTaxCode, 2) = "0T" Then Exit While

                                End While

                                ' The stripped code replaces the text of the field it came from.
                                If strControlName = "txtTaxCode" Then
                                    txtTaxCode.Text = strTaxCode
                                ElseIf strControlName = "txtPrevTaxCode" Then
                                    txtPrevTaxCode.Text = strTaxCode
                                Else
                                    txtNewTaxCode.Text = strTaxCode
                                End If

                            End If
                        End If

                    ElseIf strControlName = "cboNICodeLetter" Or strControlName = "optMaritalStatus" Or strControlName = "optGender" Then

                        ' Select Case True takes the first checked marital option. If none is
                        ' checked, marRetVal keeps the enum's default value of zero.
                        Select Case True

                            Case optMaritalStatus(0).Checked
                                marRetVal = qgMaritalStatusEnum.qgMaritalStatusSingle

                            Case optMaritalStatus(1).Checked
                                marRetVal = qgMaritalStatusEnum.qgMaritalStatusMarried

                            Case optMaritalStatus(2).Checked
                                marRetVal = qgMaritalStatusEnum.qgMaritalStatusWidowed

                            Case optMaritalStatus(3).Checked
                                marRetVal = qgMaritalStatusEnum.qgMaritalStatusDivorced

                        End Select

                        ' A blank birth date mask, which trims to '/  /', becomes 1 January 1901
                        ' before being passed on. Other text that is not a date goes to CDate and
                        ' raises an error.
                        If Trim(mecDOB.Text) = "/  /" Then
                            ldteChild = #1/1/1901#
                        Else
                            ldteChild = CDate(mecDOB.Text)
                        End If

                        ' The next payslip date depends on whether mobjEmployee is set. Without
                        ' it, the date comes from the join date, or from today when the join date
                        ' is not a date, using the frequency of the first pay history entry or the
                        ' company default. With it, ReturnNextPayslipDate is used.
                        If mobjEmployee Is Nothing Then
                            If IsDate(mecDateJoined.Text) Then
                                ldteAge = CDate(mecDateJoined.Text)
                            Else
                                ldteAge = Date.Now
                            End If

                            If mcolPayHistorys.Count > 0 Then
                                lintPayFrequency = mcolPayHistorys.Item(1).FKPayFrequency
                            Else
                                lintPayFrequency = gobjGlobalData.CurrentCompany.FKLUPayFrequency
                            End If

                            ldteNextPayDate = ReturnNextPayslipDateForNewEmployee(ldteAge, gobjGlobalData.CurrentCompany.PKCompany, lintPayFrequency)


                        Else
                            'Get the next payslip date for the particular employee (UTC-10149)
                            ldteNextPayDate = ReturnNextPayslipDate(mobjEmployee.PKEmployee, 0)
                        End If

                        ' NICodeValidation decides the whole result, replacing anything set
                        ' earlier. llngNICode, which starts at zero, is then used as an index into
                        ' the NI letter list.
                        ValidateControl = NICodeValidation(cboNICodeLetter.Text, optGender(0).Checked, marRetVal, ldteChild, llngNICode, ldteNextPayDate)

                        If lblnMarriageAllowance = True Then ValidateControl = True

                        ' A letter starting 'B', with the first gender option unchecked and single
                        ' or divorced selected, resets the list to its first entry. Otherwise a
                        ' positive llngNICode selects that entry.
                        If cboNICodeLetter.Text.Substring(0, 1) = "B" And Not optGender(0).Checked And (optMaritalStatus(0).Checked Or optMaritalStatus(3).Checked) Then
                            cboNICodeLetter.SelectedIndex = 0
                        ElseIf llngNICode > 0 Then
                            cboNICodeLetter.SelectedIndex = llngNICode
                        End If

                    Else

                        Select Case strControlName

                            ' An empty NI number is not checked. When IsValidNINumber refuses the
                            ' number, an eight-character entry gets a message about its final
                            ' character and anything else gets the general one.
                            Case "txtNINumber"
                                If txtNINumber.Text <> "" Then
                                    'UTC-10185 - Fix Middle initial error
                                    If IsValidNINumber(txtNINumber.Text) = False Then
                                        If Len(txtNINumber.Text) = 8 Then
                                            DisplayWarningMessage("Last character on NI Number must be a space or a valid character not blank.")
                                            ValidateControl = False
                                        Else
                                            DisplayWarningMessage("Invalid NI Number")
                                            ValidateControl = False
                                        End If
                                    End If
                                End If

                            ' IsValidHMRCPayrollID fills strError with the text shown when it
                            ' refuses the number.
                            Case "txtIRPRNumber"
                                If txtIRPRNumber.Text <> "" Then
                                    If IsValidHMRCPayrollID(txtIRPRNumber.Text, strError) Then
                                    Else
                                        DisplayWarningMessage(strError)
                                        ValidateControl = False
                                    End If
                                End If

                            ' gobjGlobalData.LastArrayIndex picks which of the two paired controls
                            ' is checked. The text goes through CDbl, so non-numeric input raises
                            ' an error to the handler. The 0 to 100 limit, ends included, applies
                            ' only when that row's percentage box is checked.
                            Case "txtEmployeeValue"
                                lintTypeIndex = gobjGlobalData.LastArrayIndex
                                If txtEmployeeValue(lintTypeIndex).Text <> "" Then

                                    Select Case lintTypeIndex

                                        Case 0
                                            llngCounter = CDbl(txtEmployeeValue(0).Text)

                                        Case 1
                                            llngCounter = CDbl(txtEmployeeValue(1).Text)

                                    End Select

                                    If chkEmployeePercentage(lintTypeIndex).CheckState = System.Windows.Forms.CheckState.Checked Then
                                        If llngCounter < 0 Or llngCounter > 100 Then
                                            DisplayWarningMessage("Percentage must be between 0% and 100%")
                                            ValidateControl = False
                                        End If
                                    End If
                                End If

                            ' The employer row follows the same rule as the employee row above,
                            ' with its own percentage boxes.
                            Case "txtEmployerValue"
                                lintTypeIndex = gobjGlobalData.LastArrayIndex
                                If txtEmployerValue(lintTypeIndex).Text <> "" Then

                                    Select Case lintTypeIndex

                                        Case 0
                                            llngCounter = CDbl(txtEmployerValue(0).Text)

                                        Case 1
                                            llngCounter = CDbl(txtEmployerValue(1).Text)

                                    End Select

                                    If chkEmployerPercentage(lintTypeIndex).CheckState = System.Windows.Forms.CheckState.Checked Then
                                        If llngCounter < 0 Or llngCounter > 100 Then
                                            DisplayWarningMessage("Percentage must be between 0% and 100%")
                                            ValidateControl = False
                                        End If
                                    End If
                                End If

                            Case "txtAEEmployeeValue"

                                If txtAEEmployeeValue.Text <> "" Then

                                    Select Case lintTypeIndex

                                        Case 0, 1
                                            llngCounter = CDbl(txtAEEmployeeValue.Text)

                                    End Select

                                    ' The limit applies only when the percentage box is checked,
                                    ' so an entry of 150 is accepted as an amount.
                                    If chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
                                        If llngCounter < 0 Or llngCounter > 100 Then
                                            DisplayWarningMessage("Percentage must be between 0% and 100%")
                                            ValidateControl = False
                                        End If
                                    End If
                                End If

                            ' The AVC value is parsed even when its box is unchecked, so
                            ' non-numeric text still raises an error.
                            Case "txtEmployeeAVCValue"

                                If txtEmployeeAVCValue.Text <> "" Then
                                    llngCounter = CDbl(txtEmployeeAVCValue.Text)

                                    If chkEeAVCPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
                                        If llngCounter < 0 Or llngCounter > 100 Then
                                            DisplayWarningMessage("Percentage must be between 0% and 100%")
                                            ValidateControl = False
                                        End If
                                    End If
                                End If

                            Case "txtAEEmployerValue"

                                If txtAEEmployerValue.Text <> "" Then

                                    Select Case lintTypeIndex

                                        Case 0, 1
                                            llngCounter = CDbl(txtAEEmployerValue.Text)

                                    End Select

                                    If chkAEEmployerPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
                                        If llngCounter < 0 Or llngCounter > 100 Then
                                            DisplayWarningMessage("Percentage must be between 0% and 100%")
                                            ValidateControl = False
                                        End If
                                    End If
                                End If

                            ' Gross-up is refused when calculation type index 1 or 2 is selected.
                            ' The box is also unchecked, not just the result set to False.
                            Case "chkAdditionGrossUp"
                                If chkAdditionGrossUp.CheckState = CheckState.Checked And (cboCalculationType.SelectedIndex = 1 Or cboCalculationType.SelectedIndex = 2) Then
                                    DisplayWarningMessage("Gross-upable additions are not allowed if the Calculation method is Net to Gross")
                                    chkAdditionGrossUp.CheckState = CheckState.Unchecked
                                    ValidateControl = False
                                End If

                            ' The statutory and loan checks run only when the status reads Left. A
                            ' stored leave date of 1 January 1800 skips the statutory-payment
                            ' check.
                            Case "cboPayrollStatus"
                                If UCase(cboPayrollStatus.Text) = UCase("Left") Then
                                    If Not gobjGlobalData.CurrentEmployee.LeaveDate = #1/1/1800# Then

                                        'UTC-10053 - 1800 is treated as no leave date.
                                        If Not CheckLastStatutoryDate() Then
                                            DisplayWarningMessage("Employee cannot be paid statutory payments after their leaving date.")
                                            ValidateControl = False
                                        End If
                                    End If
                                    'Outstanding loan warning
                                    If OutstandingLoans(gobjGlobalData.CurrentEmployee.PKEmployee) Then
                                        ' An outstanding loan only warns, and the result is set to
                                        ' True.
                                        DisplayWarningMessage("There is currently an oustanding unpaid loan." & vbCrLf & vbCrLf & "Please ensure the balance has been settled before leaving.")
                                        ValidateControl = True
                                    End If
                                End If

                                If EmployeeAlreadyLeaverOrDeceased() = True Then
                                    lcolPays = New clsPays
                                End If

                            Case "txtHolidayGPPer"
                                lstrControl = Trim(txtHolidayGPPer.Text)
                                ' The text is trimmed and read with CDbl, so empty or non-numeric
                                ' input raises an error to the handler. Only values above 100 are
                                ' refused; 100 itself and negative values pass.
                                dateDir = CDbl(lstrControl)
                                If dateDir > 100 Then
                                    DisplayValidationMessage("Holiday Gross Pay Percentage can not be over 100%")
                                    SelectText(txtHolidayGPPer, 0)
                                    ValidateControl = False
                                End If

                            Case "mecBFLastPIWEndDate"
                                If Not lobjControl Is Nothing Then
                                    If mecBFLastPIWEndDate.Text <> DateEmpty() Then
                                        strDateToWorkWith = mecBFLastPIWEndDate.Text
                                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                                        If Not IsDate(strDateToWorkWith) Then
                                            DisplayValidationMessage("Invalid Date")
                                            ValidateControl = False
                                            SelectMaskedEditText(mecBFLastPIWEndDate, 0)
                                        End If
                                    End If
                                End If

                            ' Whole weeks from 1 to 28 are allowed, ends included. CInt rounds a
                            ' fractional entry, so '28.4' counts as 28.
                            Case "txtBFSSPWeeksPaid"
                                If Not lobjControl Is Nothing Then

                                    If txtBFSSPWeeksPaid.Text <> "" Then
                                        lintWagesCounterIndex = CInt(txtBFSSPWeeksPaid.Text)
                                        If lintWagesCounterIndex < 1 Or lintWagesCounterIndex > 28 Then
                                            DisplayValidationMessage("Number of Weeks SSP must be between 1 and 28")
                                            SelectText(txtBFSSPWeeksPaid, 0)
                                            ValidateControl = False
                                        End If
                                    End If

                                End If

                            ' The check runs even on an empty address; whether empty passes
                            ' depends on ValidateEmailAddress.
                            Case "txtEmployeeEMailAddress"
                                If ValidateEmailAddress(txtEmployeeEMailAddress.Text) = False Then
                                    DisplayWarningMessage("Email Address is not valid")
                                    ValidateControl = False
                                End If

                            ' ValidateStartPayWM supplies the whole result for this field.
                            Case "txtStartPayWM"
                                ValidateControl = ValidateStartPayWM()

                            ' On save, the seven qualifying-day boxes (indexes 0 to 6) are
                            ' scanned, and blnReturnValue becomes True if any is checked. At least
                            ' one is required only when chkAllowed is ticked.
                            Case "cmdSave"
                                'UTC-10421 - Qualifying Days should be present if Days Statutory Pay flag has a checkmark
                                For lintTypeIndex = 0 To 6
                                    If chkQualifyingDays(lintTypeIndex).CheckState = CheckState.Checked Then blnReturnValue = True
                                Next

                                If chkAllowed.CheckState = CheckState.Checked Then
                                    If blnReturnValue = False Then
                                        DisplayWarningMessage("An employee must have one or more qualifying days")
                                        ValidateControl = False
                                    End If
                                End If

                            ' ValidateName receives the trimmed forename and a set of allowed
                            ' characters: capital letters, apostrophe and hyphen.
                            Case "txtForenames"
                                If Not gobjVELRERIX.ValidateName(Trim(txtForenames.Text), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                    ValidateControl = False
                                    DisplayValidationMessage("A Forename must only contain alpha characters and be upto 35 characters in length")
                                End If

                            ' The surname uses the same allowed set as the forename but shows its
                            ' own message.
                            Case "txtSurname"
                                If Not gobjVELRERIX.ValidateName(Trim(txtSurname.Text), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                    ValidateControl = False
                                    DisplayValidationMessage("Surname contains an invalid character")
                                End If

                            Case "mecEffectiveDate"
                                If Not lobjControl Is Nothing Then
                                    If mecEffectiveDate.Text <> DateEmpty() Then

                                        strDateToWorkWith = mecEffectiveDate.Text
                                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                                        If Not IsDate(strDateToWorkWith) Then
                                            DisplayValidationMessage("Invalid Date")
                                            ValidateControl = False
                                        End If
                                    End If
                                End If

                            Case "mecStudentLoanStartDate"
                                If Not lobjControl Is Nothing Then
                                    If mecStudentLoanStartDate.Text <> DateEmpty() Then

                                        strDateToWorkWith = mecStudentLoanStartDate.Text
                                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                                        If Not IsDate(strDateToWorkWith) Then
                                            DisplayValidationMessage("Invalid Date")
                                            ValidateControl = False
                                        End If
                                    End If
                                End If

                            ' Both amounts go through CDbl, so blank or non-numeric text in either
                            ' box raises an error to the handler. Tax equal to gross pay passes.
                            Case "txtP45TaxPaid"

                                If CDbl(txtP45TaxPaid.Text) > CDbl(txtP45GrossPay.Text) Then
                                    DisplayValidationMessage("P45 Tax Paid can not be greater than P45 Gross Pay.")
                                    ValidateControl = False
                                End If

                                '---Display the foriegn country.
                            Case "txtForiegnCountry"

                                ' A foreign country and a UK postcode exclude each other. Entering
                                ' a country switches the postcode box to display style, and
                                ' clearing the country switches it back to edit.
                                If txtForiegnCountry.Text.Length > 0 Then
                                    ShowControlColourTextBox(txtEmployeePostCode, qgControlTypeEnum.qgControlTypedisplay)
                                Else
                                    ShowControlColourTextBox(txtEmployeePostCode, qgControlTypeEnum.qgControlTypeEdit)
                                End If

                                If txtForiegnCountry.Text.Length > 0 Then
                                    ' ValidAlpha is given the character code of the first
                                    ' character, and a zero result is treated as not a letter.
                                    If ValidAlpha(Asc(txtForiegnCountry.Text.Substring(0, 1)), False, False) = 0 Then
                                        DisplayValidationMessage("First character must be a letter.")
                                        ValidateControl = False
                                    End If
                                End If
                                'Display the postcode.

                            Case "txtEmployeePostCode"

                                ' A postcode of one or two characters is refused outright. Empty
                                ' text and longer text both go to CheckPostcode.
                                If Len(txtEmployeePostCode.Text) > 0 And Len(txtEmployeePostCode.Text) < 3 Then
                                    DisplayValidationMessage("Postcode must be at least 3 characters long.")
                                    ValidateControl = False
                                Else
                                    If Not CheckPostcode(txtEmployeePostCode.Text) Then
                                        DisplayValidationMessage("Invalid UK postcode. Non UK postcodes should be entered into address line 4.")
                                        ValidateControl = False
                                    End If


                                End If

                                ' This mirrors the country case: a postcode switches the country
                                ' box to display style, and an empty postcode switches it back to
                                ' edit.
                                If txtEmployeePostCode.Text.Length > 0 Then
                                    ShowControlColourTextBox(txtForiegnCountry, qgControlTypeEnum.qgControlTypedisplay)
                                Else
                                    ShowControlColourTextBox(txtForiegnCountry, qgControlTypeEnum.qgControlTypeEdit)
                                End If

                            Case "mecTaxCodeEffectiveDate"
                                If Not lobjControl Is Nothing Then
                                    If mecTaxCodeEffectiveDate.Text <> DateEmpty() Then
                                        strDateToWorkWith = mecTaxCodeEffectiveDate.Text
                                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                                        If Not IsDate(strDateToWorkWith) Then
                                            DisplayValidationMessage("Invalid Date")
                                            ValidateControl = False
                                        Else

                                            ' Dates before 6 April of the year in the first four
                                            ' characters of TaxYear are refused, with no upper
                                            ' limit. A TaxYear starting '2017' sets the limit at
                                            ' 06/04/2017, so 05/04/2017 fails.
                                            Dim strlCurrYearStart As String = LeftString(gobjGlobalData.TaxYear, 4)
                                            Dim liCurrentYearStart As Date = CDate("06" & gobjGlobalData.DateSeparator & _
                                                                                        "04" & gobjGlobalData.DateSeparator & strlCurrYearStart)

                                            If CDate(strDateToWorkWith) < liCurrentYearStart Then
                                                DisplayValidationMessage("Date is prior to start of tax year.")
                                                ValidateControl = False
                                            End If

                                        End If


                                    End If
                                End If

                            Case "mecSLoanStopDate"
                                If Not lobjControl Is Nothing Then
                                    If mecSLoanStopDate.Text <> DateEmpty() Then

                                        strDateToWorkWith = mecSLoanStopDate.Text
                                        strDateToWorkWith = RightString(strDateToWorkWith, 4) & gobjGlobalData.DateSeparator & Mid(strDateToWorkWith, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strDateToWorkWith, 2)
                                        If Not IsDate(strDateToWorkWith) Then
                                            DisplayValidationMessage("Invalid Date")
                                            ValidateControl = False
                                        End If
                                    End If
                                End If

                            Case "cboTaxDistrict"
                                ' A tax district must be exactly three characters or empty, then
                                ' must match an entry in mcolTaxDistricts. Unlike the sort code
                                ' case, a match leaves the loop instead of returning, and empty
                                ' text matching an empty entry resets the list to its first entry.
                                If Not Len(cboTaxDistrict.Text) = 3 And Not Len(cboTaxDistrict.Text) = 0 Then
                                    DisplayValidationMessage("Please Enter a 3 digit Tax District.")
                                    cboTaxDistrict.Focus()
                                    Return False
                                End If

                                For Each lobjTaxDistrict In mcolTaxDistricts.CollectionObj

                                    If lobjTaxDistrict.TaxDistrict = cboTaxDistrict.Text Then
                                        blnFound = True
                                        If lobjTaxDistrict.TaxDistrict = "" Then cboTaxDistrict.SelectedIndex = 0
                                        ValidateControl = blnFound
                                        Exit For
                                    End If
                                Next lobjTaxDistrict

                                If Not blnFound Then
                                    DisplayValidationMessage("Please enter a Tax District from the dropdown list.")
                                    cboTaxDistrict.Focus()
                                    ValidateControl = False
                                End If

                            ' All four address lines are checked on every call, whichever line was
                            ' edited. Each bad character produces its own message, so one call can
                            ' show several.
                            Case "txtEmployeeAddress"
                                'UTC-10406
                                For lintCounter = 0 To 3
                                    If InStr(txtEmployeeAddress(lintCounter).Text, "|") > 0 Then
                                        DisplayWarningMessage("| is an invalid character for address.")
                                        ValidateControl = False
                                    End If

                                    If InStr(txtEmployeeAddress(lintCounter).Text, "`") > 0 Then
                                        DisplayWarningMessage("` is an invalid character for address.")
                                        ValidateControl = False
                                    End If

                                    If Not gobjVELRERIX.ValidateAddress(Trim(txtEmployeeAddress(lintCounter).Text),
                                                                          "ABCDEFGHIJKLMNOQPRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890 .,-()/=!%&*;<>'+:?") Then
                                        ValidateControl = False
                                        DisplayValidationMessage("Address line " & lintCounter + 1 & " contains an invalid character")
                                    End If
                                Next

                            ' Staff number has no rules here and always passes.
                            Case "txtStaffNumber"

                            ' The received date is parsed as typed. A year before 1900 is a
                            ' validation error, while a date later than this moment or unparseable
                            ' text only warns; all three set the result to False.
                            Case "mecP46Received"
                                If mecP46Received.Text <> DateEmpty() Then
                                    If IsDate(mecP46Received.Text) Then
                                        If DateAndTime.Year(CDate(mecP46Received.Text)) < 1900 Then
                                            DisplayValidationMessage("P46 Receieved Date is before 1900.")
                                            SelectMaskedEditText(mecDOB, 0)
                                            ValidateControl = False
                                        Else
                                            If CDate(mecP46Received.Text) > Now() Then
                                                DisplayWarningMessage("P46 Receieved date can not be in the future.")
                                                ValidateControl = False
                                            End If
                                        End If
                                    Else
                                        DisplayWarningMessage("P46 Receieved date is invalid.")
                                        ValidateControl = False
                                    End If
                                End If

                            ' The P45(3) received date follows the same rules as the P46 date
                            ' above.
                            Case "mecP453Received"
                                If mecP453Received.Text <> DateEmpty() Then
                                    If IsDate(mecP453Received.Text) Then
                                        If DateAndTime.Year(CDate(mecP453Received.Text)) < 1900 Then
                                            DisplayValidationMessage("P45(3) Receieved Date is before 1900.")
                                            SelectMaskedEditText(mecDOB, 0)
                                            ValidateControl = False
                                        Else
                                            If CDate(mecP453Received.Text) > Now() Then
                                                DisplayWarningMessage("P45(3) Receieved date can not be in the future.")
                                                ValidateControl = False
                                            End If
                                        End If
                                    Else
                                        DisplayWarningMessage("P45(3) Receieved date  is invalid.")
                                        ValidateControl = False
                                    End If
                                End If

                            ' Always treated as a percentage, with no checkbox: the value goes
                            ' through CDbl and must be 0 to 100, ends included.
                            Case "txtNICReinvestment"
                                'Percentage only
                                If txtNICReinvestment.Text <> "" Then
                                    llngCounter = CDbl(txtNICReinvestment.Text)
                                    If llngCounter < 0 Or llngCounter > 100 Then
                                        DisplayWarningMessage("Percentage must be between 0% and 100%")
                                        ValidateControl = False
                                    End If
                                End If

                        End Select
                    End If

            End Select

Skip:
            Exit Function

ErrorHandler:
            ' Errors raised under the project's own source name "NORSAVEL" are relabelled with
            ' this method's name. Errors from other sources keep their source.
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeChanges.ValidateControl"
            ' Err.Raise passes the error on, so the caller never receives a result for this call.
            ' Messages shown and fields changed before the error still stand.
            Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Selects the text of the masked date control named by vstrControlName. Any other name,
    ''' including mecStartDate, falls to mecStartDate.
    ''' </summary>
    Private Sub SelectAEODateText(ByVal vstrControlName As String)
        Select Case vstrControlName
            Case "mecDateofIssue"
                SelectMaskedEditText(mecDateofIssue, 0)
            Case "mecAEOStartDate"
                SelectMaskedEditText(mecAEOStartDate, 0)
            Case "mecAEODateReceived"
                SelectMaskedEditText(mecAEODateReceived, 0)
            Case Else
                SelectMaskedEditText(mecStartDate, 0)
        End Select
    End Sub

End Class
