' Checks the company record and one employee before an in-year submission: some name, address and
' tax code faults are repaired in place and saved, and every other problem is logged through
' InsertEOYValidation. Company checks run first (the principal contact's email and names, the tax
' district office number, the payroll reference), then the employee checks, several of which are
' switched on or off by gobjGlobalData.FBIType. Each logged message adds one to the caller's ByRef
' counter. The function returns False whenever that counter ends above zero, and in developer mode
' no checks run at all.
Option Strict Off
Option Explicit On

Imports System.IO
Imports VELRERIX
Imports BRASAVEL
Imports TelreNia1718

Partial Module modFBI

#Region "In Year Validation Section"

    ''' <summary>
    ''' rlngValidationCount is read as well as written and is never reset here, so a caller can pass
    ''' one counter through many calls to total the messages for a run. The final check compares the
    ''' whole running total, so a nonzero count passed in makes this call return False even when it
    ''' logs nothing itself. Errors are raised again to the caller rather than turned into a False
    ''' result.
    ''' </summary>
    Public Function InYearValidation(ByVal vobjEmployee As VELRERIX.clsEmployee, ByVal vlngPKCompany As Integer, ByRef rlngValidationCount As Integer) As Boolean
        'Validates the company details and the given employee before an in-year file is supplied.
        'Names and addresses are corrected automatically where possible, every other problem is logged as a validation message.

        Dim blnPreviousEmploymentChanged As Boolean
        ' Set when the contact's forename or surname is edited, so the contact is written back
        ' once rather than after each edit.
        Dim blnContactChanged As Boolean
        ' Set by forename, surname and tax code repairs. It is the flag behind the first employee
        ' save, which runs before the name-character checks.
        Dim blnEmployeeChanged As Boolean
        ' Receives the cleaned text from each StripCharOutOfString call. It is overwritten on
        ' every call, so its value only matters straight after a call that reports a change.
        Dim strValidationMessage As String = ""
        ' Filled by the tax district and payroll reference validators with the text to log when
        ' they report failure.
        Dim strValidationMessage2 As String = ""
        Dim strOptionalXtraMessage As String = ""
        Dim strOptionalMessage As String = ""
        Dim lngCounter As Integer
        ' lngNameCounter is reused for the digit loops and the surname scan. lngStartPos is reused
        ' for the K position in a tax code and the double-space position in a postcode.
        Dim lngNameCounter As Integer, lngStartPos As Integer
        Dim colCompanys As VELRERIX.clsCompanys
        Dim objCompany As VELRERIX.clsCompany
        Dim objEmployee As VELRERIX.clsEmployee
        Dim colContacts As clsContacts
        Dim colPreviousEmployments As clsPreviousEmployments
        Dim colTaxDistricts As clsTaxDistricts
        ' Holds a four-character year taken from the tax year combo box on frmMDI. It is stepped
        ' forward and back while the leave date is placed in a tax year.
        Dim strCurrentTaxYear As String = ""

        ' Any runtime error, such as an empty collection index or a non-numeric tax year string,
        ' jumps to Err_Handler, which raises it again.
        On Error GoTo Err_Handler
        'Within Year 
        blnEmployeeChanged = False
        ' Despite its name, this flag tracks address line and postcode edits and decides whether
        ' the second employee save runs.
        blnPreviousEmploymentChanged = False
        ' Starts as a pass. Individual checks lower it, but the count check at the end has the
        ' final say.
        InYearValidation = True

        ' Developer mode skips every check, and the function goes straight to the count check with
        ' the result left True.
        If gobjGlobalData.CurrentConfiguration.Developer = False Then
            ' The selection's return value is not examined, so the code relies on the first item
            ' being present. An empty collection raises an error that reaches Err_Handler.
            colCompanys = New VELRERIX.clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, colCompanys) Then
            End If

            ' A blank employee passed to InsertEOYValidation for company-level messages, so those
            ' messages carry no employee details.
            Dim objTempEmployee As New VELRERIX.clsEmployee

            ' The first selected company supplies the contact key and the payroll reference.
            ' colCompanys(1) is still used directly for the tax district and the pay reference
            ' space removal.
            objCompany = colCompanys(1)
            'Company principal contact validation
            colContacts = New VELRERIX.clsContacts
            If gobjVELRERIX.TorteTecSelectEntity("Contact", objCompany.FKContact, colContacts) Then

                ' A bad contact email is logged but does not stop the name checks that follow.
                If ValidateEmailAddress(colContacts(1).Email) = False Then
                    rlngValidationCount = rlngValidationCount + 1
                    objTempEmployee = New VELRERIX.clsEmployee
                    InsertEOYValidation(objTempEmployee, vlngPKCompany, "Company Principal contact has an invalid email address.")
                    InYearValidation = False
                End If
                ' Each strip call is tried on the current forename, and when it reports a change,
                ' the cleaned text replaces it. Later strips therefore work on the output of
                ' earlier ones.
                If StripCharOutOfString(",", colContacts(1).Forename, strValidationMessage) Then
                    colContacts(1).Forename = strValidationMessage
                    blnContactChanged = True
                End If
                If StripCharOutOfString(".", colContacts(1).Forename, strValidationMessage) Then
                    colContacts(1).Forename = strValidationMessage
                    blnContactChanged = True
                End If
                If StripCharOutOfString("_", colContacts(1).Forename, strValidationMessage) Then
                    colContacts(1).Forename = strValidationMessage
                    blnContactChanged = True
                End If
                If StripCharOutOfString("(", colContacts(1).Forename, strValidationMessage) Then
                    colContacts(1).Forename = strValidationMessage
                    blnContactChanged = True
                End If
                If StripCharOutOfString(")", colContacts(1).Forename, strValidationMessage) Then
                    colContacts(1).Forename = strValidationMessage
                    blnContactChanged = True
                End If
                If StripCharOutOfString("\", colContacts(1).Forename, strValidationMessage) Then
                    colContacts(1).Forename = strValidationMessage
                    blnContactChanged = True
                End If
                If StripCharOutOfString("/", colContacts(1).Forename, strValidationMessage) Then
                    colContacts(1).Forename = strValidationMessage
                    blnContactChanged = True
                End If
                ' Each digit from 0 to 9 is stripped in turn, so the forename "J0hn2" loses both
                ' digits over two passes of the loop.
                For lngNameCounter = 0 To 9
                    If StripCharOutOfString(CStr(lngNameCounter), colContacts(1).Forename, strValidationMessage) Then
                        colContacts(1).Forename = strValidationMessage
                        blnContactChanged = True
                    End If
                Next lngNameCounter
                If StripCharOutOfString("*", colContacts(1).Forename, strValidationMessage) Then
                    colContacts(1).Forename = strValidationMessage
                    blnContactChanged = True
                End If
                If StripCharOutOfString("?", colContacts(1).Forename, strValidationMessage) Then
                    colContacts(1).Forename = strValidationMessage
                    blnContactChanged = True
                End If
                ' Runs after the stripping, so it catches a forename that begins with a space,
                ' including one left by a removed leading character if StripCharOutOfString keeps
                ' the space after it.
                If LeftString(colContacts(1).Forename, 1) = " " Then
                    rlngValidationCount = rlngValidationCount + 1
                    objTempEmployee = New VELRERIX.clsEmployee
                    InsertEOYValidation(objTempEmployee, vlngPKCompany, "Forename must start with an alpha character.")
                    InYearValidation = False
                End If
                ' The allowed set is the letters plus apostrophe and hyphen. Backticks are only
                ' turned into apostrophes further down, so a backtick in the name is judged before
                ' that repair.
                If gobjVELRERIX.ValidateName(colContacts(1).Forename, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                    rlngValidationCount = rlngValidationCount + 1
                    objTempEmployee = New VELRERIX.clsEmployee
                    InsertEOYValidation(objTempEmployee, vlngPKCompany, "Company Principal Contact Forename contains an invalid character")
                End If
                If gobjVELRERIX.ValidateName(colContacts(1).Surname, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                    rlngValidationCount = rlngValidationCount + 1
                    objTempEmployee = New VELRERIX.clsEmployee
                    ' ValidateName failing is split into two messages by length: over 35
                    ' characters is reported as too long, otherwise as an invalid character.
                    If Len(colContacts(1).Surname) > 35 Then
                        InsertEOYValidation(objTempEmployee, vlngPKCompany, "Company Principal Contact Surname is longer than 35 characters")
                    Else
                        InsertEOYValidation(objTempEmployee, vlngPKCompany, "Company Principal Contact Surname contains an invalid character")
                    End If
                    InYearValidation = False
                End If
                ' A backtick becomes an apostrophe so the name fits the allowed set on the next
                ' run. The repair is flagged for saving.
                If InStr(colContacts(1).Surname, "`") > 0 Then
                    colContacts(1).Surname = Replace(colContacts(1).Surname, "`", "'")
                    blnContactChanged = True
                End If
                If InStr(colContacts(1).Forename, "`") > 0 Then
                    colContacts(1).Forename = Replace(colContacts(1).Forename, "`", "'")
                    blnContactChanged = True
                End If
                ' Every contact repair made above is written back in one update before the
                ' presence checks, so the saved record already holds the stripped names.
                If blnContactChanged Then
                    gobjVELRERIX.TorteTecUpdateEntity("Contact", colContacts(1))
                    blnContactChanged = False
                End If
                ' A forename and surname are required together: having only one of them is logged,
                ' while having neither passes both checks.
                If Len(colContacts(1).Surname) > 0 And Len(colContacts(1).Forename) = 0 Then
                    rlngValidationCount = rlngValidationCount + 1
                    objTempEmployee = New VELRERIX.clsEmployee
                    InsertEOYValidation(objTempEmployee, vlngPKCompany, "Company Principal Contact Forename must be entered if there is a Surname")
                    InYearValidation = False
                End If
                If Len(colContacts(1).Forename) > 0 And Len(colContacts(1).Surname) = 0 Then
                    rlngValidationCount = rlngValidationCount + 1
                    objTempEmployee = New VELRERIX.clsEmployee
                    InsertEOYValidation(objTempEmployee, vlngPKCompany, "Company Principal Contact Surname must be entered if there is a Forename")
                    InYearValidation = False
                End If
            End If

            'Company tax district number validation
            colTaxDistricts = New VELRERIX.clsTaxDistricts
            ' Uses the same company's tax district key. The office number is checked only when the
            ' district is found.
            If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", colCompanys(1).FKTaxDistrict, colTaxDistricts) Then

                ' An empty Then branch means only failure does anything: the validator's message
                ' is logged against the blank employee.
                If gobjVELRERIX.ValidateTaxRefOfficeNumber(colTaxDistricts(1).TaxDistrict, strValidationMessage2) Then
                Else
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(objTempEmployee, vlngPKCompany, strValidationMessage2)
                    InYearValidation = False
                End If
            End If

            'Company Payroll Ref validation
            If gobjVELRERIX.ValidateEmpPayRef(objCompany.TaxRef, strValidationMessage2) Then
            Else
                ' A payroll reference rejected by ValidateEmpPayRef is logged with the validator's
                ' own wording.
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(objTempEmployee, vlngPKCompany, strValidationMessage2)
                InYearValidation = False
            End If
            ' Spaces are removed from the pay reference only after it was validated, so the
            ' validator saw the reference as stored.
            StripSpaceOutOfPayRef(colCompanys(1))
            ' objCompany is released here because everything after this point is about the
            ' employee.
            objCompany = Nothing

            'Validation etablished for each employee using vobjemployee
            objEmployee = vobjEmployee
            ' Lets the window handle pending messages between employees, so the form can repaint
            ' while many employees are validated.
            System.Windows.Forms.Application.DoEvents()

            ' For P451 the leave date is placed in a tax year by trying candidate years in turn.
            ' With the combo box at "2017", the order is 2017, then 2018, then 2011 (2018 minus
            ' 7).
            If gobjGlobalData.FBIType = qgFBIType.qgFBIP451 Then
                strCurrentTaxYear = Left(frmMDI.cboTaxYear.Text, 4)
                ' The combo box text must begin with a four-digit year; otherwise CInt raises an
                ' error, which goes to Err_Handler.
                If IsDateWithinTaxYear(strCurrentTaxYear, vobjEmployee.LeaveDate) = False Then
                    strCurrentTaxYear = CStr(CInt(strCurrentTaxYear) + 1)
                    If IsDateWithinTaxYear(strCurrentTaxYear, vobjEmployee.LeaveDate) Then
                    Else
                        ' From the next year, subtracting 7 lands six years before the selected
                        ' year, for example 2018 - 7 = 2011. A leave date inside that year passes.
                        strCurrentTaxYear = CStr(CInt(strCurrentTaxYear) - 7)
                        If IsDateWithinTaxYear(strCurrentTaxYear, vobjEmployee.LeaveDate) Then
                        Else
                            ' Compares the calendar year of the leave date with the earliest
                            ' allowed year, for example 2010 < 2011 is logged. 1/1/1800 is
                            ' excluded because the code treats that date as no date entered.
                            If Year(vobjEmployee.LeaveDate) < CDbl(strCurrentTaxYear) And vobjEmployee.LeaveDate <> #1/1/1800# Then
                                rlngValidationCount = rlngValidationCount + 1
                                InsertEOYValidation(vobjEmployee, vlngPKCompany, vobjEmployee.StaffNo & " " & vobjEmployee.Surname & " , " & vobjEmployee.Forenames & " - leave date is more than 6 years ago.")
                                InYearValidation = False
                            End If
                            ' The selected year is read again because strCurrentTaxYear was moved
                            ' back. With "2017", a leave date in 2020 or later (above 2019) is
                            ' logged.
                            strCurrentTaxYear = Left(frmMDI.cboTaxYear.Text, 4)
                            If Year(vobjEmployee.LeaveDate) > CInt(strCurrentTaxYear) + 2 Then
                                rlngValidationCount = rlngValidationCount + 1
                                InsertEOYValidation(vobjEmployee, vlngPKCompany, vobjEmployee.StaffNo & " " & vobjEmployee.Surname & " , " & vobjEmployee.Forenames & " - Leaving Date should be earlier than (or equal to) next tax year.")
                                InYearValidation = False
                            End If
                        End If
                    End If
                End If
            End If

            ' Tax codes beginning "CT" are rejected outright and skip every other format check.
            If Left(objEmployee.CurTaxCode, 2) = "CT" Then
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(vobjEmployee, vlngPKCompany, vobjEmployee.StaffNo & " " & vobjEmployee.Surname & " , " & vobjEmployee.Forenames & " - " & objEmployee.CurTaxCode & " is not a valid tax code")
                InYearValidation = False
            Else
                ' Leading zeros are removed one at a time, but "0T" is kept as a valid code. For
                ' example, "0117L" becomes "117L" and "00T" stops at "0T". A lone "0" is reduced
                ' to an empty string. Codes repaired here skip the format checks below, and the
                ' change is saved with the employee.
                If Left(objEmployee.CurTaxCode, 1) = "0" And objEmployee.CurTaxCode <> "0T" Then
                    Do Until Left(objEmployee.CurTaxCode, 1) <> "0" Or UCase(objEmployee.CurTaxCode) = "0T"
                        objEmployee.CurTaxCode = Right(objEmployee.CurTaxCode, Len(objEmployee.CurTaxCode) - 1)
                        blnEmployeeChanged = True
                    Loop
                Else
                    ' The InStr checks compare exactly under the default binary comparison, so a
                    ' lowercase letter does not match these branches.
                    If InStr(objEmployee.CurTaxCode, "K") > 0 Then
                        lngStartPos = InStr(objEmployee.CurTaxCode, "K")
                        ' A K code must start with K, so "1K" (K found at position 2) is rejected.
                        If lngStartPos > 1 Then
                            rlngValidationCount = rlngValidationCount + 1
                            InsertEOYValidation(vobjEmployee, vlngPKCompany, vobjEmployee.StaffNo & " " & vobjEmployee.Surname & " , " & vobjEmployee.Forenames & " Invalid tax code of " & objEmployee.CurTaxCode)
                            InYearValidation = False
                        Else
                            ' Everything after the K must be numeric, so "K475" passes and "K47A"
                            ' is logged.
                            If IsNumericNet(Right(objEmployee.CurTaxCode, Len(objEmployee.CurTaxCode) - 1)) = False Then
                                rlngValidationCount = rlngValidationCount + 1
                                InsertEOYValidation(vobjEmployee, vlngPKCompany, vobjEmployee.StaffNo & " " & vobjEmployee.Surname & " , " & vobjEmployee.Forenames & " Invalid tax code of " & objEmployee.CurTaxCode)
                                InYearValidation = False
                            End If
                        End If
                    Else
                        ' Any code containing D must be exactly D0 or D1, compared
                        ' case-insensitively.
                        If InStr(objEmployee.CurTaxCode, "D") > 0 Then 'D0, D1
                            If UCase(objEmployee.CurTaxCode) <> "D0" And UCase(objEmployee.CurTaxCode) <> "D1" Then
                                rlngValidationCount = rlngValidationCount + 1
                                InsertEOYValidation(vobjEmployee, vlngPKCompany, vobjEmployee.StaffNo & " " & vobjEmployee.Surname & " , " & vobjEmployee.Forenames & " Invalid tax code of " & objEmployee.CurTaxCode)
                                InYearValidation = False
                            End If
                        Else
                            ' A code containing BR must be exactly "BR", compared
                            ' case-sensitively.
                            If InStr(objEmployee.CurTaxCode, "BR") > 0 Then 'BR
                                If (objEmployee.CurTaxCode <> "BR") Then
                                    rlngValidationCount = rlngValidationCount + 1
                                    InsertEOYValidation(vobjEmployee, vlngPKCompany, vobjEmployee.StaffNo & " " & vobjEmployee.Surname & " , " & vobjEmployee.Forenames & " Invalid tax code of " & objEmployee.CurTaxCode)
                                    InYearValidation = False
                                End If
                            Else
                                ' A code containing NT must be exactly "NT".
                                If InStr(objEmployee.CurTaxCode, "NT") > 0 Then 'NT
                                    If (objEmployee.CurTaxCode <> "NT") Then
                                        rlngValidationCount = rlngValidationCount + 1
                                        InsertEOYValidation(vobjEmployee, vlngPKCompany, vobjEmployee.StaffNo & " " & vobjEmployee.Surname & " , " & vobjEmployee.Forenames & " Invalid tax code of " & objEmployee.CurTaxCode)
                                        InYearValidation = False
                                    End If

                                Else


                                    ' Other codes ending in T must be a number followed by T, for
                                    ' example "1250T". Codes ending in any other letter, such as
                                    ' "1250L", get no format check here.
                                    If Right(objEmployee.CurTaxCode, 1) = "T" Then
                                        If objEmployee.CurTaxCode <> "NT" And objEmployee.CurTaxCode <> "0T" Then
                                            If IsNumericNet(Left(objEmployee.CurTaxCode, Len(objEmployee.CurTaxCode) - 1)) = False Then
                                                rlngValidationCount = rlngValidationCount + 1

                                                InsertEOYValidation(vobjEmployee, vlngPKCompany, vobjEmployee.StaffNo & " " & vobjEmployee.Surname & " , " & vobjEmployee.Forenames & " Invalid tax code of " & objEmployee.CurTaxCode)
                                                InYearValidation = False
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            'Employee Name validation
            If Len(objEmployee.Surname) = 0 Then
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(vobjEmployee, vlngPKCompany, "Employee Surname must be entered.")
                InYearValidation = False
            End If
            'Surname cannot have 0,1,2,3,4,5,6,7,8, or 9 in it
            For lngNameCounter = 1 To Len(objEmployee.Surname)
                If IsNumericNet(Mid(objEmployee.Surname, lngNameCounter, 1)) Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(vobjEmployee, vlngPKCompany, "Employee Surname can not have a number in it.")
                    InYearValidation = False
                End If
            Next lngNameCounter
            ' The forename presence check runs before stripping, so a forename made only of
            ' stripped characters, such as "123", passes this check and is emptied afterwards.
            If Len(objEmployee.Forenames) = 0 Then
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(vobjEmployee, vlngPKCompany, "Employee Forename must be entered.")
                InYearValidation = False
            End If
            ' The same strip sequence as the contact forename: punctuation, brackets, slashes,
            ' digits, then * and ?, each applied to the result of the previous one.
            If StripCharOutOfString(",", objEmployee.Forenames, strValidationMessage) Then
                objEmployee.Forenames = strValidationMessage
                blnEmployeeChanged = True
            End If
            If StripCharOutOfString(".", objEmployee.Forenames, strValidationMessage) Then
                objEmployee.Forenames = strValidationMessage
                blnEmployeeChanged = True
            End If
            If StripCharOutOfString("_", objEmployee.Forenames, strValidationMessage) Then
                objEmployee.Forenames = strValidationMessage
                blnEmployeeChanged = True
            End If
            If StripCharOutOfString("(", objEmployee.Forenames, strValidationMessage) Then
                objEmployee.Forenames = strValidationMessage
                blnEmployeeChanged = True
            End If
            If StripCharOutOfString(")", objEmployee.Forenames, strValidationMessage) Then
                objEmployee.Forenames = strValidationMessage
                blnEmployeeChanged = True
            End If
            If StripCharOutOfString("\", objEmployee.Forenames, strValidationMessage) Then
                objEmployee.Forenames = strValidationMessage
                blnEmployeeChanged = True
            End If
            If StripCharOutOfString("/", objEmployee.Forenames, strValidationMessage) Then
                objEmployee.Forenames = strValidationMessage
                blnEmployeeChanged = True
            End If
            For lngNameCounter = 0 To 9
                If StripCharOutOfString(CStr(lngNameCounter), objEmployee.Forenames, strValidationMessage) Then
                    objEmployee.Forenames = strValidationMessage
                    blnEmployeeChanged = True
                End If
            Next lngNameCounter
            If StripCharOutOfString("*", objEmployee.Forenames, strValidationMessage) Then
                objEmployee.Forenames = strValidationMessage
                blnEmployeeChanged = True
            End If
            If StripCharOutOfString("?", objEmployee.Forenames, strValidationMessage) Then
                objEmployee.Forenames = strValidationMessage
                blnEmployeeChanged = True
            End If
            ' Backticks in both names become apostrophes so the names fit the set that
            ' ValidateName allows.
            If InStr(objEmployee.Surname, "`") > 0 Then
                objEmployee.Surname = Replace(objEmployee.Surname, "`", "'")
                blnEmployeeChanged = True
            End If
            If InStr(objEmployee.Forenames, "`") > 0 Then
                objEmployee.Forenames = Replace(objEmployee.Forenames, "`", "'")
                blnEmployeeChanged = True
            End If


            ' This message is filed against a blank employee object, not vobjEmployee.
            If LeftString(objEmployee.Forenames, 1) = " " Then
                rlngValidationCount = rlngValidationCount + 1
                objTempEmployee = New VELRERIX.clsEmployee
                InsertEOYValidation(objTempEmployee, vlngPKCompany, "Forename must start with an alpha character.")
                InYearValidation = False
            End If

            ' objEmployee and vobjEmployee refer to the same object, so saving vobjEmployee stores
            ' every forename, surname and tax code repair made through objEmployee.
            If blnEmployeeChanged Then
                gobjVELRERIX.TorteTecUpdateEntity("Employee", vobjEmployee)
                blnEmployeeChanged = False
            End If

            ' Runs after the save, so a forename that is still invalid after repair is both stored
            ' and logged.
            If gobjVELRERIX.ValidateName(objEmployee.Forenames, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(vobjEmployee, vlngPKCompany, "Forename contains an invalid character")
                InYearValidation = False
            End If

            If gobjVELRERIX.ValidateName(objEmployee.Surname, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                rlngValidationCount = rlngValidationCount + 1
                ' Uses the same split as the contact surname: over 35 characters is reported as
                ' too long, anything else as an invalid character.
                If Len(objEmployee.Surname) > 35 Then
                    InsertEOYValidation(vobjEmployee, vlngPKCompany, "Surname is longer than 35 characters")
                Else
                    InsertEOYValidation(vobjEmployee, vlngPKCompany, "Surname contains an invalid character")
                End If
                InYearValidation = False
                ' These paired checks are reached only when ValidateName has rejected the surname.
                If Len(objEmployee.Surname) > 0 And Len(objEmployee.Forenames) = 0 Then
                    rlngValidationCount = rlngValidationCount + 1
                    objTempEmployee = New VELRERIX.clsEmployee
                    InsertEOYValidation(objTempEmployee, vlngPKCompany, "Employee Forename must be entered if there is a Surname")
                    InYearValidation = False
                End If
                If Len(objEmployee.Forenames) > 0 And Len(objEmployee.Surname) = 0 Then
                    rlngValidationCount = rlngValidationCount + 1
                    objTempEmployee = New VELRERIX.clsEmployee
                    InsertEOYValidation(objTempEmployee, vlngPKCompany, "Employee Surname must be entered if there is a Forename")
                    InYearValidation = False
                End If
            End If

            'Employee address validation
            If InStr(objEmployee.Address1, "`") > 0 Then
                objEmployee.Address1 = Replace(objEmployee.Address1, "`", "'")
                blnPreviousEmploymentChanged = True
            End If

            If InStr(objEmployee.Address2, "`") > 0 Then
                objEmployee.Address2 = Replace(objEmployee.Address2, "`", "'")
                blnPreviousEmploymentChanged = True
            End If
            If InStr(objEmployee.Address3, "`") > 0 Then
                objEmployee.Address3 = Replace(objEmployee.Address3, "`", "'")
                blnPreviousEmploymentChanged = True
            End If
            If InStr(objEmployee.Address4, "`") > 0 Then
                objEmployee.Address4 = Replace(objEmployee.Address4, "`", "'")
                blnPreviousEmploymentChanged = True
            End If
            ' The address block runs only when at least one trimmed line has text. A wholly blank
            ' address skips it and is caught by the first-line check near the end.
            If Trim(objEmployee.Address1) & Trim(objEmployee.Address2) & Trim(objEmployee.Address3) & Trim(objEmployee.Address4) <> "" Then
                If Trim(objEmployee.Address1) = "" Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(vobjEmployee, vlngPKCompany, "Employee address Line 1 must be entered if there is an address")
                    InYearValidation = False
                End If
                blnPreviousEmploymentChanged = False
                ' Counts blank lines after trimming. More than two blanks means fewer than two
                ' lines are filled; for example, only Address1 filled gives 3 and is logged.
                lngCounter = 0
                If Len(Trim(objEmployee.Address1)) = 0 Then
                    lngCounter = lngCounter + 1
                End If
                If Len(Trim(objEmployee.Address2)) = 0 Then
                    lngCounter = lngCounter + 1
                End If
                If Len(Trim(objEmployee.Address3)) = 0 Then
                    lngCounter = lngCounter + 1
                End If
                If Len(Trim(objEmployee.Address4)) = 0 Then
                    lngCounter = lngCounter + 1
                End If
                If lngCounter > 2 Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(vobjEmployee, vlngPKCompany, " 2 Address lines are required.")
                    InYearValidation = False
                End If
                If Len(objEmployee.Address1) > 35 Then
                    strOptionalMessage = "Employee Address Line 1"
                End If
                If Len(objEmployee.Address2) > 35 Then
                    If Len(strOptionalMessage) > 0 Then
                        strOptionalMessage = strOptionalMessage & " and Employee Address Line 2"
                    Else
                        strOptionalMessage = "Employee Address Line 2"
                    End If
                End If
                If Len(objEmployee.Address3) > 35 Then
                    If Len(strOptionalMessage) > 0 Then
                        strOptionalMessage = strOptionalMessage & " and Employee Address Line 3"
                    Else
                        strOptionalMessage = "Employee Address Line 3"
                    End If
                End If
                If Len(objEmployee.Address4) > 35 Then
                    If Len(strOptionalMessage) > 0 Then
                        strOptionalMessage = strOptionalMessage & " and Employee Address Line 4"
                    Else
                        strOptionalMessage = "Employee Address Line 4"
                    End If
                End If
                If Len(strOptionalMessage) > 0 Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(vobjEmployee, vlngPKCompany, strOptionalMessage & " Exceed 35 characters in length.")
                    ' Cleared so the text cannot carry into a later message.
                    strOptionalMessage = ""
                    InYearValidation = False
                End If
                ' Collapses runs of spaces in the postcode one space at a time. "AB1  2CD" has a
                ' double space at position 4, and Mid keeps "AB1 " while Right keeps the last 8 -
                ' 5 = 3 characters "2CD", giving "AB1 2CD". A triple space needs two passes.
                Do
                    If InStr(objEmployee.Postcode, "  ") = 0 Then Exit Do
                    lngStartPos = InStr(objEmployee.Postcode, "  ")
                    blnPreviousEmploymentChanged = True
                    objEmployee.Postcode = Mid(objEmployee.Postcode, 1, lngStartPos) & Right(objEmployee.Postcode, Len(objEmployee.Postcode) - (lngStartPos + 1))
                Loop
                ' The postcode is checked after the spaces are collapsed, so doubled spaces alone
                ' never cause this message.
                If CheckPostcode(objEmployee.Postcode) = False Then
                    DisplayValidationMessage("")
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(vobjEmployee, vlngPKCompany, "Invalid UK employee postcode. Non UK postcodes should be entered into address line 4.")
                    InYearValidation = False
                End If
                ' The update's result becomes the running result here. The count check at the end
                ' still forces False when any message was counted.
                If blnPreviousEmploymentChanged Then
                    InYearValidation = gobjVELRERIX.TorteTecUpdateEntity("Employee", vobjEmployee)
                    blnPreviousEmploymentChanged = False
                End If
            End If

            'Employee NI Number validation
            If objEmployee.NINumber <> "" Then
                If IsValidNINumber(objEmployee.NINumber) = False Then
                    'Last character on NI Number must be a space or a valid character.
                    If Len(objEmployee.NINumber) = 8 Then
                        rlngValidationCount = rlngValidationCount + 1
                        InsertEOYValidation(vobjEmployee, vlngPKCompany, "Last character on NI Number must be a space or a valid character not blank.")
                        InYearValidation = False
                    Else
                        rlngValidationCount = rlngValidationCount + 1
                        InsertEOYValidation(vobjEmployee, vlngPKCompany, "Invalid NI Number")
                        InYearValidation = False
                    End If
                End If
            End If

            'Date of Birth
            If gobjGlobalData.FBIType <> qgFBIType.qgFBIP451 Then
                If objEmployee.DOB > Now() Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(vobjEmployee, vlngPKCompany, "Date of birth is in the future.")
                    InYearValidation = False
                End If
            End If

            'Previous employment Leave date validation
            If gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Or gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Or gobjGlobalData.FBIType = qgFBIType.qgFBIP46Expat Then
                colPreviousEmployments = New clsPreviousEmployments
                If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", CInt(vobjEmployee.PKEmployee), colPreviousEmployments, "") Then
                    ' FromOADate(Now.ToOADate() + 30) is exactly 30 days from now, so a date left
                    ' 30 days or more ahead is logged.
                    If colPreviousEmployments(1).DateLeft >= DateTime.FromOADate(Now.ToOADate() + 30) Then
                        rlngValidationCount = rlngValidationCount + 1
                        InsertEOYValidation(vobjEmployee, vlngPKCompany, "Leaving date in Previous Employment is over 1 month in the future.")
                        InYearValidation = True
                    End If
                    If gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Then
                        ' Skips the six-year test when the date left is 1/1/1800, the no-date
                        ' value.
                        If CDate(colPreviousEmployments(1).DateLeft) <> #1/1/1800# Then
                            ' AddYears(-6) measures six years back from today, not from a tax year
                            ' boundary.
                            If colPreviousEmployments(1).DateLeft < Now.AddYears(-6) Then
                                rlngValidationCount = rlngValidationCount + 1
                                InsertEOYValidation(vobjEmployee, vlngPKCompany, vobjEmployee.StaffNo & " " & vobjEmployee.Surname & " , " & vobjEmployee.Forenames & " - Previous employment leave date is more than 6 years ago.")
                                InYearValidation = False
                            End If
                        End If
                    End If
                End If
            End If

            'Employee join Date validation 
            If gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Or gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Or gobjGlobalData.FBIType = qgFBIType.qgFBIP46Expat Then
                ' The join date is allowed up to 30 days ahead. Exactly 30 days passes because
                ' this test is strictly greater.
                If objEmployee.JoinDate > DateTime.FromOADate(Now.ToOADate() + 30) Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(vobjEmployee, vlngPKCompany, "Join date is over 1 month in the future.")
                    InYearValidation = False
                End If

                ' A join date of 1/1/1800 means none was entered. The message counts, so the final
                ' result is False.
                If objEmployee.JoinDate = #1/1/1800# Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(vobjEmployee, vlngPKCompany, "Join Date must be Provided.")
                    InYearValidation = True
                End If
            End If

            If gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Then
                ' For P453 the previous employment's tax must not exceed its gross pay. Equal
                ' amounts pass.
                If objEmployee.P45Tax > objEmployee.P45GP Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(vobjEmployee, vlngPKCompany, "Previous employment Tax is greater than previous employment gross pay.")
                    InYearValidation = False
                End If
            End If


            'Employee leave date validation for P453 and P451 records
            If gobjGlobalData.FBIType = qgFBIType.qgFBIP451 Or gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Then
                ' For P451 and P453 a leave date more than 30 days ahead is logged.
                If objEmployee.LeaveDate > DateTime.FromOADate(Now.ToOADate() + 30) Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(vobjEmployee, vlngPKCompany, "Leaving date is over 1 month in the future.")
                    InYearValidation = False
                End If
            End If

            'Employee Date Of Birth
            If objEmployee.DOB = #1/1/1800# Then
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(vobjEmployee, vlngPKCompany, "Date of Birth must be Provided.")
                InYearValidation = True
            End If

            'Previous Employment Tax Code
            If Len(objEmployee.CurTaxCode) = 0 Then
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(vobjEmployee, vlngPKCompany, "Previous Employment Tax Code must be Provided.")
                InYearValidation = False
            End If

            'Employee address first line
            If Len(objEmployee.Address1) = 0 Then
                rlngValidationCount = rlngValidationCount + 1
                InsertEOYValidation(vobjEmployee, vlngPKCompany, "The first line of employee address must be Provided.")
                InYearValidation = False
            End If

            ' Set Employee objects to nothing
            objEmployee = Nothing
        Else
            ' Developer mode result, still subject to the count check below.
            InYearValidation = True
        End If

        ' Any counted message, including one passed in from an earlier call, makes the result
        ' False.
        If rlngValidationCount > 0 Then
            InYearValidation = False
        End If
        Exit Function

Err_Handler:

        With Err
            ' Errors whose source is this project, compared case-insensitively, are relabelled
            ' with this function's name. Other sources keep their own.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modFBI.InYearValidation"

            End If
            ' The error is raised again with its original number and description, so the caller
            ' must handle it.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

End Module
