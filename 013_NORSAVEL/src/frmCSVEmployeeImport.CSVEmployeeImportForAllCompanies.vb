' Reads a CSV of employee updates, matches each data row to an existing employee by the staff
' number in its first column, and writes the row's 108 columns onto that employee. Every employee
' is loaded once at the start, so the match can be in any company. Lookup lists are also loaded
' once, while bank accounts, departments, divisions and locations are reloaded for the company of
' each matched employee. Most columns are copied straight onto the employee object in column
' order. Pay, bank, P45 and tax-district columns are held in locals and used together later in the
' row or after the employee is saved, so the order of the columns matters. Each column of a
' matched row adds an audit entry, audits are written after each row, and an anomalies report
' opens when any were written; finally the source file is copied under a new name in its folder
' and the original deleted.
Imports GalneRen.Generic
Imports VELRERIX
Partial Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns blnResult, which holds the outcome of the initial employee select until a bank
    ''' update or insert replaces it, so the caller sees the last of these results. When the
    ''' destination file is missing the function leaves before assigning a result and returns False.
    ''' The existence check and the archiving at the end use lblDestination.Text, while the rows are
    ''' read from vstrFilePath. vblnP45CheckUsePreBudgetTaxRates is only passed through to P45Check
    ''' for rows that create a previous-employment record, and any run-time error is raised again to
    ''' the caller.
    ''' </summary>
    Private Function CSVEmployeeImportForAllCompanies(ByVal vstrFilePath As String, vblnP45CheckUsePreBudgetTaxRates As Boolean) As Boolean
        'This function reads in each record in the CSV file and attempts to identify an employee to update. 
        'If the employee is found then the details are updated.
        Dim strLine, strField, strHold, strSalariedTaxCode As String
        ' blnRecordExists carries the column-1 match through the whole row: while it is False no
        ' column is applied or audited and the row is counted as not found, and the P45 checks
        ' after the column loop can set it False to stop the save. blnNewTaxCode is set True only
        ' when no employee matches and False when one does. blnFullP45Data marks that no
        ' previous-employment record was found, so a new one is inserted after the save.
        Dim blnNewTaxCode, blnFirstLine, blnOutput, blnFullP45Data, blnRecordExists, blnUpdateError, blnSort6Digits As Boolean
        ' blnTransfer turns True when any audit row reaches the database and decides whether the
        ' anomalies report opens at the end. blnSearchAllCos is read once from the configuration
        ' and only chooses the archive file name. blnPayHistUpdated records whether a matching
        ' pay-history row was updated; it is cleared after every row so that the next employee can
        ' get an inserted one.
        Dim blnResult, blnTransfer, blnSearchAllCos, blnDBUpdated, blnPayHistUpdated As Boolean
        Dim blnEmployeeAddressError As Boolean
        Dim blnFKLUPayrollStatusNotChecked As Boolean = True
        ' blnNewTaxCodeIsNull passes the outcome of column 56 to column 58. blnP45GPChecked passes
        ' the outcome of column 28 to column 49, where it decides whether the held pay date is
        ' worked out again with the new pay frequency.
        Dim blnNewTaxCodeIsNull, blnP45GPChecked As Boolean
        ' dblP45GP and dblP45Tax hold the P45 figures from columns 34 and 35, so that later
        ' columns and the checks after the loop can test them; they are cleared at the start of
        ' each row. dblCalcP45Tax receives the figure P45Check produces.
        Dim dblHoldPayRate, dblP45GP, dblP45Tax, dblCalcP45Tax As Double
        ' dtmHoldPayDate chooses which pay-history row is updated after the save and is reset to
        ' the sentinel date after each row. dtmDates is the day stamped on every audit entry and
        ' used for the report range.
        Dim dtmHoldPayDate, dtmDates, dtmDateLeft As Date
        ' Salary and standard hours are held rather than written to the employee, because they
        ' belong to the pay-history row that is updated or inserted after the employee is saved; a
        ' value of 0 means nothing was imported.
        Dim dblHoldSalary, dblHoldStdHours As Double
        ' intMrTitleFK and intMrsTitleFK are found once so that column 6 can move a female
        ' employee from the Mr title to Mrs. intFirstLetter receives the title key from
        ' IdentifyLUTitleRecord.
        Dim intFirstLetter, intMrTitleFK, intMrsTitleFK As Integer
        Dim intCommaPosition As Integer
        ' lngRecordsNotFound counts rows that were not saved, whether no employee matched or a P45
        ' check cleared blnRecordExists. lngRecordsComplete counts employees whose update
        ' succeeded. lngTaxDistFK caches the key of the tax district described as (None) once it
        ' has been found, and keeps it for all later rows.
        Dim lngRecordsNotFound, lngRecordsComplete, lngRecordsIncomplete, lngTaxDistFK As Long
        ' intColumnCount counts the lines of the file, the header included, and becomes the
        ' progress bar maximum.
        Dim intColumnCount As Integer
        Dim intDeptFK, intDivFK, intLocFK, intFKLUPayrollStatus, intFKLUNICode, intFKLUBank, intPayMethodFKLUPaymentMethod As Integer
        ' intEmpCount receives the key of the employee matched by staff number, which is then used
        ' to load that single employee. intBankAcNos receives the bank account key found by
        ' ReturnBankAccount.
        Dim intBankAcNos, intBlankFKBankAccount, intFKLUPayFrequency, intEmpCount, intCount As Integer
        Dim lngFKAccount As Long
        Dim objAudits As clsAudits
        Dim objAudit As clsAudit
        Dim objEmpComps, objAllEmpComps As clsEmployees
        Dim objEmpComp As clsEmployee
        Dim strStaffNo As String
        Dim objBankAccount As clsBankAccount
        Dim objBankAccounts, objEmpBankAccounts As clsBankAccounts
        Dim objLUBanks As clsLUBanks
        Dim objDepartments As clsDepartments
        Dim objDivisions As clsDivisions
        Dim objLocations As clsLocations
        Dim objLUNICodes As clsLUNICodes
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objLUPaymentMethods As clsLUPaymentMethods
        ' The bank strings collect columns 37 to 42 and are only acted on at column 43, once every
        ' bank column of the row has been read.
        Dim strBankDesc, strBankSortCode, strBankBranch, strBankAcNo, strBankAcName, strBSRn, strBoBsn As String
        Dim objLUPayrollStatuss As clsLUPayrollStatuss
        Dim objLUTitle As clsLUTitle
        Dim objLUTitles, objEmpLUTitles As clsLUTitles
        Dim objP46Declaration As clsP46Declaration
        Dim objP46Declarations As clsP46Declarations
        Dim objPayHistory As clsPayHistory
        Dim objPayHistorys As clsPayHistorys
        Dim objPreviousEmployment As New clsPreviousEmployment
        Dim objPreviousEmployments As New clsPreviousEmployments
        blnNewTaxCodeIsNull = False
        blnP45GPChecked = False
        Dim objTaxDistrict As clsTaxDistrict
        Dim objTaxDistricts As clsTaxDistricts
        Dim strYear As String
        Dim strEmpTaxCode As String
        Dim strPayMethodErrorMessage As String
        Dim strEmpCode As String
        Dim blnTaxBasis, blnStudentLoan, blnWeeklyPayrollFrequency As Boolean
        ' lngLastPayPeriod and strSCONPayPeriodType are filled by columns 86 and 84 for a new
        ' previous-employment record, and both are reset at the start of each row.
        Dim lngLastPayPeriod As Long
        Dim blnNoPayUntilApril As Boolean
        Dim strSCONPayPeriodType As String
        Dim strTaxDistrict As String = ""
        ' The sentinel date marks an unset leaving date and is restored for each row. When column
        ' 79 gives no date, this sentinel is what a new previous-employment record receives.
        dtmDateLeft = #1/1/1800#
        strEmpCode = ""
        blnTaxBasis = False
        Dim strTaxRef As String = ""
        blnWeeklyPayrollFrequency = False
        blnNoPayUntilApril = False
        lngLastPayPeriod = 0
        blnStudentLoan = False
        ' Monthly is the pay period type handed to P45Check unless column 84 says YES.
        strSCONPayPeriodType = "Monthly"
        ' From here any run-time error jumps to err_Trap and ends the whole import, not only the
        ' current row. This includes CDate or CDbl failing on text they cannot convert in several
        ' columns.
        On Error GoTo err_Trap
        dtmDates = Today
        objEmpComps = New clsEmployees
        objEmpComp = New clsEmployee
        strYear = ""
        strPayMethodErrorMessage = ""
        strBSRn = ""
        strBankAcName = ""
        strBankDesc = ""
        strBankAcNo = ""
        blnResult = True
        blnEmployeeAddressError = False
        strBankBranch = ""
        strBankSortCode = ""
        strEmpTaxCode = ""
        strSalariedTaxCode = ""

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Existence is tested on the path in lblDestination. When the file is missing a warning is
        ' shown and the function returns False.
        If Len(Dir(lblDestination.Text)) = 0 Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            strHold = "File does not exist."
            DisplayWarningMessage(strHold)
            Exit Function
        End If
        ' This setting is read once here, and it only changes the name given to the archived file
        ' at the end.
        blnSearchAllCos = gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee
        objAllEmpComps = New clsEmployees
        ' Every employee is loaded once, with no field selection, so the staff-number search in
        ' column 1 covers all companies without a query for each row.
        blnResult = gobjVELRERIX.TorteTecSelectEntities("Employee", clsQTACBL.TorteTecFieldSelectionEnum.qgfNone, objAllEmpComps)
        objLUTitles = New clsLUTitles
        SelectLUTitleRecords(objLUTitles)
        ' The keys of the Mr and Mrs titles are kept for column 6. If either title is absent from
        ' the list, its key stays 0.
        For Each objLUTitle In objLUTitles.CollectionObj
            Select Case objLUTitle.Title
                Case "Mr" 'Get instances of title as these could have an impact on the new employee record.
                    intMrTitleFK = objLUTitle.PKLUTitle
                Case "Mrs"
                    intMrsTitleFK = objLUTitle.PKLUTitle
            End Select
        Next
        ' The lists of NI codes, payroll statuses, banks, payment methods and pay frequencies are
        ' not tied to a company, so they are loaded once before the rows are read.
        objLUNICodes = New clsLUNICodes
        SelectLUNICodeRecords(objLUNICodes)
        objLUPayrollStatuss = New clsLUPayrollStatuss
        SelectLUPayrollStatusRecords(objLUPayrollStatuss)
        objBankAccounts = New clsBankAccounts
        objLUBanks = New clsLUBanks
        SelectLUBankRecords(objLUBanks)
        objLUPaymentMethods = New clsLUPaymentMethods
        SelectLUPaymentMethodRecords(objLUPaymentMethods)
        objLUPayFrequencys = New clsLUPayFrequencys
        SelectLUPayFrequencyRecords(objLUPayFrequencys)
        ' These per-company lists start empty and are replaced for the company of each matched
        ' employee at column 1.
        objDepartments = New clsDepartments
        objDivisions = New clsDivisions
        objLocations = New clsLocations
        objAudits = New clsAudits
        ' A first pass reads every line only to count them, so the progress bar can be given its
        ' maximum before processing starts.
        Dim fileReader As System.IO.StreamReader
        fileReader = System.IO.File.OpenText(vstrFilePath)
        While fileReader.EndOfStream = False
            strLine = fileReader.ReadLine
            intColumnCount += 1
        End While
        ' The maximum includes the header line, while the value moves on by one for each data row.
        With prgEmployeeImport
            .Minimum = 0
            .Maximum = intColumnCount
            .Value = 0
            .Visible = True
        End With
        ' The reader is closed and reopened because the counting pass left it at the end of the
        ' stream; the new reader starts again from the first line.
        fileReader.Close()
        fileReader.Dispose()
        fileReader = System.IO.File.OpenText(vstrFilePath)
        With fileReader
            blnFirstLine = True
            'Read our file until all lines have been read in. We only require the line so
            'no field delimiters are required.
            While .EndOfStream = False
                ' The P45 figures, the full-P45 flag, the error flag and the previous-employment
                ' values that a blank cell leaves alone belong to one row and must start clear,
                ' because checks later in the row read them.
                dblP45GP = 0 'P45 Gross Pay
                dblP45Tax = 0 'P45 Tax
                blnFullP45Data = False
                blnEmployeeAddressError = False
                dtmDateLeft = #1/1/1800#
                strEmpCode = ""
                blnWeeklyPayrollFrequency = False
                strSCONPayPeriodType = "Monthly"
                lngLastPayPeriod = 0
                ' The first line holds column headers and is discarded. When the file holds
                ' nothing after it, the loop ends without processing any row.
                If blnFirstLine Then 'Ignore field headers line
                    blnFirstLine = False
                    strLine = .ReadLine()
                    If .EndOfStream = False Then
                        strLine = .ReadLine()
                    Else
                        Exit While
                    End If
                Else
                    strLine = .ReadLine()
                End If
                'If any punctuation is used in the field, then the entire field will be enclosed between double quotes
                'These double quotes have to be excluded first for any punctuation present in the field.
                For intCount = 1 To 108
                    blnOutput = False
                    strHold = ""
                    strField = LeftString(strLine, 1) 'Check if any punctuation is used for this field.
                    'Get position of first seperator
                    intCommaPosition = InStr(1, strLine, ",")
                    If intCommaPosition > 0 Then
                        ' Without quotes, the field is the text before the first comma, or the
                        ' rest of the line when no comma remains.
                        strHold = LeftString(strLine, (intCommaPosition - 1))
                    Else
                        strHold = strLine
                    End If
                    If strField = Chr(34) Then ' " character, there is punctuation to allow for.
                        ' A quoted field with no comma anywhere after it is simply the rest of the
                        ' line, with only the quote characters removed.
                        If intCommaPosition = 0 Then

                        Else
                            ' For a quoted field, the next double quote after the opening one ends
                            ' the field, and intCommaPosition moves to the character after it,
                            ' where the separating comma is expected. For the line "Smith, J",42
                            ' the first comma is at 7 and the closing quote at 10, so strHold
                            ' becomes Smith, J and the line is cut after position 11, leaving 42.
                            intCommaPosition = InStr(2, strLine, Chr(34))
                            If intCommaPosition > 0 Then
                                strHold = LeftString(strLine, intCommaPosition)
                                intCommaPosition = intCommaPosition + 1
                            End If
                        End If
                        ' Every double quote in a quoted field is removed, not only the outer
                        ' pair.
                        strHold = Replace(strHold, Chr(34), "")
                    End If
                    ' Trimming here means every later test sees the value without surrounding
                    ' spaces, so a cell holding only spaces counts as blank.
                    strHold = Trim(strHold)

                    ' Column 1 decides the row. On a match, the employee is loaded again by its
                    ' key. The bank accounts, departments, divisions and locations of that
                    ' employee's company are reloaded too, so later columns resolve names against
                    ' the right company.
                    If intCount = 1 Then 'Look for the employee record
                        If SelectEmployeeRecordByStaffNo(strHold, objAllEmpComps, intEmpCount) Then
                            blnRecordExists = True
                            blnNewTaxCode = False
                            objEmpComps = New clsEmployees
                            ' objEmpComp is the employee that every later column changes and that
                            ' is saved after the loop. objEmpComps holds only this employee, and
                            ' its last item is used again when a pay-history row is inserted after
                            ' the save.
                            If gobjVELRERIX.TorteTecSelectEntity("Employee", intEmpCount, objEmpComps) Then
                                objEmpComp = objEmpComps.Item(1)
                            End If
                            objBankAccounts = New clsBankAccounts
                            SelectBankAccountforCompanyRecords(objBankAccounts, objEmpComp.FKCompany)
                            objDepartments = New clsDepartments
                            SelectDepartmentRecordsByCompany(objDepartments, objEmpComp.FKCompany)
                            objDivisions = New clsDivisions
                            SelectDivisionRecordsforCompany(objDivisions, objEmpComp.FKCompany)
                            objLocations = New clsLocations
                            SelectLocationRecordsforCompany(objLocations, objEmpComp.FKCompany)
                        Else
                            ' An unmatched staff number leaves blnRecordExists False, so none of
                            ' the remaining columns is applied or audited and the row is counted
                            ' as not found.
                            blnRecordExists = False
                            blnNewTaxCode = True
                            blnOutput = True
                            strEmpTaxCode = "Staff Number " & strHold & " does not exist"
                        End If
                    End If

                    ' Each case puts the audit description for its column in strEmpTaxCode. When a
                    ' value is rejected or cut short, the case replaces that description with a
                    ' message. This text becomes the ChangeDescription of the column's audit
                    ' entry. For a matched employee, many cases keep the stored value when the
                    ' cell is blank.
                    If blnRecordExists Then
                        'Update employee records as appropriate
                        With objEmpComp
                            Select Case intCount
                                ' Staff numbers over 20 characters are cut to 20 and flagged; the
                                ' full value was already used for the match. When UseSystemDate is
                                ' set, the staff number is also written as the email password,
                                ' which column 60 can overwrite later in the same row.
                                Case 1 'StaffNo
                                    strEmpTaxCode = "Staff No."
                                    If Len(strHold) > 20 Then
                                        .StaffNo = LeftString(strHold, 20)
                                        blnOutput = True
                                        strEmpTaxCode = "Staff number truncated to 20 characters."
                                    Else
                                        If Len(strHold) > 0 Then
                                            .StaffNo = strHold
                                            If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                                                .EmailPassword = .StaffNo
                                            End If
                                        End If
                                    End If
                                    ' The IRPR number is copied from the staff number only under
                                    ' the RenretroCouncil setting, and only when the employee has
                                    ' none yet.
                                    If .StaffNo <> "" And .IRPRNumber = "" And gobjGlobalData.CurrentConfiguration.RenretroCouncil Then
                                        .IRPRNumber = .StaffNo
                                    End If

                                ' A non-blank title is looked up in the title list loaded at the
                                ' start. Whatever key the lookup leaves in intFirstLetter is then
                                ' written to the employee, and a failed lookup also raises the
                                ' address error flag with a message. A blank title keeps the
                                ' stored one.
                                Case 2 'Title
                                    strEmpTaxCode = "Title"
                                    If Trim(strHold) = "" And blnNewTaxCode Then
                                        strHold = "Mr"
                                    End If
                                    If Len(Trim(strHold)) > 0 Then
                                        If Not (IdentifyLUTitleRecord(strHold, objLUTitles, intFirstLetter)) Then
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Invalid title for employee"
                                        End If
                                        .FKLUTitle = intFirstLetter
                                    End If

                                ' Surnames over 50 characters are cut to 50 before the check.
                                ' ValidateName is given the allowed characters as upper-case
                                ' letters, an apostrophe and a hyphen. A failure raises the
                                ' address error flag, but the value is still stored.
                                Case 3 'Surname
                                    strEmpTaxCode = "Surname"
                                    If Len(strHold) > 50 Then
                                        .Surname = LeftString(strHold, 50)
                                        blnOutput = True
                                        strEmpTaxCode = "Surname truncated to 50 characters."
                                        If gobjVELRERIX.ValidateName(Trim(.Surname), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Surname contains an invalid character for staff number " & .StaffNo
                                        End If
                                    Else
                                        If Len(Trim(strHold)) > 0 Or blnNewTaxCode Then
                                            .Surname = strHold
                                            If gobjVELRERIX.ValidateName(Trim(.Surname), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                                blnEmployeeAddressError = True
                                                blnOutput = True
                                                strEmpTaxCode = "Surname contains an invalid character for staff number " & .StaffNo
                                            End If
                                        End If
                                    End If
                                ' Forenames follow the same 50-character rule and character check
                                ' as the surname. The progress label is updated here because staff
                                ' number, forenames and surname are all known by this column, and
                                ' DoEvents lets the form repaint during the long loop.
                                Case 4 'Forenames
                                    strEmpTaxCode = "Forenames"
                                    If Len(strHold) > 50 Then
                                        .Forenames = LeftString(strHold, 50)
                                        blnOutput = True
                                        strEmpTaxCode = "Forenames truncated to 50 characters."
                                        If gobjVELRERIX.ValidateName(Trim(.Forenames), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Forenames contains an invalid character for staff number " & .StaffNo
                                        End If
                                    Else
                                        If Len(Trim(strHold)) > 0 Or blnNewTaxCode Then
                                            .Forenames = strHold
                                            If gobjVELRERIX.ValidateName(Trim(.Forenames), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                                blnEmployeeAddressError = True
                                                blnOutput = True
                                                strEmpTaxCode = "Forename contains an invalid character for staff number " & .StaffNo
                                            End If
                                        End If
                                    End If
                                    lblInfo.Text = vbCrLf & "Processing " & .StaffNo & " " & .Forenames & " " & .Surname
                                    System.Windows.Forms.Application.DoEvents()
                                ' Salutations over 60 characters are cut to 60; a blank cell keeps
                                ' the stored salutation.
                                Case 5 'Salutation
                                    strEmpTaxCode = "Salutation"
                                    If Len(strHold) > 60 Then
                                        .Salutation = LeftString(strHold, 60)
                                        blnOutput = True
                                        strEmpTaxCode = "Salutation truncated to 60 characters."
                                    Else
                                        If Len(Trim(strHold)) > 0 Then
                                            .Salutation = strHold
                                        End If
                                    End If
                                ' Only an exact M or F changes the gender, to 0 or 1; any other
                                ' text keeps the stored value. A female employee whose title key
                                ' is the Mr key is moved to Mrs before title and gender are
                                ' checked against each other.
                                Case 6 'Gender
                                    strEmpTaxCode = "Gender"
                                    If Trim(strHold) = "" And blnNewTaxCode Then
                                        .Gender = 0
                                    Else
                                        If strHold = "M" Then
                                            .Gender = 0
                                        ElseIf strHold = "F" Then
                                            .Gender = 1
                                        End If
                                    End If
                                    If .Gender = 1 And .FKLUTitle = intMrTitleFK Then
                                        .FKLUTitle = intMrsTitleFK
                                    End If
                                    ' The employee's current title is loaded by key and compared
                                    ' with the titles allowed for the employee's gender. A title
                                    ' outside that list raises the address error flag and adds a
                                    ' message, but the check itself changes neither the title nor
                                    ' the gender.
                                    objEmpLUTitles = New clsLUTitles
                                    If gobjVELRERIX.TorteTecSelectEntity("LUTitle", .FKLUTitle, objEmpLUTitles) Then
                                        If blnNewTaxCode And .Gender = 1 And objLUTitles.Item(1).Title = "Mr" Then
                                            .FKLUTitle = intMrsTitleFK
                                        End If
                                        If .Gender = 1 Then 'Gender is female, Miss etc not applicable
                                            If objEmpLUTitles.Item(1).Title <> "Mrs" And objEmpLUTitles.Item(1).Title <> "Miss" And objEmpLUTitles.Item(1).Title <> "Ms" And objEmpLUTitles.Item(1).Title <> "Dr" And objEmpLUTitles.Item(1).Title <> "Prof" And objEmpLUTitles.Item(1).Title <> "Rev" And objEmpLUTitles.Item(1).Title <> "Lady" And objEmpLUTitles.Item(1).Title <> "Duchess" And objEmpLUTitles.Item(1).Title <> "Princess" And objEmpLUTitles.Item(1).Title <> "Rt.Hon." And objEmpLUTitles.Item(1).Title <> "Cllr" And objEmpLUTitles.Item(1).Title <> "Dame" And objEmpLUTitles.Item(1).Title <> "(None)" Then
                                                blnEmployeeAddressError = True
                                                blnOutput = True
                                                strEmpTaxCode = "Title and Gender incompatible"
                                            End If
                                        Else
                                            If objEmpLUTitles.Item(1).Title <> "Mr" And objEmpLUTitles.Item(1).Title <> "Dr" And objEmpLUTitles.Item(1).Title <> "Prof" And objEmpLUTitles.Item(1).Title <> "Sir" And objEmpLUTitles.Item(1).Title <> "Rev" And objEmpLUTitles.Item(1).Title <> "Lord" And objEmpLUTitles.Item(1).Title <> "Earl" And objEmpLUTitles.Item(1).Title <> "Duke" And objEmpLUTitles.Item(1).Title <> "Prince" And objEmpLUTitles.Item(1).Title <> "Rt.Hon." And objEmpLUTitles.Item(1).Title <> "Cllr" And objEmpLUTitles.Item(1).Title <> "(None)" Then
                                                blnEmployeeAddressError = True
                                                blnOutput = True
                                                strEmpTaxCode = "Title and Gender incompatible"
                                            End If
                                        End If
                                    End If
                                ' Email addresses over 255 characters are cut to 255 and flagged.
                                ' A shorter value that fails ValidateEmailAddress is not stored
                                ' and raises the address error flag. A valid value that is blank
                                ' keeps the stored address.
                                Case 7 'Email Address
                                    strEmpTaxCode = "email address"
                                    If Len(strHold) > 255 Then
                                        .EmailAddress = LeftString(strHold, 255)
                                        blnOutput = True
                                        strEmpTaxCode = "Email Address truncated to 255 characters."
                                        If ValidateEmailAddress(.EmailAddress) Then
                                            If Len(Trim(.EmailAddress)) > 0 Then
                                                .EmailAddress = .EmailAddress
                                            End If
                                        End If
                                    Else
                                        If ValidateEmailAddress(strHold) Then
                                            If Len(Trim(strHold)) > 0 Then
                                                .EmailAddress = strHold
                                            End If
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Email Address contains an invalid character for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                Case 8 'Address1
                                    strEmpTaxCode = "Address Line 1"
                                    If Len(strHold) > 50 Then
                                        .Address1 = LeftString(strHold, 50)
                                        blnOutput = True
                                        strEmpTaxCode = "Address1 truncated to 50 characters."
                                    Else
                                        If Len(strHold) > 0 Then
                                            .Address1 = strHold
                                        End If
                                    End If
                                Case 9 'Address2
                                    strEmpTaxCode = "Address Line 2"
                                    If Len(strHold) > 50 Then
                                        .Address2 = LeftString(strHold, 50)
                                        blnOutput = True
                                        strEmpTaxCode = "Address2 truncated to 50 characters."
                                    Else
                                        If Len(strHold) > 0 Then
                                            .Address2 = strHold
                                        End If
                                    End If
                                Case 10 'Address3
                                    strEmpTaxCode = "Address Line 3"
                                    If Len(strHold) > 50 Then
                                        .Address3 = LeftString(strHold, 50)
                                        blnOutput = True
                                        strEmpTaxCode = "Address3 truncated to 50 characters."
                                    Else
                                        If (Len(strHold) > 0 Or (Len(.Address1) > 0 And Len(.Address2) > 0)) Then
                                            .Address3 = strHold
                                        End If
                                    End If
                                Case 11 'Address4
                                    strEmpTaxCode = "Address Line 4"
                                    If Len(strHold) > 50 Then
                                        .Address4 = LeftString(strHold, 50)
                                        blnOutput = True
                                        strEmpTaxCode = "Address4 truncated to 50 characters."
                                    Else
                                        If (Len(strHold) > 0 Or (Len(.Address1) > 0 And Len(.Address2) > 0)) Then
                                            .Address4 = strHold
                                        End If
                                    End If
                                Case 12 'Postcode
                                    strEmpTaxCode = "Post Code"
                                    If Not (CheckPostcode(strHold)) Then
                                        blnOutput = True
                                        strEmpTaxCode = "Invalid UK employee postcode. Non UK postcodes should be entered into address line 4."
                                    Else
                                        .Postcode = strHold
                                    End If
                                Case 13 'Phone Number
                                    strEmpTaxCode = "Phone Number"
                                    If Len(strHold) > 20 Then
                                        .PhoneNumber = LeftString(strHold, 20)
                                        blnOutput = True
                                        strEmpTaxCode = "Phone Number truncated to 20 characters."
                                    Else
                                        If Len(Trim(strHold)) > 0 Then
                                            .PhoneNumber = strHold
                                        End If
                                    End If
                                ' Text is matched without regard to case: Single gives 0, Married
                                ' 1, Widowed 2 and Divorced 3. Any other text keeps the stored
                                ' status.
                                Case 14 'Marital Status
                                    strEmpTaxCode = "Marital Status"
                                    If UCase(strHold) = UCase("Divorced") Then
                                        .MaritalStatus = 3
                                    ElseIf UCase(strHold) = UCase("Married") Then
                                        .MaritalStatus = 1
                                    ElseIf UCase(strHold) = UCase("Single") Then
                                        .MaritalStatus = 0
                                    ElseIf UCase(strHold) = UCase("Widowed") Then
                                        .MaritalStatus = 2
                                    ElseIf Trim(strHold) = "" And blnNewTaxCode Then
                                        .MaritalStatus = 0
                                    End If
                                ' A birth date that parses is always stored. It is also flagged
                                ' when now minus the birth date, counted in days, is below 5840;
                                ' for example, a birth date 1000 days ago gives 1000 and is
                                ' flagged. Text that is not a date, a blank cell included,
                                ' replaces the stored date with DateNotDefined() and adds a
                                ' message.
                                Case 15 'DOB
                                    strEmpTaxCode = "DOB"
                                    If IsDate(strHold) Then
                                        If Date.FromOADate(Now.ToOADate - CDate(strHold).ToOADate) < Date.FromOADate(5840) Then
                                            blnOutput = True
                                            strEmpTaxCode = "Date of Birth is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                        .DOB = CDate(strHold)
                                    Else
                                        If strHold = "" And blnNewTaxCode Then
                                            .DOB = DateNotDefined()
                                            blnOutput = True
                                            strEmpTaxCode = "Date of Birth null for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        Else
                                            .DOB = DateNotDefined()
                                            blnOutput = True
                                            strEmpTaxCode = "Date of Birth is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                ' The join date is compared with the date of birth set by column
                                ' 15 earlier in the row. A blank or unreadable cell replaces the
                                ' stored join date with DateNotDefined() and adds a message.
                                Case 16 'Date Joined
                                    strEmpTaxCode = "Date Joined"
                                    If IsDate(strHold) Then
                                        .JoinDate = CDate(strHold)
                                        If IsDate(.DOB) Then
                                            If .JoinDate < .DOB Then
                                                blnOutput = True
                                                strEmpTaxCode = "Date of Birth must be before Date of Joining Company for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            End If
                                        End If
                                    Else
                                        .JoinDate = DateNotDefined()
                                        blnOutput = True
                                        strEmpTaxCode = "Date of Joining null for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                ' The leave date is stored before ValidateLeavingDate checks it
                                ' against the tax year taken from the first four characters of the
                                ' main form's tax-year box, so an invalid date stays on the
                                ' employee with a message. blnUpdateError can only turn the
                                ' address error flag on, never clear one set by an earlier column.
                                ' A blank cell keeps the stored leave date; the DoEvents call
                                ' there only lets the form process messages.
                                Case 17 'Leave Date
                                    strEmpTaxCode = "Leave Date"
                                    If IsDate(strHold) Then
                                        .LeaveDate = CDate(strHold)
                                        If Not (ValidateLeavingDate(.LeaveDate, strEmpTaxCode, blnUpdateError, LeftString(frmMDI.cboTaxYear.Text, 4))) Then
                                            If blnEmployeeAddressError = False Then
                                                blnEmployeeAddressError = blnUpdateError
                                            End If
                                            blnOutput = True
                                            strEmpTaxCode = strEmpTaxCode & " for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    Else
                                        If strHold = "" And blnNewTaxCode Then
                                            .LeaveDate = DateNotDefined()
                                        ElseIf strHold = "" Then
                                            Application.DoEvents()
                                        Else
                                            .LeaveDate = DateNotDefined()
                                            blnOutput = True
                                            strEmpTaxCode = "Leave Date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                ' Director accepts YES or NO in any case; other text keeps the
                                ' stored flag.
                                Case 18 'Director
                                    strEmpTaxCode = "Director"
                                    If UCase(Trim(strHold)) = "NO" Then
                                        .Director = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        .Director = True
                                    ElseIf strHold = "" And blnNewTaxCode Then
                                        .Director = False
                                    End If
                                Case 19 'Director Date
                                    strEmpTaxCode = "Director date"
                                    ' An imported date is applied first, so the range test reads it,
                                    ' or else the stored director date. A date outside the window
                                    ' between these two dates is cleared.
                                    If IsDate(strHold) Then .DirectorDate = CDate(strHold)
                                    If CDate2Julian(.DirectorDate) < CDate2Julian(New Date(2017, 4, 6)) Or CDate2Julian(.DirectorDate) > CDate2Julian(CDate("2018-04-05")) Then
                                        .DirectorDate = DateNotDefined()
                                    ElseIf IsDate(strHold) Then
                                        .DirectorDate = CDate(strHold)
                                    ElseIf strHold = "" And blnNewTaxCode Then
                                        .DirectorDate = DateNotDefined()
                                    ElseIf blnNewTaxCode = True Then
                                        .DirectorDate = DateNotDefined()
                                        blnOutput = True
                                        strEmpTaxCode = "Director date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                ' A tax code over 8 characters is cut to 8 and stored with a
                                ' message. A shorter code is stored only if IsValidTaxCode accepts
                                ' it; a rejected code keeps the stored one and raises the address
                                ' error flag. A blank cell keeps the stored code.
                                Case 20 'Tax Code
                                    strEmpTaxCode = "Tax Code"
                                    If Len(strHold) > 8 Then
                                        .CurTaxCode = LeftString(strHold, 8)
                                        blnOutput = True
                                        strEmpTaxCode = "Current Tax Code truncated to 8 characters."
                                    ElseIf Trim(strHold) = "" And blnNewTaxCode Then
                                        .CurTaxCode = GetTaxCode(gobjGlobalData.TaxYear)
                                    ElseIf Trim(strHold) = "" And blnNewTaxCode = False Then
                                        'Do nothing
                                    Else
                                        If IsValidTaxCode(Trim(strHold)) Then
                                            .CurTaxCode = strHold
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Tax code is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                ' YES or Y sets the cumulative basis and NO clears it, in any
                                ' case; N and other text keep the stored setting.
                                Case 21 'Tax Basis
                                    strEmpTaxCode = "Tax Basis"
                                    If Trim(strHold) = "" And blnNewTaxCode Then
                                        .CumulativeTaxBasis = True
                                    ElseIf UCase(Trim(strHold)) = UCase("YES") Then
                                        .CumulativeTaxBasis = True
                                    ElseIf UCase(Trim(strHold)) = UCase("Y") Then
                                        .CumulativeTaxBasis = True
                                    ElseIf UCase(Trim(strHold)) = UCase("NO") Then
                                        .CumulativeTaxBasis = False
                                    End If
                                ' Imported numbers map onto stored values as 0 to 0, 1 to 1 and 3
                                ' to 2, and any other number keeps the stored type. Non-numeric
                                ' text makes CDbl raise an error, which jumps to err_Trap and ends
                                ' the whole import.
                                Case 22 'Calculation Type
                                    strEmpTaxCode = "Calculation Type"
                                    If Trim(strHold) = "" And blnNewTaxCode Then
                                        .CalculationType = 0
                                    ElseIf Trim(strHold) = "" Then

                                    ElseIf CDbl(Trim(strHold)) = 0 Then
                                        .CalculationType = 0
                                    ElseIf CDbl(Trim(strHold)) = 1 Then
                                        .CalculationType = 1
                                    ElseIf CDbl(Trim(strHold)) = 3 Then
                                        .CalculationType = 2
                                    End If
                                ' A value that fails IsValidNINumber is still stored and raises
                                ' the address error flag; at 8 or 9 characters, the message blames
                                ' the last character. A valid number starting with TN is not kept:
                                ' the employee's NI number is cleared and a message added. A blank
                                ' cell clears the stored NI number.
                                Case 23 'NI Number
                                    strEmpTaxCode = "NI Number"
                                    If Len(strHold) > 0 Then
                                        .NINumber = strHold
                                        If Not (IsValidNINumber(.NINumber)) Then
                                            If Len(.NINumber) = 8 Or Len(.NINumber) = 9 Then
                                                strEmpTaxCode = "Last character on NI Number must be a space or a valid character not blank for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                blnEmployeeAddressError = True
                                            Else
                                                strEmpTaxCode = "Invalid NI Number for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                blnEmployeeAddressError = True
                                            End If
                                            blnOutput = True
                                        Else
                                            If LeftString(.NINumber, 2) = "TN" Then
                                                .NINumber = ""
                                                strEmpTaxCode = "Temporary NI Number not added for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                blnOutput = True
                                            End If
                                        End If
                                    Else
                                        .NINumber = ""
                                    End If
                                ' The NI code letter is looked up in the list loaded at the start.
                                ' A letter that is not in the list keeps the stored code and
                                ' raises the address error flag.
                                Case 24 'NICode
                                    strEmpTaxCode = "NI Code"
                                    If Len(Trim(strHold)) = 0 And blnNewTaxCode Then
                                        strHold = "A"
                                    End If
                                    If Len(Trim(strHold)) > 0 Then
                                        If IdentifyLUNICodeRecord(Trim(strHold), objLUNICodes, intFKLUNICode) Then
                                            .FKLUNICode = intFKLUNICode
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Invalid NI Code Letter for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                ' The pay rate is held for the pay-history step rather than
                                ' written to the employee. A blank cell sets the held rate to 0,
                                ' which that step treats as no rate given. For a matched employee,
                                ' a non-numeric rate leaves the held rate at 0 without a message.
                                Case 25 'Pay Rate
                                    strEmpTaxCode = "Pay Rate"
                                    If Len(strHold) > 0 Then
                                        If IsNumericNet(strHold) Then
                                            dblHoldPayRate = CDbl(strHold)
                                        Else
                                            If blnNewTaxCode Then
                                                blnEmployeeAddressError = True
                                                blnOutput = True
                                                strEmpTaxCode = "Pay rate is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            End If
                                        End If
                                    Else
                                        dblHoldPayRate = 0
                                    End If
                                ' Salaried is held as the text YES or NO for the pay-history row,
                                ' accepting Y and N in any case. Other text leaves it empty after
                                ' the per-row reset, so the pay-history flag is not touched.
                                Case 26 'Salaried
                                    strEmpTaxCode = "Salaried"
                                    If Trim(strHold) = "" And blnNewTaxCode Then
                                        strSalariedTaxCode = "YES"
                                    ElseIf UCase(Trim(strHold)) = UCase("Yes") Or UCase(Trim(strHold)) = "Y" Then
                                        strSalariedTaxCode = "YES"
                                    ElseIf UCase(Trim(strHold)) = UCase("NO") Or UCase(Trim(strHold)) = "N" Then
                                        strSalariedTaxCode = "NO"
                                    End If
                                ' Salary and standard hours are held for the pay-history step. A
                                ' non-numeric value raises the address error flag and leaves the
                                ' held value at 0.
                                Case 27 'Salary
                                    strEmpTaxCode = "Salary"
                                    If Len(strHold) > 0 Then
                                        If IsNumericNet(strHold) Then
                                            dblHoldSalary = CDbl(strHold)
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Salary is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                ' The held pay date selects the pay-history row to update. A blank
                                ' cell derives it: with a stored current period of 0, the fixed
                                ' start date is used and blnP45GPChecked is set. Otherwise
                                ' ReturnEffectiveDate works it out from strYear as it stands, the
                                ' stored period and the stored pay frequency. Columns 30 and 49
                                ' come later, so they have not yet changed the period or frequency
                                ' for this row.
                                Case 28 'Pay date
                                    strEmpTaxCode = "Pay date"
                                    If Len(strHold) > 0 Then
                                        If IsDate(strHold) Then
                                            dtmHoldPayDate = CDate(strHold)
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Pay date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    Else
                                        If .CurTaxPeriodWM = 0 Then
                                            dtmHoldPayDate = New Date(2017, 4, 6)
                                            blnP45GPChecked = True
                                        Else
                                            blnP45GPChecked = False
                                            dtmHoldPayDate = ReturnEffectiveDate(strYear, .CurTaxPeriodWM, objEmpComp.FKLUPayFrequency)
                                        End If
                                    End If
                                    ' A pay date equal to the sentinel also sets blnP45GPChecked,
                                    ' which gives column 49 the chance to work it out again.
                                    If dtmHoldPayDate = #1/1/1800# Then
                                        blnP45GPChecked = True
                                    End If
                                Case 29 'Std Hours
                                    strEmpTaxCode = "Std Hours"
                                    If Len(strHold) > 0 Then
                                        If IsNumericNet(strHold) Then
                                            dblHoldStdHours = CDbl(strHold)
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Standard Hours is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                ' A number becomes the current tax period and a blank cell sets
                                ' period 1. Other text keeps the stored period and raises the
                                ' address error flag.
                                Case 30 'Current Tax Week/Month
                                    strEmpTaxCode = "Current Tax Week"
                                    If IsNumericNet(strHold) Then
                                        .CurTaxPeriodWM = CInt(strHold)
                                        If blnNewTaxCode Then
                                            .StartPayWM = CInt(strHold)
                                        End If
                                    Else
                                        If Trim(strHold) = "" Then
                                            .CurTaxPeriodWM = CInt("1")
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Current Tax Period WM is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                ' YES and NO set holiday hours; other text keeps the stored
                                ' setting.
                                Case 31 'Holiday Hours
                                    strEmpTaxCode = "Holiday Hours"
                                    If Trim(strHold) = "" And blnNewTaxCode Then
                                        .HolidayHours = False
                                    ElseIf UCase(Trim(strHold)) = "NO" Then
                                        .HolidayHours = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        .HolidayHours = True
                                    End If
                                ' Holiday allowance and holiday taken are written straight to the
                                ' employee. A blank cell keeps the stored figure, and a
                                ' non-numeric one raises the address error flag.
                                Case 32 'Holiday Allowance
                                    strEmpTaxCode = "Holiday Allowance"
                                    If Len(strHold) > 0 Then
                                        If IsNumericNet(strHold) Then
                                            .HolsAllowance = CDbl(strHold)
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Holiday Allowance is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                Case 33 'Holiday Taken
                                    strEmpTaxCode = "Holiday Taken"
                                    If Len(strHold) > 0 Then
                                        If IsNumericNet(strHold) Then
                                            .HolsTaken = CDbl(strHold)
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Holiday Taken is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                ' P45 gross pay is written to the employee and copied to dblP45GP
                                ' for the checks that follow. If the employee has
                                ' previous-employment records, the first one takes the new figure
                                ' and the (None) tax district key and is saved at once. With no
                                ' such records, or a failed select, blnFullP45Data asks for a new
                                ' record after the employee is saved.
                                Case 34 'P45 Gross Pay
                                    strEmpTaxCode = "P45 Gross Pay"
                                    If strHold = "" Then

                                    Else
                                        If IsNumericNet(strHold) Then
                                            .P45GP = CDbl(strHold)
                                            dblP45GP = .P45GP 'Gross pay on P45 form
                                            If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", objEmpComp.PKEmployee, objPreviousEmployments, "") Then
                                                If objPreviousEmployments.Count = 0 Then
                                                    blnFullP45Data = True
                                                Else
                                                    objPreviousEmployments(1).FKEmployee = objEmpComp.PKEmployee
                                                    objPreviousEmployments(1).P45GP = dblP45GP
                                                    ' The (None) tax district is searched for only until
                                                    ' it is found; after that lngTaxDistFK supplies its
                                                    ' key for every later row.
                                                    If lngTaxDistFK > 0 Then
                                                        objPreviousEmployments(1).FKTaxDistrict = lngTaxDistFK
                                                    Else
                                                        objTaxDistricts = New clsTaxDistricts
                                                        If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgfNone, objTaxDistricts) Then
                                                            For Each objTaxDistrict In objTaxDistricts.CollectionObj
                                                                If objTaxDistrict.Description = "(None)" Then
                                                                    objPreviousEmployments(1).FKTaxDistrict = objTaxDistrict.PKTaxDistrict
                                                                    lngTaxDistFK = objTaxDistrict.PKTaxDistrict
                                                                    Exit For
                                                                End If
                                                            Next
                                                        End If
                                                    End If
                                                End If
                                                ' This update is saved during the column loop. It
                                                ' stays even if the P45 checks later reject the row
                                                ' or the employee update fails.
                                                If objPreviousEmployments.Count > 0 Then gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", objPreviousEmployments.Item(1))
                                            Else
                                                blnFullP45Data = True
                                            End If
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "P45 Gross Pay is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                ' P45 tax follows the same steps as gross pay: it updates the
                                ' first previous-employment record or asks for a new one.
                                Case 35 'P45 Tax
                                    strEmpTaxCode = "P45 Tax"
                                    If strHold = "" Then
                                    Else
                                        If IsNumericNet(strHold) Then
                                            .P45Tax = CDbl(strHold)
                                            dblP45Tax = .P45Tax 'Tax on P45 form
                                            objPreviousEmployments = New clsPreviousEmployments
                                            If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", objEmpComp.PKEmployee, objPreviousEmployments, "") Then
                                                If objPreviousEmployments.Count = 0 Then
                                                    blnFullP45Data = True
                                                Else
                                                    objPreviousEmployments(1).FKEmployee = objEmpComp.PKEmployee
                                                    objPreviousEmployments(1).P45Tax = dblP45Tax
                                                    If lngTaxDistFK > 0 Then
                                                        objPreviousEmployments(1).FKTaxDistrict = lngTaxDistFK
                                                    Else
                                                        objTaxDistricts = New clsTaxDistricts
                                                        If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgfNone, objTaxDistricts) Then
                                                            For Each objTaxDistrict In objTaxDistricts.CollectionObj
                                                                If objTaxDistrict.Description = "(None)" Then
                                                                    objPreviousEmployments(1).FKTaxDistrict = objTaxDistrict.PKTaxDistrict
                                                                    lngTaxDistFK = objTaxDistrict.PKTaxDistrict
                                                                    Exit For
                                                                End If
                                                            Next
                                                        End If
                                                    End If
                                                End If
                                                If objPreviousEmployments.Count > 0 Then gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", objPreviousEmployments.Item(1))
                                            Else
                                                blnFullP45Data = True
                                            End If
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "P45 Tax is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                ' The IRPR number is written only when given, and can replace one
                                ' copied from the staff number at column 1.
                                Case 36 'IRPR
                                    strEmpTaxCode = "IRPR Number"
                                    If Len(strHold) > 0 Then
                                        .IRPRNumber = strHold
                                    End If
                                ' The bank columns are only collected here. Each one replaces the
                                ' previous row's value, blanks included, and column 43 uses them
                                ' together.
                                Case 37 'Bank description
                                    If Len(strHold) > 30 And Len(strHold) <> 0 Then
                                        strBankDesc = LeftString(strHold, 30)
                                        blnOutput = True
                                        strEmpTaxCode = "Bank Name truncated to 30 characters."
                                    Else
                                        strBankDesc = strHold
                                    End If
                                ' The sort code is cut to 8 characters, hyphens are removed, and
                                ' it is padded or cut to its last six characters. So 12-34-5
                                ' becomes 12345 and then 012345, and a blank cell becomes 000000.
                                Case 38 'Bank Sort Code
                                    If Len(strHold) > 8 Then
                                        strBankSortCode = LeftString(strHold, 8)
                                        blnOutput = True
                                        strEmpTaxCode = "Bank Sort Code truncated to 8 characters."
                                    Else
                                        strEmpTaxCode = "Bank Sort Code"
                                        strBankSortCode = strHold
                                    End If
                                    strBankSortCode = Replace(strBankSortCode, "-", "")
                                    strBankSortCode = RightString("000000" & strBankSortCode, 6)
                                Case 39 'Branch
                                    If Len(strHold) > 30 Then
                                        strBankBranch = LeftString(strHold, 30)
                                        blnOutput = True
                                        strEmpTaxCode = "Bank Branch truncated to 30 characters."
                                    Else
                                        strEmpTaxCode = "Bank Branch"
                                        strBankBranch = strHold
                                    End If
                                Case 40 'Bank Account No.
                                    strEmpTaxCode = "Bank Account No."
                                    strBankAcNo = strHold
                                Case 41 'Bank Account Name
                                    If Len(strHold) > 50 Then
                                        strBankAcName = LeftString(strHold, 50)
                                        blnOutput = True
                                        strEmpTaxCode = "Bank Account Name truncated to 50 characters."
                                    Else
                                        strEmpTaxCode = "Bank Account Name"
                                        strBankAcName = strHold
                                    End If
                                Case 42 'Builders Soc Roll No
                                    If Len(strHold) > 25 Then
                                        strBSRn = LeftString(strHold, 25)
                                        blnOutput = True
                                        strEmpTaxCode = "BSoc Roll No truncated to 25 characters."
                                    Else
                                        strEmpTaxCode = "BSoc Roll No"
                                        strBSRn = strHold
                                    End If
                                ' After the autopay number is stored, this column does the bank
                                ' work for the whole row, because every bank column has now been
                                ' read.
                                Case 43 'BoBs Number
                                    If Len(strHold) > 25 Then
                                        strBoBsn = LeftString(strHold, 25)
                                        blnOutput = True
                                        strEmpTaxCode = "BOBS Autopay No. truncated to 25 characters."
                                    Else
                                        strEmpTaxCode = "BOBS Autopay No."
                                        strBoBsn = strHold
                                    End If
                                    If Len(strBankSortCode) > 0 Then

                                        If InStr(1, strBankSortCode, "-") > 0 Then
                                            strBankSortCode = Replace(strBankSortCode, "-", "")
                                        End If
                                        ' The bank list is loaded again for each row, so names and
                                        ' branches saved by earlier rows are present.
                                        ' ReturnBankCodeforVP is given the six-digit code and
                                        ' returns the bank key in intFKLUBank. That bank then
                                        ' takes any non-blank imported name and branch, cut to 30
                                        ' characters, and is saved at once.
                                        objLUBanks = New clsLUBanks
                                        SelectLUBankRecords(objLUBanks)
                                        If Len(strBankSortCode) = 6 Then
                                            If ReturnBankCodeforVP(strBankSortCode, objLUBanks, intFKLUBank, blnSort6Digits) Then
                                                ' blnSort6Digits returned True while a name or
                                                ' branch is given raises the address error flag with
                                                ' a message; the bank record is still updated after
                                                ' it.
                                                If (blnSort6Digits And (Len(strBankBranch) > 0 Or Len(strBankDesc) > 0)) Then
                                                    blnEmployeeAddressError = True
                                                    blnOutput = True
                                                    strEmpTaxCode = "Bank Sort code must be entered to update Bank Name or Branch for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                End If
                                                objLUBanks = New clsLUBanks
                                                If gobjVELRERIX.TorteTecSelectEntity("LUBank", intFKLUBank, objLUBanks) Then
                                                    objLUBanks.Item(1).Modifiable = True
                                                    If Len(strBankDesc) > 0 Then
                                                        objLUBanks.Item(1).BankName = LeftString(strBankDesc, 30)
                                                    End If
                                                    If Len(strBankBranch) > 0 Then
                                                        objLUBanks.Item(1).BankBranch = LeftString(strBankBranch, 30)
                                                    End If
                                                    blnResult = gobjVELRERIX.TorteTecUpdateEntity("LUBank", objLUBanks.Item(1))
                                                End If
                                            End If
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Bank Sort code must be 6 digits for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If

                                    ' With an account number, ReturnBankAccount searches the
                                    ' company accounts loaded at column 1. A found account takes
                                    ' any non-blank name, roll number, autopay number and account
                                    ' number and is saved. Otherwise a new account on bank
                                    ' intFKLUBank is inserted and its new key given to the
                                    ' employee. Both writes happen before the employee itself is
                                    ' saved.
                                    If strBankAcNo <> "" Then
                                        If ReturnBankAccount(strBankAcNo, objBankAccounts, intBankAcNos, intFKLUBank, blnNewTaxCode) Then .FKBankAccount = intBankAcNos
                                        If intBankAcNos > 0 Then
                                            objEmpBankAccounts = New clsBankAccounts
                                            If gobjVELRERIX.TorteTecSelectEntity("BankAccount", intBankAcNos, objEmpBankAccounts) Then
                                                If Len(strBankAcName) > 0 Then
                                                    objEmpBankAccounts.Item(1).BankAccountName = strBankAcName
                                                End If
                                                If Len(strBSRn) > 0 Then
                                                    objEmpBankAccounts.Item(1).BSocRollNo = strBSRn
                                                End If
                                                If Len(strBoBsn) > 0 Then
                                                    objEmpBankAccounts.Item(1).BOBSAutopayNo = strBoBsn
                                                End If
                                                If Len(strBankAcNo) > 0 Then
                                                    objEmpBankAccounts.Item(1).BankAccountNo = strBankAcNo
                                                End If
                                                blnResult = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", objEmpBankAccounts.Item(1))
                                            End If
                                        Else
                                            objBankAccount = New clsBankAccount
                                            objBankAccount.FKLUBank = intFKLUBank
                                            objBankAccount.BankAccountNo = strBankAcNo
                                            If Len(strBankAcName) > 0 Then
                                                objBankAccount.BankAccountName = strBankAcName
                                            End If
                                            If Len(strBSRn) > 0 Then
                                                objBankAccount.BSocRollNo = strBSRn
                                            End If
                                            If Len(strBoBsn) > 0 Then
                                                objBankAccount.BOBSAutopayNo = strBoBsn
                                            End If
                                            blnResult = gobjVELRERIX.TorteTecInsertEntity("BankAccount", objBankAccount, lngFKAccount)
                                            .FKBankAccount = lngFKAccount
                                        End If
                                    Else
                                        ' Without an account number, an employee whose account key
                                        ' is 0 or -1 gets the key from ReturnBlankFKBankAccount,
                                        ' and an existing key is kept.
                                        If .FKBankAccount = -1 Or .FKBankAccount = 0 Then
                                            ReturnBlankFKBankAccount(intBlankFKBankAccount)
                                            .FKBankAccount = intBlankFKBankAccount
                                        End If
                                    End If

                                ' Department, division and location names are cut to 40 characters
                                ' and resolved to keys for the employee's company. Each key is
                                ' written only when its ...forVP helper returns True.
                                Case 44 'Department
                                    strEmpTaxCode = "Department"
                                    If Len(strHold) > 40 Then
                                        strHold = LeftString(strHold, 40)
                                        blnOutput = True
                                        strEmpTaxCode = "Department truncated to 40 characters."
                                    End If
                                    If ReturnFKDepartmentforVP(strHold, objDepartments, objEmpComp.FKCompany, intDeptFK) Then
                                        .FKDepartment = intDeptFK
                                    End If
                                Case 45 'Division
                                    strEmpTaxCode = "Division"
                                    If Len(strHold) > 40 Then
                                        strHold = LeftString(strHold, 40)
                                        blnOutput = True
                                        strEmpTaxCode = "Division truncated to 40 characters."
                                    End If
                                    ' Division and location are resolved with newly emptied lists,
                                    ' while department uses the list loaded for the company at
                                    ' column 1.
                                    objDivisions = New clsDivisions
                                    If ReturnFKDivisionforVP(strHold, objDivisions, objEmpComp.FKCompany, intDivFK) Then
                                        .FKDivision = intDivFK
                                    End If
                                Case 46 'Location
                                    strEmpTaxCode = "Location"
                                    If Len(strHold) > 40 Then
                                        strHold = LeftString(strHold, 40)
                                        blnOutput = True
                                        strEmpTaxCode = "Location truncated to 40 characters."
                                    End If
                                    objLocations = New clsLocations
                                    If ReturnFKLocationforVP(strHold, objLocations, objEmpComp.FKCompany, intLocFK) Then
                                        .FKLocation = intLocFK
                                    End If
                                ' Letters map to status names: A to Active, H to On-hold and T to
                                ' Trade Dispute. D, DL and L map to Deceased, Due to Leave and
                                ' Left only when the employee has a leave date. Without one the
                                ' status becomes Active, a message is added and the incomplete
                                ' count rises. Other text is looked up as a full status name.
                                Case 47 'Payroll Status
                                    strEmpTaxCode = "Payroll Status"
                                    If Trim(strHold) = "A" Then
                                        strHold = "Active"
                                    ElseIf Trim(strHold) = "" And blnNewTaxCode Then
                                        strHold = "Active"
                                    ElseIf Trim(strHold) = "H" Then
                                        strHold = "On-hold"
                                    ElseIf Trim(strHold) = "T" Then
                                        strHold = "Trade Dispute"
                                    ElseIf Trim(strHold) = "D" Then
                                        If .LeaveDate = DateNotDefined() Then
                                            strHold = "Active"
                                            blnOutput = True
                                            strEmpTaxCode = " Added as Active since no leave date specified."
                                            lngRecordsIncomplete = lngRecordsIncomplete + 1
                                        Else
                                            strHold = "Deceased"
                                        End If
                                    ElseIf Trim(strHold) = "DL" Then
                                        If .LeaveDate = DateNotDefined() Then
                                            strHold = "Active"
                                            blnOutput = True
                                            strEmpTaxCode = " Added as Active since no leave date specified."
                                            lngRecordsIncomplete = lngRecordsIncomplete + 1
                                        Else
                                            strHold = "Due to Leave"
                                        End If
                                    ElseIf Trim(strHold) = "L" Then
                                        If .LeaveDate = DateNotDefined() Then
                                            strHold = "Active"
                                            blnOutput = True
                                            strEmpTaxCode = " Added as Active since no leave date specified."
                                            lngRecordsIncomplete = lngRecordsIncomplete + 1
                                        Else
                                            strHold = "Left"
                                        End If
                                    End If
                                    ' Any leave date on the employee then forces the status text
                                    ' to Left, whatever was imported; D with a leave date
                                    ' therefore also ends as Left.
                                    If .LeaveDate <> DateNotDefined() Then
                                        strHold = "Left"
                                    End If
                                    ' A cell still blank after the steps above keeps the stored
                                    ' status. For a matched employee, a name that
                                    ' IdentifyLUPayrollStatusRecord cannot find keeps the stored
                                    ' status without a message.
                                    If strHold.Length = 0 And blnNewTaxCode = False Then
                                        'No action required
                                    Else
                                        If IdentifyLUPayrollStatusRecord(strHold, objLUPayrollStatuss, intFKLUPayrollStatus) Then
                                            .FKLUPayrollStatus = intFKLUPayrollStatus
                                        ElseIf blnNewTaxCode Then
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Payroll Status is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                ' A number below 10 is passed to ReturnPayMethodFromEnum, which
                                ' returns a payment-method description through
                                ' strPayMethodErrorMessage. That description is then looked up for
                                ' its key. Text, numbers of 10 or more and failed lookups keep the
                                ' stored method.
                                Case 48 'Payment Method
                                    strEmpTaxCode = "Payment Method"
                                    If Len(Trim(strHold)) = 0 And blnNewTaxCode Then
                                        strHold = 1
                                    End If
                                    If IsNumericNet(strHold) Then
                                        If CDbl(strHold) < 10 Then
                                            If ReturnPayMethodFromEnum(strPayMethodErrorMessage, strHold) Then
                                                If IdentifyLUPaymentMethodRecord(strPayMethodErrorMessage, objLUPaymentMethods, intPayMethodFKLUPaymentMethod) Then
                                                    .FKLUPaymentMethod = intPayMethodFKLUPaymentMethod
                                                End If
                                            End If
                                        End If
                                    End If
                                    If .FKLUPaymentMethod < 1 And blnNewTaxCode Then
                                        blnEmployeeAddressError = True
                                        blnOutput = True
                                        strEmpTaxCode = "Payment Method is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                ' ReturnPayFreqFromLetter is given strYear and the trimmed letter.
                                ' When it returns False, strYear takes the cell text itself, so a
                                ' full description also works, and the result is then looked up
                                ' for its key. strYear keeps this value into the next row, where
                                ' column 28 reads it.
                                Case 49 'Pay Frequency
                                    strEmpTaxCode = "Pay Frequency"
                                    If Len(Trim(strHold)) = 0 And blnNewTaxCode Then
                                        strHold = "M"
                                    End If
                                    If ReturnPayFreqFromLetter(strYear, Trim(strHold)) = False Then
                                        strYear = Trim(strHold)
                                    End If

                                    If IdentifyLUPayFrequencyRecord(strYear, objLUPayFrequencys, intFKLUPayFrequency) Then
                                        .FKLUPayFrequency = intFKLUPayFrequency
                                    End If
                                    ' When column 28 set blnP45GPChecked and
                                    ' DoNotAdjustEffectiveDates is off, the held pay date is
                                    ' worked out again. This uses the new frequency and the period
                                    ' set by column 30, provided that period is above 0.
                                    If blnP45GPChecked And strYear.Length > 0 And Not gobjGlobalData.CurrentConfiguration.DoNotAdjustEffectiveDates Then 'add using new PayFrequency
                                        If .CurTaxPeriodWM > 0 Then dtmHoldPayDate = _
                                    ReturnEffectiveDate(strYear, _
                                                        .CurTaxPeriodWM, _
                                                        objEmpComp.FKLUPayFrequency)
                                    End If

                                    If .FKLUPayFrequency < 1 And blnNewTaxCode Then
                                        blnEmployeeAddressError = True
                                        blnOutput = True
                                        strEmpTaxCode = "Pay Frequency is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                ' YES sets payment type 1; NO, blank and any other text set 0, so
                                ' a blank cell clears the stored value.
                                Case 50 'CHAPS
                                    strEmpTaxCode = "CHAPS"
                                    If UCase(Trim(strHold)) = "NO" Then
                                        .PaymentType = 0
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        .PaymentType = 1
                                    Else
                                        .PaymentType = 0
                                    End If

                                ' Each user-defined flag is True only for YES in any case; every
                                ' other value, blank included, sets it False.
                                Case 51 'User Defined Flag 1 - JobHolderInd
                                    strEmpTaxCode = "User Defined Flag 1"
                                    If UCase(Trim(strHold)) = "YES" Then
                                        .UserDefinedFlag1 = True
                                    Else
                                        .UserDefinedFlag1 = False
                                    End If
                                Case 52 'User Defined Flag 2
                                    strEmpTaxCode = "User Defined Flag 2"
                                    If UCase(Trim(strHold)) = "YES" Then
                                        .UserDefinedFlag2 = True
                                    Else
                                        .UserDefinedFlag2 = False
                                    End If
                                Case 53 'User Defined Flag 3
                                    strEmpTaxCode = "User Defined Flag 3"
                                    If UCase(Trim(strHold)) = "YES" Then
                                        .UserDefinedFlag3 = True
                                    Else
                                        .UserDefinedFlag3 = False
                                    End If
                                Case 54 'User Defined Flag 4
                                    strEmpTaxCode = "User Defined Flag 4"
                                    If UCase(Trim(strHold)) = "YES" Then
                                        .UserDefinedFlag4 = True
                                    Else
                                        .UserDefinedFlag4 = False
                                    End If
                                Case 55 'User Defined Flag 5
                                    strEmpTaxCode = "User Defined Flag 5"
                                    If UCase(Trim(strHold)) = "YES" Then
                                        .UserDefinedFlag5 = True
                                    Else
                                        .UserDefinedFlag5 = False
                                    End If
                                ' blnNewTaxCodeIsNull is reset here for every row. It is set only
                                ' when the employee already has a new tax code and the cell is
                                ' blank; the stored code then stays and column 58 applies no date.
                                ' A non-blank code over 8 characters is cut to 8.
                                Case 56 'New Tax Code
                                    blnNewTaxCodeIsNull = False
                                    If .NewTaxCode.Length > 0 And strHold.Length = 0 Then
                                        blnNewTaxCodeIsNull = True
                                    Else
                                        If strHold.Length = 0 Then
                                            'Do nothing
                                        Else
                                            strEmpTaxCode = "New Tax Code"
                                            If Len(strHold) > 8 And Len(strHold) <> 0 Then
                                                .NewTaxCode = LeftString(strHold, 8)
                                                blnOutput = True
                                                strEmpTaxCode = "New Tax Code truncated to 8 characters."
                                            Else
                                                .NewTaxCode = strHold
                                            End If
                                        End If
                                    End If

                                ' YES or NO sets the basis of the new code; a blank cell keeps the
                                ' stored one.
                                Case 57 'Tax Basis New Tax Code
                                    strEmpTaxCode = "Tax Basis New Tax Code"
                                    If Trim(strHold) = "" And blnNewTaxCode Then
                                        .NewTaxCodeTaxBasis = False
                                    ElseIf Trim(strHold) = "" And blnNewTaxCode = False Then
                                        'no action
                                    ElseIf UCase(Trim(strHold)) = UCase("YES") Then
                                        .NewTaxCodeTaxBasis = True
                                    ElseIf UCase(Trim(strHold)) = UCase("NO") Then
                                        .NewTaxCodeTaxBasis = False
                                    End If
                                ' A non-blank date is applied only when column 56 did not keep a
                                ' stored code over a blank cell. Text that is not a date makes
                                ' CDate raise and ends the import through err_Trap.
                                Case 58 'Effective Date New Tax Code
                                    strEmpTaxCode = "Effective Date New Tax Code"
                                    If blnNewTaxCodeIsNull = False And strHold.Length > 0 Then
                                        If strHold = "" Then
                                            .NewTaxCodeEffectiveDate = #1/1/1800#
                                        Else
                                            .NewTaxCodeEffectiveDate = CDate(strHold)
                                        End If
                                    End If
                                ' A non-blank stop date goes through CDate, so unreadable text
                                ' ends the import through err_Trap; a blank cell keeps the stored
                                ' date.
                                Case 59 'Student Loan Stop Date
                                    strEmpTaxCode = "Student Loan Stop Date"
                                    If Trim(strHold) = "" Then
                                    ElseIf strHold = "" Then
                                    Else
                                        .SLoanStopDate = CDate(strHold)
                                    End If
                                ' An email password given here replaces any copy of the staff
                                ' number made at column 1; it is cut to 40 characters.
                                Case 60 'email password
                                    If Len(strHold) > 40 And Len(strHold) <> 0 Then
                                        .EmailPassword = LeftString(strHold, 40)
                                        blnOutput = True
                                        strEmpTaxCode = "Email Password truncated to 40 characters."
                                    Else
                                        If Len(strHold) > 0 Then
                                            strEmpTaxCode = "emailpassword"
                                            .EmailPassword = strHold
                                        End If
                                    End If
                                ' Columns 61, 87 and 88 are still audited, but they change
                                ' nothing.
                                Case 61 'blank field
                                    'Do nothing
                                Case 62  'Student Loan
                                    ' Student loan and subcontractor flags take YES or NO in any
                                    ' case; a blank cell keeps the stored flag.
                                    strEmpTaxCode = "Student Loan"
                                    If Trim(strHold) = "" And blnNewTaxCode Then
                                        .StudentLoan = False
                                    ElseIf Trim(strHold) = "" And blnNewTaxCode = False Then
                                        'no action
                                    ElseIf UCase(Trim(strHold)) = "NO" Then
                                        .StudentLoan = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        .StudentLoan = True
                                    End If

                                Case 63 'Subcontractor
                                    strEmpTaxCode = "Subcontractor"
                                    If Trim(strHold) = "" And blnNewTaxCode Then
                                        .Subcontractor = False
                                    ElseIf Trim(strHold) = "" And blnNewTaxCode = False Then
                                        'no action
                                    ElseIf UCase(Trim(strHold)) = "NO" Then
                                        .Subcontractor = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        .Subcontractor = True
                                    End If
                                ' Numbers 0 to 3 set the business type. Any other number sets 0,
                                ' adds a message and counts the row as incomplete. Non-numeric
                                ' text keeps the stored type.
                                Case 64 'Business Type
                                    strEmpTaxCode = "Business Type"
                                    If IsNumericNet(strHold) Then
                                        If Trim(strHold) = "0" Then
                                            .BusinessType = 0
                                        ElseIf Trim(strHold) = "1" Then
                                            .BusinessType = 1
                                        ElseIf Trim(strHold) = "2" Then
                                            .BusinessType = 2
                                        ElseIf Trim(strHold) = "3" Then
                                            .BusinessType = 3
                                        Else
                                            .BusinessType = 0
                                            strEmpTaxCode = "Added as a Sole Trader since Business Type invalid."
                                            blnOutput = True
                                            lngRecordsIncomplete = lngRecordsIncomplete + 1
                                        End If
                                    End If
                                ' A UTR must be numeric and exactly ten characters long, or a
                                ' message is added.
                                Case 65 'Subcontractor UTR
                                    strEmpTaxCode = "Subcontractor UTR"
                                    If Trim(strHold) = "" Then

                                    Else
                                        If Not (IsNumericNet(strHold)) Then
                                            blnOutput = True
                                            strEmpTaxCode = "Subcontractor UTR must be 10 numbers."
                                        ElseIf Not (Len(strHold) = 10) Then
                                            blnOutput = True
                                            strEmpTaxCode = "Subcontractor UTR must be 10 numbers."
                                        Else
                                            .Subcontractor = CBool(strHold)
                                        End If
                                    End If
                                ' A numeric verification number is stored as text; anything else
                                ' keeps the stored number.
                                Case 66 'VerificationNo
                                    strEmpTaxCode = "VerificationNo"
                                    If IsNumericNet(strHold) Then
                                        .SubcontractorVerificationNumber = strHold
                                    End If
                                ' The trading name is always written, so a blank cell clears it;
                                ' values over 56 characters are cut to 56.
                                Case 67 'Trading Name
                                    If Len(strHold) > 56 And Len(strHold) <> 0 Then
                                        .TradingName = LeftString(strHold, 56)
                                        blnOutput = True
                                        strEmpTaxCode = "Trading Name truncated to 56 characters."
                                    Else
                                        strEmpTaxCode = "Trading Name"
                                        .TradingName = strHold
                                    End If
                                ' An eight-character value is accepted when it is all digits or
                                ' two letters then six digits, as in AB123456; otherwise it gets a
                                ' message. Longer values are cut to 8 and stored without that
                                ' test, and shorter non-blank ones raise the address error flag. A
                                ' blank cell keeps the stored number.
                                Case 68 'Company Registration
                                    strHold = Trim(strHold)
                                    If IsNumericNet(strHold) And Len(strHold) = 8 Then
                                        .CompanyRegistrationNumber = LeftString(strHold, 8)
                                    ElseIf Len(strHold) = 8 Then 'Could be in format of 'AA999999' or '99999999'
                                        If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", LeftString(UCase(strHold), 1)) > 0 And InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(UCase(strHold), 2, 1)) > 0 And IsNumericNet(RightString(strHold, 6)) Then
                                            .CompanyRegistrationNumber = LeftString(strHold, 8)
                                        Else
                                            strEmpTaxCode = "Invalid characters. Company Registration must be in format of 'AA999999' or '99999999'."
                                        End If
                                    Else 'We did import a name in this column validly before.
                                        If Len(strHold) > 8 Then
                                            .CompanyRegistrationNumber = LeftString(strHold, 8)
                                            blnOutput = True
                                            strEmpTaxCode = "Company Registration Number truncated to 8 characters."
                                        Else
                                            If Len(strHold) > 0 Then
                                                strEmpTaxCode = "Invalid characters. Company Registration must be in format of 'AA999999' or '99999999'."
                                                blnEmployeeAddressError = True
                                            End If

                                        End If
                                    End If
                                ' The partnership UTR follows the same ten-character numeric rule
                                ' and is stored as a number.
                                Case 69 'Partnership UTR
                                    strEmpTaxCode = "Partnership UTR"
                                    If Trim(strHold) = "" Then

                                    Else
                                        If Not (IsNumericNet(strHold)) Then
                                            blnOutput = True
                                            strEmpTaxCode = "Partnership UTR must be 10 numbers."
                                        ElseIf Not (Len(strHold) = 10) Then
                                            blnOutput = True
                                            strEmpTaxCode = "Partnership UTR must be 10 numbers."
                                        Else
                                            .PartnershipUTR = CDbl(strHold)
                                        End If
                                    End If
                                ' The partnership name is always written, blank included, and cut
                                ' to 56 characters.
                                Case 70 'Partnership Name
                                    If Len(strHold) > 56 And Len(strHold) <> 0 Then
                                        .PartnershipName = LeftString(strHold, 56)
                                        blnOutput = True
                                        strEmpTaxCode = "Partnership Name truncated to 56 characters."
                                    Else
                                        strEmpTaxCode = "Partneship Name"
                                        .PartnershipName = strHold
                                    End If
                                ' A one-character option is applied to the employee's first P46
                                ' declaration by SetP46DecalarationByValue and saved at once.
                                ' Longer values only add a message, and a blank cell does nothing.
                                Case 71 'P46 Option
                                    If Len(strHold) > 1 Then
                                        blnOutput = True
                                        strEmpTaxCode = "P46 Option in invalid format."
                                    ElseIf Len(strHold) > 0 And blnRecordExists Then
                                        objP46Declarations = New clsP46Declarations
                                        If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", objEmpComp.PKEmployee, objP46Declarations, "") Then
                                            objP46Declaration = objP46Declarations.Item(1)
                                            SetP46DecalarationByValue(objP46Declaration, strHold)
                                            gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", objP46Declarations.Item(1))
                                        End If
                                    End If

                                ' Passport number and foreign country are always written, so a
                                ' blank cell clears them; each is cut to 35 characters.
                                Case 72 'Passport number
                                    strHold = Trim(strHold)
                                    If Len(strHold) > 35 Then
                                        .PassportNo = LeftString(strHold, 35)
                                        blnOutput = True
                                        strEmpTaxCode = "Passport No truncated to 35 characters."
                                    Else
                                        .PassportNo = strHold
                                    End If
                                Case 73 'Foreign Country
                                    strHold = Trim(strHold)
                                    If Len(strHold) > 35 Then
                                        .ForeignCountry = LeftString(strHold, 35)
                                        blnOutput = True
                                        strEmpTaxCode = "Foreign Country truncated to 35 characters."
                                    Else
                                        .ForeignCountry = strHold
                                    End If
                                ' Y or YES and N or NO set the irregular-payment flag in any case;
                                ' a blank cell keeps it.
                                Case 74 'Irregular Payment
                                    strHold = Trim(strHold)
                                    If Trim(strHold) = "" And blnNewTaxCode Then
                                        .IrregularPayment = False
                                    ElseIf Trim(strHold) = "" And blnNewTaxCode = False Then
                                        'no action
                                    ElseIf UCase(Trim(strHold)) = UCase("Yes") Or UCase(Trim(strHold)) = "Y" Then
                                        .IrregularPayment = True
                                    ElseIf UCase(Trim(strHold)) = UCase("NO") Or UCase(Trim(strHold)) = "N" Then
                                        .IrregularPayment = False
                                    End If
                                ' A value longer than one character becomes C with a message. When
                                ' neither the cell nor the stored value is one of A to D, the
                                ' current company's setting is used. Otherwise the cell text is
                                ' stored as it is.
                                Case 75 'Normal Hours Worked
                                    strHold = Trim(strHold)
                                    If Len(strHold) > 1 Then
                                        .NormalHoursWorked = "C"
                                        blnOutput = True
                                        strEmpTaxCode = "Normal Hours Worked set to 30 or more."
                                    ElseIf strHold <> "A" And strHold <> "B" And strHold <> "C" And strHold <> "D" And .NormalHoursWorked <> "A" And .NormalHoursWorked <> "B" And .NormalHoursWorked <> "C" And .NormalHoursWorked <> "D" Then
                                        .NormalHoursWorked = gobjGlobalData.CurrentCompany.NormalHoursWorked
                                    Else
                                        .NormalHoursWorked = strHold
                                    End If
                                ' Holiday credits and holiday gross pay percentage are written
                                ' only when IsNumeric accepts the text.
                                Case 76 'CFHolidayCreditsAccrued
                                    If IsNumeric(strHold) Then
                                        .CFHolidayCreditsAccrued = strHold
                                    End If
                                Case 77 'HolidayGPPer
                                    If IsNumeric(strHold) Then
                                        .HolidayGPPer = strHold
                                    End If
                                ' The tax district number is held for a new previous-employment
                                ' record after FormatString applies the pattern 000; a blank cell
                                ' clears it.
                                Case 78 'TaxDistrict
                                    If strHold.Length > 0 Then
                                        strTaxDistrict = FormatString(strHold, "000")
                                    Else
                                        strTaxDistrict = ""
                                    End If
                                ' Columns 79 to 86 are held only for a new previous-employment
                                ' record and do not change the employee.
                                Case 79 'Date Left Field
                                    If Trim(strHold) = "" Then

                                    ElseIf IsDate(strHold) Then
                                        dtmDateLeft = CDate(strHold)
                                    Else
                                        blnOutput = True
                                        strEmpTaxCode = "Date Left in invalid format.."
                                    End If
                                ' The P45 tax code goes into strEmpCode. A blank one while column
                                ' 34 gave gross pay above 0 adds a message, and the check after
                                ' the loop then rejects the row.
                                Case 80 'Tax Code Field
                                    If strHold.Length > 0 Then
                                        strEmpCode = strHold
                                    Else
                                        If dblP45GP > 0 Then
                                            blnOutput = True
                                            strEmpTaxCode = "Tax Code not entered when P45GP figure is present."
                                        End If
                                    End If
                                ' Only YES sets the cumulative basis or the student loan for the
                                ' new record; blank and other text give False.
                                Case 81 'Cumulative Tax Basis Field
                                    If UCase(Trim(strHold)) = "NO" Then
                                        blnTaxBasis = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        blnTaxBasis = True
                                    Else
                                        blnTaxBasis = False
                                    End If
                                Case 82 'Student Loan Field
                                    If UCase(Trim(strHold)) = "NO" Then
                                        blnStudentLoan = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        blnStudentLoan = True
                                    Else
                                        blnStudentLoan = False
                                    End If
                                ' The tax reference is copied as given, blank included.
                                Case 83 'TaxRef Field
                                    strTaxRef = strHold
                                ' YES marks the previous employment as weekly and makes P45Check
                                ' use the Weekly period type; NO gives Monthly. Other text keeps
                                ' the row's Monthly default and, when P45 gross pay is present,
                                ' adds a message.
                                Case 84 'Weekly Code Field
                                    If UCase(Trim(strHold)) = "NO" Then
                                        blnWeeklyPayrollFrequency = False
                                        strSCONPayPeriodType = "Monthly"
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        blnWeeklyPayrollFrequency = True
                                        strSCONPayPeriodType = "Weekly"
                                    Else
                                        If dblP45GP > 0 Then
                                            blnOutput = True
                                            strEmpTaxCode = "Weekly Code not entered when P45GP figure is present."
                                        End If
                                    End If
                                ' Only YES sets the no-pay-until-April flag for the new record.
                                Case 85 'No pay until April
                                    If UCase(Trim(strHold)) = "NO" Then
                                        blnNoPayUntilApril = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        blnNoPayUntilApril = True
                                    Else
                                        blnNoPayUntilApril = False
                                    End If
                                ' A number above 0 becomes the last pay period. Anything else
                                ' leaves 0, and if P45 gross pay is present the row is then
                                ' rejected after the loop.
                                Case 86 'Last Pay Period
                                    If IsNumeric(strHold) Then
                                        If CLng(strHold) > 0 Then
                                            lngLastPayPeriod = CLng(strHold)
                                        Else
                                            If dblP45GP > 0 Then
                                                blnOutput = True
                                                strEmpTaxCode = "Last Pay Period not entered when P45GP figure is present."
                                            End If
                                        End If
                                    Else
                                        If dblP45GP > 0 Then
                                            blnOutput = True
                                            strEmpTaxCode = "Last Pay Period not entered when P45GP figure is present."
                                        End If
                                    End If
                                Case 87 'Opt for P11 Tax = P45Tax?

                                Case 88 'blank
                                    'do not import

                                Case 89 'Opt In Enrolment
                                    ' Auto-enrolment dates in columns 89, 90, 91, 94 and 99 are
                                    ' stored only when they parse; a blank cell keeps the stored
                                    ' date and unreadable text adds a message.
                                    strHold = Trim(strHold)
                                    If strHold = "" Then

                                    ElseIf IsDate(strHold) Then
                                        .OptInEnrolment = CDate(strHold)
                                    Else
                                        blnOutput = True
                                        strEmpTaxCode = "Opt In Enrolment is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                Case 90 'Job holder Opt Out
                                    strHold = Trim(strHold)
                                    If strHold = "" Then

                                    ElseIf IsDate(strHold) Then
                                        .JobholderOptOut = CDate(strHold)
                                    Else
                                        blnOutput = True
                                        strEmpTaxCode = "Job holder Opt Out is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                Case 91 'Contractual Enrolment
                                    strHold = Trim(strHold)
                                    If strHold = "" Then

                                    ElseIf IsDate(strHold) Then
                                        .ContractualEnrolment = CDate(strHold)
                                    Else
                                        blnOutput = True
                                        strEmpTaxCode = "Contractual Enrolment is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                ' Unlike the dates around it, the opt-out reference goes straight
                                ' to CDate, so text that is not a date ends the import through
                                ' err_Trap.
                                Case 92 'Possible Opt Out ref
                                    strHold = Trim(strHold)
                                    If strHold = "" Then

                                    Else
                                        .OptoutRef = CDate(strHold)

                                    End If
                                ' A worker postponement date that parses is stored, and one later
                                ' than the default column value also clears NoPostponement. For a
                                ' matched employee, a blank cell or NO changes nothing. Column 101
                                ' runs later and can set NoPostponement again.
                                Case 93 'No Postponement
                                    strHold = Trim(strHold)
                                    If strHold = "" Or strHold = "NO" Then
                                        If blnNewTaxCode Then
                                            .NoPostponement = True
                                        End If
                                    Else
                                        If IsDate(strHold) Then
                                            .WorkerPostponeDate = CDate(strHold)
                                            If .WorkerPostponeDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                                                .NoPostponement = False
                                            End If
                                        Else
                                            blnOutput = True
                                            strEmpTaxCode = "Worker Postponement Date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                Case 94 'EJ Postponement
                                    strHold = Trim(strHold)
                                    If strHold = "" Then

                                    ElseIf IsDate(strHold) Then
                                        .EJPostponementDate = CDate(strHold)
                                    Else
                                        blnOutput = True
                                        strEmpTaxCode = "EJ Postponement Date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                ' Excluded from AE, Active AE Pension, Already in Qualifying
                                ' Scheme, Apply Director NI Rules and Old Payroll ID Unknown take
                                ' YES or NO in any case; a blank cell keeps the stored flag.
                                Case 95 'Excluded from AE
                                    strHold = Trim(strHold)
                                    If UCase(Trim(strHold)) = "NO" Then
                                        .ExludedFromAE = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        .ExludedFromAE = True
                                    ElseIf strHold = "" And blnNewTaxCode Then
                                        .ExludedFromAE = False
                                    ElseIf Trim(strHold) = "" And blnNewTaxCode = False Then

                                    End If
                                ' AE category and student loan plan type take any text IsNumeric
                                ' accepts, converted with CLng; other text keeps the stored value.
                                Case 96 'AE Category
                                    strHold = Trim(strHold)
                                    If Trim(strHold) = "" And blnNewTaxCode Then
                                        .AECategory = 0
                                    ElseIf IsNumeric(strHold) Then
                                        .AECategory = CLng(strHold)
                                    End If
                                Case 97 'Active AE Pension
                                    strHold = Trim(strHold)
                                    If UCase(Trim(strHold)) = "NO" Then
                                        .ActiveAEPension = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        .ActiveAEPension = True
                                    ElseIf strHold = "" And blnNewTaxCode Then
                                        .ActiveAEPension = False
                                    ElseIf Trim(strHold) = "" And blnNewTaxCode = False Then

                                    End If
                                Case 98 'Already in Qualifying Scheme
                                    strHold = Trim(strHold)
                                    If UCase(Trim(strHold)) = "NO" Then
                                        .AlreadyInQualifyingScheme = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        .AlreadyInQualifyingScheme = True
                                    ElseIf strHold = "" And blnNewTaxCode Then
                                        .AlreadyInQualifyingScheme = False
                                    ElseIf Trim(strHold) = "" And blnNewTaxCode = False Then

                                    End If
                                Case 99 'Date Emp Last Opted Out
                                    strHold = Trim(strHold)
                                    If strHold = "" Then

                                    ElseIf IsDate(strHold) Then
                                        .DateEmpLastOptedOut = CDate(strHold)
                                    Else
                                        blnOutput = True
                                        strEmpTaxCode = "Date Emp Last Opted Out is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                Case 100 'Student Loan Plan Type
                                    strHold = Trim(strHold)
                                    If Trim(strHold) = "" And blnNewTaxCode Then
                                        .enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1
                                    ElseIf IsNumeric(strHold) Then
                                        .enmStudentLoanPlanType = CLng(strHold)
                                    End If
                                ' This second NoPostponement column runs after column 93, so a YES
                                ' or NO here decides the flag.
                                Case 101 'No Postponement
                                    strHold = Trim(strHold)
                                    If UCase(Trim(strHold)) = "NO" Then
                                        .NoPostponement = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        .NoPostponement = True
                                    ElseIf strHold = "" And blnNewTaxCode Then

                                    ElseIf Trim(strHold) = "" And blnNewTaxCode = False Then

                                    End If
                                ' Columns 102 to 105 treat a blank cell differently from the
                                ' earlier date columns: it resets the stored date to the sentinel.
                                ' Column 104 writes the same last-opted-out date as column 99 and
                                ' runs later, so its value, or the reset from a blank cell, wins.
                                Case 102 'Enrolment Date BFwd.
                                    strHold = Trim(strHold)
                                    If strHold = "" Then
                                        .BFAlreadyPayingIntoAEScheme = #1/1/1800#
                                    ElseIf IsDate(strHold) Then
                                        .BFAlreadyPayingIntoAEScheme = CDate(strHold)
                                    Else
                                        blnOutput = True
                                        strEmpTaxCode = "Enrolment Date BF is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                Case 103 'Date Postponement Ends
                                    strHold = Trim(strHold)
                                    If strHold = "" Then
                                        .EmpPostponementEndDate = #1/1/1800#
                                    ElseIf IsDate(strHold) Then
                                        .EmpPostponementEndDate = CDate(strHold)
                                    Else
                                        blnOutput = True
                                        strEmpTaxCode = "Postponenment Date BF is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                Case 104 'Last Opt Out Date
                                    strHold = Trim(strHold)
                                    If strHold = "" Then
                                        .DateEmpLastOptedOut = #1/1/1800#
                                    ElseIf IsDate(strHold) Then
                                        .DateEmpLastOptedOut = CDate(strHold)
                                    Else
                                        blnOutput = True
                                        strEmpTaxCode = "Last Opt Out Date BF is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                Case 105 'Date Pension Contributions Ceased
                                    strHold = Trim(strHold)
                                    If strHold = "" Then
                                        .DateEmpCeasedContribs = #1/1/1800#
                                    ElseIf IsDate(strHold) Then
                                        .DateEmpCeasedContribs = CDate(strHold)
                                    Else
                                        blnOutput = True
                                        strEmpTaxCode = "Pension End Date BF is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                    End If
                                Case 106 'Apply Director NI Rules
                                    strHold = Trim(strHold)
                                    If UCase(Trim(strHold)) = "NO" Then
                                        .ApplyDirectorNIRules = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        .ApplyDirectorNIRules = True
                                    ElseIf strHold = "" And blnNewTaxCode Then
                                        .ApplyDirectorNIRules = False
                                    End If
                                ' Taxable benefits to date must be numeric; a blank cell keeps the
                                ' stored figure.
                                Case 107 'Taxable Benefits YTD
                                    strHold = Trim(strHold)
                                    If Len(strHold) > 0 Then
                                        If IsNumericNet(strHold) Then
                                            .TaxableBenefitsYTD = CDbl(strHold)
                                        Else
                                            blnEmployeeAddressError = True
                                            blnOutput = True
                                            strEmpTaxCode = "Taxable benefits YTD is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                        End If
                                    End If
                                Case 108 'Old Payroll ID Unknown
                                    strHold = Trim(strHold)
                                    If UCase(Trim(strHold)) = "NO" Then
                                        .OldPayrollIDUnknown = False
                                    ElseIf UCase(Trim(strHold)) = "YES" Then
                                        .OldPayrollIDUnknown = True
                                    ElseIf strHold = "" And blnNewTaxCode Then
                                        .OldPayrollIDUnknown = False
                                    End If
                            End Select
                        End With
                    End If

                    ' Every column of a matched row adds one audit entry, whether or not the value
                    ' changed. The entry records the column description or message, and strHold as
                    ' it stands after the case, which some cases rewrite. The entries reach the
                    ' database only after the row is finished.
                    If blnRecordExists Then
                        objAudit = New clsAudit
                        objAudit = objAudits.Add()
                        With objAudit
                            ' A missing employee or company key is recorded in the audit as -1.
                            If (objEmpComp.PKEmployee = 0) Or (objEmpComp Is Nothing) Then
                                .FKEmployee = -1
                            Else
                                .FKEmployee = objEmpComp.PKEmployee
                            End If
                            If objEmpComp.FKCompany = 0 Then
                                .FKCompany = -1
                            Else
                                .FKCompany = objEmpComp.FKCompany
                            End If
                            ' Audit dates use the day the import started.
                            .DateChanged = FormatString(dtmDates, "dd/MM/yyyy")
                            .ChangeDescription = strEmpTaxCode
                            .NewValue = strHold
                        End With
                    End If

                    ' The used field and its separator are cut off the line. After a quoted field,
                    ' intCommaPosition points just past the closing quote. When no separator was
                    ' found the line is emptied, so the remaining columns read as blank.
                    If intCommaPosition > 0 Then
                        strLine = Mid(strLine, (intCommaPosition + 1))
                    Else
                        strLine = ""
                    End If
                    ' The description is cleared so that the next column's audit does not inherit
                    ' it.
                    strEmpTaxCode = ""
                Next 'This loop will process another one of the seperated fields in the csv file for this record
                ' After all columns are read, a row is rejected if it has P45 gross pay but no
                ' last pay period, or else no P45 tax code. It gets an audit entry, is not saved,
                ' and is counted with the rows not found. Changes already written during the
                ' column loop stay, such as bank records, P46 declarations and previous-employment
                ' updates.
                If dblP45GP > 0 And lngLastPayPeriod = 0 Then
                    objAudit = New clsAudit
                    objAudit = objAudits.Add()
                    With objAudit
                        If (objEmpComp.PKEmployee = 0) Or (objEmpComp Is Nothing) Then
                            .FKEmployee = -1
                        Else
                            .FKEmployee = objEmpComp.PKEmployee
                        End If
                        If objEmpComp.FKCompany = 0 Then
                            .FKCompany = -1
                        Else
                            .FKCompany = objEmpComp.FKCompany
                        End If
                        .DateChanged = FormatString(dtmDates, "dd/MM/yyyy")
                        .ChangeDescription = "Last Pay Period not entered when P45GP figure is present."
                    End With
                    blnRecordExists = False
                ElseIf dblP45GP > 0 And strEmpCode = "" Then
                    objAudit = New clsAudit
                    objAudit = objAudits.Add()
                    With objAudit
                        If (objEmpComp.PKEmployee = 0) Or (objEmpComp Is Nothing) Then
                            .FKEmployee = -1
                        Else
                            .FKEmployee = objEmpComp.PKEmployee
                        End If
                        If objEmpComp.FKCompany = 0 Then
                            .FKCompany = -1
                        Else
                            .FKCompany = objEmpComp.FKCompany
                        End If
                        .DateChanged = FormatString(dtmDates, "dd/MM/yyyy")
                        .ChangeDescription = "Tax Code not entered when P45GP figure is present."
                    End With
                    blnRecordExists = False
                End If


                If blnRecordExists Then

                    ' An employee already marked as Sent on the portal is moved to SendAndUpdate
                    ' before the save.
                    If objEmpComp.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                        objEmpComp.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End If
                    ' Pay-history and previous-employment work follows only a successful employee
                    ' update. A failed update is counted neither as complete nor as not found.
                    If gobjVELRERIX.TorteTecUpdateEntity("employee", objEmpComp) Then 'commit record
                        lngRecordsComplete = lngRecordsComplete + 1
                        objPayHistorys = New clsPayHistorys
                        ' The first pay-history row whose start date equals the held pay date is
                        ' updated. Salary and rate are written only when above 0, and the salaried
                        ' flag only when column 26 gave YES or NO.
                        If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", objEmpComp.PKEmployee, objPayHistorys, "") Then
                            For Each objPayHistory In objPayHistorys.CollectionObj
                                If objPayHistory.StartDate = dtmHoldPayDate Then
                                    If strSalariedTaxCode = "YES" Then
                                        objPayHistory.Salaried = True
                                    ElseIf strSalariedTaxCode = "NO" Then
                                        objPayHistory.Salaried = False
                                    End If
                                    If dblHoldSalary > 0 Then
                                        objPayHistory.Salary = dblHoldSalary
                                    End If
                                    If dblHoldPayRate > 0 Then
                                        objPayHistory.PayRate = dblHoldPayRate
                                    End If
                                    ' Hours are replaced only where the pay history already has
                                    ' hours above 0 and the row gives hours above 0. The rate is
                                    ' then recalculated from salary and the new hours, overriding
                                    ' any imported rate: a salary of
                                    ' 26000 over 40 hours gives 650.00.
                                    If objPayHistory.StdHours > 0 And dblHoldStdHours > 0 Then
                                        objPayHistory.StdHours = dblHoldStdHours
                                        objPayHistory.PayRate = FormatString(objPayHistory.Salary / objPayHistory.StdHours, "################0.00")
                                    End If
                                    If gobjVELRERIX.TorteTecUpdateEntity("PayHistory", objPayHistory) Then
                                        blnPayHistUpdated = True
                                    End If
                                    Exit For
                                End If
                            Next
                            ' When no pay-history row was updated, because none matched the held
                            ' date or the update failed, a new one is inserted. It is built from
                            ' the held values for the employee loaded at column 1.
                            If blnPayHistUpdated = False Then
                                InsertPayHistory(dblHoldSalary, _
                                                 dblHoldPayRate, _
                                                 dblHoldStdHours, _
                                                 dtmHoldPayDate, _
                                                 objEmpComps(objEmpComps.Count).PKEmployee, _
                                                 strSalariedTaxCode, _
                                                 objEmpComps(objEmpComps.Count).CalculationType, _
                                                 objEmpComps(objEmpComps.Count).FKLUPayFrequency)
                            End If
                            ' A new previous-employment record is inserted only when P45 gross pay
                            ' was imported and column 34 or 35 found no existing record; P11 tax
                            ' starts equal to the P45 tax.
                            If dblP45GP > 0 And blnFullP45Data Then
                                objPreviousEmployment = New clsPreviousEmployment
                                With objPreviousEmployment
                                    .FKEmployee = objEmpComps(1).PKEmployee
                                    .P45Tax = dblP45Tax
                                    .P11Tax = dblP45Tax
                                    .P45GP = dblP45GP
                                    ' The cached (None) key is used when no district number was
                                    ' imported. Otherwise the districts are searched for the
                                    ' imported number, and the (None) key is cached along the way.
                                    ' The (None) key is the fallback when nothing matches: for an
                                    ' imported 123 with no such district, the record gets the
                                    ' (None) key.
                                    If lngTaxDistFK > 0 And strTaxDistrict.Length = 0 Then
                                        .FKTaxDistrict = lngTaxDistFK
                                    Else
                                        objTaxDistricts = New clsTaxDistricts
                                        If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgfNone, objTaxDistricts) Then
                                            For Each objTaxDistrict In objTaxDistricts.CollectionObj
                                                If objTaxDistrict.TaxDistrict = strTaxDistrict Then
                                                    .FKTaxDistrict = objTaxDistrict.PKTaxDistrict
                                                    Exit For
                                                Else
                                                    If objTaxDistrict.Description = "(None)" Then
                                                        lngTaxDistFK = objTaxDistrict.PKTaxDistrict
                                                    End If
                                                End If
                                            Next
                                        End If
                                        If .FKTaxDistrict < 1 Then
                                            .FKTaxDistrict = lngTaxDistFK
                                        End If
                                    End If
                                    ' dtmDateLeft is a Date, so when column 79 was blank, the
                                    ' sentinel from the per-row reset is what gets copied.
                                    If IsDate(dtmDateLeft) Then
                                        .DateLeft = dtmDateLeft
                                    End If
                                    .TaxCode = strEmpCode
                                    .CumulativeTaxBasis = blnTaxBasis
                                    .StudentLoan = blnStudentLoan
                                    .TaxRef = strTaxRef
                                    .Weekly = blnWeeklyPayrollFrequency
                                    .NoPayUntilApril = blnNoPayUntilApril
                                    .LastPayPeriod = lngLastPayPeriod
                                    ' P45Check is given the tax code, period type, gross pay, last
                                    ' pay period and current company, and it fills dblCalcP45Tax.
                                    ' When that figure differs from the imported P45 tax, P11 tax
                                    ' takes the calculated value.
                                    P45Check(dblCalcP45Tax, vblnP45CheckUsePreBudgetTaxRates, .TaxCode, strSCONPayPeriodType, .P45GP, .LastPayPeriod, gobjGlobalData.CurrentCompany.PKCompany)
                                    If dblCalcP45Tax = .P45Tax Then

                                    Else
                                        .P11Tax = dblCalcP45Tax
                                    End If
                                End With
                                blnDBUpdated = gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", objPreviousEmployment)

                            End If
                        End If
                    End If
                Else
                    lngRecordsNotFound = lngRecordsNotFound + 1
                End If

                ' The progress bar moves on for every data row, saved or not.
                prgEmployeeImport.Value = prgEmployeeImport.Value + 1
                ' This row's audits are inserted one at a time. The collection is then replaced,
                ' so each entry is written only once.
                For x As Integer = 1 To objAudits.Count
                    If gobjVELRERIX.TorteTecInsertEntity("Audit", objAudits.Item(x)) Then
                        blnTransfer = True 'Flag indicates an audit has been written to the database.
                    End If
                Next

                objAudits = New clsAudits
                strHold = strLine
                ' Held pay values and the pay-history flag are cleared so they cannot reach the
                ' next employee.
                dblHoldPayRate = 0
                strSalariedTaxCode = ""
                dblHoldSalary = 0
                dtmHoldPayDate = #1/1/1800# 'This will allow employees with no Pay date (M code) to be seen in the list of anomalies.
                dblHoldStdHours = 0
                blnPayHistUpdated = False
            End While
        End With
        lblInfo.Text = lngRecordsComplete & " Employees Updated. " & vbCrLf & lngRecordsNotFound & " Employees not found."
        fileReader.Close()
        fileReader.Dispose()
        fileReader = Nothing
        ' The processed file is archived in its own folder, where the folder is the text before
        ' the file name. The copy's name holds the company name when the all-companies search is
        ' off, then a timestamp. Copy overwrites any file with that name, and the original is then
        ' deleted.
        If System.IO.File.Exists(lblDestination.Text) Then
            strField = lblDestination.Text
            strStaffNo = GetFileNameFromFileSpec(strField)
            intCommaPosition = InStr(1, strField, strStaffNo)
            strHold = LeftString(strField, (intCommaPosition - 1))
            If Not blnSearchAllCos Then
                strEmpCode = strHold & gobjGlobalData.CurrentCompany.CompanyName & " Employee Update " & FormatString(Now, "dd-mm-yyyy mm-hh") & ".csv"
                System.IO.File.Copy(strField, strEmpCode, True)
                System.IO.File.Delete(strField)
            Else
                strEmpCode = strHold & "Employee Update " & FormatString(Now, "dd-mm-yyyy mm-hh") & ".csv"
                System.IO.File.Copy(strField, strEmpCode, True)
                System.IO.File.Delete(strField)
            End If
        End If
        ' The anomalies report opens only when at least one audit row was inserted. It is given
        ' company -1, the import day at both ends of its date range, and the selection code from
        ' BuildReportSelectionCode.
        If blnTransfer Then
            gObjReportValues = New clsReportValues
            With gObjReportValues
                .ReportId = 121
                .CompanyId = -1
                If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee Then
                    .CompanyName = "All Companies anomalies"
                Else
                    .CompanyName = "Employee Update anomalies"
                End If
                .PrintPreview = True
                .CSVEmpImport = True
                .DateFrom = FormatString(dtmDates, "dd/mm/yyyy")
                .DateTo = FormatString(dtmDates, "dd/mm/yyyy")
                .SelectionCode = BuildReportSelectionCode()
            End With
            InitReport(gObjReportValues, Nothing)
            gObjReportValues = Nothing
            objAudits = Nothing
        End If
        ' The progress bar is hidden and the last recorded database result is returned.
        prgEmployeeImport.Visible = False
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Return blnResult
' The error is raised again to the caller, with its source renamed when it came from NORSAVEL.
' Rows saved before the error are not undone here, and the file is not archived.
err_Trap:
        ' The reader is closed so that the file is not left open when the error goes back to the
        ' caller.
        If fileReader IsNot Nothing Then fileReader.Close()
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.CSVEmployeeImportForAllCompanies"
            End If
            ' The original error number and description are kept.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


End Class
