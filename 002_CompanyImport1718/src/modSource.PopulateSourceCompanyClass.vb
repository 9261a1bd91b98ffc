' Reads one company's Company.csv from its folder under a source directory and copies the
' comma-separated values into a clsSourceCompany passed by reference, creating that object when
' the caller passes Nothing. The first line of the file is skipped. Every later line is cut into
' exactly 65 fields from left to right, and the position of each field decides which property it
' sets. Later lines overwrite values set by earlier ones, so the last line's values are the ones
' kept. Empty or out-of-range values fall back to fixed defaults for some properties and leave
' others unchanged. Truncations and bad dates are logged through modMain.WriteToFile, and any
' runtime error closes the file and is raised again to the caller.
Partial Module modSource


    ''' <summary>
    ''' Returns True once the file has been read; a failure is never reported as False but is raised
    ''' again by the handler at the end. vstrSourceDirectory is joined straight to vstrCompanyName
    ''' with no separator added, so it must already end with a backslash: "Src\" and "Acme" give
    ''' "Src\Acme\Company.csv", while "Src" and "Acme" give "SrcAcme\Company.csv".
    ''' </summary>
    Public Function PopulateSourceCompanyClass(ByVal vstrSourceDirectory As String, ByVal vstrCompanyName As String, ByRef robjSourceCompany As clsSourceCompany) As Boolean
        'This function will read the Company csv on a specified client directory into a
        'source company object.
        On Error GoTo PopulateSourceCompanyClass_err
        Dim blnFirstCharacter As Boolean
        Dim objFSO As Scripting.FileSystemObject
        Dim objTextStream As Scripting.TextStream
        ' Position in strLine where the current field ends (the delimiter after it), or 0 when the
        ' field runs to the end of the line; used after the Select Case to cut the consumed field
        ' off the front of strLine.
        Dim intMarker As Integer
        ' One-based column number of the field being parsed; it runs from 1 to 65 on every data
        ' line and picks the property in the Select Case.
        Dim intFieldCount As Integer
        Dim strTempString As String
        Dim strFirstCharacter As String
        Dim strLine As String
        Dim strDirec As String
        ' Holds field 65 as text so it can be compared against the strings "1" and "0".
        Dim strPayPeriodPRPType As String

        ' No separator is added here, so the caller's directory string must supply the trailing
        ' backslash.
        strDirec = vstrSourceDirectory & vstrCompanyName
        ' Because the object is passed ByRef, an object the caller already holds is updated in
        ' place. Properties that the file leaves alone (an empty AE group, an empty duty start
        ' date and so on) therefore keep the caller's earlier values.
        If robjSourceCompany Is Nothing Then
            robjSourceCompany = New clsSourceCompany
        End If
        objFSO = New Scripting.FileSystemObjectClass
        With objFSO
            ' The create argument is True, so a missing Company.csv is created empty instead of
            ' raising an error. An empty file means AtEndOfStream is true at once, the loop never
            ' runs, and the function returns True with the object untouched. TristateFalse opens
            ' the file as ASCII.
            objTextStream = .OpenTextFile(strDirec & "\Company.csv", Scripting.IOMode.ForReading, True, Scripting.Tristate.TristateFalse)
            With robjSourceCompany
                With objTextStream
                    'blnFirstLineSkipped is an indicator which is used to test if the first line in the text
                    'file has been skipped yet, this is because the first the contains graphical lines instead of 
                    'empty commas - see below.
                    blnFirstCharacter = True
                    ' Each pass handles one data line. All lines write into the same object, so
                    ' when the file has several data lines the properties end up holding the last
                    ' line's values.
                    Do While Not .AtEndOfStream

                        If blnFirstCharacter Then
                            'Only if we are reading the first character of the file do we want
                            'to read two lines, otherwise we are eating into the the second line of the file.
                            blnFirstCharacter = False
                            strLine = .ReadLine
                            ' A file that holds only the header line ends here without setting any
                            ' property.
                            If Not .AtEndOfStream Then
                                strLine = .ReadLine

                            Else
                                Exit Do
                            End If
                        Else
                            'Its not the first character so just read in the next line on the text
                            'file as we were before adding the 4/5 dashes to the first line.
                            strLine = .ReadLine
                        End If

                        ' The counter restarts at 1 for each data line, so every line is mapped
                        ' from its first column.
                        intFieldCount = 1
                        ' The inner loop always runs 65 times, however many fields the line has.
                        ' Once the line is used up, strLine is "" and the remaining fields are
                        ' parsed as empty strings, which triggers the defaults below. Anything
                        ' past the 65th field is never read.
                        Do
                            strTempString = ""
                            ' The first character decides whether the field is treated as quoted.
                            strFirstCharacter = Left$(strLine, 1)
                            ' The first comma gives the end of an unquoted field; for a quoted
                            ' field it is only a first guess, replaced below when a closing quote
                            ' is found.
                            intMarker = InStr(1, strLine, ",")
                            If intMarker > 0 Then
                                strTempString = Left$(strLine, intMarker - 1)
                            Else
                                strTempString = strLine
                            End If
                            ' For example, the line "Smith, Jones",High St has its first comma at
                            ' 7 and its closing quote at 14. The field becomes "Smith, Jones" with
                            ' the quotes then stripped, and the marker moves to 15, so the next
                            ' field starts at High St.
                            If strFirstCharacter = """" Then
                                ' A quoted field with no comma anywhere in the rest of the line
                                ' takes the whole remainder, and only its quote characters are
                                ' stripped below.
                                If intMarker = 0 Then


                                Else
                                    ' The search starts at position 2 so that the opening quote at
                                    ' position 1 is not taken as the closing one.
                                    intMarker = InStr(2, strLine, """")
                                    ' If no closing quote is found, the marker stays at the first
                                    ' comma, so the field is the text before that comma with its
                                    ' quotes removed.
                                    If intMarker > 0 Then
                                        strTempString = Left$(strLine, intMarker)
                                        ' The marker is moved to the character just after the
                                        ' closing quote, which is expected to be the comma, so the
                                        ' cut below removes the quote and that comma together.
                                        intMarker = intMarker + 1
                                    End If
                                End If
                                ' Every quote character in the field is removed, including any
                                ' inside the text, not just the enclosing pair.
                                strTempString = Replace(strTempString, """", "")

                            End If
                            ' All fields are trimmed here, so the Trim calls in the cases below
                            ' work on text that is already trimmed.
                            strTempString = Trim$(strTempString)

                            'Use the field number to determine which property to populate.
                            Select Case intFieldCount
                                Case 1 'Company_Name
                                    robjSourceCompany.CompanyName = strTempString
                                Case 2 'Address_Line_1
                                    robjSourceCompany.Address1 = strTempString
                                Case 3 'Address_Line_2
                                    robjSourceCompany.Address2 = strTempString
                                Case 4 'Address_Line_3
                                    robjSourceCompany.Address3 = strTempString
                                Case 5 'Address_Line_4
                                    robjSourceCompany.Address4 = strTempString
                                Case 6 'Post_Code
                                    robjSourceCompany.PostCode = strTempString
                                Case 7 'Country
                                    robjSourceCompany.Country = strTempString
                                Case 8 'Telephone_No
                                    robjSourceCompany.PhoneNumber = strTempString
                                Case 9 'Tax_District_No
                                    robjSourceCompany.TaxDistrict = strTempString
                                Case 10 'Tax_Reference_No
                                    robjSourceCompany.TaxRef = strTempString
                                Case 11 'Tax_District_Name
                                    robjSourceCompany.TaxDistName = strTempString
                                Case 12 'NIC_Calculation_Method
                                    ' An empty value is stored as the text "0"; any other text is
                                    ' kept as it is.
                                    If Trim$(strTempString) = "" Then robjSourceCompany.NICMethod = "0" Else robjSourceCompany.NICMethod = strTempString
                                Case 13 'Calculation_Type
                                    ' Same rule as field 12: empty becomes "0".
                                    If Trim$(strTempString) = "" Then robjSourceCompany.CalculationType = "0" Else robjSourceCompany.CalculationType = strTempString
                                Case 14 'Bank_Name
                                    robjSourceCompany.BankName = strTempString
                                Case 15 'Bank_Sort_Code
                                    robjSourceCompany.BankSortCode = strTempString
                                Case 16 'Bank_Branch
                                    robjSourceCompany.BankBranch = strTempString
                                Case 17 'Account_Number
                                    robjSourceCompany.BankAccountNo = strTempString
                                Case 18 'Account_Address
                                    robjSourceCompany.BankAccountName = strTempString
                                Case 19 'BSOC_Roll_Number
                                    robjSourceCompany.BSocRollNo = strTempString
                                Case 20 'BOBS_Autopay_Number
                                    robjSourceCompany.BOBSAutopayNo = strTempString
                                Case 21 'Pay_Frequency
                                    ' An empty pay frequency defaults to "M"; other text is stored
                                    ' unchanged.
                                    If Trim$(strTempString) = "" Then robjSourceCompany.PayFrequency = "M" Else robjSourceCompany.PayFrequency = strTempString
                                Case 22 'Client_Number
                                    robjSourceCompany.ClientNumber = strTempString
                                Case 23 'Section
                                    robjSourceCompany.Section = strTempString
                                Case 24 'Email_Address
                                    robjSourceCompany.EmailAddress = strTempString
                                Case 25 'HMRC_Account_Office
                                    robjSourceCompany.AccountOfficeRef = strTempString
                                Case 26 'Account_Office_Name
                                    robjSourceCompany.AccountOffice = strTempString
                                Case 27 'Email_Password
                                    ' At most 40 characters are stored. The log line names the
                                    ' company using CompanyName, which field 1 of the same line
                                    ' has already set.
                                    If Len(strTempString) > 40 Then
                                        robjSourceCompany.EmailPassword = Left(strTempString, 40)
                                        modMain.WriteToFile("Email Password truncated to 40 characters. - " & robjSourceCompany.CompanyName, False, "")
                                    Else
                                        robjSourceCompany.EmailPassword = strTempString
                                    End If
                                Case 28 'User_Defined_Label_1
                                    robjSourceCompany.UserDefinedLabel1 = strTempString
                                Case 29 'User_Defined_Label_2
                                    robjSourceCompany.UserDefinedLabel2 = strTempString
                                Case 30 'User_Defined_Label_3
                                    robjSourceCompany.UserDefinedLabel3 = strTempString
                                Case 31 'User_Defined_Label_4
                                    robjSourceCompany.UserDefinedLabel4 = strTempString
                                Case 32 'User_Defined_Label_5
                                    robjSourceCompany.UserDefinedLabel5 = strTempString
                                Case 33 'ECON
                                    robjSourceCompany.ECON = strTempString
                                Case 34 'ECON_Suffix
                                    robjSourceCompany.ECONSuffix = strTempString
                                Case 35 'Payslip_Type
                                    ' Empty gives 0. Any other text goes through CInt, so it must
                                    ' be numeric: for example "3.6" becomes 4, and non-numeric
                                    ' text raises an error that the handler at the end passes on
                                    ' to the caller.
                                    If strTempString = "" Then robjSourceCompany.PayslipType = 0 Else robjSourceCompany.PayslipType = CInt(strTempString)
                                Case 36 'COTAXUTR
                                    robjSourceCompany.COTAXUTR = strTempString
                                Case 37 'SAUTR
                                    robjSourceCompany.SAUTR = strTempString
                                Case 38
                                    strTempString = Trim(strTempString)
                                    ' An empty value, or text that IsDate rejects, leaves
                                    ' DutyStart unchanged and writes nothing to the log.
                                    If Trim(strTempString) = "" Then
                                    Else
                                        If IsDate(strTempString) Then
                                            robjSourceCompany.DutyStart = CDate(strTempString)
                                        End If
                                    End If
                                Case 39
                                    strTempString = Trim(strTempString)
                                    robjSourceCompany.PensionFundName = strTempString
                                Case 40
                                    ' Only a case-insensitive "YES" or "Y" gives True. "NO", "N",
                                    ' empty and any other text all give False, so a missing column
                                    ' clears an earlier True. Fields 43, 48, 50, 55, 57, 62 and 64
                                    ' follow the same rule.
                                    If UCase(Trim(strTempString)) = "NO" Or UCase(Trim(strTempString)) = "N" Then
                                        robjSourceCompany.AllowQtacAssessWorkers = False
                                    Else
                                        If UCase(Trim(strTempString)) = "YES" Or UCase(Trim(strTempString)) = "Y" Then
                                            robjSourceCompany.AllowQtacAssessWorkers = True
                                        Else
                                            robjSourceCompany.AllowQtacAssessWorkers = False
                                        End If
                                    End If
                                Case 41
                                    strTempString = Trim(strTempString)
                                    ' A value over 40 characters is cut to 40 and logged along
                                    ' with the full text. An empty value leaves the previous
                                    ' AEGroup in place.
                                    If Len(strTempString) > 40 And Not Len(strTempString) = 0 Then
                                        robjSourceCompany.AEGroup = Left(strTempString, 40)
                                        modMain.WriteToFile("AE Group truncated to 40 characters. - " & robjSourceCompany.CompanyName & " , " & strTempString, False, "")
                                    ElseIf Len(strTempString) = 0 Then
                                        'Do Nothing
                                    Else
                                        robjSourceCompany.AEGroup = strTempString
                                    End If
                                Case 42
                                    strTempString = Trim(strTempString)
                                    ' Same rule as field 41: cut to 40 characters and logged, or
                                    ' left unchanged when empty.
                                    If Len(strTempString) > 40 And Not Len(strTempString) = 0 Then
                                        robjSourceCompany.PaymentSource = Left(strTempString, 40)
                                        modMain.WriteToFile("Payment Source truncated to 40 characters. - " & robjSourceCompany.CompanyName & " , " & strTempString, False, "")
                                    ElseIf Len(strTempString) = 0 Then
                                        'Do Nothing
                                    Else
                                        robjSourceCompany.PaymentSource = strTempString
                                    End If
                                Case 43
                                    If UCase(Trim(strTempString)) = "NO" Or UCase(Trim(strTempString)) = "N" Then
                                        robjSourceCompany.PostponeAssessonStaging = False
                                    Else
                                        If UCase(Trim(strTempString)) = "YES" Or UCase(Trim(strTempString)) = "Y" Then
                                            robjSourceCompany.PostponeAssessonStaging = True
                                        Else
                                            robjSourceCompany.PostponeAssessonStaging = False
                                        End If
                                    End If
                                Case 44 'WeeklyPostponement
                                    ' Empty or non-numeric text gives 1, and a value above 12 also
                                    ' gives 1. Anything else is rounded by CLng, so "13" gives 1,
                                    ' "6" gives 6 and "4.6" gives 5. Fields 51 and 58 use the same
                                    ' rule.
                                    If Trim(strTempString) = "" Or Not IsNumeric(strTempString) Then
                                        robjSourceCompany.WeeklyPostponement = 1
                                    Else
                                        If CDbl(strTempString) > 12 Then
                                            robjSourceCompany.WeeklyPostponement = 1
                                        Else
                                            robjSourceCompany.WeeklyPostponement = CLng(strTempString)
                                        End If
                                    End If
                                Case 45 'TwoWeeklyPostponement is an even number from 2 to 12
                                    If Trim(strTempString) = "" Or Not IsNumeric(strTempString) Then
                                        robjSourceCompany.TwoWeeklyPostponement = 2
                                    Else
                                        ' The test looks at the numeric value. For example, "3",
                                        ' "14" and "20" all become 2.
                                        If CDbl(strTempString) >= 2 And CDbl(strTempString) <= 12 And CDbl(strTempString) Mod 2 = 0 Then
                                            robjSourceCompany.TwoWeeklyPostponement = CLng(strTempString)
                                        Else
                                            robjSourceCompany.TwoWeeklyPostponement = 2
                                        End If
                                    End If
                                Case 46 'FourWeeklyPostponement is either 4,8 or 12
                                    ' Empty or non-numeric text gives 4.
                                    If Trim(strTempString) = "" Or Not IsNumeric(strTempString) Then
                                        robjSourceCompany.FourWeeklyPostponement = 4
                                    Else
                                        ' Only 4, 8 or 12 is kept: "5" and "14" become 4.
                                        If CDbl(strTempString) = 4 Or CDbl(strTempString) = 8 Or CDbl(strTempString) = 12 Then
                                            robjSourceCompany.FourWeeklyPostponement = CLng(strTempString)
                                        Else
                                            robjSourceCompany.FourWeeklyPostponement = 4
                                        End If
                                    End If
                                Case 47 'MonthlyPostponement is a number from 1 to 3
                                    ' Empty or non-numeric text gives 1.
                                    If Trim(strTempString) = "" Or Not IsNumeric(strTempString) Then
                                        robjSourceCompany.MonthlyPostponement = 1
                                    Else
                                        ' Only a value from 1 to 3 is kept: "4" and "10" become 1.
                                        If CDbl(strTempString) >= 1 And CDbl(strTempString) <= 3 Then
                                            robjSourceCompany.MonthlyPostponement = CLng(strTempString)
                                        Else
                                            robjSourceCompany.MonthlyPostponement = 1
                                        End If
                                    End If
                                Case 48
                                    If UCase(Trim(strTempString)) = "NO" Or UCase(Trim(strTempString)) = "N" Then
                                        robjSourceCompany.DefineOwnPostponementOnStaging = False
                                    Else
                                        If UCase(Trim(strTempString)) = "YES" Or UCase(Trim(strTempString)) = "Y" Then
                                            robjSourceCompany.DefineOwnPostponementOnStaging = True
                                        Else
                                            robjSourceCompany.DefineOwnPostponementOnStaging = False
                                        End If
                                    End If
                                Case 49
                                    strTempString = Trim(strTempString)
                                    ' Unlike DutyStart, an empty value does not leave the property
                                    ' alone; it stores the fixed date literal below.
                                    If Trim(strTempString) = "" Then
                                        robjSourceCompany.DelayAssessmentDate = #1/1/1800#
                                    Else
                                        ' Text that IsDate rejects is logged with the company name
                                        ' and the raw value, and DelayAssessmentDate keeps its
                                        ' previous value.
                                        If IsDate(strTempString) Then
                                            robjSourceCompany.DelayAssessmentDate = CDate(strTempString)
                                        Else
                                            modMain.WriteToFile("Delay Assessment Date is in an invalid format - " & robjSourceCompany.CompanyName & " , " & strTempString, False, "")
                                        End If
                                    End If
                                Case 50
                                    If UCase(Trim(strTempString)) = "NO" Or UCase(Trim(strTempString)) = "N" Then
                                        robjSourceCompany.PostponeNewEmployees = False
                                    Else
                                        If UCase(Trim(strTempString)) = "YES" Or UCase(Trim(strTempString)) = "Y" Then
                                            robjSourceCompany.PostponeNewEmployees = True
                                        Else
                                            robjSourceCompany.PostponeNewEmployees = False
                                        End If
                                    End If
                                Case 51
                                    ' Same rule as field 44: empty, non-numeric or above 12 gives
                                    ' 1.
                                    If Trim(strTempString) = "" Or Not IsNumeric(strTempString) Then
                                        robjSourceCompany.WeeklyPostponementNewEmp = 1
                                    Else
                                        If CDbl(strTempString) > 12 Then
                                            robjSourceCompany.WeeklyPostponementNewEmp = 1
                                        Else
                                            robjSourceCompany.WeeklyPostponementNewEmp = CLng(strTempString)
                                        End If
                                    End If
                                Case 52 'TwoWeeklyPostponement is an even number from 2 to 12
                                    ' Same even 2-to-12 rule as field 45, so "7" gives 2.
                                    If Trim(strTempString) = "" Or Not IsNumeric(strTempString) Then
                                        robjSourceCompany.TwoWeeklyPostponementNewEmp = 2
                                    Else
                                        If CDbl(strTempString) >= 2 And CDbl(strTempString) <= 12 And CDbl(strTempString) Mod 2 = 0 Then
                                            robjSourceCompany.TwoWeeklyPostponementNewEmp = CLng(strTempString)
                                        Else
                                            robjSourceCompany.TwoWeeklyPostponementNewEmp = 2
                                        End If
                                    End If
                                Case 53 'FourWeeklyPostponement is either 4,8 or 12
                                    ' Same rule as field 46: only 4, 8 or 12 is kept, and anything
                                    ' else gives 4.
                                    If Trim(strTempString) = "" Or Not IsNumeric(strTempString) Then
                                        robjSourceCompany.FourWeeklyPostponementNewEmp = 4
                                    Else
                                        If CDbl(strTempString) = 4 Or CDbl(strTempString) = 8 Or CDbl(strTempString) = 12 Then
                                            robjSourceCompany.FourWeeklyPostponementNewEmp = CLng(strTempString)
                                        Else
                                            robjSourceCompany.FourWeeklyPostponementNewEmp = 4
                                        End If
                                    End If
                                Case 54 'MonthlyPostponement is a number from 1 to 3
                                    ' Same rule as field 47: a value from 1 to 3 is kept, and
                                    ' anything else gives 1.
                                    If Trim(strTempString) = "" Or Not IsNumeric(strTempString) Then
                                        robjSourceCompany.MonthlyPostponementNewEmp = 1
                                    Else
                                        If CDbl(strTempString) >= 1 And CDbl(strTempString) <= 3 Then
                                            robjSourceCompany.MonthlyPostponementNewEmp = CLng(strTempString)
                                        Else
                                            robjSourceCompany.MonthlyPostponementNewEmp = 1
                                        End If
                                    End If
                                Case 55 'WholeMonthPostponementNewEmp
                                    If UCase(Trim(strTempString)) = "NO" Or UCase(Trim(strTempString)) = "N" Then
                                        robjSourceCompany.WholeMonthPostponementOnNewEmp = False
                                    Else
                                        If UCase(Trim(strTempString)) = "YES" Or UCase(Trim(strTempString)) = "Y" Then
                                            robjSourceCompany.WholeMonthPostponementOnNewEmp = True
                                        Else
                                            robjSourceCompany.WholeMonthPostponementOnNewEmp = False
                                        End If
                                    End If
                                Case 56 'PostponeAllNewEmployees
                                    ' Unlike the postponement periods, there is no default here:
                                    ' an empty or non-numeric value leaves PostponeAllNewEmps as
                                    ' it was, and a numeric one is rounded by CLng.
                                    If Not Trim(strTempString) = "" And IsNumeric(strTempString) Then
                                        robjSourceCompany.PostponeAllNewEmps = CLng(strTempString)
                                    End If
                                Case 57 'EnableEasyJoiner
                                    If UCase(Trim(strTempString)) = "NO" Or UCase(Trim(strTempString)) = "N" Then
                                        robjSourceCompany.EnableEJPostponement = False
                                    Else
                                        If UCase(Trim(strTempString)) = "YES" Or UCase(Trim(strTempString)) = "Y" Then
                                            robjSourceCompany.EnableEJPostponement = True
                                        Else
                                            robjSourceCompany.EnableEJPostponement = False
                                        End If
                                    End If
                                Case 58 'WeeklyPostponementEJ
                                    ' Same rule as field 44: empty, non-numeric or above 12 gives
                                    ' 1.
                                    If Trim(strTempString) = "" Or Not IsNumeric(strTempString) Then
                                        robjSourceCompany.WeeklyPostponementEJ = 1
                                    Else
                                        If CDbl(strTempString) > 12 Then
                                            robjSourceCompany.WeeklyPostponementEJ = 1
                                        Else
                                            robjSourceCompany.WeeklyPostponementEJ = CLng(strTempString)
                                        End If
                                    End If
                                Case 59 'TwoWeeklyPostponementEJ
                                    If Not Trim(strTempString) = "" And IsNumeric(strTempString) Then
                                        robjSourceCompany.TwoWeeklyPostponementEJ = CLng(strTempString)
                                    End If

                                    ' The stored value comes from this check, using the same even
                                    ' 2-to-12 rule as field 45, so "7" and "14" both give 2.
                                    If Trim(strTempString) = "" Or Not IsNumeric(strTempString) Then
                                        robjSourceCompany.TwoWeeklyPostponementEJ = 2
                                    Else
                                        If CDbl(strTempString) >= 2 And CDbl(strTempString) <= 12 And CDbl(strTempString) Mod 2 = 0 Then
                                            robjSourceCompany.TwoWeeklyPostponementEJ = CLng(strTempString)
                                        Else
                                            robjSourceCompany.TwoWeeklyPostponementEJ = 2
                                        End If
                                    End If
                                Case 60 'FourWeeklyPostponementEJ
                                    ' Same rule as field 46: only 4, 8 or 12 is kept, and anything
                                    ' else gives 4.
                                    If Trim(strTempString) = "" Or Not IsNumeric(strTempString) Then
                                        robjSourceCompany.FourWeeklyPostponementEJ = 4
                                    Else
                                        If CDbl(strTempString) = 4 Or CDbl(strTempString) = 8 Or CDbl(strTempString) = 12 Then
                                            robjSourceCompany.FourWeeklyPostponementEJ = CLng(strTempString)
                                        Else
                                            robjSourceCompany.FourWeeklyPostponementEJ = 4
                                        End If
                                    End If
                                Case 61 'MonthlyPostponementEJ
                                    ' Same rule as field 47: a value from 1 to 3 is kept, and
                                    ' anything else gives 1.
                                    If Trim(strTempString) = "" Or Not IsNumeric(strTempString) Then
                                        robjSourceCompany.MonthlyPostponementEJ = 1
                                    Else
                                        If CDbl(strTempString) >= 1 And CDbl(strTempString) <= 3 Then
                                            robjSourceCompany.MonthlyPostponementEJ = CLng(strTempString)
                                        Else
                                            robjSourceCompany.MonthlyPostponementEJ = 1
                                        End If
                                    End If
                                Case 62 'WholeMonthPostponementOnEJ
                                    If UCase(Trim(strTempString)) = "NO" Or UCase(Trim(strTempString)) = "N" Then
                                        robjSourceCompany.WholeMonthPostponementOnEJ = False
                                    Else
                                        If UCase(Trim(strTempString)) = "YES" Or UCase(Trim(strTempString)) = "Y" Then
                                            robjSourceCompany.WholeMonthPostponementOnEJ = True
                                        Else
                                            robjSourceCompany.WholeMonthPostponementOnEJ = False
                                        End If
                                    End If
                                Case 63 'PostponeAllEJs
                                    ' Same rule as field 56: the value is set only from non-empty
                                    ' numeric text, otherwise it is left unchanged.
                                    If Not Trim(strTempString) = "" And IsNumeric(strTempString) Then
                                        robjSourceCompany.PostponeAllEJs = CLng(strTempString)
                                    End If
                                Case 64 'Pro-rata Agreement
                                    If UCase(Trim(strTempString)) = "NO" Or UCase(Trim(strTempString)) = "N" Then
                                        robjSourceCompany.ProRataAgreement = False
                                    Else
                                        If UCase(Trim(strTempString)) = "YES" Or UCase(Trim(strTempString)) = "Y" Then
                                            robjSourceCompany.ProRataAgreement = True
                                        Else
                                            robjSourceCompany.ProRataAgreement = False
                                        End If
                                    End If
                                Case 65
                                    ' The test compares text, not numbers, so only exactly "1"
                                    ' gives All. "0", other numbers such as "1.0" or "2", and
                                    ' non-numeric text all give Highest.
                                    If IsNumeric(strTempString) Then
                                        strPayPeriodPRPType = strTempString
                                        Select Case strPayPeriodPRPType
                                            Case CStr(1)
                                                robjSourceCompany.enmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.All
                                            Case CStr(0)
                                                robjSourceCompany.enmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.Highest
                                            Case Else
                                                robjSourceCompany.enmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.Highest
                                        End Select
                                    Else
                                        robjSourceCompany.enmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.Highest
                                    End If

                            End Select

                            ' Drops the consumed field and its delimiter from the front of the
                            ' line. When there is no delimiter, the line becomes empty, so every
                            ' remaining field of this line is read as "".
                            If intMarker > 0 Then
                                strLine = Mid$(strLine, intMarker + 1)
                            Else
                                strLine = ""

                            End If
                            ' The inner loop stops after field 65 has been handled.
                            intFieldCount += 1
                        Loop Until intFieldCount > 65
                    Loop
                End With
            End With
        End With
        ' This close runs only on the success path; the error handler closes the stream itself.
        objTextStream.Close()
        'Can't actually return a result code from the csv populate calls
        'want to return their own id as the result code.
        PopulateSourceCompanyClass = True
        Exit Function

PopulateSourceCompanyClass_err:
        ' The stream is closed before the error is raised again. The company object may be left
        ' partly filled, because each property is set as soon as its field is parsed.
        If Not objTextStream Is Nothing Then objTextStream.Close()
        With Err
            ' The source is renamed only when it matches this application's title, compared
            ' case-insensitively. Errors reported by other components keep their own source.
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "modSource.PopulateSourceCompanyClass"
            End If
            ' The same error number and description are raised again, so callers must trap the
            ' error; this function never reports failure through its return value.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
