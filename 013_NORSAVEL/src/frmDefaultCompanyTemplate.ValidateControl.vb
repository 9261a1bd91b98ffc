' Checks one field of the company defaults form at a time, chosen by the name passed in or,
' failing that, by the focused control. Accepted pay dates and period end dates are written into
' the first item of the monthly, four-weekly, two-weekly or weekly collections. A failure shows a
' message, refocuses or selects the field where the case does so, and returns False. Warnings
' about period end dates never fail the check. ValidateControl and ValidateCompanyGLCode both use
' ValidateCategoryLength, which sums the lengths in the GL format list against a 16-digit limit.
' Each function relabels the source of any runtime error and raises it again for its caller.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VELRERIX
Imports DORVAVO
Imports NORMEVEX
Imports BRASAVEL
Imports GalneRen1718

Partial Friend Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Callers can name a control to check one that does not have focus. Returns True unless the
    ''' chosen case rejects the value, so a name matched by no case passes.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean

        'PURPOSE:		Validate Control Entries

        Dim objControl As Control
        Dim strText As String
        Dim intPosition As Integer
        Dim intPeriodNo As Integer
        Dim strMonthNo As String
        Dim strMonth As String
        Dim strYear As String
        Dim blnAprilPayment As Boolean
        Dim strFPDND As Date
        Dim strMaxFPDND As Date
        Dim strMinFPDND As Date
        Dim objTaxDistrict As VELRERIX.clsTaxDistrict
        Dim dblRounding As Double

        On Error GoTo Err_ValidateControl

        ' Set first so that a case finding nothing wrong, and any unlisted name, both return True.
        ValidateControl = True

        objControl = Me.ActiveControl

        ' The If operator evaluates only the chosen branch, so ActiveControl is read only when no
        ' name is given. With no name and no active control, the Name access raises an error that
        ' the handler sends back to the caller.
        Select Case If(vstrControlName <> "", CStr(vstrControlName), objControl.Name)
            Case "cboTaxDistrict2"
                ' Only lengths 3 and 0 get past this test. An empty box then still has to match an
                ' entry in the collection.
                If Not Len(cboTaxDistrict2.Text) = 3 And Not Len(cboTaxDistrict2.Text) = 0 Then
                    DisplayValidationMessage("Please Enter a 3 digit Tax District.")
                    cboTaxDistrict2.Focus()
                    ValidateControl = False
                Else
                    ' The first matching district ends the function with True. If the loop runs
                    ' out without a match, control falls through to the failure message below.
                    For Each objTaxDistrict In mcolTaxDistricts.CollectionObj
                        If objTaxDistrict.TaxDistrict = cboTaxDistrict2.Text Then
                            ValidateControl = True
                            ' A match on an empty district means the box was blank and matched a
                            ' blank entry, so the first list item is selected for it.
                            If objTaxDistrict.TaxDistrict = "" Then
                                cboTaxDistrict2.SelectedIndex = 0
                            End If
                            Exit Function
                        End If
                    Next
                    DisplayValidationMessage("Please enter a Tax District from the dropdown list.")
                    cboTaxDistrict2.Focus()
                    ValidateControl = False

                End If

            Case "txtStaffNumberLength"

                If Trim(txtStaffNumberLength.Text) <> vbNullString Then
                    ' Text that CInt cannot convert raises an error that is passed to the caller.
                    ' The range 1 to 14 is inclusive.
                    If CInt(txtStaffNumberLength.Text) < 1 Or CInt(txtStaffNumberLength.Text) > 14 Then
                        DisplayValidationMessage("Staff number length must be between 1 and 14")
                        SelectText(txtStaffNumberLength, 0)
                        ValidateControl = False
                    End If
                End If

            Case "mecMonthPayslipDate"

                If mecMonthPayslipDate.Text <> DateEmpty Then
                    strText = mecMonthPayslipDate.Text
                    ' The masked text is laid out day, month, year. Taking the last four
                    ' characters, then characters 4 and 5, then the first two rebuilds it as year,
                    ' month, day with the local separator, so IsDate reads it in a fixed order.
                    strText = RightString(strText, 4) & DateSeparator() & Mid(strText, 4, 2) & DateSeparator() & LeftString(strText, 2)
                    If Not IsDate(strText) Then
                        DisplayValidationMessage("Invalid Date")
                        Call SelectMaskedEditText(mecMonthPayslipDate, 0)
                        ValidateControl = False
                        Exit Function
                    End If

                    intPeriodNo = 1
                    ' PayDate is stored before the tax-year and tax-month checks, so a date that
                    ' later fails those checks stays in the collection.
                    mcolCompanyMonths.Item(intPeriodNo).PayDate = CDate(strText)

                    ' A date on days 1 to 5 of April is moved on one month, keeping its day
                    ' number, but only when its year equals the first four characters of the main
                    ' form's tax year box. The tests that follow take the year from
                    ' gobjGlobalData.TaxYear instead.
                    If Month(mcolCompanyMonths.Item(intPeriodNo).PayDate) = 4 And DatePart(DateInterval.Day, mcolCompanyMonths.Item(intPeriodNo).PayDate) < 6 And FormatString(mcolCompanyMonths.Item(intPeriodNo).PayDate, "yyyy") = LeftString(frmMDI.cboTaxYear.Text, 4) Then
                        mcolCompanyMonths.Item(intPeriodNo).PayDate = DateAdd(DateInterval.Month, 1, mcolCompanyMonths.Item(intPeriodNo).PayDate)
                        DisplayInformationMessage("1 Month added to bring April payslip date into current tax year.")
                    End If

                    strYear = LeftString(gobjGlobalData.TaxYear, 4)
                    ' This test uses the typed text, not the adjusted PayDate. A 1 to 5 April
                    ' entry outside the year is written back from PayDate when the adjusted
                    ' PayDate is within the year.
                    If Not IsDateWithinTaxYear(strYear, CDate(FormatString(mecMonthPayslipDate.Text, "dd/MM/yyyy"))) Then
                        If Month(CDate(FormatString(mecMonthPayslipDate.Text, "dd/MM/yyyy"))) = 4 And DatePart(DateInterval.Day, CDate(FormatString(mecMonthPayslipDate.Text, "dd/MM/yyyy"))) < 6 And IsDateWithinTaxYear(strYear, mcolCompanyMonths.Item(intPeriodNo).PayDate) Then
                            mecMonthPayslipDate.Text = FormatString(mcolCompanyMonths.Item(intPeriodNo).PayDate, "dd/MM/yyyy")
                        Else
                            DisplayValidationMessage("The payslip date must be within the current tax year")
                            ValidateControl = False
                        End If
                    Else
                        ' strMonthNo is a String. Under Option Strict Off, comparing it with 9 and
                        ' adding 3 to it are done as numbers, giving 4, and the result is stored
                        ' back as text.
                        strMonthNo = 1
                        If strMonthNo > 9 Then
                            strMonth = strMonthNo - 9
                            blnAprilPayment = True
                        Else
                            strMonth = strMonthNo + 3
                            blnAprilPayment = False
                        End If
                        ' With strMonthNo fixed at 1, strMonth is 4 and blnAprilPayment is False,
                        ' so the window is 06/04/2017 to 05/05/2017: the max is min plus one
                        ' month, and both are then moved back a year. The years start one after
                        ' strYear, so the window falls in strYear.
                        strFPDND = "06" & DateSeparator() & strMonth & DateSeparator() & CStr(CInt(strYear) + 1)
                        ' The lower bound used below is strFPDND, the 6th. strMinFPDND only serves
                        ' to build the upper bound, the 5th of the next month, and is not moved
                        ' back a year.
                        strMinFPDND = "05" & DateSeparator() & strMonth & DateSeparator() & CStr(CInt(strYear) + 1)
                        strMaxFPDND = DateAdd(DateInterval.Month, 1, strMinFPDND)
                        If Not blnAprilPayment Then
                            strFPDND = DateAdd(DateInterval.Year, -1, strFPDND)
                            strMaxFPDND = DateAdd(DateInterval.Year, -1, strMaxFPDND)
                        End If
                        ' Both bounds are inclusive, because the test fails only below strFPDND or
                        ' above strMaxFPDND. Each side re-reads and converts the typed text.
                        If CDate(FormatString(mecMonthPayslipDate.Text, "dd/MM/yyyy")) < strFPDND Or CDate(FormatString(mecMonthPayslipDate.Text, "dd/MM/yyyy")) > strMaxFPDND Then
                            DisplayValidationMessage("The payslip date must be within tax month 1")
                            ValidateControl = False
                        End If
                    End If
                End If

                ''Check if payslip date is within Fourweek Tax Period 4
            Case "mecFourWeekPayslipDate"

                If mecFourWeekPayslipDate.Text <> DateEmpty Then
                    strText = mecFourWeekPayslipDate.Text
                    strText = RightString(strText, 4) & DateSeparator() & Mid(strText, 4, 2) & DateSeparator() & LeftString(strText, 2)
                    If Not IsDate(strText) Then
                        DisplayValidationMessage("Invalid Date")
                        Call SelectMaskedEditText(mecFourWeekPayslipDate, 0)
                        ValidateControl = False
                        Exit Function
                    End If

                    intPeriodNo = 1

                    ' As in the monthly case, the date is saved to period 1 before the tax-year
                    ' and period checks run.
                    mcolCompanyFourWeeks.Item(intPeriodNo).PayDate = CDate(strText)

                    strYear = LeftString(gobjGlobalData.TaxYear, 4)
                    If Not IsDateWithinTaxYear(strYear, CDate(FormatString(mecFourWeekPayslipDate.Text, "dd/MM/yyyy"))) Then
                        DisplayValidationMessage("The payslip date must be within the current tax year")
                        ValidateControl = False
                    Else
                        ' Period 4 at the four-weekly frequency is checked here. The two-weekly
                        ' and weekly cases pass 2 and 1 with their own frequency values.
                        If Not IsDateWithinPayPeriod(CDate(FormatString(mecFourWeekPayslipDate.Text, "dd/MM/yyyy")), 4, qgPayFrequencyEnum.qgPayFrequency4Weekly, strMinFPDND, strMaxFPDND) Then
                            DisplayValidationMessage("The payslip date must be within tax week 4")
                            ValidateControl = False
                        End If
                    End If
                End If

            Case "mecFourWeekPayPeriodEnd"

                If mecFourWeekPayPeriodEnd.Text <> DateEmpty Then
                    strText = mecFourWeekPayPeriodEnd.Text
                    strText = RightString(strText, 4) & DateSeparator() & Mid(strText, 4, 2) & DateSeparator() & LeftString(strText, 2)
                    If Not IsDate(strText) Then
                        DisplayValidationMessage("Invalid Date")
                        Call SelectMaskedEditText(mecFourWeekPayPeriodEnd, 0)
                        ValidateControl = False
                        Exit Function
                    End If

                    ' AndAlso skips the range test when no payslip date has been entered, so CDate
                    ' is never called on an empty mask. The accepted span is from 35 days before
                    ' the payslip date to 14 days after it.
                    If mecFourWeekPayslipDate.Text <> DateEmpty AndAlso (CDate(strText) < System.DateTime.FromOADate(CDate(mecFourWeekPayslipDate.Text).ToOADate - 35) Or _
                            CDate(strText) > System.DateTime.FromOADate(CDate(mecFourWeekPayslipDate.Text).ToOADate + 14)) Then
                        DisplayWarningMessage("Warning Pay Period End Date " & mecFourWeekPayPeriodEnd.Text & " is not near the Payslip Date")
                    End If
                    ' The end date is saved even when the warning above was shown, and the
                    ' function still returns True.
                    mcolCompanyFourWeeks.Item(1).WeekEndDate = CDate(strText)
                End If

                ''Check if payslip date is within Two Week Tax Period 
            Case "mecTwoWeekPayslipDate"

                If mecTwoWeekPayslipDate.Text <> DateEmpty Then
                    strText = mecTwoWeekPayslipDate.Text
                    strText = RightString(strText, 4) & DateSeparator() & Mid(strText, 4, 2) & DateSeparator() & LeftString(strText, 2)
                    If Not IsDate(strText) Then
                        DisplayValidationMessage("Invalid Date")
                        Call SelectMaskedEditText(mecTwoWeekPayslipDate, 0)
                        ValidateControl = False
                        Exit Function
                    End If

                    intPeriodNo = 1

                    mcolCompanyTwoWeeks.Item(intPeriodNo).PayDate = CDate(strText)

                    strYear = LeftString(gobjGlobalData.TaxYear, 4)
                    If Not IsDateWithinTaxYear(strYear, CDate(FormatString(mecTwoWeekPayslipDate.Text, "dd/MM/yyyy"))) Then
                        DisplayValidationMessage("The payslip date must be within the current tax year")
                        ValidateControl = False
                    Else
                        If Not IsDateWithinPayPeriod(CDate(FormatString(mecTwoWeekPayslipDate.Text, "dd/MM/yyyy")), 2, qgPayFrequencyEnum.qgPayFrequency2Weekly, strMinFPDND, strMaxFPDND) Then
                            DisplayValidationMessage("The payslip date must be within tax week 2")
                            ValidateControl = False
                        End If
                    End If
                End If
            Case "mecTwoWeekPayPeriodEnd"

                If mecTwoWeekPayPeriodEnd.Text <> DateEmpty Then
                    strText = mecTwoWeekPayPeriodEnd.Text
                    strText = RightString(strText, 4) & DateSeparator() & Mid(strText, 4, 2) & DateSeparator() & LeftString(strText, 2)
                    If Not IsDate(strText) Then
                        DisplayValidationMessage("Invalid Date")
                        Call SelectMaskedEditText(mecTwoWeekPayPeriodEnd, 0)
                        ValidateControl = False
                        Exit Function
                    End If

                    ' For two-weekly pay, the span runs from 21 days before the payslip date to 14
                    ' days after it.
                    If mecTwoWeekPayslipDate.Text <> DateEmpty AndAlso (CDate(strText) < System.DateTime.FromOADate(CDate(mecTwoWeekPayslipDate.Text).ToOADate - 21) Or _
                            CDate(strText) > System.DateTime.FromOADate(CDate(mecTwoWeekPayslipDate.Text).ToOADate + 14)) Then
                        DisplayWarningMessage("Warning Pay Period End Date " & mecTwoWeekPayPeriodEnd.Text & " is not near the Payslip Date")
                    End If
                    mcolCompanyTwoWeeks.Item(1).WeekEndDate = CDate(strText)
                End If

                ''Check if payslip date is within Week Tax Period 
            Case "mecWeekPayslipDate"

                If mecWeekPayslipDate.Text <> DateEmpty Then
                    strText = mecWeekPayslipDate.Text
                    strText = RightString(strText, 4) & DateSeparator() & Mid(strText, 4, 2) & DateSeparator() & LeftString(strText, 2)
                    If Not IsDate(strText) Then
                        DisplayValidationMessage("Invalid Date")
                        Call SelectMaskedEditText(mecWeekPayslipDate, 0)
                        ValidateControl = False
                        Exit Function
                    End If

                    intPeriodNo = 1

                    mcolCompanyWeeks.Item(intPeriodNo).PayDate = CDate(strText)

                    strYear = LeftString(gobjGlobalData.TaxYear, 4)
                    If Not IsDateWithinTaxYear(strYear, CDate(FormatString(mecWeekPayslipDate.Text, "dd/MM/yyyy"))) Then
                        DisplayValidationMessage("The payslip date must be within the current tax year")
                        ValidateControl = False
                    Else
                        If Not IsDateWithinPayPeriod(CDate(FormatString(mecWeekPayslipDate.Text, "dd/MM/yyyy")), 1, qgPayFrequencyEnum.qgPayFrequencyWeekly, strMinFPDND, strMaxFPDND) Then
                            DisplayValidationMessage("The payslip date must be within tax week 1")
                            ValidateControl = False
                        End If
                    End If

                End If

            Case "mecWeekPayPeriodEnd"

                If mecWeekPayPeriodEnd.Text <> DateEmpty Then
                    strText = mecWeekPayPeriodEnd.Text
                    strText = RightString(strText, 4) & DateSeparator() & Mid(strText, 4, 2) & DateSeparator() & LeftString(strText, 2)
                    If Not IsDate(strText) Then
                        DisplayValidationMessage("Invalid Date")
                        Call SelectMaskedEditText(mecWeekPayPeriodEnd, 0)
                        ValidateControl = False
                        Exit Function
                    End If

                    ' For weekly pay, the span is 14 days either side of the payslip date. For
                    ' example, a payslip date of day 20 accepts period end dates from day 6 to day
                    ' 34 counted from the same month start.
                    If mecWeekPayslipDate.Text <> DateEmpty AndAlso (CDate(strText) < System.DateTime.FromOADate(CDate(mecWeekPayslipDate.Text).ToOADate - 14) Or _
                        CDate(strText) > System.DateTime.FromOADate(CDate(mecWeekPayslipDate.Text).ToOADate + 14)) Then
                        DisplayWarningMessage("Warning Pay Period End Date " & mecWeekPayPeriodEnd.Text & " is not near the Payslip Date")
                    End If
                    mcolCompanyWeeks.Item(1).WeekEndDate = CDate(strText)
                End If

            Case "txtRounding"
                If Trim(txtRounding.Text) <> vbNullString Then
                    strText = Trim(txtRounding.Text)
                    dblRounding = CDbl(strText)
                    ' Bounds are inclusive, so 0 and 5 pass. Text that CDbl cannot convert raises
                    ' an error that the handler passes to the caller.
                    If dblRounding < 0 Or dblRounding > 5 Then
                        DisplayValidationMessage("Rounding must be between 0.00 and 5.00")
                        SelectText(txtRounding, 0)
                        ValidateControl = False
                    End If
                End If

            Case "txtCategoryLength"

                ''Validate Category length
                If Not txtCategoryLength.Text = "" Then
                    ' The result of the category check replaces the True set at the start.
                    ValidateControl = ValidateCategoryLength()
                End If

            Case "txtTaxDistrictRef"

                ' check tax district reference for spaces not allowed
                strText = objControl.Text
                ' The loop continues after a space is found, so each space shows the warning
                ' again. The result stays False.
                For intPosition = 1 To Len(strText)
                    If Mid(strText, intPosition, 1) = " " Then
                        DisplayWarningMessage("Tax District Reference has a space in it and is not valid")
                        ValidateControl = False
                    End If
                Next intPosition

        End Select

ExitProc:
        Exit Function

Err_ValidateControl:

        With Err()
            ' Only errors whose source is NORSAVEL, compared in upper case, are relabelled with
            ' the form and function name. Errors already labelled elsewhere keep their source when
            ' they are raised again.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.ValidateControl"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function
    ''' <summary>
    ''' Each list item holds a category name and its length separated by a tab. The function adds up
    ''' the lengths of the other categories and checks that the typed length fits in what is left of
    ''' 16.
    ''' </summary>
    Private Function ValidateCategoryLength() As Boolean

        'PURPOSE:		Validate the Category Length for the GL Format entries

        Dim intGLCategoryNo As Integer
        Dim intCategoryStart As Integer
        Dim strListervalue As String
        Dim intCategoryLength As Integer
        Dim intTotalCategoryLength As Integer = 0
        Dim intMaxTotalCategoryLength As Integer
        Dim strGLCategoryName As String = ""

        On Error GoTo Err_ValidateCategoryLength

        ValidateCategoryLength = True

        ' When the length box is empty, the only failure is a named category without a length.
        If Not txtCategoryLength.Text = "" Then
            If lstGLCodeFormat.Items.Count > 0 Then

                For intGLCategoryNo = 0 To lstGLCodeFormat.Items.Count - 1
                    strListervalue = GetItemStringNET(lstGLCodeFormat, intGLCategoryNo)

                    ' InStr is 1-based, so the name is everything before the tab and the length is
                    ' everything after it. A non-numeric length makes CInt raise an error for the
                    ' caller.
                    intCategoryStart = InStr(1, strListervalue, vbTab)
                    If intCategoryStart > 0 Then
                        strGLCategoryName = LeftString(strListervalue, intCategoryStart - 1)
                        intCategoryLength = CInt(Mid(strListervalue, intCategoryStart + 1))
                    End If

                    ' Items whose name is the category being edited are left out of the
                    ' total, so re-entering an existing category's length is not counted twice. A
                    ' blank category matches every item, so the limit becomes 16.
                    If Trim(txtCategory.Text) <> "" And Trim(strGLCategoryName) <> Trim(txtCategory.Text) Then
                        intTotalCategoryLength = intTotalCategoryLength + intCategoryLength
                    End If
                Next intGLCategoryNo
                ' For example, with Company 4, Dept 3 and Account 6 in the list and Dept being
                ' edited, the total is 10 and the limit is 6. A length of 7 would then fail.
                intMaxTotalCategoryLength = 16 - intTotalCategoryLength

            Else
                intMaxTotalCategoryLength = 16
            End If

            ' The message says "digit." when exactly one digit is left and "digits." otherwise. It
            ' always states the overall limit of 16.
            If CInt(txtCategoryLength.Text) > intMaxTotalCategoryLength Then
                DisplayWarningMessage("The " & Trim(txtCategory.Text) & " length can not be more than " & intMaxTotalCategoryLength & " digit" & IIf(intMaxTotalCategoryLength = 1, ".", "s.") & vbNewLine & vbNewLine & "Note: The maximum number of digits allowed for the" & " entire GL Code format is " & 16 & " digits.")
                ValidateCategoryLength = False
                Exit Function
            End If
        Else
            ' A category name with no length fails. When both boxes are empty, the function
            ' returns True.
            If Not txtCategory.Text = "" Then
                DisplayWarningMessage("A length for " & Trim(txtCategory.Text) & " must be entered.")
                ValidateCategoryLength = False
            End If
        End If

ExitProc:
        Exit Function

Err_ValidateCategoryLength:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.ValidateCategoryLength"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function
    ''' <summary>
    ''' Runs the category length check when a length is typed, then requires a company GL code
    ''' whenever the format list has an item containing "Company". If the combined test is false, it
    ''' pads the company code instead.
    ''' </summary>
    Private Function ValidateCompanyGLCode() As Boolean

        'PURPOSE:		Validate Company GL Code Format/Length

        Dim intListIndex As Integer

        On Error GoTo Err_ValidateCompanyGLCode

        ValidateCompanyGLCode = True

        ' An empty length box skips the category check, leaving the result True.
        If Not txtCategoryLength.Text = "" Then
            ValidateCompanyGLCode = ValidateCategoryLength()
        End If

        ' Plain And evaluates every operand. Any false part, including a failed category check, a
        ' filled or disabled company code box, or an empty list, sends control to the padding
        ' branch.
        If ValidateCompanyGLCode = True And lstGLCodeFormat.Items.Count > 0 And txtCompanyGLCode.Enabled = True And txtCompanyGLCode.Text = "" Then
            For intListIndex = 0 To lstGLCodeFormat.Items.Count - 1
                ' The test looks for the substring anywhere in the item text, so a category whose
                ' name merely contains "Company" also counts.
                If InStr(1, GetItemStringNET(lstGLCodeFormat, intListIndex), "Company") > 0 Then
                    DisplayWarningMessage("A Company GL Code and Company Length must be entered when the Company has been defined as part of the GL Code Format.")
                    ValidateCompanyGLCode = False
                    Exit Function
                End If
            Next
        Else
            ' Padding runs only from this branch. When the loop above finds no "Company" item, the
            ' function returns True without padding.
            PadCompanyGLCode()
        End If

ExitProc:
        Exit Function

Err_ValidateCompanyGLCode:

        With Err()
            ' Relabelled and raised again on the same pattern as the other two handlers.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.ValidateCompanyGLCode"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

End Class
