' Checks one field of the company form at a time, picked by control name, and returns False when
' the value breaks a rule, usually after showing a message and selecting or focusing the field.
' The name comes from the optional argument or, when that is empty, from the form's active
' control. Bank, tax district, section and contact combos are matched against collections the form
' already holds. Period date fields are checked against the tax year taken from gobjGlobalData,
' and against the pay frequency record looked up for the current company. Several branches write
' into the form's week, two-week, four-week and month collections, and the cessation branch saves
' employees as leavers. Runtime errors raised after the handler is set are re-raised to the caller
' with the source renamed.
Option Strict Off
Option Explicit On 

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports ADODB
Imports System.IO
Imports VELRERIX
Imports VELRERIX.clsSchemaBL
Imports VELRERIX.clsLUPayFrequencyBL
Imports VELRERIX.clsLUPayrollStatusBL
Imports VELRERIX.clsLUAcademicBodyIndicators
Imports VELRERIX.clsLUDefaultSetups
Imports VELRERIX.clsLUTaxTypes
Imports VELRERIX.clsLURemittanceHeaders
Imports VELRERIX.clsLUCodeDescriptions
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Returns True unless a check for the named control fails, and a name that no Case matches
    ''' passes with no check. Some checks only show a warning and still return True, so callers must
    ''' read the return value rather than rely on whether a message appeared.
    ''' </summary>
    Private Function ValidateControl _
           (Optional ByVal vstrControlName As Object = "") As Boolean

        '---------------------------------------------------------------------------
        ' PURPOSE : To validate the contents of a control

        Dim lcolLUPayrollStatuss As New clsLUPayrollStatuss

        Dim enuCurrentControl As System.Windows.Forms.Control
        Dim strTemp As String
        Dim intCount As Integer
        Dim lclsLUBank As clsLUBank
        Dim dblDiff As Double
        Dim datPayPeriodStart As Date
        Dim datPayPeriodEnd As Date
        Dim datPayslipDate As Date
        ' These three feed GetMonthStartDateFromEndDate in the monthly pay period end branch, and
        ' they keep these defaults unless the month's stored start date falls in February.
        Dim blnLeapYear As Boolean = False
        Dim blnStartIsFebruary29 As Boolean = False
        Dim intStartDay As Integer = 1
        ' Collects the kept characters of a telephone, fax or extension field. It is local, so it
        ' starts empty on every call.
        Dim strTelephoneNo As String = ""
        Dim lobjContact As clsContact
        Dim lclsEmployee As clsEmployee
        Dim lclsEmployees As clsEmployees

        Dim lclsSection As clsSection
        Dim lclsTaxDistrict As clsTaxDistrict

        Dim lintCount As Integer
        Dim strSearch As String
        Dim strMonth As String
        Dim strTaxYear As String
        Dim lblnAfterFifthOct As Boolean
        Dim strPayPeriodEndTaxYear As String
        Dim lclsLUPayFrequencys As clsLUPayFrequencys
        Dim lstrPayFrequency As String
        Dim strIDNumber As String
        Dim strDay As String
        Dim strYear As String
        Dim strMonthPayslipDate As String
        Dim strHolidayGPP As String
        Dim strDateStart As String


        ' Any runtime error, such as CInt, CDbl or CDate on text they cannot convert, jumps to L2
        ' and is re-raised, so such input reaches the caller as an error instead of a False
        ' result.
        On Error GoTo L2

        ' The result starts True and each failing check sets it False. Most branches keep running
        ' after a failure, so one call can show more than one message.
        ValidateControl = True

        ' ActiveControl is read even when a name is passed. With no name and no active control,
        ' reading Name on Nothing raises an error that goes to L2.
        enuCurrentControl = Me.ActiveControl

        ' vstrControlName is an Object compared with a string under Option Strict Off, and its
        ' default empty string makes the active control's name the one used.
        If vstrControlName <> "" Then
            strTemp = CStr(vstrControlName)
        Else
            strTemp = enuCurrentControl.Name
        End If

        ' Each Case is keyed on a control name. Select Case runs only the first Case that matches,
        ' and a name with no Case leaves the result True.
        Select Case strTemp

            ' The sort code must be empty or exactly 6 characters, and it must then equal the
            ' BankSortCode of some entry in mcolLUBanks.
            Case "cboBankSortCode"

                ' The two comparisons are equal only when both are False, because a length cannot
                ' be 6 and 0 at once, so this rejects every length other than 0 or 6. For example,
                ' 5 characters gives False = False, which is True, and the message shows. 6
                ' characters gives True = False and moves on to the lookup.
                If ((Len(cboBankSortCode.Text) = 6) _
                        = (Len(cboBankSortCode.Text) = 0)) Then
                    DisplayValidationMessage("Please Enter a 6 digit Sort Code")
                    cboBankSortCode.Focus()
                    ValidateControl = False
                Else
                    ' The first bank whose sort code equals the text ends the whole function with
                    ' True. Empty text passes only if some bank entry has an empty sort code, and
                    ' in that case the combo is reset to its first item.
                    For Each lclsLUBank In mcolLUBanks.CollectionObj
                        If lclsLUBank.BankSortCode = cboBankSortCode.Text Then
                            ValidateControl = True
                            If lclsLUBank.BankSortCode = "" Then
                                cboBankSortCode.SelectedIndex = 0
                            End If
                            Exit Function
                        End If
                    Next lclsLUBank

                    ' Reached only when no bank matched, which includes 6-character text that is
                    ' not in the list.
                    DisplayValidationMessage("Please enter a Sort Code from the dropdown list.")
                    cboBankSortCode.Focus()
                    ValidateControl = False

                End If
            ' Same rules as cboBankSortCode, applied to the HMRC bank sort code combo and matched
            ' against the same mcolLUBanks collection.
            Case "cboHMRCBankSortCode"

                If ((Len(cboHMRCBankSortCode.Text) = 6) _
                        = (Len(cboHMRCBankSortCode.Text) = 0)) Then
                    DisplayValidationMessage("Please Enter a 6 digit Sort Code")
                    cboHMRCBankSortCode.Focus()
                    ValidateControl = False
                Else
                    For Each lclsLUBank In mcolLUBanks.CollectionObj
                        If lclsLUBank.BankSortCode = cboHMRCBankSortCode.Text Then
                            ValidateControl = True
                            If lclsLUBank.BankSortCode = "" Then
                                cboHMRCBankSortCode.SelectedIndex = 0
                            End If
                            Exit Function
                        End If
                    Next lclsLUBank

                    DisplayValidationMessage("Please enter a Sort Code from the dropdown list.")
                    cboHMRCBankSortCode.Focus()
                    ValidateControl = False

                End If
            ' Same pattern as the sort codes, with a 3-character length and mcolTaxDistricts as
            ' the list to match.
            Case "cboTaxDistrict"

                ' True only when the length is neither 3 nor 0. For example, 2 characters gives
                ' False = False, which is True, and the message shows.
                If ((Len(cboTaxDistrict.Text) = 3) _
                        = (Len(cboTaxDistrict.Text) = 0)) Then
                    DisplayValidationMessage("Please Enter a 3 digit Tax District.")
                    cboTaxDistrict.Focus()
                    ValidateControl = False
                Else
                    ' A match exits the function with True. An entry with an empty TaxDistrict
                    ' lets empty text pass and resets the combo to its first item.
                    For Each lclsTaxDistrict In mcolTaxDistricts.CollectionObj
                        If lclsTaxDistrict.TaxDistrict = cboTaxDistrict.Text Then
                            ValidateControl = True
                            If lclsTaxDistrict.TaxDistrict = "" Then
                                cboTaxDistrict.SelectedIndex = 0
                            End If
                            Exit Function
                        End If
                    Next lclsTaxDistrict

                    DisplayValidationMessage("Please enter a Tax District from the dropdown list.")
                    cboTaxDistrict.Focus()

                    ValidateControl = False

                End If

            Case "txtCompanyName"

                ' The duplicate and name checks run only when mrstCompanys holds at least one
                ' record, so with an empty recordset any name passes here.
                With mrstCompanys
                    If .RecordCount > 0 Then
                        ' DuplicateCompanyFaster receives the typed name, the recordset and
                        ' mobjCompany, and a True result rejects the name.
                        If DuplicateCompanyFaster _
                                (txtCompanyName.Text,
                                mrstCompanys, mobjCompany) Then
                            DisplayValidationMessage _
                                    ("This company already exists" & vbCrLf & vbCrLf & "Please enter a new company name")
                            SelectText(txtCompanyName, 0)
                            ValidateControl = False
                        End If

                        ' ValidateCompanyName runs even after a duplicate has been found, so both
                        ' checks can set the result False in one call. Its return value goes
                        ' through CBool before use.
                        If Not CBool(ValidateCompanyName(txtCompanyName.Text)) Then
                            SelectText(txtCompanyName, 0)
                            ValidateControl = False
                        End If

                    End If
                End With


            Case "txtStaffNumberLength"

                '20141125 SDPS-218 Staff number length must be between 1 and 14
                If Trim(txtStaffNumberLength.Text) <> "" Then
                    ' CInt on non-numeric text raises an error that goes to L2. CInt rounds, so
                    ' 14.4 becomes 14 and passes, while 14.6 becomes 15 and fails. A blank length
                    ' passes.
                    If CInt(txtStaffNumberLength.Text) < 1 Or CInt(txtStaffNumberLength.Text) > 14 Then
                        DisplayValidationMessage("Staff number length must be between 1 and 14")
                        SelectText(txtStaffNumberLength, 0)
                        ValidateControl = False
                    End If
                End If

            Case "mecDelayAssessmentDate"

                ' An empty delay date is an error only when radStagingOwnPostponement is checked,
                ' and otherwise it passes.
                If mecDelayAssessmentDate.Text = DateEmpty() Then
                    If Me.radStagingOwnPostponement.Checked Then
                        DisplayValidationMessage("You must enter a Delay Assessment date.")
                        SelectMaskedEditText(mecDelayAssessmentDate, 0)
                        ValidateControl = False
                    End If

                Else
                    strDateStart = mecDelayAssessmentDate.Text
                    ' Masked text in day, month, year form is rebuilt as year, month, day around
                    ' the separator DateSeparator returns: the last 4 characters, then characters
                    ' 4 and 5, then the first 2. For example, 25/12/2024 becomes 2024, 12 and 25
                    ' joined by that separator, and IsDate then checks that string.
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)

                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecDelayAssessmentDate, 0)
                        ValidateControl = False
                    Else
                        ' The cross-check needs a staging date that IsDate accepts as it stands in
                        ' the field. Without one, any valid delay date passes.
                        If IsDate(mecStagingDate.Text) Then
                            'staging date +3 months must be >= delay assessment date
                            If CDate2Julian(strDateStart) > CDate2Julian(DateAdd(DateInterval.Month, 3, CDate(mecStagingDate.Text))) _
                                    Or CDate2Julian(mecStagingDate.Text) >= CDate2Julian(strDateStart) Then

                                ' Rejected when the delay date is after staging plus 3 months, or
                                ' is not after the staging date, with both compared as
                                ' CDate2Julian values. For a staging date of 01/03/2024 the upper
                                ' bound is 01/06/2024. So 01/06/2024 passes, while 01/03/2024 and
                                ' 02/06/2024 are both rejected.
                                DisplayValidationMessage("'Delay Assessment Until' date must be between [DutyStartDate] and [DutyStartDate + 3 months].")
                                SelectMaskedEditText(mecDelayAssessmentDate, 0)
                                ValidateControl = False

                            End If
                        End If
                    End If

                End If


            ' The Mth3, Mth6, Mth9 and Mth12 pay period end and payslip fields all take the same
            ' steps. Empty passes, text that fails IsDate after reordering is rejected, and a date
            ' outside the tax year whose start year is the first 4 characters of
            ' gobjGlobalData.TaxYear is rejected.
            Case "mecMth3PayPeriodEnd"

                If mecMth3PayPeriodEnd.Text = DateEmpty() Then
                    'manual validation as mask format set to zero length (allowParse)
                Else
                    strDateStart = mecMth3PayPeriodEnd.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    ' IsDate runs first, so the CDate call below only sees text already accepted
                    ' as a date.
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecMth3PayPeriodEnd, 0)
                        ValidateControl = False
                    Else
                        '20030117 Fault 5277
                        If Not IsDateWithinTaxYear _
                                (LeftString(gobjGlobalData.TaxYear, 4), CDate(strDateStart)) _
                                Then
                            ' Shown when IsDateWithinTaxYear, given the start year (for example
                            ' 2024 from a TaxYear beginning 2024) and the reordered date, reports
                            ' the date outside that tax year.
                            DisplayValidationMessage _
                                    ("Date not in current tax year")
                            SelectMaskedEditText(mecMth3PayPeriodEnd, 0)

                            ValidateControl = False
                        End If
                    End If
                End If



            ' Same steps as mecMth3PayPeriodEnd, for the Mth6 pay period end field.
            Case "mecMth6PayPeriodEnd"

                If mecMth6PayPeriodEnd.Text = DateEmpty() Then
                    'manual validation as mask format set to zero length (allowParse)
                Else
                    strDateStart = mecMth6PayPeriodEnd.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecMth6PayPeriodEnd, 0)
                        ValidateControl = False
                    Else
                        '20030117 Fault 5277
                        If Not IsDateWithinTaxYear _
                                (LeftString(gobjGlobalData.TaxYear, 4), CDate(strDateStart)) _
                                Then
                            DisplayValidationMessage _
                                    ("Date not in current tax year")
                            SelectMaskedEditText(mecMth6PayPeriodEnd, 0)

                            ValidateControl = False
                        End If
                    End If
                End If



            ' Same steps as mecMth3PayPeriodEnd, for the Mth9 pay period end field.
            Case "mecMth9PayPeriodEnd"

                If mecMth9PayPeriodEnd.Text = DateEmpty() Then
                    'manual validation as mask format set to zero length (allowParse)
                Else
                    strDateStart = mecMth9PayPeriodEnd.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecMth9PayPeriodEnd, 0)
                        ValidateControl = False
                    Else
                        '20030117 Fault 5277
                        If Not IsDateWithinTaxYear _
                                (LeftString(gobjGlobalData.TaxYear, 4), CDate(strDateStart)) _
                                Then
                            DisplayValidationMessage _
                                    ("Date not in current tax year")
                            SelectMaskedEditText(mecMth9PayPeriodEnd, 0)

                            ValidateControl = False
                        End If
                    End If
                End If

            ' Same steps as mecMth3PayPeriodEnd, for the Mth12 pay period end field.
            Case "mecMth12PayPeriodEnd"

                If mecMth12PayPeriodEnd.Text = DateEmpty() Then
                    'manual validation as mask format set to zero length (allowParse)
                Else
                    strDateStart = mecMth12PayPeriodEnd.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecMth12PayPeriodEnd, 0)
                        ValidateControl = False
                    Else
                        '20030117 Fault 5277
                        If Not IsDateWithinTaxYear _
                                (LeftString(gobjGlobalData.TaxYear, 4), CDate(strDateStart)) _
                                Then
                            DisplayValidationMessage _
                                    ("Date not in current tax year")
                            SelectMaskedEditText(mecMth12PayPeriodEnd, 0)

                            ValidateControl = False
                        End If
                    End If
                End If

            ' Same steps as the pay period end fields, for the Mth3 payslip date.
            Case "mecMth3PayslipDate"

                If mecMth3PayslipDate.Text = DateEmpty() Then
                    'manual validation as mask format set to zero length (allowParse)
                Else
                    strDateStart = mecMth3PayslipDate.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecMth3PayslipDate, 0)
                        ValidateControl = False
                    Else
                        '20030117 Fault 5277
                        If Not IsDateWithinTaxYear _
                                (LeftString(gobjGlobalData.TaxYear, 4), CDate(strDateStart)) _
                                Then
                            DisplayValidationMessage _
                                    ("Date not in current tax year")
                            SelectMaskedEditText(mecMth3PayslipDate, 0)

                            ValidateControl = False
                        End If
                    End If
                End If

            ' Same steps again, for the Mth6 payslip date.
            Case "mecMth6PayslipDate"

                If mecMth6PayslipDate.Text = DateEmpty() Then
                    'manual validation as mask format set to zero length (allowParse)
                Else
                    strDateStart = mecMth6PayslipDate.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecMth6PayslipDate, 0)
                        ValidateControl = False
                    Else
                        '20030117 Fault 5277
                        If Not IsDateWithinTaxYear _
                                (LeftString(gobjGlobalData.TaxYear, 4), CDate(strDateStart)) _
                                Then
                            DisplayValidationMessage _
                                    ("Date not in current tax year")
                            SelectMaskedEditText(mecMth6PayslipDate, 0)

                            ValidateControl = False
                        End If
                    End If

                End If

            ' Same steps again, for the Mth9 payslip date.
            Case "mecMth9PayslipDate"

                If mecMth9PayslipDate.Text = DateEmpty() Then
                    'manual validation as mask format set to zero length (allowParse)
                Else
                    strDateStart = mecMth9PayslipDate.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecMth9PayslipDate, 0)
                        ValidateControl = False
                    Else
                        '20030117 Fault 5277
                        If Not IsDateWithinTaxYear _
                                (LeftString(gobjGlobalData.TaxYear, 4), CDate(strDateStart)) _
                                Then
                            DisplayValidationMessage _
                                    ("Date not in current tax year")
                            SelectMaskedEditText(mecMth9PayslipDate, 0)

                            ValidateControl = False
                        End If
                    End If
                End If

            ' Same steps again, for the Mth12 payslip date.
            Case "mecMth12PayslipDate"

                If mecMth12PayslipDate.Text = DateEmpty() Then
                    'manual validation as mask format set to zero length (allowParse)
                Else
                    strDateStart = mecMth12PayslipDate.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecMth12PayslipDate, 0)
                        ValidateControl = False
                    Else
                        '20030117 Fault 5277
                        If Not IsDateWithinTaxYear _
                                (LeftString(gobjGlobalData.TaxYear, 4), CDate(strDateStart)) _
                                Then
                            DisplayValidationMessage _
                                    ("Date not in current tax year")
                            SelectMaskedEditText(mecMth12PayslipDate, 0)

                            ValidateControl = False
                        End If
                    End If
                End If

            ' An empty staging date passes. A filled one must be a real date in 2012 or later, and
            ' it must also keep any delay assessment date inside its window.
            Case "mecStagingDate"

                If mecStagingDate.Text = DateEmpty() Then
                    'manual validation as mask format set to zero length (allowParse)
                Else
                    strDateStart = mecStagingDate.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Date not valid")
                        SelectMaskedEditText(mecStagingDate, 0)
                        ValidateControl = False

                    ElseIf DateAndTime.Year(CDate(strDateStart)) < 2012 Then
                        ' A valid date before 2012 gets the same message as text that is not a
                        ' date at all.
                        DisplayValidationMessage("Date not valid")
                        SelectMaskedEditText(mecStagingDate, 0)
                        ValidateControl = False

                    Else

                        '20040413 Fault 8892 - also need to validate delay assessment date.
                        If IsDate(mecDelayAssessmentDate.Text) Then
                            'staging date +3 months must be >= delay assessment date
                            If CDate2Julian(mecDelayAssessmentDate.Text) > CDate2Julian(DateAdd(DateInterval.Month, 3, CDate(strDateStart))) _
                                    Or CDate2Julian(strDateStart) >= CDate2Julian(mecDelayAssessmentDate.Text) Then

                                ' Same window as the delay assessment branch, seen from the
                                ' staging side: the delay date must be after the new staging date
                                ' and no later than three months after it. Here the staging field
                                ' gets the selection, since it is the value being changed.
                                DisplayValidationMessage("'Delay Assessment Until' date must be between [DutyStartDate] and [DutyStartDate + 3 months].")
                                SelectMaskedEditText(mecStagingDate, 0)
                                ValidateControl = False

                            End If
                        End If

                    End If
                End If

            ' Unlike the Mth3 to Mth12 fields, an empty monthly payslip date is rejected, with a
            ' warning and no field selection.
            Case "mecMonthPayslipDate"
                If mecMonthPayslipDate.Text = DateEmpty() Then
                    DisplayWarningMessage("payslip date must be entered.")
                    ValidateControl = False
                Else
                    strDateStart = mecMonthPayslipDate.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecMonthPayslipDate, 0)

                        ValidateControl = False
                    Else
                        ' The selected tax month picks the entry in mcolCompanyMonths, which
                        ' counts from 1, so index 0 maps to Item(1). With no month selected,
                        ' intCount keeps its starting value of 0 and nothing is stored.
                        If cboTaxMonth.SelectedIndex >= 0 Then
                            intCount = cboTaxMonth.SelectedIndex + 1
                            ' The pay date is stored before the tax-year check below, so a date
                            ' that is later rejected has already been written to the collection.
                            mcolCompanyMonths.Item(intCount).PayDate = CDate(strDateStart)
                            '20040602 Fault 9208 - Allow for April Monthly Employees
                            'Previously Dates were entered as the first of each month.
                            'April payslip date can be entered as payslip date plus 5 or 6
                            If (Month(mcolCompanyMonths.Item(intCount).PayDate) = 4 And DatePart(DateInterval.Day, mcolCompanyMonths.Item(intCount).PayDate) < 6) _
                                    And FormatString(mcolCompanyMonths.Item(intCount).PayDate, "yyyy") = LeftString(frmMDI.cboTaxYear.Text, 4) Then
                                ' Example: with frmMDI.cboTaxYear text beginning 2024 and a
                                ' payslip date of 03/04/2024, the day is before the 6th of April
                                ' in that year. The stored pay date becomes 03/05/2024 and a
                                ' message says so, but the field text is not changed at this step.
                                mcolCompanyMonths.Item(intCount).PayDate _
                                        = DateAdd(DateInterval.Month, 1, mcolCompanyMonths.Item(intCount).PayDate)
                                DisplayInformationMessage("1 Month added to bring April payslip date into current tax year.")
                            End If
                        End If

                        ' Only the first 4 characters of the tax year are used, as its start year.
                        strTaxYear = LeftString(gobjGlobalData.TaxYear, 4)

                        ' The date for the tax-year check is read again from the field text, not
                        ' from the stored pay date, so it is still what the user typed even when
                        ' the stored date was moved a month above.
                        datPayslipDate = CDate(FormatString(mecMonthPayslipDate.Text, "dd/MM/yyyy"))
                        '20030117 Fault 5277
                        If Not IsDateWithinTaxYear _
                                (strTaxYear, datPayslipDate) _
                                Then
                            '20040602 Fault 9208 - Allow for April Tax Months
                            'Previously Dates were entered as the first of each month.
                            If Month(datPayslipDate) = 4 And DatePart(DateInterval.Day, datPayslipDate) < 6 And intCount > 0 AndAlso IsDateWithinTaxYear(strTaxYear, mcolCompanyMonths.Item(intCount).PayDate) Then
                                ' The field is overwritten with the stored pay date, which the
                                ' step above has moved forward a month into the tax year. The
                                ' result is left True and no message is shown.
                                mecMonthPayslipDate.Text _
                                        = FormatString(mcolCompanyMonths.Item(intCount).PayDate, "dd/MM/yyyy")
                            Else
                                DisplayValidationMessage _
                                        ("The payslip date must be within the current tax year")

                                ValidateControl = False
                            End If
                        Else
                            '20030528 Fault 7395 - Ensure that the date is within the tax month specified
                            strMonth = CStr(CInt(cboTaxMonth.Text))
                            ' CInt of cboTaxMonth text raises an error to L2 when the text is not
                            ' numeric. strMonth is a string compared with numbers under Option
                            ' Strict Off, so the test and the subtraction are numeric. Tax months
                            ' 10 to 12 map to calendar months 1 to 3, and months 1 to 9 map to 4
                            ' to 12. For example, tax month 1 gives 4 and tax month 11 gives 2.
                            If strMonth > 9 Then
                                strSearch = CStr(strMonth - 9)
                                lblnAfterFifthOct = True
                            Else
                                strSearch = CStr(strMonth + 3)
                                lblnAfterFifthOct = False
                            End If

                            'Check for tax weeks not containing the Pay Patterns
                            lclsLUPayFrequencys = New clsLUPayFrequencys
                            ' The company's pay frequency is read through its FKLUPayFrequency key
                            ' into the collection. The lookup's Boolean becomes the method result,
                            ' so a failed lookup returns False with no message and skips the
                            ' period checks.
                            ValidateControl = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentCompany.FKLUPayFrequency, lclsLUPayFrequencys)

                            If ValidateControl Then
                                '20040902 Fault 10435 - Need to check data and patterns for
                                'weekly, fortnightly, 4 weekly.
                                lstrPayFrequency = VB.UCase(lclsLUPayFrequencys.Item(1).PayFrequency)
                                Select Case lstrPayFrequency
                                    Case "QUARTERLY"
                                        ' For quarterly, half-yearly and annual frequencies,
                                        ' IsDateWithinPayPeriod does the period check. It is given
                                        ' the payslip date, the tax month number, the matching
                                        ' enum value and the two period date variables.
                                        If Not IsDateWithinPayPeriod(datPayslipDate, CInt(cboTaxMonth.Text), qgPayFrequencyEnum.qgPayFrequencyQuarterly, datPayPeriodStart, datPayPeriodEnd) Then
                                            DisplayValidationMessage("Payslip date must be within valid period.")
                                        End If
                                    Case "HALF-YEARLY"
                                        If Not IsDateWithinPayPeriod(datPayslipDate, CInt(cboTaxMonth.Text), qgPayFrequencyEnum.qgPayFrequencyHalfYearly, datPayPeriodStart, datPayPeriodEnd) Then
                                            DisplayValidationMessage("Payslip date must be within valid period.")
                                        End If
                                    Case "ANNUAL"
                                        If Not IsDateWithinPayPeriod(datPayslipDate, CInt(cboTaxMonth.Text), qgPayFrequencyEnum.qgPayFrequencyAnnually, datPayPeriodStart, datPayPeriodEnd) Then
                                            DisplayValidationMessage("Payslip date must be within valid period.")
                                        End If
                                    Case Else


                                        ' Outside the quarterly, half-yearly and annual
                                        ' frequencies, the period runs from the 6th of the mapped
                                        ' calendar month to the 5th of the following month. The
                                        ' year is the later calendar year of the current tax
                                        ' year.
                                        datPayPeriodStart = CDate("06" & DateSeparator() & strSearch & DateSeparator() & CStr(CInt(strTaxYear) + 1))

                                        'Add A Month For Payslip Date
                                        datPayPeriodEnd = CDate("05" & DateSeparator() & strSearch & DateSeparator() & CStr(CInt(strTaxYear) + 1))
                                        ' Example for tax year 2024 and tax month 2: strSearch is
                                        ' 5, so the start is 06/5/2025 and the end is 05/5/2025
                                        ' plus one month, which is 05/06/2025. lblnAfterFifthOct
                                        ' is False, so both move back a year below, giving
                                        ' 06/05/2024 to 05/06/2024.
                                        datPayPeriodEnd = DateAdd(DateInterval.Month, 1, datPayPeriodEnd)

                                        ' Tax months 1 to 9 fall in the earlier calendar year of
                                        ' the tax year, so both ends of the period are moved back
                                        ' one year. Tax months 10 to 12 keep the later year.
                                        If Not lblnAfterFifthOct Then
                                            datPayPeriodStart = DateAdd(DateInterval.Year, -1, datPayPeriodStart)
                                            datPayPeriodEnd = DateAdd(DateInterval.Year, -1, datPayPeriodEnd)
                                        End If

                                        ' Both ends are included. For tax month 12 of tax year
                                        ' 2024 the window is 06/03/2025 to 05/04/2025, so a
                                        ' payslip on 05/04/2025 passes and one on 06/04/2025
                                        ' fails.
                                        If datPayslipDate < datPayPeriodStart Or _
                                                        datPayslipDate > datPayPeriodEnd Then
                                            DisplayValidationMessage("The payslip date must be within tax month " & cboTaxMonth.Text)
                                            ValidateControl = False
                                        End If
                                End Select
                            End If
                        End If
                    End If
                End If
            ' An empty monthly pay period end date is rejected. The checks below run only when a
            ' tax month is selected, and they end by storing the end date and a recalculated start
            ' date in mcolCompanyMonths.
            Case "mecMonthPayPeriodEnd"
                If mecMonthPayPeriodEnd.Text = DateEmpty() Then
                    DisplayWarningMessage("Pay period end date must be entered.")
                    ValidateControl = False
                Else
                    strDateStart = mecMonthPayPeriodEnd.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecMonthPayPeriodEnd, 0)

                        ValidateControl = False
                    Else
                        '20040520 Fault 8397 - As have changed pay period dates to last day
                        'of month period, need to check expected day at month end.
                        If cboTaxMonth.SelectedIndex >= 0 Then
                            ' The payslip field is read as it stands. Characters 4 and 5 give its
                            ' month, and CDate of the whole text gives its year, so payslip text
                            ' that CDate cannot read raises an error that goes to L2.
                            strMonthPayslipDate = mecMonthPayslipDate.Text
                            strMonth = Mid(strMonthPayslipDate, 4, 2)
                            strYear = CStr(DateAndTime.Year(CDate(strMonthPayslipDate)))
                            strDay = CStr(DateAdd(DateInterval.Day, -1, CDate("01/" & strMonth & DateSeparator() & strYear)))
                            ' strPayPeriodEndTaxYear becomes the last day of the month after the
                            ' payslip month. For a payslip date of 15/05/2024, the first of May
                            ' plus two months is 01/07/2024, and one day earlier is 30/06/2024.
                            strPayPeriodEndTaxYear = CStr(DateAdd(DateInterval.Month, 2, CDate("01/" & strMonth & DateSeparator() & strYear)))
                            strPayPeriodEndTaxYear = CStr(DateAdd(DateInterval.Day, -1, CDate(strPayPeriodEndTaxYear)))


                            '20060619 Fault 11389 - Staff getting Pay Period End Dates of 2105 when entering a new company
                            'Checking to see if the PPED is within 40 days of the start of the tax year.
                            'Checking to see if the PPED is within 1 year of the start of the tax year.
                            If CDate(mecMonthPayPeriodEnd.Text) < (CDate("06/04/" & LeftString(gobjGlobalData.TaxYear, 4)).AddDays(-40)) Then
                                ' The lower bound is 6 April of the start year minus 40 days, and
                                ' the upper bound is that 6 April plus one year, with 06/04 read
                                ' day first. For a tax year starting 2025 the accepted range is
                                ' 25/02/2025 to 06/04/2026. Both ends are included, because both
                                ' comparisons are strict.
                                DisplayWarningMessage("Pay Period End Date is not within 40 days of start of tax year.")
                                ValidateControl = False
                            ElseIf CDate(mecMonthPayPeriodEnd.Text) > CDate("06/04/" & LeftString(gobjGlobalData.TaxYear, 4)).AddYears(1) Then
                                DisplayWarningMessage("Pay Period End Date is not in current tax year.")
                                ValidateControl = False
                            End If


                            'Quarterly ,Half Yearly Annually don't need pay date to be close to pay period end date.
                            lclsLUPayFrequencys = New clsLUPayFrequencys
                            ' A failed lookup also sets the result False. A False already set by
                            ' the range checks just above is kept.
                            If Not gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentCompany.FKLUPayFrequency, lclsLUPayFrequencys) Then
                                ValidateControl = False
                            End If

                            ' The nearness warning below is skipped whenever the result is already
                            ' False, whether the range checks or the lookup set it.
                            If ValidateControl Then
                                lstrPayFrequency = VB.UCase(lclsLUPayFrequencys.Item(1).PayFrequency)
                                Select Case lstrPayFrequency
                                    Case "QUARTERLY", "HALF-YEARLY", "ANNUAL"
                                    Case Else
                                        ' Only a warning is shown and the result is not changed.
                                        ' With the payslip example above, an end date of
                                        ' 01/07/2024 warns and 30/06/2024 does not.
                                        If CDate(strDateStart) > CDate(strPayPeriodEndTaxYear) _
                                                Then
                                            DisplayWarningMessage("Warning Pay Period End Date " & mecMonthPayPeriodEnd.Text _
                                                & " is not near the Payslip Date")
                                        End If
                                End Select
                            End If


                            ' intCount is set here because this branch has not set it before. The
                            ' month entry is the selected index plus one.
                            intCount = cboTaxMonth.SelectedIndex + 1

                            ' The leap-year flag is worked out only when the entry's existing
                            ' start date is in February, using that start date's year. It has to
                            ' be read before the start date is replaced below.
                            If mcolCompanyMonths.Item(intCount).MonthStartDate.Month = 2 Then
                                blnLeapYear = IsLeapYear(DateAndTime.Year(mcolCompanyMonths.Item(intCount).MonthStartDate))
                                If mcolCompanyMonths.Item(intCount).MonthStartDate.Day > 28 And Not blnLeapYear Then
                                    intStartDay = 28
                                    blnStartIsFebruary29 = True
                                ElseIf mcolCompanyMonths.Item(intCount).MonthStartDate.Day > 29 And blnLeapYear Then
                                    intStartDay = 29
                                    blnStartIsFebruary29 = True
                                End If
                            End If
                            ' The end date is stored first because it is also passed to
                            ' GetMonthStartDateFromEndDate. That call also takes the entry's
                            ' MonthNumber and the flags above and returns the new start date.
                            mcolCompanyMonths.Item(intCount).MonthEndDate = CDate(strDateStart)
                            With New GalneRen.Generic.clsDate
                                mcolCompanyMonths.Item(intCount).MonthStartDate = .GetMonthStartDateFromEndDate(CDate(strDateStart), mcolCompanyMonths.Item(intCount).MonthNumber, mcolCompanyMonths.Item(intCount).MonthEndDate, blnStartIsFebruary29, blnLeapYear, intStartDay)
                            End With
                        End If

                    End If
                End If

            ' An empty four-week payslip date is rejected. When a period is selected, the pay date
            ' is stored in mcolCompanyFourWeeks before the tax-year and period checks run.
            Case "mecFourWeekPayslipDate"
                If mecFourWeekPayslipDate.Text = DateEmpty() Then
                    DisplayWarningMessage("payslip date must be entered.")
                    ValidateControl = False
                Else
                    strDateStart = mecFourWeekPayslipDate.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecFourWeekPayslipDate, 0)

                        ValidateControl = False
                    Else
                        If cboTaxFourWeek.SelectedIndex >= 0 Then
                            intCount = cboTaxFourWeek.SelectedIndex + 1
                            mcolCompanyFourWeeks.Item(intCount).PayDate = CDate(strDateStart)
                        End If

                        strTaxYear = LeftString(gobjGlobalData.TaxYear, 4)

                        datPayslipDate = CDate(FormatString(mecFourWeekPayslipDate.Text, "dd/MM/yyyy"))
                        '20030117 Fault 5277
                        If Not IsDateWithinTaxYear _
                                (strTaxYear, datPayslipDate) _
                                Then
                            DisplayWarningMessage("payslip date is not in current tax year.")
                            ValidateControl = False
                        Else
                            '20040902 Fault 10435 - Need to check data
                            If Not IsDateWithinPayPeriod(datPayslipDate, 4 * (cboTaxFourWeek.SelectedIndex + 1), qgPayFrequencyEnum.qgPayFrequency4Weekly, datPayPeriodStart, datPayPeriodEnd) Then
                                ' The period passed is four times the selected position, so the
                                ' first entry is week 4 and the third is week 12. With nothing
                                ' selected, the number passed is 0.
                                DisplayValidationMessage("The payslip date must be within tax week " & cboTaxFourWeek.Text)
                                ValidateControl = False
                            End If
                        End If
                    End If
                End If
            ' An empty end date is rejected. The remaining checks, and the storing of WeekEndDate,
            ' happen only when a four-week period is selected.
            Case "mecFourWeekPayPeriodEnd"
                If mecFourWeekPayPeriodEnd.Text = DateEmpty() Then
                    DisplayWarningMessage("Pay period end date must be entered.")
                    ValidateControl = False
                Else
                    strDateStart = mecFourWeekPayPeriodEnd.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecFourWeekPayPeriodEnd, 0)

                        ValidateControl = False
                    Else
                        If cboTaxFourWeek.SelectedIndex >= 0 Then
                            ' The year passed in is the start year of the current tax year.
                            ' An end date outside that tax year but within the 40-day and one-year
                            ' bounds is neither rejected nor stored.
                            If Not IsDateWithinTaxYear(LeftString(gobjGlobalData.TaxYear, 4), CDate(mecFourWeekPayPeriodEnd.Text)) Then
                                If CDate(mecFourWeekPayPeriodEnd.Text) < (CDate("06/04/" & LeftString(gobjGlobalData.TaxYear, 4)).AddDays(-40)) Then
                                    DisplayWarningMessage("Pay Period End Date is not within 40 days of start of tax year.")
                                    ValidateControl = False

                                ElseIf CDate(mecFourWeekPayPeriodEnd.Text) > CDate("06/04/" & LeftString(gobjGlobalData.TaxYear, 4)).AddYears(1) Then
                                    DisplayWarningMessage("Pay Period End Date is not in current tax year.")
                                    ValidateControl = False
                                End If

                            Else
                                ' Inside the tax year, the end date is compared with the four-week
                                ' payslip field read by CDate as typed. The window runs from 35
                                ' days before to 14 days after the payslip date, so for 30/05/2024
                                ' it is 25/04/2024 to 13/06/2024. Outside the window only a
                                ' warning appears, and the date is still stored.
                                If CDate(strDateStart) < System.DateTime.FromOADate(CDate(mecFourWeekPayslipDate.Text).ToOADate - 35) _
                                        Or CDate(strDateStart) > System.DateTime.FromOADate(CDate(mecFourWeekPayslipDate.Text).ToOADate + 14) Then
                                    DisplayWarningMessage("Warning Pay Period End Date " & mecFourWeekPayPeriodEnd.Text _
                                        & " is not near the Payslip Date")
                                End If
                                intCount = cboTaxFourWeek.SelectedIndex + 1
                                mcolCompanyFourWeeks.Item(intCount).WeekEndDate = CDate(strDateStart)
                            End If
                        End If
                    End If
                End If
            ' An empty two-week payslip date is rejected. The pay date is stored in
            ' mcolCompanyTwoWeeks when a period is selected, before the checks run.
            Case "mecTwoWeekPayslipDate"
                If mecTwoWeekPayslipDate.Text = DateEmpty() Then
                    DisplayWarningMessage("payslip date must be entered.")
                    ValidateControl = False
                Else
                    strDateStart = mecTwoWeekPayslipDate.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecTwoWeekPayslipDate, 0)

                        ValidateControl = False
                    Else
                        If cboTaxTwoWeek.SelectedIndex >= 0 Then
                            intCount = cboTaxTwoWeek.SelectedIndex + 1
                            mcolCompanyTwoWeeks.Item(intCount).PayDate = CDate(strDateStart)
                        End If

                        strTaxYear = LeftString(gobjGlobalData.TaxYear, 4)
                        datPayslipDate = CDate(FormatString(mecTwoWeekPayslipDate.Text, "dd/MM/yyyy"))
                        '20030117 Fault 5277
                        If Not IsDateWithinTaxYear _
                                (strTaxYear, datPayslipDate) _
                                Then
                            DisplayValidationMessage _
                                    ("The payslip date must be within the current tax year")

                            ValidateControl = False
                        Else
                            '20040902 Fault 10435 - Need to check data
                            If Not IsDateWithinPayPeriod(datPayslipDate, 2 * (cboTaxTwoWeek.SelectedIndex + 1), qgPayFrequencyEnum.qgPayFrequency2Weekly, datPayPeriodStart, datPayPeriodEnd) Then
                                ' The period number passed above is twice the selected position,
                                ' so the first entry checks week 2 and the fifth checks week 10.
                                DisplayValidationMessage("The payslip date must be within tax week " & cboTaxTwoWeek.Text)
                                ValidateControl = False
                            End If
                        End If
                    End If
                End If
            Case "mecTwoWeekPayPeriodEnd"
                If mecTwoWeekPayPeriodEnd.Text = DateEmpty() Then
                    DisplayWarningMessage("Pay period end date must be entered.")
                    ValidateControl = False
                Else
                    strDateStart = mecTwoWeekPayPeriodEnd.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecTwoWeekPayPeriodEnd, 0)

                        ValidateControl = False
                    Else
                        If cboTaxTwoWeek.SelectedIndex >= 0 Then
                            ' Same range rules as the four-week end date. Outside the tax year the
                            ' date is bounded by 40 days before 6 April and one year after it, and
                            ' in that case it is not stored.
                            If Not IsDateWithinTaxYear(LeftString(gobjGlobalData.TaxYear, 4), CDate(mecTwoWeekPayPeriodEnd.Text)) Then
                                If CDate(mecTwoWeekPayPeriodEnd.Text) < (CDate("06/04/" & LeftString(gobjGlobalData.TaxYear, 4)).AddDays(-40)) Then
                                    DisplayWarningMessage("Pay Period End Date is not within 40 days of start of tax year.")
                                    ValidateControl = False
                                ElseIf CDate(mecTwoWeekPayPeriodEnd.Text) > CDate("06/04/" & LeftString(gobjGlobalData.TaxYear, 4)).AddYears(1) Then
                                    DisplayWarningMessage("Pay Period End Date is not in current tax year.")
                                    ValidateControl = False
                                End If
                            Else
                                ' The nearness window for two-week periods runs from 21 days
                                ' before to 14 days after the payslip date. For 15/05/2024 that is
                                ' 24/04/2024 to 29/05/2024.
                                If CDate(strDateStart) < System.DateTime.FromOADate(CDate(mecTwoWeekPayslipDate.Text).ToOADate - 21) _
                                        Or CDate(strDateStart) > System.DateTime.FromOADate(CDate(mecTwoWeekPayslipDate.Text).ToOADate + 14) Then
                                    DisplayWarningMessage("Warning Pay Period End Date " & mecTwoWeekPayPeriodEnd.Text _
                                        & " is not near the Payslip Date")
                                End If
                                intCount = cboTaxTwoWeek.SelectedIndex + 1
                                mcolCompanyTwoWeeks.Item(intCount).WeekEndDate = CDate(strDateStart)
                            End If
                        End If
                    End If
                End If
            ' An empty weekly payslip date is rejected. The pay date is stored in mcolCompanyWeeks
            ' when a week is selected, before the checks run.
            Case "mecWeekPayslipDate"
                If mecWeekPayslipDate.Text = DateEmpty() Then
                    DisplayWarningMessage("The payslip date must be entered.")
                    ValidateControl = False
                Else
                    strDateStart = mecWeekPayslipDate.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecWeekPayslipDate, 0)

                        ValidateControl = False
                    Else
                        If cboTaxWeek.SelectedIndex >= 0 Then
                            intCount = cboTaxWeek.SelectedIndex + 1
                            mcolCompanyWeeks.Item(intCount).PayDate = CDate(strDateStart)
                        End If


                        strTaxYear = LeftString(gobjGlobalData.TaxYear, 4)
                        datPayslipDate = CDate(FormatString(mecWeekPayslipDate.Text, "dd/MM/yyyy"))
                        '20030117 Fault 5277
                        If Not IsDateWithinTaxYear _
                                (strTaxYear, datPayslipDate) _
                                Then
                            DisplayValidationMessage _
                                    ("The payslip date must be within the current tax year")
                            ValidateControl = False

                        Else
                            '20040902 Fault 10435 - Need to check data
                            If Not IsDateWithinPayPeriod(datPayslipDate, cboTaxWeek.SelectedIndex + 1, qgPayFrequencyEnum.qgPayFrequencyWeekly, datPayPeriodStart, datPayPeriodEnd) Then
                                ' The period number passed above is the selected position itself,
                                ' so the first entry is week 1.
                                DisplayValidationMessage("The payslip date must be within tax week " & cboTaxWeek.Text)
                                ValidateControl = False
                            End If
                        End If
                    End If
                End If
            Case "mecWeekPayPeriodEnd"
                If mecWeekPayPeriodEnd.Text = DateEmpty() Then
                    DisplayWarningMessage("Pay period end date must be entered.")
                    ValidateControl = False
                Else
                    strDateStart = mecWeekPayPeriodEnd.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecWeekPayPeriodEnd, 0)

                        ValidateControl = False
                    Else
                        If cboTaxWeek.SelectedIndex >= 0 Then
                            If Not IsDateWithinTaxYear(LeftString(gobjGlobalData.TaxYear, 4), CDate(mecWeekPayPeriodEnd.Text)) Then
                                If CDate(mecWeekPayPeriodEnd.Text) < (CDate("06/04/" & LeftString(gobjGlobalData.TaxYear, 4)).AddDays(-40)) Then
                                    DisplayWarningMessage("Pay Period End Date is not within 40 days of start of tax year.")
                                    ValidateControl = False
                                ElseIf CDate(mecWeekPayPeriodEnd.Text) > CDate("06/04/" & LeftString(gobjGlobalData.TaxYear, 4)).AddYears(1) Then
                                    DisplayWarningMessage("Pay Period End Date is not in current tax year.")
                                    ValidateControl = False
                                End If
                            Else
                                ' The weekly window is 14 days on either side of the payslip date.
                                ' For 10/05/2024 that is 26/04/2024 to 24/05/2024.
                                If CDate(strDateStart) < System.DateTime.FromOADate(CDate(mecWeekPayslipDate.Text).ToOADate - 14) _
                                        Or CDate(strDateStart) > System.DateTime.FromOADate(CDate(mecWeekPayslipDate.Text).ToOADate + 14) Then
                                    DisplayWarningMessage("Warning Pay Period End Date " & mecWeekPayPeriodEnd.Text _
                                        & " is not near the Payslip Date")
                                End If
                            End If
                            ' Unlike the two- and four-week branches, the week end date is stored
                            ' whenever a week is selected, including after a range check has set
                            ' the result False.
                            intCount = cboTaxWeek.SelectedIndex + 1
                            mcolCompanyWeeks.Item(intCount).WeekEndDate = CDate(strDateStart)
                        End If
                    End If
                End If

            Case "txtRounding"

                ' A blank value passes. CDbl on non-numeric text raises an error to L2, and 0 and
                ' 5 themselves are accepted.
                If Trim(txtRounding.Text) <> "" Then
                    strTemp = Trim(txtRounding.Text)
                    dblDiff = CDbl(strTemp)
                    If dblDiff < 0 Or dblDiff > 5 Then
                        DisplayValidationMessage("Rounding must be between 0.00 and 5.00")
                        SelectText(txtRounding, 0)
                        ValidateControl = False
                    End If
                End If

            Case "txtHolidayGPPer"

                ' A blank value passes, and only values above 100 are rejected, so 100 itself is
                ' accepted.
                If Trim(txtHolidayGPPer.Text) <> "" Then
                    strHolidayGPP = Trim(txtHolidayGPPer.Text)
                    dblDiff = CDbl(strHolidayGPP)
                    If dblDiff > 100 Then
                        DisplayValidationMessage("Holiday Gross Pay Percentage can not be over 100%")
                        SelectText(txtHolidayGPPer, 0)
                        ValidateControl = False
                    End If
                End If

            Case "txtStaffNumberLength"

                If Trim(txtStaffNumberLength.Text) <> "" Then
                    If CInt(txtStaffNumberLength.Text) < 1 Or CInt(txtStaffNumberLength.Text) > 14 Then
                        DisplayValidationMessage("Staff number length must be between 1 and 14")
                        SelectText(txtStaffNumberLength, 0)
                        ValidateControl = False
                    End If
                End If

            Case "txtEmail"

                ' An invalid email only warns. The result stays True, so the field can be left as
                ' it is.
                If Not ValidateEmailAddress(txtEmail.Text) Then
                    DisplayWarningMessage("Email Address is not valid")
                End If

            Case "txtTelephoneNo"

                ' Spaces, parentheses and hyphens are dropped, and the rest must pass
                ' IsNumericNet. For example, (01234) 567-890 becomes 01234567890. A blank field
                ' passes.
                If Len(txtTelephoneNo.Text) > 0 Then

                    For intCount = 1 To Len(txtTelephoneNo.Text)
                        If Mid(txtTelephoneNo.Text, intCount, 1) <> " " _
                                And Mid(txtTelephoneNo.Text, intCount, 1) <> "(" _
                                And Mid(txtTelephoneNo.Text, intCount, 1) <> ")" _
                                And Mid(txtTelephoneNo.Text, intCount, 1) <> "-" Then
                            strTelephoneNo = strTelephoneNo & Mid(txtTelephoneNo.Text, intCount, 1)
                        End If
                    Next
                    If Not IsNumericNet(strTelephoneNo) Then
                        ' The label drops the first 3 characters of the control name, so
                        ' txtTelephoneNo gives the message TelephoneNo number is not valid.
                        DisplayWarningMessage _
                                (RightString _
                                (txtTelephoneNo.Name, Len(txtTelephoneNo.Name) - 3) _
                                & " number is not valid")
                        ValidateControl = False
                    End If
                End If

            Case "txtTelephone"

                ' Same stripping and test as txtTelephoneNo, applied to txtTelephone.
                If Len(txtTelephone.Text) > 0 Then

                    For intCount = 1 To Len(txtTelephone.Text)
                        If Mid(txtTelephone.Text, intCount, 1) <> " " _
                                And Mid(txtTelephone.Text, intCount, 1) <> "(" _
                                And Mid(txtTelephone.Text, intCount, 1) <> ")" _
                                And Mid(txtTelephone.Text, intCount, 1) <> "-" Then
                            strTelephoneNo = strTelephoneNo & Mid(txtTelephone.Text, intCount, 1)
                        End If
                    Next
                    If Not IsNumericNet(strTelephoneNo) Then
                        DisplayWarningMessage _
                                (RightString _
                                (txtTelephone.Name, Len(txtTelephone.Name) - 3) _
                                & " number is not valid")
                        ValidateControl = False
                    End If
                End If
            Case "txtTelephoneExtension"

                ' Extensions drop only spaces, so a hyphen or parenthesis is kept and left for
                ' IsNumericNet to judge.
                If Len(txtTelephoneExtension.Text) > 0 Then

                    For intCount = 1 To Len(txtTelephoneExtension.Text)
                        If Mid(txtTelephoneExtension.Text, intCount, 1) <> " " Then
                            strTelephoneNo = strTelephoneNo & Mid(txtTelephoneExtension.Text, intCount, 1)
                        End If
                    Next
                    If Not IsNumericNet(strTelephoneNo) Then
                        DisplayWarningMessage _
                                (RightString _
                                (txtTelephoneExtension.Name, Len(txtTelephoneExtension.Name) - 3) _
                                & " number is not valid")
                        ValidateControl = False
                    End If
                End If

            Case "txtFax"

                ' Same stripping and numeric test as the telephone fields, for txtFax.
                If Len(txtFax.Text) > 0 Then

                    For intCount = 1 To Len(txtFax.Text)
                        If Mid(txtFax.Text, intCount, 1) <> " " _
                                And Mid(txtFax.Text, intCount, 1) <> "(" _
                                And Mid(txtFax.Text, intCount, 1) <> ")" _
                                And Mid(txtFax.Text, intCount, 1) <> "-" Then
                            strTelephoneNo = strTelephoneNo & Mid(txtFax.Text, intCount, 1)
                        End If
                    Next
                    If Not IsNumericNet(strTelephoneNo) Then
                        DisplayWarningMessage _
                                (RightString _
                                (txtFax.Name, Len(txtFax.Name) - 3) _
                                & " number is not valid")
                        ValidateControl = False
                    End If
                End If

            Case "txtFaxNo"

                ' Same stripping and numeric test as the telephone fields, for txtFaxNo.
                If Len(txtFaxNo.Text) > 0 Then

                    For intCount = 1 To Len(txtFaxNo.Text)
                        If Mid(txtFaxNo.Text, intCount, 1) <> " " _
                                And Mid(txtFaxNo.Text, intCount, 1) <> "(" _
                                And Mid(txtFaxNo.Text, intCount, 1) <> ")" _
                                And Mid(txtFaxNo.Text, intCount, 1) <> "-" Then
                            strTelephoneNo = strTelephoneNo & Mid(txtFaxNo.Text, intCount, 1)
                        End If
                    Next
                    If Not IsNumericNet(strTelephoneNo) Then
                        DisplayWarningMessage _
                                (RightString _
                                (txtFaxNo.Name, Len(txtFaxNo.Name) - 3) _
                                & " number is not valid")
                        ValidateControl = False
                    End If
                End If

            Case "txtFaxExtension"

                ' Same space-only stripping as the telephone extension, for the fax extension.
                If Len(txtFaxExtension.Text) > 0 Then

                    For intCount = 1 To Len(txtFaxExtension.Text)
                        If Mid(txtFaxExtension.Text, intCount, 1) <> " " Then
                            strTelephoneNo = strTelephoneNo & Mid(txtFaxExtension.Text, intCount, 1)
                        End If
                    Next
                    If Not IsNumericNet(strTelephoneNo) Then
                        DisplayWarningMessage _
                                (RightString _
                                (txtFaxExtension.Name, Len(txtFaxExtension.Name) - 3) _
                                & " number is not valid")
                        ValidateControl = False
                    End If
                End If

            Case "txtCategoryLength"  '20090428 Fault 10754

                ' A blank category length passes, and otherwise ValidateCategoryLength decides the
                ' result.
                If txtCategoryLength.Text <> "" Then
                    ValidateControl = ValidateCategoryLength()
                End If

            Case "txtTaxDistrictRef"  '20110415 Fault 14278

                strIDNumber = txtTaxDistrictRef.Text
                ' The loop does not stop at the first space, so a reference with two spaces shows
                ' the warning twice. A blank reference passes.
                For lintCount = 1 To Len(strIDNumber)
                    If Mid(strIDNumber, lintCount, 1) = " " Then
                        DisplayWarningMessage("Tax District Reference has a space in it and is not valid")
                        ValidateControl = False
                    End If
                Next

            Case "txtEmailAddress"

                ' Same as txtEmail: an invalid address warns but the result stays True.
                If Not ValidateEmailAddress(txtEmailAddress.Text) Then
                    DisplayWarningMessage("Email Address is not valid")
                End If

            Case "cboSection"
                ' There is no length check. The text must equal the Section of some entry in
                ' mcolSections, and a match exits with True.
                For Each lclsSection In mcolSections.CollectionObj
                    If lclsSection.Section = cboSection.Text Then
                        ValidateControl = True
                        If lclsSection.Section = "" Then
                            cboSection.SelectedIndex = 0
                        End If
                        Exit Function
                    End If
                Next lclsSection

                DisplayValidationMessage("Please enter a Section from the dropdown list.")
                cboSection.Focus()
                ValidateControl = False

            Case "cboContact"
                ' Although the case is keyed on cboContact, the text compared and focused is
                ' cboBureau's, matched against each contact's CompanyName.
                For Each lobjContact In mcolContacts.CollectionObj
                    If lobjContact.CompanyName = cboBureau.Text Then
                        ValidateControl = True
                        If lobjContact.CompanyName = "" Then
                            cboBureau.SelectedIndex = 0
                        End If
                        Exit Function
                    End If
                Next lobjContact

                DisplayValidationMessage("Please enter a Contact from the dropdown list.")
                cboBureau.Focus()
                ValidateControl = False

            ' These account reference fields pass with no check.
            Case "txtAccountsRef1" _
                    , "txtAccountsRef3" _
                    , "txtAccountsRef4" _
                    , "txtAccountsRef5"

            Case "mecDateCessation"
                ' An empty cessation date passes with no further action.
                If mecDateCessation.Text = DateEmpty() Then

                Else
                    strDateStart = mecDateCessation.Text
                    strDateStart = RightString(strDateStart, 4) & DateSeparator() & Mid(strDateStart, 4, 2) & DateSeparator() & LeftString(strDateStart, 2)
                    If IsDate(strDateStart) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecDateCessation, 0)

                        ValidateControl = False
                    Else
                        ' After the reordered copy passes IsDate, the field text itself must also
                        ' pass IsDate before CDate reads it below. If it does not, a format
                        ' warning is shown instead.
                        If IsDate(mecDateCessation.Text) Then
                            '20050222 Fault 10072
                            If Not IsDateWithinTaxYear(LeftString(gobjGlobalData.TaxYear, 4), CDate(mecDateCessation.Text)) Then
                                DisplayWarningMessage("Date Ceased Trading is not in current tax year.")
                                ValidateControl = False
                            Else
                                lclsEmployees = New clsEmployees
                                ' Loads every employee of the current company by its PKCompany. If
                                ' this lookup, the payroll status lookup or the search for the
                                ' Left status fails, no employee is changed and the result stays
                                ' True.
                                If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, lclsEmployees, "") Then
                                    'find the left pay status
                                    If SelectLUPayrollStatusRecords(lcolLUPayrollStatuss) Then
                                        ' intCount is reused to hold the value
                                        ' IdentifyLUPayrollStatusRecord returns for the Left
                                        ' status, which becomes each leaver's FKLUPayrollStatus.
                                        If IdentifyLUPayrollStatusRecord("Left", lcolLUPayrollStatuss, intCount) Then

                                            For Each lclsEmployee In lclsEmployees.CollectionObj
                                                '20030526 Fault 7394
                                                With lclsEmployee
                                                    ' Only employees whose LeaveDate equals 1 January
                                                    ' 1800 are changed, so running this again leaves
                                                    ' alone employees who already have a leave date.
                                                    If .LeaveDate = #1/1/1800# Then
                                                        .FKLUPayrollStatus = intCount
                                                        .LeaveDate = CDate(mecDateCessation.Text)
                                                        ' Only a row marked Sent is switched to SendAndUpdate.
                                                        ' Rows in any other portal status keep their status.
                                                        If .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                                            .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                                        End If
                                                        ' Each employee is saved as soon as it is changed. A
                                                        ' failed save only shows a warning, and the loop
                                                        ' goes on with the result still True.
                                                        If Not gobjVELRERIX.TorteTecUpdateEntity("Employee", lclsEmployee) Then
                                                            DisplayWarningMessage("Failed to update employee " & .Forenames & " " & .Surname & " to a leaver.")
                                                        End If
                                                    End If
                                                End With
                                            Next
                                        End If
                                    End If
                                End If
                            End If

                        Else
                            '20030308 Fault 6186
                            DisplayWarningMessage("Date Ceased Trading is not in a valid format.")
                            ValidateControl = False
                        End If
                    End If
                End If

            Case "txtCompanyAddress1"

                ' Each character of strSearch found anywhere in the line gives its own warning, so
                ' a line holding two of them shows two messages. An empty line passes.
                strSearch = "|`@#';€"
                For lintCount = 0 To strSearch.Length - 1
                    If InStr(txtCompanyAddress1.Text, strSearch.Substring(lintCount, 1)) > 0 Then
                        DisplayWarningMessage _
                                (strSearch.Substring(lintCount, 1) & " is an invalid character for address.")
                        ValidateControl = False
                    End If
                Next

            Case "txtCompanyAddress2"

                strSearch = "|`@#';€"
                For lintCount = 0 To strSearch.Length - 1
                    If InStr(txtCompanyAddress2.Text, strSearch.Substring(lintCount, 1)) > 0 Then
                        DisplayWarningMessage _
                                (strSearch.Substring(lintCount, 1) & " is an invalid character for address.")
                        ValidateControl = False
                    End If
                Next

            Case "txtCompanyAddress3"
                strSearch = "|`@#';€"
                For lintCount = 0 To strSearch.Length - 1
                    If InStr(txtCompanyAddress3.Text, strSearch.Substring(lintCount, 1)) > 0 Then
                        DisplayWarningMessage _
                                (strSearch.Substring(lintCount, 1) & " is an invalid character for address.")
                        ValidateControl = False
                    End If
                Next

            Case "txtCompanyAddress4"
                strSearch = "|`@#';€"
                For lintCount = 0 To strSearch.Length - 1
                    If InStr(txtCompanyAddress4.Text, strSearch.Substring(lintCount, 1)) > 0 Then
                        DisplayWarningMessage _
                                (strSearch.Substring(lintCount, 1) & " is an invalid character for address.")
                        ValidateControl = False
                    End If
                Next

            Case "txtPostcode"

                If Not CheckPostcode(txtPostcode.Text) Then
                    DisplayValidationMessage("Invalid UK postcode. Non UK postcodes should be entered into address line 4.")
                    ValidateControl = False
                End If

            Case "txtCountry"

                ' Country text gets the same character check as the address lines.
                strSearch = "|`@#';€"
                For lintCount = 0 To strSearch.Length - 1

                    If InStr(txtCountry.Text, strSearch.Substring(lintCount, 1)) > 0 Then
                        DisplayWarningMessage _
                                (strSearch.Substring(lintCount, 1) & " is an invalid character for address.")
                        ValidateControl = False
                    End If
                Next

            Case "txtLogo"

                ' A missing logo file only warns and the result stays True. A blank path is not
                ' checked.
                If txtLogo.Text <> "" Then
                    If Not File.Exists(txtLogo.Text) Then
                        DisplayWarningMessage("File " & txtLogo.Text & " does not exist.")
                    End If
                End If

            Case "txtApprenticeLevyAllowance"
                ' A blank value passes. The text must pass IsNumericNet, and then CLng of it must
                ' not exceed 15000. CLng rounds, so 15000.4 passes, while 15000.6 becomes 15001
                ' and fails.
                If Len(txtApprenticeLevyAllowance.Text) > 0 Then
                    If Not IsNumericNet(txtApprenticeLevyAllowance.Text) Then
                        DisplayWarningMessage("Apprentice Levy Allowance is not valid.")
                        ValidateControl = False
                    Else
                        If CLng(txtApprenticeLevyAllowance.Text) > 15000 Then
                            DisplayWarningMessage("Apprentice Levy Allowance can not be greater than " & CStr(15000) & ".")
                            ValidateControl = False
                        End If
                    End If
                End If

            Case "txtApprenticeLevyAllowanceOverride"
                ' Same rules and limit as the allowance field, applied to the override.
                If Len(txtApprenticeLevyAllowanceOverride.Text) > 0 Then
                    If Not IsNumericNet(txtApprenticeLevyAllowanceOverride.Text) Then
                        DisplayWarningMessage("Apprentice Levy Allowance Override is not valid.")
                        ValidateControl = False
                    Else
                        If CLng(txtApprenticeLevyAllowanceOverride.Text) > 15000 Then
                            DisplayWarningMessage("Apprentice Levy Allowance Override can not be greater than " & CStr(15000) & ".")
                            ValidateControl = False
                        End If
                    End If
                End If

        End Select

        ' Leaves before the handler, so a normal run returns the result without reaching L2.
        Exit Function

L2:
        With Err()
            ' The source is compared upper-cased, so any casing of NORSAVEL is replaced by this
            ' method's name, and other sources are kept as raised.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.ValidateControl"
            End If

            ' Re-raises with the original number and description, so the caller sees the error
            ' rather than a False result.
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

End Class
