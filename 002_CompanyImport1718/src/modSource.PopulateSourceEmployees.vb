' Reads a company's Employee.csv into the employee collection and builds distinct department,
' division and location name lists from it. The header row is skipped. Each remaining line is
' split into exactly 108 comma-separated columns, with quoted columns handled. Each column is
' trimmed, defaulted, truncated or validated into one new clsSourceEmployee, and problems are
' written to the log through WriteToFile without stopping the row. Column order matters because
' several columns read properties set by earlier ones. Before parsing starts, the default
' normal-hours value is taken from the first DefaultCompany record returned by gobjVELRERIX.
Partial Module modSource

    ''' <summary>
    ''' Returns True once every data row has been read. Returns False as soon as a row has fewer
    ''' than 108 columns. In that case rows already parsed stay in rcolSourceEmployees and
    ''' rlngEmployeeNoDigits is not written. Runtime errors are not turned into False; the handler
    ''' at the end re-raises them. The three name collections only gain new distinct names.
    ''' rblnAlphaNumericStaffNumber can only be switched to True here. vblnPostponeAssessonStaging
    ''' only changes how an unrecognised column 101 value is read.
    ''' </summary>
    Function PopulateSourceEmployees(ByVal vstrSourceDirectory As String, _
                                     ByVal vstrCompanyName As String, _
                                     ByRef rcolSourceEmployees As clsSourceEmployees, _
                                     ByRef rcolSourceDepartments As Collection, _
                                     ByRef rcolSourceDivisions As Collection, _
                                     ByRef rcolSourceLocations As Collection, _
                                     ByRef rlngEmployeeNoDigits As Integer, _
                                     ByRef rblnAlphaNumericStaffNumber As Boolean, _
                                     ByVal vblnPostponeAssessonStaging As Boolean) As Boolean

        Dim objSourceEmployee As clsSourceEmployee
        Dim blnOK As Boolean
        Dim blnUnique As Boolean
        Dim strSourceDirectory As String
        Dim fs As Scripting.FileSystemObject
        Dim f As Scripting.TextStream
        ' Scratch value used only while a bank sort code from column 38 is reshaped.
        Dim strArray As String
        Dim strLinein As String
        Dim lngFieldLen As Integer
        ' First character of the unread part of the line, taken before any cutting, so a leading
        ' double quote can be detected for the current column.
        Dim strLeftTemp As String
        ' Marks where the current column ends. It starts as the first comma, may be moved one past
        ' a closing quote for quoted columns, and zero means no delimiter is left. Its value after
        ' the Select decides how much of the line is cut away before the next column.
        Dim lngCommaIndex As Integer
        Dim lngCtr2 As Integer
        ' Running maximum of trimmed staff number length across all rows. It is copied to
        ' rlngEmployeeNoDigits only when the whole file has been read without a column-count
        ' failure.
        Dim lngEmployeeNoDigits As Integer
        Dim strTempData As String
        ' Carries a bank account number of 9 to 15 characters from column 40 to column 48, which
        ' decides whether to store it. Column 40 clears it on every row, so a held value cannot
        ' reach the next employee.
        Dim strBankAccountNo As String = ""
        Dim cDefCompy As VELRERIX.clsDefaultCompanys
        Dim boolRes As Boolean
        ' Last-resort value for column 75, used when the file gives no A to D value and the
        ' DefaultCompany lookup does not succeed.
        Dim defaultNormalHours As String = "C"
        Dim tmpCategory As String

        ' Used only by the error handler to stamp this procedure's name onto the error source.
        Const THIS_PROC As String = "PopulateSourceEmployees"

        ' Every runtime error below jumps to the handler at the end, for example CDbl on a
        ' non-numeric payment method. The handler closes the file and re-raises, so the caller
        ' gets an error rather than False.
        On Error GoTo PopulateSourceEmployees_err
        'open text file Employees.csv and extract the data within it
        strSourceDirectory = vstrSourceDirectory & vstrCompanyName

        ' The parameter is ByRef, so a collection created here goes back to the caller. An
        ' existing collection is appended to, not cleared, so calling this twice adds every
        ' employee twice.
        If rcolSourceEmployees Is Nothing Then
            rcolSourceEmployees = New clsSourceEmployees
        End If

        'GET DEFAULT NORMAL HOURS SETTINGS
        cDefCompy = New VELRERIX.clsDefaultCompanys
        ' Selects all DefaultCompany rows, unsorted, into cDefCompy. When the call reports
        ' success, the first record's NormalHoursWorked replaces the built-in fallback. That value
        ' is then used for every employee whose column 75 is not A, B, C or D.
        boolRes = gobjVELRERIX.TorteTecSelectEntities("DefaultCompany", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, cDefCompy, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.None)
        If boolRes Then
            defaultNormalHours = cDefCompy.Item(1).NormalHoursWorked
        End If

        'OPEN TXT FILE FOR EMPLOYEES
        fs = New Scripting.FileSystemObject

        With fs
            ' Opens Employee.csv in the company folder for reading as ASCII. The True argument
            ' tells FileSystemObject to create the file when it is missing. A missing file
            ' therefore gives an empty loop and a True result with no employees, not an error.
            f = .OpenTextFile(strSourceDirectory & "\Employee.csv", Scripting.IOMode.ForReading, True, Scripting.Tristate.TristateFalse)
            With f
                ' blnOK is True only on the first pass, when the header row still has to be
                ' skipped. rlngEmployeeNoDigits is built from the local counter, which starts at
                ' zero here.
                blnOK = True
                lngEmployeeNoDigits = 0
                Do While Not .AtEndOfStream
                    ' On the first pass the header line is read and thrown away, and the following
                    ' line becomes the first data row. A file holding only a header leaves the
                    ' loop at once with no employees added.
                    If blnOK Then
                        blnOK = False
                        strLinein = .ReadLine
                        If Not .AtEndOfStream Then
                            strLinein = .ReadLine
                        Else
                            Exit Do
                        End If
                    Else
                        ' Every later pass reads exactly one line per employee. An empty line has
                        ' no comma, so it fails the column check below and ends the whole import
                        ' with False.
                        strLinein = .ReadLine
                    End If
                    ' The employee is added to the collection before its columns are parsed. A row
                    ' that later fails the column count therefore still leaves a partly filled
                    ' entry in the collection. The properties below are set on the object that Add
                    ' returns.
                    objSourceEmployee = rcolSourceEmployees.Add("")
                    With objSourceEmployee
                        'Extract data from current record.
                        For lngFieldLen = 1 To 108
                            ' Cleared for each column so a value cannot carry from the previous
                            ' column if no branch below assigns it.
                            strTempData = ""
                            strLeftTemp = Left$(strLinein, 1)
                            lngCommaIndex = InStr(1, strLinein, ",")
                            ' Every column except the 108th must end with a comma. Only the last
                            ' column may be the plain remainder of the line. A row with more
                            ' columns keeps only the text before the 108th comma for column 108,
                            ' and anything after it is ignored.
                            If lngCommaIndex > 0 Then
                                strTempData = Left(strLinein, lngCommaIndex - 1)
                            Else
                                If lngFieldLen <> 108 Then
                                    ' A row with too few commas aborts the whole import rather
                                    ' than skipping the row. Rows after it are never read.
                                    WriteToFile("Employee.csv has wrong number of columns Please get latest version of the employee.csv file.", False, "")
                                    ' The file is closed here because this early Return bypasses
                                    ' both the normal close and the error handler.
                                    f.Close()
                                    Return False
                                Else
                                    strTempData = strLinein
                                End If
                            End If

                            ' For a quoted column that has a comma further on, the closing quote
                            ' is searched from the second character. The column is taken up to and
                            ' including that quote, and lngCommaIndex moves one past it onto the
                            ' delimiter. Example: in the line ["Smith, J",Mr] the first comma is
                            ' at 7 and the closing quote at 10. The column becomes "Smith, J" with
                            ' its quotes, lngCommaIndex becomes 11, and the next column starts at
                            ' Mr.
                            If strLeftTemp = Chr(34) Then
                                If lngCommaIndex <> 0 Then
                                    lngCommaIndex = InStr(2, strLinein, Chr(34))
                                    If lngCommaIndex > 0 Then
                                        strTempData = Left(strLinein, lngCommaIndex)
                                        lngCommaIndex = lngCommaIndex + 1
                                    End If
                                End If
                                ' Every double quote in the taken text is then removed, including
                                ' any inside the value. If no comma follows a leading quote, only
                                ' the quotes are stripped from whatever was taken.
                                strTempData = Replace(strTempData, Chr(34), "")
                            End If

                            ' Trim runs after quote removal, so spaces that were inside the quotes
                            ' are also removed from both ends.
                            strTempData = Trim$(strTempData)
                            Select Case lngFieldLen
                                Case 1                    'Staff Number
                                    ' Staff numbers over 20 characters are cut to 20, and the log
                                    ' line shows the cut value. Each row's trimmed length feeds
                                    ' the running maximum: staff numbers 7, 0042 and A123 give 4.
                                    ' Any value IsNumeric rejects sets the alphanumeric flag,
                                    ' which nothing here sets back to False.
                                    If Len(strTempData) > 20 Then
                                        strTempData = Left$(strTempData, 20)
                                        WriteToFile("Staff number truncated to 20 characters. - " & strTempData, False, "")
                                    End If
                                    .StaffNo = strTempData
                                    If Len(Trim$(.StaffNo)) > lngEmployeeNoDigits Then
                                        lngEmployeeNoDigits = Len(Trim$(.StaffNo))
                                    End If
                                    If Not IsNumeric(.StaffNo) Then
                                        rblnAlphaNumericStaffNumber = True
                                    End If

                                Case 2                    'Title
                                    ' A blank title defaults to Mr; column 6 can still turn that
                                    ' default into Mrs.
                                    If Trim(strTempData) = "" Then
                                        .Title = "Mr"
                                    Else
                                        .Title = strTempData
                                    End If

                                Case 3                    'Surname
                                    ' Long text columns follow one pattern. A value over the
                                    ' column limit is cut with Left and logged with the staff
                                    ' number and any name already parsed; a shorter value is
                                    ' stored unchanged. The limit differs per column: 50 here.
                                    If Len(strTempData) > 50 Then
                                        .Surname = Left(strTempData, 50)
                                        WriteToFile("Surname truncated to 50 characters. - " & .StaffNo & " " & strTempData, False, "")
                                    Else
                                        .Surname = strTempData
                                    End If
                                Case 4                    'Forenames
                                    If Len(strTempData) > 50 Then
                                        .Forenames = Left(strTempData, 50)
                                        WriteToFile("Forenames truncated to 50 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .Forenames = strTempData
                                    End If

                                Case 5                    'Salutation
                                    If Len(strTempData) > 60 Then
                                        .Salutation = Left(strTempData, 60)
                                        ' This truncation message identifies the employee by staff
                                        ' number and names but does not include the salutation
                                        ' text itself.
                                        WriteToFile("Salutation truncated to 60 characters. - " & .StaffNo & " " & .Surname & " , " & .Forenames, False, "")
                                    Else
                                        .Salutation = strTempData
                                    End If

                                Case 6                    'Gender
                                    ' A blank gender becomes M. This must run after column 2 so
                                    ' the title is known when gender is checked.
                                    If Trim(strTempData) = "" Then
                                        .Gender = "M"
                                    Else
                                        .Gender = strTempData
                                    End If
                                    ' Only the pairing of gender F with title Mr changes anything;
                                    ' a read or defaulted Mr becomes Mrs. Any other title, such as
                                    ' Ms, is kept as given.
                                    If .Gender = "F" And .Title = "Mr" Then
                                        .Title = "Mrs"
                                    End If

                                Case 7                    'Email address
                                    ' Email addresses are limited to 255 characters, the longest
                                    ' limit in the file; the log line omits the address itself.
                                    If Len(strTempData) > 255 Then
                                        .EmailAddress = Left(strTempData, 255)
                                        WriteToFile("Email address truncated to 255 characters. - " & .StaffNo & " " & .Surname & " , " & .Forenames, False, "")
                                    Else
                                        .EmailAddress = strTempData
                                    End If

                                Case 8                    'Address 1
                                    If Len(strTempData) > 50 Then
                                        .Address1 = Left(strTempData, 50)
                                        WriteToFile("Address 1 truncated to 50 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .Address1 = strTempData
                                    End If

                                Case 9                    'Address 2
                                    If Len(strTempData) > 50 Then
                                        .Address2 = Left(strTempData, 50)
                                        WriteToFile("Address 2 truncated to 50 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .Address2 = strTempData
                                    End If

                                Case 10                   'Address 3
                                    If Len(strTempData) > 50 Then
                                        .Address3 = Left(strTempData, 50)
                                        WriteToFile("Address 3 truncated to 50 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .Address3 = strTempData
                                    End If
                                Case 11                   'Address 4
                                    If Len(strTempData) > 50 Then
                                        .Address4 = Left(strTempData, 50)
                                        WriteToFile("Address 4 truncated to 50 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .Address4 = strTempData
                                    End If
                                Case 12                   'Post Code
                                    ' Post codes over 9 characters are cut to 9 with no format
                                    ' check; shorter values of any shape are stored as given.
                                    If Len(strTempData) > 9 Then
                                        .PostCode = Left(strTempData, 9)
                                        WriteToFile("Post Code truncated to 9 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .PostCode = strTempData
                                    End If

                                Case 13                   'Phone Number
                                    ' Phone numbers are only length-checked against 20 characters;
                                    ' no digits or format are validated.
                                    If Len(strTempData) > 20 Then
                                        .PhoneNumber = Left(strTempData, 20)
                                        WriteToFile("Phone Number truncated to 20 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .PhoneNumber = strTempData
                                    End If

                                Case 14                   'Marital Status
                                    If Trim(strTempData) = "" Then
                                        ' A blank marital status becomes the text 0. That value is
                                        ' passed later to NICodeValidation in column 24.
                                        .MaritalStatus = "0"
                                    Else
                                        .MaritalStatus = strTempData
                                    End If

                                Case 15                   'Date of Birth
                                    ' Dates in columns 15 to 19 and 28 are stored as the original
                                    ' text only when IsDate accepts them, which follows the
                                    ' current culture's date formats. An empty value leaves the
                                    ' property as the new object holds it. Anything else is logged
                                    ' and dropped without stopping the row.
                                    If IsDate(strTempData) Then
                                        .DOB = strTempData
                                    ElseIf strTempData = "" Then
                                        'do nothing
                                    Else
                                        WriteToFile("Date of Birth in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    End If

                                Case 16                   'Join date
                                    If IsDate(strTempData) Then
                                        .JoinDate = strTempData
                                    ElseIf strTempData = "" Then
                                        'do nothing
                                    Else
                                        WriteToFile("Join Date in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    End If

                                Case 17                   'Leave date
                                    If IsDate(strTempData) Then
                                        .LeaveDate = strTempData
                                    ElseIf strTempData = "" Then
                                        'do nothing
                                    Else
                                        WriteToFile("Leave Date in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    End If

                                Case 18                   'Director
                                    If Trim(strTempData) = "" Then
                                        ' A blank director flag becomes the text No; any other
                                        ' text is stored unchanged, with no Yes or No check.
                                        .Director = "No"
                                    Else
                                        .Director = strTempData
                                    End If

                                Case 19                   'Director Date
                                    ' The director date is not tied to the director flag; a valid
                                    ' date is stored even when Director is No.
                                    If IsDate(strTempData) Then
                                        .DirectorDate = strTempData
                                    ElseIf strTempData = "" Then
                                        'do nothing
                                    Else
                                        WriteToFile("Director Date in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    End If

                                Case 20                   'Current Tax Code
                                    If Len(strTempData) > 9 Then
                                        ' The tax code is cut to 9 characters before logging, so
                                        ' the message shows the shortened code.
                                        strTempData = Left(strTempData, 9)
                                        WriteToFile("Current Tax Code truncated to 9 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        strTempData = strTempData
                                    End If
                                    ' A blank tax code is replaced by whatever GetTaxCode returns
                                    ' for the fixed year string it is given, so CurTaxCode is
                                    ' never left empty by this column.
                                    If Trim(strTempData) = "" Then
                                        .CurTaxCode = GetTaxCode(CStr(2017))
                                    Else
                                        .CurTaxCode = strTempData
                                    End If

                                Case 21                   'Current Tax Basis
                                    If Trim(strTempData) = "" Then
                                        ' A blank tax basis defaults to the text Yes.
                                        .CumulativeTaxBasis = "Yes"
                                    Else
                                        .CumulativeTaxBasis = strTempData
                                    End If

                                Case 22                   'Calculation Type
                                    If Trim(strTempData) = "" Then
                                        ' A blank calculation type defaults to the text 0; other
                                        ' values are stored without a range check.
                                        .CalculationType = "0"
                                    Else
                                        .CalculationType = strTempData
                                    End If


                                Case 23                   'NI Number
                                    ' NI numbers are kept only when IsValidNINumber accepts them.
                                    ' An empty column goes through the same check, so whether a
                                    ' blank is logged as invalid depends on that function.
                                    If IsValidNINumber(strTempData) Then
                                        .NINumber = strTempData
                                    Else
                                        WriteToFile("Invalid NI Number. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    End If

                                Case 24                   'NI Code
                                    ' A blank NI code defaults to A.
                                    If Trim(strTempData) = "" Then
                                        .NICode = "A"
                                    Else
                                        ' The test passes when the upper-cased value occurs
                                        ' anywhere in the letter list, so any single letter from
                                        ' the list passes. A value that fails is only logged at
                                        ' this point, and NICode is not assigned by this branch.
                                        If Not "ABCDEFGJLSX".Contains(strTempData.ToUpper) Then
                                            WriteToFile("Invalid NI Code. A default code of A has been set. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        Else
                                            ' A value that passes the list test is stored only if
                                            ' NICodeValidation returns True. It receives the tax
                                            ' code, date of birth, marital status, gender, staff
                                            ' number and surname parsed earlier in this row, which
                                            ' is why those columns must come first.
                                            If NICodeValidation(strTempData, .CurTaxCode, .DOB, .MaritalStatus, .Gender, .StaffNo, .Surname) = True Then
                                                .NICode = strTempData
                                            End If
                                        End If
                                    End If

                                Case 25                   'Rate
                                    ' Pay rate is stored as raw text with no numeric check; the
                                    ' same holds for salary and standard hours below.
                                    .PayRate = strTempData

                                Case 26                   'Salaried 
                                    ' A blank salaried flag defaults to the text Yes.
                                    If Trim(strTempData) = "" Then
                                        .Salaried = "Yes"
                                    Else
                                        .Salaried = strTempData
                                    End If

                                Case 27                   'Salary 
                                    .Salary = strTempData

                                Case 28                   'Pay Date
                                    If IsDate(strTempData) Then
                                        .PayDate = strTempData
                                    ElseIf strTempData = "" Then
                                        'do nothing
                                    Else
                                        WriteToFile("Pay Date in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    End If

                                Case 29                   'Standard Hours
                                    .StdHours = strTempData

                                Case 30                   'Current Tax Period (Weekmonth)
                                    ' A blank current tax period defaults to the text 0.
                                    If Trim(strTempData) = "" Then
                                        .CurTaxPeriodWM = "0"
                                    Else
                                        .CurTaxPeriodWM = strTempData
                                    End If

                                Case 31                   'Holiday Pay Hours
                                    ' A blank holiday-pay-hours flag defaults to the text No.
                                    If Trim(strTempData) = "" Then
                                        .HolidayHours = "No"
                                    Else
                                        .HolidayHours = strTempData
                                    End If

                                Case 32                   'Holidays Taken
                                    ' Columns 32 and 33 are stored into HolsAllowance and
                                    ' HolsTaken as raw text, with no numeric check.
                                    .HolsAllowance = strTempData

                                Case 33                   'Holidays Brought Forward
                                    .HolsTaken = strTempData

                                Case 34                   'P45GP
                                    ' P45GP is stored as text. Columns 80, 84 and 86 test its
                                    ' length to decide whether a missing value must be logged, so
                                    ' it has to be parsed before them.
                                    .P45GP = strTempData

                                Case 35                   'P45Tax
                                    .P45Tax = strTempData

                                Case 36                   'IRPRNumber 
                                    .IRPRNumber = strTempData

                                Case 37                   'Bank Name
                                    ' Bank name and bank branch share a 30-character limit.
                                    If Len(strTempData) > 30 Then
                                        .BankName = Left(strTempData, 30)
                                        WriteToFile("Bank Name truncated to 30 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .BankName = strTempData
                                    End If

                                Case 38                   'Bank Sort Code
                                    ' Only 6- or 8-character sort codes are accepted. Dashes are
                                    ' removed and the result is left-padded with zeros to 6 and
                                    ' cut to the last 6 characters. Example: 12-34-56 becomes
                                    ' 123456. Other lengths are logged and the sort code is not
                                    ' set; an empty value is ignored silently.
                                    If Len(strTempData) = 6 Or Len(strTempData) = 8 Then
                                        strArray = strTempData
                                        strArray = Replace(strArray, "-", "")
                                        strArray = Right("000000" & strArray, 6)
                                        .BankSortCode = strArray
                                    ElseIf strTempData = "" Then
                                        'do nothing
                                    Else
                                        WriteToFile("Bank Sort code in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    End If

                                Case 39                   'Bank Branch 
                                    If Len(strTempData) > 30 Then
                                        .BankBranch = Left(strTempData, 30)
                                        WriteToFile("Bank Branch truncated to 30 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .BankBranch = strTempData
                                    End If

                                Case 40                   'Bank Account No 
                                    ' The held long account number is reset at every row before
                                    ' this column is read, so column 48 only ever sees this
                                    ' employee's value.
                                    strBankAccountNo = ""
                                    ' strTempData is already trimmed at this point, so the length
                                    ' tests and the stored value agree. Exactly 8 characters are
                                    ' stored as given.
                                    If strTempData.Trim.Length = 8 Then
                                        .BankAccountNo = strTempData
                                    ElseIf strTempData.Trim.Length = 0 Then
                                        ' A blank account number is logged but still lets the row
                                        ' continue; BankAccountNo is left as the new object holds
                                        ' it.
                                        WriteToFile("Bank Account Number is Blank - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        If strTempData.Trim.Length < 8 Then
                                            ' Shorter numbers are left-padded with zeros to 8.
                                            ' Example: 12345 becomes 00012345 and a log line
                                            ' records that padding was applied.
                                            .BankAccountNo = Right("00000000" & strTempData, 8)
                                            WriteToFile("Bank Account Number is not 8 characters in length. It has been padded out with leading zeroes - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        ElseIf strTempData.Trim.Length > 15 Then
                                            ' Numbers longer than 15 characters are only logged;
                                            ' nothing is stored or held for column 48.
                                            WriteToFile("Bank Account Number is more than 15 characters in length. It has been padded out with leading zeroes - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        Else
                                            If strTempData.Trim.Length > 8 Then
                                                ' Numbers of 9 to 15 characters are not stored yet.
                                                ' They are held in strBankAccountNo and stored by
                                                ' column 48 only when the payment method is 6.
                                                strBankAccountNo = strTempData
                                            End If
                                        End If
                                    End If

                                Case 41                   'Bank Account Name
                                    If Len(strTempData) > 50 Then
                                        .BankAccountName = Left(strTempData, 50)
                                        WriteToFile("Bank Account Name truncated to 50 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .BankAccountName = strTempData
                                    End If

                                Case 42                   'BSoc Roll No
                                    If Len(strTempData) > 25 Then
                                        .BSocRollNo = Left(strTempData, 25)
                                        WriteToFile("BSoc Roll No truncated to 25 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .BSocRollNo = strTempData
                                    End If

                                Case 43                   'BOBS Autopay No
                                    If Len(strTempData) > 25 Then
                                        .BOBSAutopayNo = Left(strTempData, 25)
                                        WriteToFile("BOBS Autopay No truncated to 25 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .BOBSAutopayNo = strTempData
                                    End If

                                Case 44                   'Department Name
                                    If Len(strTempData) > 40 Then
                                        .DepartmentName = Left(strTempData, 40)
                                        WriteToFile("Department Name truncated to 40 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .DepartmentName = strTempData
                                    End If

                                Case 45                   'Division Name
                                    If Len(strTempData) > 40 Then
                                        .DivisionName = Left(strTempData, 40)
                                        WriteToFile("Division Name truncated to 40 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .DivisionName = strTempData
                                    End If

                                Case 46                   'Location Name
                                    If Len(strTempData) > 40 Then
                                        .LocationName = Left(strTempData, 40)
                                        WriteToFile("Location Name truncated to 40 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .LocationName = strTempData
                                    End If

                                Case 47                   'Payroll Status
                                    If Trim(strTempData) = "" Then
                                        .PayrollStatus = "A"
                                    Else
                                        .PayrollStatus = strTempData
                                    End If

                                Case 48                   'Payment Method
                                    If Trim(strTempData) = "" Then
                                        ' A blank payment method defaults to the text 1.
                                        .PaymentMethod = "1"
                                    Else
                                        ' CDbl raises an error for non-numeric text. The handler
                                        ' then re-raises it, ending the whole import with an error
                                        ' rather than a logged line.
                                        If CDbl(strTempData) = 6 Then
                                            .PaymentMethod = "6"
                                            'only set Bank account no from work category if actual bank field is empty
                                            If strBankAccountNo.Length > 8 And strBankAccountNo.Length < 16 Then
                                                .BankAccountNo = strBankAccountNo
                                            End If
                                        Else
                                            .PaymentMethod = strTempData
                                        End If

                                    End If

                                Case 49                   'Pay Frequency
                                    If Trim(strTempData) = "" Then
                                        ' A blank pay frequency defaults to M; other values are
                                        ' stored without checking them.
                                        .PayFrequency = "M"
                                    Else
                                        .PayFrequency = strTempData
                                    End If

                                Case 50                   'Payment Type
                                    ' Only YES in any letter case gives 1; NO, blank and every
                                    ' other value give 0.
                                    If UCase(Trim(strTempData)) = "NO" Then
                                        .PaymentType = 0
                                    Else
                                        If UCase(Trim(strTempData)) = "YES" Then
                                            .PaymentType = 1
                                        Else
                                            .PaymentType = 0
                                        End If
                                    End If

                                Case 51                   'User Defined 1
                                    If Trim(strTempData) = "" Then
                                        ' The five user-defined flags each default to the text No
                                        ' when blank and otherwise keep the given text unchecked.
                                        .UserDefinedFlag1 = "No"
                                    Else
                                        .UserDefinedFlag1 = strTempData
                                    End If

                                Case 52                   'User Defined 2
                                    If Trim(strTempData) = "" Then
                                        .UserDefinedFlag2 = "No"
                                    Else
                                        .UserDefinedFlag2 = strTempData
                                    End If

                                Case 53                   'User Defined 3
                                    If Trim(strTempData) = "" Then
                                        .UserDefinedFlag3 = "No"
                                    Else
                                        .UserDefinedFlag3 = strTempData
                                    End If

                                Case 54                   'User Defined 4
                                    If Trim(strTempData) = "" Then
                                        .UserDefinedFlag4 = "No"
                                    Else
                                        .UserDefinedFlag4 = strTempData
                                    End If

                                Case 55                   'User Defined 5
                                    If Trim(strTempData) = "" Then
                                        .UserDefinedFlag5 = "No"
                                    Else
                                        .UserDefinedFlag5 = strTempData
                                    End If

                                Case 56                   'New Tax Code
                                    ' Columns 56 to 58 are stored as raw text; the effective date
                                    ' is not checked with IsDate, unlike the other date columns.
                                    .NewTaxCode = strTempData

                                Case 57                   'New Tax Basis
                                    .NewTaxCodeTaxBasis = strTempData

                                Case 58                   'New Tax Code Effective Date
                                    .NewTaxCodeEffectiveDate = strTempData

                                Case 59                   'Student Loan Stop Date
                                    ' A blank student loan stop date is ignored, a date IsDate
                                    ' accepts is stored as text, and anything else is logged and
                                    ' dropped.
                                    If Trim(strTempData) = "" Then
                                        'do nothing
                                    Else
                                        If IsDate(strTempData) Then
                                            .SLoanStopDate = strTempData
                                        Else
                                            WriteToFile("Student Loan Stop Date in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        End If
                                    End If

                                Case 60                   'Email Password
                                    If Len(strTempData) > 40 Then
                                        ' The email password is limited to 40 characters, and the
                                        ' log line includes the full original value.
                                        .EmailPassword = Left(strTempData, 40)
                                        WriteToFile("Email Password truncated to 40 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .EmailPassword = strTempData
                                    End If

                                Case 61                   'Clientnumber
                                    ' Client numbers are limited to 12 characters.
                                    If Len(strTempData) > 12 Then
                                        .ClientNumber = Left(strTempData, 12)
                                        WriteToFile("Client Number truncated to 12 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .ClientNumber = strTempData
                                    End If

                                Case 62                   'Student Loan
                                    If Trim(strTempData) = "" Then
                                        ' A blank student loan flag defaults to the upper-case
                                        ' text NO, unlike the mixed-case No defaults of other
                                        ' flags.
                                        .SLoan = "NO"
                                    Else
                                        .SLoan = strTempData
                                    End If

                                Case 63                   'Subcontractor
                                    If Trim(strTempData) = "" Then
                                        ' A blank subcontractor flag also defaults to NO.
                                        .Subcontractor = "NO"
                                    Else
                                        .Subcontractor = strTempData
                                    End If

                                Case 64                   'Business Type
                                    If Trim(strTempData) = "" Then
                                        ' Business type becomes 0 when blank or non-numeric,
                                        ' silently. A numeric value over 3 becomes 0 with a log
                                        ' line. Any other numeric text, including negatives or
                                        ' fractions, is stored as given.
                                        .BusinessType = 0
                                    Else
                                        If Not IsNumeric(strTempData) Then
                                            .BusinessType = 0
                                        Else
                                            If CDbl(strTempData) > 3 Then
                                                .BusinessType = 0
                                                WriteToFile("Business Type invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                            Else
                                                .BusinessType = strTempData
                                            End If

                                        End If
                                    End If

                                Case 65                   'SubContractor UTR
                                    If Trim(strTempData) = "" Then
                                        ' A blank UTR is stored as blank. Non-blank values must be
                                        ' numeric and exactly 10 characters; otherwise they are
                                        ' logged and not stored.
                                        .SubConUTR = strTempData
                                    Else
                                        If Not IsNumeric(strTempData) Then
                                            WriteToFile("SubContractor UTR must be 10 numbers. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        Else
                                            If IsNumeric(strTempData) And Not Len(strTempData) = 10 Then
                                                WriteToFile("SubContractor UTR must be 10 numbers. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                            Else
                                                .SubConUTR = strTempData
                                            End If
                                        End If
                                    End If

                                Case 66                   'VerificationNo
                                    If Trim(strTempData) = "" Then
                                        'do nothing
                                    Else
                                        ' A verification number must start with V and have a
                                        ' trimmed length of 11 to 13. Example: V1234567890 (11
                                        ' characters) is stored; V12345 is logged. Each failing
                                        ' case logs the same message.
                                        If Not Left(Trim(strTempData), 1) = "V" Then
                                            WriteToFile("verification number should be 11-13 numbers and start with letter V. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        Else
                                            If Len(Trim(strTempData)) < 11 Then
                                                WriteToFile("verification number should be 11-13 numbers and start with letter V. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                            Else
                                                If Len(Trim(strTempData)) > 13 Then
                                                    WriteToFile("verification number should be 11-13 numbers and start with letter V. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                                Else
                                                    .VerificationNo = strTempData
                                                End If
                                            End If
                                        End If
                                    End If

                                Case 67                   'Trading Name
                                    If Len(strTempData) > 56 Then
                                        .TradingName = Left(strTempData, 56)
                                        WriteToFile("Trading Name truncated to 56 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .TradingName = strTempData
                                    End If

                                Case 68                   'Company Reg No
                                    ' An 8-character numeric value is stored directly, and a blank
                                    ' is stored as blank.
                                    If strTempData.Trim.Length = 8 And IsNumeric(strTempData) Then
                                        .CoRegNo = strTempData
                                    Else
                                        If strTempData.Trim.Length = 0 Then
                                            .CoRegNo = strTempData
                                        Else
                                            ' Any other length is logged. An 8-character value is
                                            ' then stored only when IsAlpha accepts its first two
                                            ' characters and the remaining six are numeric, for
                                            ' example AB123456.
                                            If Not strTempData.Trim.Length = 8 Then
                                                WriteToFile("Company Registration must 8 characters in length with the format XX999999 or 99999999. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                            Else
                                                If strTempData.Trim.Length = 8 And IsAlpha(strTempData.Substring(0, 2)) And IsNumeric(strTempData.Substring(2, 6)) Then
                                                    .CoRegNo = strTempData
                                                Else
                                                    WriteToFile("Company Registration must 8 characters in length with the format XX999999 or 99999999. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                                End If
                                            End If
                                        End If
                                    End If

                                Case 69                   'Partnership UTR
                                    If Trim(strTempData) = "" Then
                                        'do nothing
                                    Else
                                        ' A blank partnership UTR is ignored. Otherwise the value
                                        ' must be numeric and exactly 10 characters long, or it is
                                        ' logged and not stored.
                                        If Not IsNumeric(strTempData) Then
                                            WriteToFile("Partnership UTR must be 10 numbers. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        Else
                                            If Not Len(strTempData) = 10 Then
                                                WriteToFile("Partnership UTR must be 10 numbers. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                            Else
                                                If IsNumeric(strTempData) And strTempData.Length = 10 Then
                                                    .PartnershipUTR = strTempData
                                                End If
                                            End If
                                        End If
                                    End If

                                Case 70                   'Partnership Name
                                    ' Partnership name and trading name share a 56-character
                                    ' limit.
                                    If Len(strTempData) > 56 Then
                                        .PartnershipName = Left(strTempData, 56)
                                        WriteToFile("Partnership Name truncated to 56 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .PartnershipName = strTempData
                                    End If

                                Case 71                   'P46Option
                                    If Trim(strTempData) = "" Then
                                        'do nothing
                                    Else
                                        ' Only the exact values A, B or C are stored for
                                        ' P46Option; anything else is logged.
                                        If strTempData <> "A" And strTempData <> "B" And strTempData <> "C" Then
                                            WriteToFile("P46Option invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        Else
                                            .P46Option = strTempData
                                        End If
                                    End If

                                Case 72                   'Passport No
                                    ' Passport number and foreign country are trimmed again and
                                    ' cut with LeftString instead of Left when over 35 characters.
                                    strTempData = Trim(strTempData)
                                    If Len(strTempData) > 35 Then
                                        .PassportNo = LeftString(strTempData, 35)
                                        WriteToFile("Passport No truncated to 35 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .PassportNo = strTempData
                                    End If

                                Case 73                   'Foreign Country
                                    strTempData = Trim(strTempData)
                                    If Len(strTempData) > 35 Then
                                        .ForeignCountry = LeftString(strTempData, 35)
                                        WriteToFile("Foreign Country truncated to 35 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    Else
                                        .ForeignCountry = strTempData
                                    End If

                                Case 74                   'Irregular Payment
                                    strTempData = Trim(strTempData)
                                    ' Yes or Y in any case sets True, and No or N sets False. Any
                                    ' other value, including blank, leaves IrregularPayment as the
                                    ' new object holds it.
                                    If UCase(Trim(strTempData)) = UCase("Yes") Or UCase(Trim(strTempData)) = "Y" Then
                                        .IrregularPayment = True
                                    ElseIf UCase(Trim(strTempData)) = UCase("NO") Or UCase(Trim(strTempData)) = "N" Then
                                        .IrregularPayment = False
                                    End If

                                Case 75                   'Normal Hours Worked
                                    strTempData = Trim(strTempData)
                                    ' Values other than A, B, C or D, including blank, take
                                    ' defaultNormalHours. That is the first DefaultCompany
                                    ' record's value when the lookup succeeded, otherwise C.
                                    If strTempData <> "A" And strTempData <> "B" And strTempData <> "C" And strTempData <> "D" Then
                                        .NormalHoursWorked = defaultNormalHours
                                    Else
                                        .NormalHoursWorked = strTempData
                                    End If

                                Case 76                   'CFHolidayCreditsAccrued
                                    ' Carried-forward holiday credits and holiday percentage are
                                    ' converted with CDbl only when numeric; otherwise they are
                                    ' left as the new object holds them.
                                    If IsNumeric(strTempData) Then
                                        .CFHolidayCreditsAccrued = CDbl(strTempData)
                                    End If

                                Case 77                   'HolidayGPPer
                                    If IsNumeric(strTempData) Then
                                        .HolidayGPPer = CDbl(strTempData)
                                    End If

                                Case 78                   'TaxDistrict
                                    If strTempData.Length > 0 Then
                                        ' A non-empty tax district is passed through FormatString
                                        ' with the 000 pattern; an empty one is stored as an empty
                                        ' string.
                                        .TaxDistrict = FormatString(strTempData, "000")
                                    Else
                                        .TaxDistrict = ""
                                    End If

                                Case 79                   'DateLeft
                                    If Trim(strTempData) = "" Then
                                        'do nothing
                                    Else
                                        If IsDate(strTempData) Then
                                            .DateLeft = strTempData
                                        Else
                                            WriteToFile("Date Left in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        End If
                                    End If

                                Case 80                   'Taxcode
                                    ' A non-empty tax code is stored as given. A blank one is
                                    ' logged only when a P45GP figure was read in column 34.
                                    If strTempData.Length > 0 Then
                                        .TaxCode = strTempData
                                    Else
                                        If .P45GP.Length > 0 Then
                                            WriteToFile("Tax Code not entered when P45GP figure is present. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        End If
                                    End If

                                Case 81                   'PrevEmpCumulativeTaxBasis
                                    ' Only YES in any case gives True; NO, blank and every other
                                    ' value give False. The same rule applies to
                                    ' previous-employment student loan and to no-pay-until-April
                                    ' below.
                                    If UCase(Trim(strTempData)) = "NO" Then
                                        .PrevEmpCumulativeTaxBasis = False
                                    Else
                                        If UCase(Trim(strTempData)) = "YES" Then
                                            .PrevEmpCumulativeTaxBasis = True
                                        Else
                                            .PrevEmpCumulativeTaxBasis = False
                                        End If
                                    End If

                                Case 82                   'PrevEmpSLoan
                                    If UCase(Trim(strTempData)) = "NO" Then
                                        .PrevEmpSloan = False

                                    Else
                                        If UCase(Trim(strTempData)) = "YES" Then
                                            .PrevEmpSloan = True
                                        Else
                                            .PrevEmpSloan = False
                                        End If
                                    End If

                                Case 83                   'TaxRef
                                    ' Tax reference is stored as raw text without checks.
                                    .TaxRef = strTempData

                                Case 84                   'Weekly
                                    ' NO gives False and YES gives True. Any other value leaves
                                    ' Weekly as the new object holds it, and is logged only when a
                                    ' P45GP figure is present.
                                    If UCase(Trim(strTempData)) = "NO" Then
                                        .Weekly = False
                                    Else
                                        If UCase(Trim(strTempData)) = "YES" Then
                                            .Weekly = True
                                        Else
                                            If .P45GP.Length > 0 Then
                                                WriteToFile("Weekly not entered when P45GP figure is present. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                            End If
                                        End If
                                    End If

                                Case 85                   'NoPayUntilApril
                                    If UCase(Trim(strTempData)) = "NO" Then
                                        .NoPayUntilApril = False

                                    Else
                                        If UCase(Trim(strTempData)) = "YES" Then
                                            .NoPayUntilApril = True
                                        Else
                                            .NoPayUntilApril = False
                                        End If
                                    End If

                                Case 86                   'LastPayPeriod
                                    ' A numeric last pay period is converted with CLng, which
                                    ' rounds fractional text to a whole number. Non-numeric text
                                    ' is logged only when a P45GP figure is present.
                                    If IsNumeric(strTempData) Then
                                        .LastPayPeriod = CLng(strTempData)
                                    Else
                                        If .P45GP.Length > 0 Then
                                            WriteToFile("Last Pay period not entered when P45GP figure is present. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        End If
                                    End If

                                Case 87                   'AEGroup
                                    strTempData = Trim(strTempData)
                                    ' AE group and payment source are trimmed and cut to 40
                                    ' characters. A blank value leaves the property as the new
                                    ' object holds it.
                                    If Len(strTempData) > 40 And Not Len(strTempData) = 0 Then
                                        .AEGroup = Left(strTempData, 40)
                                        WriteToFile("AE Group truncated to 40 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    ElseIf Len(strTempData) = 0 Then
                                        'do nothing
                                    Else
                                        .AEGroup = strTempData
                                    End If

                                Case 88                   'PaymentSource
                                    strTempData = Trim(strTempData)
                                    If Len(strTempData) > 40 And Not Len(strTempData) = 0 Then
                                        .PaymentSource = Left(strTempData, 40)
                                        WriteToFile("Payment Source truncated to 40 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    ElseIf Len(strTempData) = 0 Then
                                        'do nothing
                                    Else
                                        .PaymentSource = strTempData
                                    End If

                                Case 89                   'OptInEnrolment
                                    If Trim(strTempData) = "" Then
                                        ' Blank auto-enrolment dates are set to a fixed
                                        ' placeholder date rather than left empty. Dates IsDate
                                        ' rejects get the same placeholder plus a log line. The
                                        ' same pattern covers columns 89 to 94, 99 and 102 to 105.
                                        .OptInEnrolment = #1/1/1800#
                                    Else
                                        If IsDate(strTempData) Then
                                            .OptInEnrolment = CDate(strTempData)
                                        Else
                                            .OptInEnrolment = #1/1/1800#
                                            WriteToFile("Opt In Enrolment in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        End If

                                    End If

                                Case 90                   'JobholderOptOut
                                    If Trim(strTempData) = "" Then
                                        .JobholderOptOut = #1/1/1800#
                                    Else
                                        If IsDate(strTempData) Then
                                            ' CDate converts with the current culture, matching
                                            ' the IsDate test just before it.
                                            .JobholderOptOut = CDate(strTempData)
                                        Else
                                            .JobholderOptOut = #1/1/1800#
                                            WriteToFile("Jobholder Opt Out in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        End If

                                    End If

                                Case 91                   'ContractualEnrolment
                                    If Trim(strTempData) = "" Then
                                        .ContractualEnrolment = #1/1/1800#
                                    Else
                                        If IsDate(strTempData) Then
                                            .ContractualEnrolment = CDate(strTempData)
                                        Else
                                            .ContractualEnrolment = #1/1/1800#
                                            WriteToFile("Contractual Enrolment in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        End If

                                    End If

                                Case 92                   'OptoutRef
                                    strTempData = Trim(strTempData)
                                    ' The opt-out reference is trimmed and cut to 20 characters; a
                                    ' blank leaves it as the new object holds it.
                                    If Len(strTempData) > 20 And Not Len(strTempData) = 0 Then
                                        .OptoutRef = Left(strTempData, 20)
                                        WriteToFile("Payment Source truncated to 20 characters. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    ElseIf Len(strTempData) = 0 Then
                                        'do nothing
                                    Else
                                        .OptoutRef = strTempData
                                    End If


                                Case 93                   'WorkerPostponeDate
                                    If Trim(strTempData) = "" Then
                                        .WorkerPostponeDate = #1/1/1800#
                                    Else
                                        If IsDate(strTempData) Then
                                            .WorkerPostponeDate = CDate(strTempData)
                                        Else
                                            .WorkerPostponeDate = #1/1/1800#
                                            WriteToFile("Worker Postpone Date in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        End If

                                    End If

                                Case 94                   'EJPostponementDate
                                    If Trim(strTempData) = "" Then
                                        .EJPostponementDate = #1/1/1800#
                                    Else
                                        If IsDate(strTempData) Then
                                            .EJPostponementDate = CDate(strTempData)
                                        Else
                                            .EJPostponementDate = #1/1/1800#
                                            WriteToFile("EJ Postponemen tDate in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        End If

                                    End If

                                Case 95                   'ExcludedFromAE
                                    ' NO gives False, while YES or Y gives True. Blank and any
                                    ' other value give False.
                                    If UCase(Trim(strTempData)) = "NO" Then
                                        .ExludedFromAE = False
                                    Else
                                        If UCase(Trim(strTempData)) = "YES" Or UCase(Trim(strTempData)) = "Y" Then
                                            .ExludedFromAE = True
                                        Else
                                            .ExludedFromAE = False
                                        End If

                                    End If

                                Case 96                   'AECategory
                                    ' The value is already trimmed and is upper-cased, so matching
                                    ' against the category names ignores letter case. Example:
                                    ' eligiblejobholder maps to qgEligibleJobholder. A blank
                                    ' becomes qgNotSet silently, and an unknown name becomes
                                    ' qgNotSet with a log line.
                                    tmpCategory = UCase(strTempData)
                                    Select Case tmpCategory
                                        Case ""
                                            .AECategory = VELRERIX.qgAECategory.qgNotSet
                                        Case UCase("NotSet")
                                            .AECategory = VELRERIX.qgAECategory.qgNotSet
                                        Case UCase("EntitledWorker")
                                            .AECategory = VELRERIX.qgAECategory.qgEntitledWorker
                                        Case UCase("EligibleJobholder")
                                            .AECategory = VELRERIX.qgAECategory.qgEligibleJobholder
                                        Case UCase("NonEligibleJobholder")
                                            .AECategory = VELRERIX.qgAECategory.qgNonEligibleJobholder
                                        Case UCase("DOBMissing")
                                            .AECategory = VELRERIX.qgAECategory.qgDOBMissing
                                        Case UCase("Worker")
                                            .AECategory = VELRERIX.qgAECategory.qgWorker
                                        Case Else
                                            .AECategory = VELRERIX.qgAECategory.qgNotSet
                                            WriteToFile("AE Category is in an invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                    End Select

                                Case 97                   'ActiveAEPension
                                    ' NO or anything unrecognised gives False; YES or Y gives
                                    ' True. Column 98 follows the same rule.
                                    If UCase(Trim(strTempData)) = "NO" Then
                                        .ActiveAEPension = False
                                    Else
                                        If UCase(Trim(strTempData)) = "YES" Or UCase(Trim(strTempData)) = "Y" Then
                                            .ActiveAEPension = True
                                        Else
                                            .ActiveAEPension = False
                                        End If

                                    End If

                                Case 98                   'AlreadyInQualifyingScheme
                                    If UCase(Trim(strTempData)) = "NO" Then
                                        .AlreadyInQualifyingScheme = False
                                    Else
                                        If UCase(Trim(strTempData)) = "YES" Or UCase(Trim(strTempData)) = "Y" Then
                                            .AlreadyInQualifyingScheme = True
                                        Else
                                            .AlreadyInQualifyingScheme = False
                                        End If

                                    End If

                                Case 99                   'DateEmpLastOptedOut
                                    If Trim(strTempData) = "" Then
                                        .DateEmpLastOptedOut = #1/1/1800#
                                    Else
                                        If IsDate(strTempData) Then
                                            .DateEmpLastOptedOut = CDate(strTempData)
                                        Else
                                            .DateEmpLastOptedOut = #1/1/1800#
                                            WriteToFile("DateEmpLastOptedOut in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        End If

                                    End If

                                Case 100                  'StudentLoanPlanType
                                    strTempData = Trim(strTempData)
                                    ' A blank plan type becomes NotSet. Numeric text is converted
                                    ' with CLng and stored without checking that it names a
                                    ' defined plan type. Non-numeric text becomes NotSet with a
                                    ' log line.
                                    If Trim(strTempData) = "" Then
                                        .StudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.NotSet
                                    Else
                                        If IsNumeric(strTempData) Then
                                            .StudentLoanPlanType = CLng(strTempData)
                                        Else
                                            .StudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.NotSet
                                            WriteToFile("enmStudentLoanPlanType in invalid format. - " & .StaffNo & " " & .Surname & " , " & strTempData, False, "")
                                        End If

                                    End If

                                Case 101                  'NoPostponement
                                    strTempData = Trim(strTempData)
                                    ' NO gives False, while YES or Y gives True.
                                    If UCase(Trim(strTempData)) = "NO" Then
                                        .NoPostponement = False
                                    Else
                                        If UCase(Trim(strTempData)) = "YES" Or UCase(Trim(strTempData)) = "Y" Then
                                            .NoPostponement = True
                                        Else
                                            ' For any other value, including blank, the result
                                            ' depends on the caller's flag. When
                                            ' vblnPostponeAssessonStaging is True the value is
                                            ' False; otherwise it is True.
                                            If vblnPostponeAssessonStaging Then     'ticket AE-12 where not block client use postponement
                                                .NoPostponement = False
                                            Else
                                                .NoPostponement = True        'ticket AE-12 changes if BFDate exists but blank this will not exclude employee from payroll.
                                            End If
                                        End If
                                    End If

                                Case 102                  'AEBFAlreadyPayingintoAEScheme
                                    strTempData = Trim(strTempData)
                                    If strTempData = "" Then
                                        ' The brought-forward AE date columns 102 to 105 follow
                                        ' the placeholder-date pattern. Their log lines name the
                                        ' employee by staff number, surname and forenames rather
                                        ' than quoting the bad value.
                                        .BFAlreadyPayingintoAEScheme = #1/1/1800#
                                    Else
                                        If IsDate(strTempData) Then
                                            .BFAlreadyPayingintoAEScheme = CDate(strTempData)
                                        Else
                                            .BFAlreadyPayingintoAEScheme = #1/1/1800#
                                            WriteToFile("Enrolment Date BF is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames, False, "")
                                        End If

                                    End If

                                Case 103                  'EmpPostponementEndDate
                                    strTempData = Trim(strTempData)
                                    If strTempData = "" Then
                                        .EmpPostponementEndDate = #1/1/1800#
                                    Else
                                        If IsDate(strTempData) Then
                                            .EmpPostponementEndDate = CDate(strTempData)
                                        Else
                                            .EmpPostponementEndDate = #1/1/1800#
                                            WriteToFile("Postponenment Date BF is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames, False, "")
                                        End If

                                    End If

                                Case 104                  'DateEmpLastOptedOut
                                    strTempData = Trim(strTempData)
                                    ' Column 104 writes DateEmpLastOptedOut again, so whatever
                                    ' column 99 set is replaced. That includes being replaced by
                                    ' the placeholder when column 104 is blank.
                                    If strTempData = "" Then
                                        .DateEmpLastOptedOut = #1/1/1800#
                                    Else
                                        If IsDate(strTempData) Then
                                            .DateEmpLastOptedOut = CDate(strTempData)
                                        Else
                                            .DateEmpLastOptedOut = #1/1/1800#
                                            WriteToFile("Last Opt Out Date BF is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames, False, "")
                                        End If

                                    End If

                                Case 105                  'Date Cesased
                                    strTempData = Trim(strTempData)
                                    If strTempData = "" Then
                                        .DateEmpCeasedContribs = #1/1/1800#
                                    Else
                                        If IsDate(strTempData) Then
                                            .DateEmpCeasedContribs = CDate(strTempData)
                                        Else
                                            .DateEmpCeasedContribs = #1/1/1800#
                                            WriteToFile("Pension End Date BF is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames, False, "")
                                        End If

                                    End If

                                Case 106                  'ApplyDirectorNIRules
                                    strTempData = Trim(strTempData)
                                    ' NO or anything unrecognised gives False; YES or Y gives
                                    ' True.
                                    If UCase(Trim(strTempData)) = "NO" Then
                                        .ApplyDirectorNIRules = False
                                    Else
                                        If UCase(Trim(strTempData)) = "YES" Or UCase(Trim(strTempData)) = "Y" Then
                                            .ApplyDirectorNIRules = True
                                        Else
                                            .ApplyDirectorNIRules = False
                                        End If

                                    End If

                                Case 107                  'TaxableBenefitsYTD
                                    If IsNumeric(strTempData) Then
                                        ' Numeric text is parsed with Double.Parse under the
                                        ' current culture; anything else becomes 0.
                                        .TaxableBenefitsYTD = Double.Parse(Trim(strTempData))
                                    Else
                                        .TaxableBenefitsYTD = 0
                                    End If
                                Case 108                  'OEUnknown
                                    strTempData = Trim(strTempData)
                                    ' This last column is the only one allowed to have no trailing
                                    ' comma. NO or anything unrecognised gives False; YES or Y
                                    ' gives True.
                                    If UCase(Trim(strTempData)) = "NO" Then
                                        .OldPayrollIDUnknown = False
                                    Else
                                        If UCase(Trim(strTempData)) = "YES" Or UCase(Trim(strTempData)) = "Y" Then
                                            .OldPayrollIDUnknown = True
                                        Else
                                            .OldPayrollIDUnknown = False
                                        End If
                                    End If
                            End Select
                            ' The line is cut just after the column's delimiter. For a quoted
                            ' column this is one past the closing quote. When no delimiter was
                            ' found the line is emptied, which only happens for the last column.
                            If lngCommaIndex > 0 Then
                                strLinein = Mid(strLinein, lngCommaIndex + 1)
                            Else
                                strLinein = ""
                            End If
                        Next lngFieldLen
                    End With
                    ' After all 108 columns, the department, division and location names are added
                    ' to their collections only if not already present. The comparison ignores
                    ' letter case, so Sales then SALES keeps only Sales. A blank name is collected
                    ' once like any other.
                    blnUnique = True
                    ' Unlike the employee collection, these three collections are not created
                    ' here, so the caller must pass instances. VB Collection indexes start at 1.
                    For lngCtr2 = 1 To rcolSourceDepartments.Count
                        If UCase(objSourceEmployee.DepartmentName) = UCase(rcolSourceDepartments.Item(lngCtr2)) Then
                            blnUnique = False
                            Exit For
                        End If
                    Next
                    If blnUnique Then
                        rcolSourceDepartments.Add(objSourceEmployee.DepartmentName)
                    End If
                    blnUnique = True
                    For lngCtr2 = 1 To rcolSourceDivisions.Count
                        If UCase(objSourceEmployee.DivisionName) = UCase(rcolSourceDivisions.Item(lngCtr2)) Then
                            blnUnique = False
                            Exit For
                        End If
                    Next
                    If blnUnique Then
                        rcolSourceDivisions.Add(objSourceEmployee.DivisionName)
                    End If

                    blnUnique = True
                    For lngCtr2 = 1 To rcolSourceLocations.Count
                        If UCase(objSourceEmployee.LocationName) = UCase(rcolSourceLocations.Item(lngCtr2)) Then
                            blnUnique = False
                            Exit For
                        End If

                    Next
                    If blnUnique Then
                        rcolSourceLocations.Add(objSourceEmployee.LocationName)
                    End If


                Loop
            End With
        End With
        ' Reached only when the end of the file is hit without a column-count failure, so the
        ' caller sees the longest staff number length only on success.
        rlngEmployeeNoDigits = lngEmployeeNoDigits

        ' The normal exit closes the file itself; the early Return and the error handler each
        ' close it on their own paths.
        f.Close()
        Return True

PopulateSourceEmployees_err:
        ' The file may not be open yet if the error came from the DefaultCompany lookup or from
        ' opening the file, hence the Nothing check.
        If Not f Is Nothing Then
            f.Close()
        End If
        With Err
            ' An error whose source is this application's own title is restamped with the module
            ' and procedure name. An error from another component keeps its original source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modSource." & THIS_PROC
            End If
            ' The error is raised again with its original number and description, so the caller's
            ' handler decides what happens; this function never returns False for runtime errors.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
