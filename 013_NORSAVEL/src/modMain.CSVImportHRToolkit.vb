' Imports an employee CSV file into the current company, turning each data row of 28
' comma-separated columns into a new or updated employee record plus a pay history entry, and
' writing each problem found as a pay anomaly record. Lookup collections for titles, pay
' frequencies, NI codes, payroll statuses, payment methods, departments, locations, divisions and
' the company's employees are loaded first, so column values can be resolved to keys. The column
' handlers run in column order and share the function's locals, so later columns depend on values
' set by earlier ones. Afterwards it shows totals, archives the file under a timestamped name and
' refreshes the main form.
Imports System.IO
Imports VELRERIX

Partial Module modMain

    ''' <summary>
    ''' Returns mblnSuccess as last assigned, which is the result of whichever purge, insert or
    ''' anomaly call ran most recently, so True does not mean every call succeeded. An early exit
    ''' for a missing file returns the Boolean default of False. The progress bar is sized from the
    ''' file's line count and stepped once per processed row; the label shows the row being
    ''' processed and finally the totals.
    ''' </summary>
    Public Function CSVImportHRToolkit(ByVal vstrFilePath As String, ByRef rprgEmployeeImport As System.Windows.Forms.ProgressBar, ByRef rlblInfo As System.Windows.Forms.Label) As Boolean
        'This procedure will use the HR Toolkit CSV file to format the Data for validation and for Employee objects to be created
        'The CSV file is formatted in a string and checked the data is correct - records are stored in objects and then
        'inserted to the database when all records are verified

        Dim mstrLine As String = ""
        Dim mintCSVField As Integer
        ' Counts every line of the file, heading included, during the counting pass and becomes
        ' the progress bar maximum.
        Dim mintOutputPos As Integer
        Dim mstrOutputField As String
        Dim mobjEmployee As New clsEmployee
        Dim mobjEmployees As New clsEmployees
        Dim mobjEmployeesForCompanys As New clsEmployeesForCompanys
        Dim mobjLUTitles As New clsLUTitles
        Dim mobjLUTitle As New clsLUTitles
        Dim mobjLUTitleItem As clsLUTitle
        ' Holds the text of the most recent anomaly raised by a column; the per-column anomaly
        ' insert after each column writes whatever this holds.
        Dim mstrTextTALMEVIK As String = ""
        Dim mstrInsertAtt As String
        Dim mobjLUPayFrequencys As New clsLUPayFrequencys
        Dim mobjDepartments As New clsDepartments
        Dim mstrBasicPayFrequency As String = ""
        Dim mobjDivisions As New clsDivisions
        Dim mobjLocations As New clsLocations
        Dim mstrDirectory As String = ""
        Dim mstrNewFileName As String = ""
        Dim mstrFolder As String = ""
        Dim mstrFileName As String = ""
        Dim mstrStaffNoNew As String = ""
        Dim mstrStaffNoOld As String = ""
        Dim mstrSalaried As String = ""
        Dim mobjPayHistorys As New clsPayHistorys
        Dim mobjPayHistory As clsPayHistory
        Dim mstrInfoText As String = ""
        Dim mstrSurname As String = ""
        Dim mstrForename As String = ""
        ' Keeps the last anomaly text raised in the row, used to build the message when the row is
        ' rejected.
        Dim mstrAnomalyText As String = ""
        Dim mstrEmployeeName As String = ""
        Dim mstrStaffNo As String = ""
        Dim mstrMessageText As String
        ' Position of the comma that ends the current field, or for a quoted field the character
        ' after its closing quote; zero means the field runs to the end of the remaining text.
        Dim mintFilePos As Integer
        Dim mstrFileField As String
        Dim mdblPayRate As Double
        Dim mdtmPayDate As Date
        Dim mdblSalary As Double
        Dim mdblStdHours As Double
        ' True means the row has a blocking error: it is counted as invalid and is not written to
        ' the database. It is reset to False at the start of every row and is only ever raised,
        ' never cleared, by the column handlers.
        Dim mblnValidEmployee As Boolean
        ' True when the staff number was not found among the company's employees, so a new
        ' employee object with defaults is being built; many columns default blanks or reject
        ' values only in that case and keep stored values otherwise.
        Dim mblnNewEmployee As Boolean
        Dim mblnEmployeeExists As Boolean
        ' When True, both the per-column anomaly inserts and the end-of-row invalid anomaly are
        ' skipped.
        Dim mblnExitEmployee As Boolean
        ' Set by any column that truncates, defaults or rejects a value; it is reset before every
        ' column and causes one anomaly insert for that column. On its own it does not reject the
        ' row.
        Dim mblnComposite As Boolean
        Dim mblnDeceased As Boolean
        Dim mblnLeaveFlag As Boolean
        ' True only until the heading line has been skipped on the first iteration of the
        ' processing loop.
        Dim mblnFlag As Boolean
        Dim mblnSuccess As Boolean
        ' Set when an existing pay history row for the pay date was updated, which prevents a new
        ' pay history row from being inserted for that employee; reset at the end of each row.
        Dim mblnProgressBar As Boolean
        Dim mlngRowsCreated As Integer
        Dim mlngRowsUpdated As Integer
        Dim mlngRowsInvalid As Integer
        Dim mlngLoop As Long
        Dim mintLoop As Integer
        Dim mintChar As Integer
        Dim mintFKTitleMr As Integer
        Dim mintFKTitleMrs As Integer
        Dim mintFieldPos As Integer
        Dim mFKLUTitle As Integer
        Dim mFKLocation As Integer
        Dim mFKDepartment As Integer
        Dim mFKDivision As Integer
        Dim mFKLUVPDBName As Integer
        Dim mFKLUPaymentMethod As Integer
        Dim mFKLUPayFrequency As Integer
        Dim mintFKLUNICode As Long
        Dim mobjLUPayrollStatuss As New clsLUPayrollStatuss
        Dim mobjLUPaymentMethods As New clsLUPaymentMethods
        Dim mobjBankAccounts As New clsBankAccounts
        Dim mobjLUBanks As New clsLUBanks
        Dim mobjLUBanks2 As New clsLUBanks
        Dim mobjBankAccount As New clsBankAccount
        Dim mobjLUNICodes As New clsLUNICodes
        ' Stays True unless the error handler sees error number 57; the original file is deleted
        ' after archiving only while this is True.
        Dim mblnFileMsgDisplay As Boolean = True

        ' Any runtime error jumps to ErrorHandler, which either resumes at the next statement for
        ' error 57 or closes the reader and raises the error again to the caller.
        On Error GoTo ErrorHandler

        Dim mcolRecords As New Collection
        ' Today's date is captured once, so every row with a blank pay date gets the same value,
        ' and the later pay-history comparison against that default sees equal values.
        Dim mdtmToday As Date = Today

        mblnSuccess = True
        mblnValidEmployee = False

        'Remove Duplicate Anomalies for the Company so as not have duplicate anomalies for TorteTec
        mblnSuccess = gobjVELRERIX.TorteTecPurgeAnomalies(gobjGlobalData.CurrentUser.PKUser, mlngLoop)

        'Change the cursor to the hourglass symbol to indicate processing
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Stop if not available
        If Len(Dir(vstrFilePath, FileAttribute.Normal)) = 0 Then
            ' When Dir finds no matching normal file the cursor is restored, a warning shown and
            ' the function exits before any lookups are loaded; anomalies have already been purged
            ' by this point.
            Cursor.Current = Cursors.Arrow   ' Change cursor to normal
            mstrMessageText = "Employee CSV file does not exist."
            DisplayWarningMessage(mstrMessageText)
            Exit Function
        End If
        Dim objReader As System.IO.StreamReader
        ' Opening and closing the file straight away makes a file that exists but cannot be opened
        ' fail here, through the error handler, before the lookup collections are loaded and
        ' before the progress bar is touched.
        objReader = File.OpenText(vstrFilePath)

        objReader.Close()
        objReader.Dispose()
        objReader = Nothing

        'Get LookUp Object of Titles
        SelectLUTitleRecords(mobjLUTitles)

        'Store the keys of the Mr and Mrs titles
        For Each mobjLUTitleItem In mobjLUTitles.CollectionObj
            ' The keys for Mr and Mrs are cached so column 6 can switch a new female employee from
            ' the defaulted Mr to Mrs; matching is on the title text exactly as stored in the
            ' lookup.
            If mobjLUTitleItem.Title = "Mr" Then
                mintFKTitleMr = mobjLUTitleItem.PKLUTitle
            ElseIf mobjLUTitleItem.Title = "Mrs" Then
                mintFKTitleMrs = mobjLUTitleItem.PKLUTitle
            End If
        Next

        ' These collections are loaded once before the loop and passed to the Identify functions
        ' used by column 18, column 27 and the new-employee NI code default.
        SelectLUPayFrequencyRecords(mobjLUPayFrequencys)
        SelectLUNICodeRecords(mobjLUNICodes)
        SelectLUPayrollStatusRecords(mobjLUPayrollStatuss)

        'Select the Employees to accommodate the comparison
        mobjEmployeesForCompanys = New clsEmployeesForCompanys
        ' The company's employees are loaded once and searched by staff number for every row in
        ' column 1, which decides between update and insert.
        mblnSuccess = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, True, mobjEmployeesForCompanys)
        SelectDepartmentRecordsByCompany(mobjDepartments, gobjGlobalData.CurrentCompany.PKCompany)
        SelectLocationRecordsforCompany(mobjLocations, gobjGlobalData.CurrentCompany.PKCompany)
        SelectDivisionRecordsforCompany(mobjDivisions, gobjGlobalData.CurrentCompany.PKCompany)
        SelectLUPaymentMethodRecords(mobjLUPaymentMethods)

        'Read through csv file get number of lines
        objReader = File.OpenText(vstrFilePath)
        ' The first full read only counts lines so the progress bar can be given a maximum before
        ' processing; the reader is then closed and reopened so processing starts again from the
        ' top.
        Do While objReader.EndOfStream = False
            mstrFileField = objReader.ReadLine()
            mintOutputPos = mintOutputPos + 1
        Loop

        With rprgEmployeeImport
            .Minimum = 0
            .Maximum = mintOutputPos
            .Value = 0
            .Visible = True
        End With

        objReader.Close()
        objReader.Dispose()
        objReader = Nothing

        'Read through csv file processing
        objReader = File.OpenText(vstrFilePath)
        ' Processing pass: each iteration of the Do loop handles one line, first running a
        ' pre-pass over it, then walking its 28 columns, then writing or rejecting the employee,
        ' and finally resetting the per-row pay values.
        With objReader
            mblnFlag = True
            Do While objReader.EndOfStream = False
                'Reset Employee Valid Flag before any processing
                mblnValidEmployee = False
                'Only pass the heading line with Fields
                If mblnFlag = True Then
                    ' On the first iteration the heading line is read and discarded, and the first
                    ' data line is read in the same iteration so no data row is lost.
                    mblnFlag = False
                    mstrFileField = objReader.ReadLine()
                    If objReader.EndOfStream = False Then
                        mstrFileField = objReader.ReadLine()
                    Else
                        'Only Headings
                    End If
                Else
                    mstrFileField = objReader.ReadLine()
                End If

                ' A copy of the line goes to mstrLine for the pre-pass, while mstrFileField is
                ' consumed field by field in the main pass below.
                mstrLine = mstrFileField

                ' Pre-pass over the same line through GetNextStr: columns 1, 3 and 4 are combined
                ' into a name string and the raw text of columns 21 and 27 is kept, before the
                ' main pass changes anything.
                For mintCSVField = 1 To 28
                    mstrOutputField = GetNextStr(mstrLine, ",")
                    Select Case mintCSVField           'Charfield
                        Case 1
                            mstrSurname = mstrOutputField
                        Case 3
                            mstrSurname = mstrSurname + " " + mstrOutputField
                        Case 4
                            mstrSurname = mstrSurname + ", " + mstrOutputField
                            mstrForename = mstrOutputField
                        Case 21
                            ' This raw value remains in mstrSalaried when column 21 in the main
                            ' pass is neither blank for a new employee nor a recognised yes or no.
                            mstrSalaried = mstrOutputField          'Boolean
                        Case 27
                            mstrBasicPayFrequency = mstrOutputField
                    End Select
                Next mintCSVField


                'Read Fields from mstrFileField translate from Field to Column
                For mintCSVField = 1 To 28
                    'Reset Composite flag for Insert C or Update U
                    mblnComposite = False
                    'Reset mstrOutputField
                    mstrOutputField = ""
                    ' Whether a field is quoted is decided only by the first character of the
                    ' remaining text; leading spaces are not skipped, so a space before the quote
                    ' makes it an unquoted field.
                    mstrInsertAtt = Left(mstrFileField, 1)
                    'Find next target
                    mintFilePos = InStr(1, mstrFileField, ",")
                    'Isolate Column for Staff Number
                    If mintFilePos > 0 Then
                        ' Unquoted field: everything before the first comma. Example: remaining
                        ' text 123,Mr,Smith gives 123 with mintFilePos 4, and after the column the
                        ' remainder becomes Mr,Smith.
                        mstrOutputField = Left(mstrFileField, mintFilePos - 1)
                    Else
                        ' No comma left means this is the last field of the line; mintFilePos
                        ' stays 0 so the remainder is emptied afterwards and any later columns
                        ' read as empty strings.
                        mstrOutputField = mstrFileField
                    End If
                    If mstrInsertAtt = """" Then
                        ' A quoted field with no comma after it is the last field; it is taken
                        ' whole and only has its quote characters removed.
                        If mintFilePos = 0 Then
                        Else
                            ' Quoted field: it ends at the next double quote after the first
                            ' character, and mintFilePos moves past that quote so a comma inside
                            ' the quotes is not treated as a separator. Example: "Smith, Jr",Mr
                            ' has its closing quote at 11, giving field "Smith, Jr" and
                            ' mintFilePos 12, the comma.
                            mintFilePos = InStr(2, mstrFileField, """")
                            If mintFilePos > 0 Then
                                mstrOutputField = Left(mstrFileField, mintFilePos)
                                mintFilePos = mintFilePos + 1
                            End If
                        End If
                        ' Every double-quote character is removed from a quoted field, so the
                        ' stored value never contains quotes.
                        mstrOutputField = Replace(mstrOutputField, """", "")
                    End If

                    'Validate the Data type, length and format

                    Select Case mintCSVField
                        ' Column 1 is the staff number, the key deciding whether the row updates
                        ' an existing employee or builds a new one; it runs first in every row, so
                        ' that decision is in place before any other column is handled.
                        Case 1 'StaffNo

                            'This is the Key field
                            mstrOutputField = Trim(mstrOutputField)
                            ' Cleared per row before the staff number is examined.
                            mblnExitEmployee = False
                            'Key field invalid insert anomaly with employee details if present
                            If mblnValidEmployee = True Then
                                mlngRowsInvalid = mlngRowsInvalid + 1

                                'Go to QuickGold Employee table to provide employee details in the Anomaly
                                'No need to check for an error on retrieval as the record exists
                                If mobjEmployee Is Nothing Then
                                    mstrEmployeeName = ""
                                    mstrStaffNo = ""
                                Else
                                    mstrEmployeeName = mobjEmployee.Surname +
                                                               " " + mobjEmployee.Forenames
                                    mstrStaffNo = mobjEmployee.StaffNo
                                End If

                                'Insert the anomaly
                                mblnSuccess = InsertReportPayAnomalyRecord(mstrEmployeeName,
                                                                           mstrStaffNo, "***** EMPLOYEE " & mstrOutputField & " " & mstrTextTALMEVIK,
                                                                           gobjGlobalData.CurrentCompany.CompanyName,
                                                                           gobjGlobalData.CurrentCompany.ClientNumber)
                                mblnExitEmployee = True
                                Exit For
                            End If
                            'First check the company employees for the staff_number collection
                            'and set mblnEmployeeExists if the employee is in the collection of TorteTec employees
                            mblnEmployeeExists = IdentifyEmployeeRecordByStaffNo(mstrOutputField, mobjEmployeesForCompanys, mintLoop, mblnDeceased)
                            If mintLoop > 0 Then
                                mblnEmployeeExists = True
                            End If

                            'If existing employee continue
                            If mblnEmployeeExists Then
                                'If employee is a member of Company collection then select the employee object for later use
                                mblnNewEmployee = False
                                ' A fresh collection is loaded for the key and its first item
                                ' becomes the working employee that every later column writes
                                ' into; this collection is also used at the end of the row to
                                ' supply the employee key for a new pay history entry.
                                mobjEmployees = New clsEmployees
                                If gobjVELRERIX.TorteTecSelectEntity("Employee", mintLoop, mobjEmployees) Then
                                    mobjEmployee = mobjEmployees.Item(1)
                                End If
                            Else
                                'Create a new employee object and initialize re-usable Fields
                                mobjEmployee = New clsEmployee
                                With mobjEmployee
                                    ' New employees get the same fixed placeholder date in each
                                    ' date field listed here, the placeholder the function also
                                    ' uses for other unset dates and for the pay date reset at the
                                    ' end of each row.
                                    .PayDate = #1/1/1800#
                                    .LockedDate = #1/1/1800#
                                    .CreationDate = Today
                                    .ModificationDate = #1/1/1800#
                                    .P45EnteredDate = #1/1/1800#
                                    .P453Received = #1/1/1800#
                                    .P46Received = #1/1/1800#
                                    .NewTaxCodeEffectiveDate = #1/1/1800#
                                    .SLoanStopDate = #1/1/1800#
                                    .EffectiveDateOfCurrentTaxCode = #1/1/1800#
                                    ' Gives the new employee an 8-character value from
                                    ' GenerateRandomString.
                                    .IRPRNumber = GenerateRandomString(8, True)
                                    'Include employee with default Company details
                                    .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
                                    ' Location, department and division are first resolved with an
                                    ' empty name to give the company default; columns 25 and 26
                                    ' may replace the department and location later in the same
                                    ' row.
                                    IdentifyLocationRecord("", mobjLocations, mFKLocation, gobjGlobalData.CurrentCompany.PKCompany)
                                    .FKLocation = mFKLocation
                                    IdentifyDepartmentRecord("", mobjDepartments, mFKDepartment, gobjGlobalData.CurrentCompany.PKCompany)
                                    .FKDepartment = mFKDepartment
                                    IdentifyDivisionRecord("", mobjDivisions, mFKDivision, gobjGlobalData.CurrentCompany.PKCompany)
                                    .FKDivision = mFKDivision
                                    ' The VPDB name key is assigned only when the lookup succeeds;
                                    ' otherwise the value already on the new object remains.
                                    If gobjVELRERIX.TorteTecSelectPrimaryKeyNone("LUVPDBName", gobjGlobalData.CurrentCompany.PKCompany, mFKLUVPDBName) Then
                                        .FKLUVPDBName = mFKLUVPDBName
                                    End If

                                    'Set Default payment method to "Cash"

                                    If IdentifyLUPaymentMethodRecord("Cash", mobjLUPaymentMethods, mFKLUPaymentMethod) Then
                                        ' The Cash payment method is assigned only when that
                                        ' lookup succeeds.
                                        .FKLUPaymentMethod = mFKLUPaymentMethod
                                    End If

                                    'Set Default payment mode to BACS 
                                    .QPayMode = True

                                    'Add default Bank Account into the database for the Employee
                                    mobjBankAccount = New clsBankAccount
                                    ' A bank account with bank key 1 is inserted for each new
                                    ' employee while column 1 is processed, before the remaining
                                    ' columns are validated, so a row that is later rejected has
                                    ' still created this account.
                                    mobjBankAccount.FKLUBank = 1
                                    mblnSuccess = gobjVELRERIX.TorteTecInsertEntity("BankAccount", mobjBankAccount)

                                    'Retrieve and set the Bank Account ID into the Employee data record
                                    mobjBankAccounts = New clsBankAccounts
                                    ' The newest BankAccount row is read back to get the key of
                                    ' the account just inserted; this depends on no other bank
                                    ' account insert landing in between and on at least one row
                                    ' being returned.
                                    mblnSuccess = gobjVELRERIX.TorteTecSelectEntityLatest("BankAccount", 0, mobjBankAccounts)
                                    .FKBankAccount = mobjBankAccounts.Item(1).PKBankAccount()

                                    'Set NI Code
                                    If IdentifyLUNICodeRecord("A", mobjLUNICodes, mintFKLUNICode) Then
                                        ' NI code A is assigned only when it is found in the NI
                                        ' code lookup.
                                        .FKLUNICode = mintFKLUNICode
                                    End If

                                End With
                                ' The row is marked new only after the defaults are set; columns 2
                                ' to 28 test this flag to choose between defaulting blanks for new
                                ' employees and keeping stored values for existing ones.
                                mblnNewEmployee = True
                            End If
                        Case Else
                    End Select


                    'Set Field Value depending on current Field
                    With mobjEmployee
                        ' Second Select: each column writes into the working employee or into the
                        ' per-row pay variables. Blank values generally keep the stored value for
                        ' an existing employee and receive a default or an anomaly for a new one.
                        Select Case mintCSVField
                            Case 1
                                ' Staff numbers over 20 characters are cut to 20 and reported, but
                                ' the row is not rejected.
                                If Len(mstrOutputField) > 20 Then
                                    mstrOutputField = Left(mstrOutputField, 20)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Staff number truncated to 20 characters."
                                    mstrAnomalyText = mstrTextTALMEVIK
                                End If
                                If Len(mstrOutputField) > 0 Then
                                    'Compare the staff numbers without their leading zeros
                                    mstrStaffNoNew = mstrOutputField
                                    ' Leading zeros are stripped from both numbers before
                                    ' comparing, so the stored format survives when only padding
                                    ' differs. Example: file 00123 and stored 123 both become 123,
                                    ' so StaffNo is not rewritten; file 124 against stored 123
                                    ' writes 124.
                                    mstrStaffNoOld = .StaffNo
                                    ' The loop bound is fixed at the starting length and each pass
                                    ' removes one leading zero, so an all-zero number such as 000
                                    ' ends as an empty string.
                                    For mintChar = 1 To Len(mstrStaffNoNew)
                                        If Left(mstrStaffNoNew, 1) = "0" Then
                                            mstrStaffNoNew = Right(mstrStaffNoNew, Len(mstrStaffNoNew) - 1)
                                        Else
                                            Exit For
                                        End If
                                    Next
                                    For mintChar = 1 To Len(mstrStaffNoOld)
                                        If Left(mstrStaffNoOld, 1) = "0" Then
                                            mstrStaffNoOld = Right(mstrStaffNoOld, Len(mstrStaffNoOld) - 1)
                                        Else
                                            Exit For
                                        End If
                                    Next
                                    If mstrStaffNoNew = mstrStaffNoOld Then
                                    Else
                                        .StaffNo = mstrOutputField
                                    End If
                                End If
                            Case 2
                                mstrOutputField = Trim(mstrOutputField)
                                ' A blank title on a new employee becomes Mr; for an existing
                                ' employee a blank title leaves the stored title untouched.
                                If Trim(mstrOutputField) = "" And mblnNewEmployee Then
                                    mstrOutputField = "Mr"
                                End If
                                ' Full stops are removed before the lookup, so Mr. and Dr. match
                                ' Mr and Dr.
                                mstrOutputField = Replace(mstrOutputField, ".", "")
                                If Len(Trim(mstrOutputField)) > 0 Then
                                    ' A title not found in the lookup rejects the row.
                                    If Not IdentifyLUTitleRecord(mstrOutputField, mobjLUTitles, mFKLUTitle) Then
                                        mblnValidEmployee = True
                                        mblnComposite = True
                                        mstrTextTALMEVIK = "Invalid title for employee"
                                        mstrAnomalyText = mstrTextTALMEVIK
                                    End If

                                    .FKLUTitle = mFKLUTitle
                                End If
                            Case 3
                                mstrOutputField = Trim(mstrOutputField)
                                If Len(mstrOutputField) > 50 Then
                                    .Surname = Left(mstrOutputField, 50)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Surname truncated to 50 characters."
                                    ' Surnames over 50 characters are truncated and reported; the
                                    ' truncated value is then checked by ValidateName with the
                                    ' listed letters and symbols, and a failure rejects the row.
                                    If Not gobjVELRERIX.ValidateName(Trim(.Surname), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                        mblnValidEmployee = True
                                        mblnComposite = True
                                        mstrTextTALMEVIK = "Surname contains an invalid character for staff number " & mobjEmployee.StaffNo
                                        mstrAnomalyText = mstrTextTALMEVIK
                                    End If
                                Else
                                    ' For an existing employee a blank surname keeps the stored
                                    ' one; a new employee always takes the file value, blank
                                    ' included, and it is checked by ValidateName.
                                    If Len(Trim(mstrOutputField)) > 0 Or mblnNewEmployee Then
                                        .Surname = mstrOutputField
                                        If Not gobjVELRERIX.ValidateName(Trim(.Surname), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                            mblnValidEmployee = True
                                            mblnComposite = True
                                            mstrTextTALMEVIK = "Surname contains an invalid character for staff number " & mobjEmployee.StaffNo
                                            mstrAnomalyText = mstrTextTALMEVIK
                                        End If

                                    End If
                                End If
                            Case 4
                                mstrOutputField = Trim(mstrOutputField)
                                ' Forenames follow the same rules as surnames: truncation to 50 is
                                ' only reported, while a ValidateName failure rejects the row.
                                If Len(mstrOutputField) > 50 Then
                                    .Forenames = Left(mstrOutputField, 50)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Forenames truncated to 50 characters."
                                    If Not gobjVELRERIX.ValidateName(Trim(.Forenames), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                        mblnValidEmployee = True
                                        mblnComposite = True
                                        mstrTextTALMEVIK = "Forenames contains an invalid character for staff number " & mobjEmployee.StaffNo
                                        mstrAnomalyText = mstrTextTALMEVIK
                                    End If
                                Else
                                    If Len(Trim(mstrOutputField)) > 0 Or mblnNewEmployee Then
                                        .Forenames = mstrOutputField
                                        If Not gobjVELRERIX.ValidateName(Trim(.Forenames), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                            mblnValidEmployee = True
                                            mblnComposite = True
                                            mstrTextTALMEVIK = "Forename contains an invalid character for staff number " & mobjEmployee.StaffNo
                                            mstrAnomalyText = mstrTextTALMEVIK
                                        End If
                                    End If
                                End If
                                'Display Staff Number and Employee Forenames and Surname
                                rlblInfo.Text = (vbNewLine & "Processing " + mobjEmployee.StaffNo + " " + mobjEmployee.Forenames + " " + mobjEmployee.Surname)
                                ' After the name columns the label shows the staff number and
                                ' names, and DoEvents lets the form repaint during the long loop.
                                System.Windows.Forms.Application.DoEvents()

                            Case 5
                                mstrOutputField = Trim(mstrOutputField)
                                ' Salutations over 60 characters are truncated and reported. A
                                ' blank salutation is never stored, but for a new employee the
                                ' ValidateName check still runs on it.
                                If Len(mstrOutputField) > 60 Then
                                    mstrOutputField = Left(mstrOutputField, 60)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Salutation truncated to 60 characters."
                                    mstrAnomalyText = mstrTextTALMEVIK
                                End If
                                If Len(Trim(mstrOutputField)) > 0 Or mblnNewEmployee Then
                                    'Values passed validation so set the data object's value
                                    If Len(Trim(mstrOutputField)) > 0 Then .Salutation = mstrOutputField
                                    If Not gobjVELRERIX.ValidateName(Trim(mstrOutputField), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                        mblnValidEmployee = True
                                        mblnComposite = True
                                        mstrTextTALMEVIK = "Forename contains an invalid character for staff number " & mobjEmployee.StaffNo
                                        mstrAnomalyText = mstrTextTALMEVIK
                                    End If
                                End If
                                'Display Staff Number and Employee Forenames and Surname
                                rlblInfo.Text = (vbNewLine & "Processing " + mobjEmployee.StaffNo + " " + mobjEmployee.Forenames + " " + mobjEmployee.Surname)

                            Case 6
                                mstrOutputField = Trim(mstrOutputField)
                                'Gender 0 = Male, 1 = Female
                                If Trim(mstrOutputField) = "" And mblnNewEmployee Then
                                    ' Gender is 0 for male and 1 for female, decided by the first
                                    ' letter only; blank on a new employee gives 0, and any other
                                    ' value leaves Gender unchanged.
                                    .Gender = 0
                                ElseIf Left(mstrOutputField, 1) = "M" Then
                                    .Gender = 0
                                ElseIf Left(mstrOutputField, 1) = "F" Then
                                    .Gender = 1
                                End If

                                ' The title key set by column 2 earlier in this row is reloaded
                                ' here, so this column must stay after column 2.
                                mobjLUTitle = New clsLUTitles
                                If gobjVELRERIX.TorteTecSelectEntity("LUTitle", .FKLUTitle, mobjLUTitle) Then
                                    ' A new female employee whose title is Mr is switched to the
                                    ' cached Mrs key. Example: a new row with a blank title and
                                    ' gender F gets Mr from column 2, then Mrs here, and so passes
                                    ' the female title check below.
                                    If mblnNewEmployee And .Gender = 1 And mobjLUTitle.Item(1).Title = "Mr" Then
                                        Dim mobjLUTitleMrs As New clsLUTitles
                                        If gobjVELRERIX.TorteTecSelectEntity("LUTitle", mintFKTitleMrs, mobjLUTitleMrs) Then
                                            .FKLUTitle = mintFKTitleMrs
                                            mobjLUTitle = mobjLUTitleMrs
                                        End If
                                    End If
                                    ' Gender 1 must have one of the listed female or neutral
                                    ' titles; any other title rejects the row.
                                    If .Gender = 1 Then
                                        If mobjLUTitle.Item(1).Title <> "Mrs" And
                                       mobjLUTitle.Item(1).Title <> "Miss" And
                                       mobjLUTitle.Item(1).Title <> "Ms" And
                                       mobjLUTitle.Item(1).Title <> "Dr" And
                                       mobjLUTitle.Item(1).Title <> "Prof" And
                                       mobjLUTitle.Item(1).Title <> "Rev" And
                                       mobjLUTitle.Item(1).Title <> "Lady" And
                                       mobjLUTitle.Item(1).Title <> "Duchess" And
                                       mobjLUTitle.Item(1).Title <> "Princess" And
                                       mobjLUTitle.Item(1).Title <> "Rt.Hon." And
                                       mobjLUTitle.Item(1).Title <> "Cllr" And
                                       mobjLUTitle.Item(1).Title <> "Dame" And
                                       mobjLUTitle.Item(1).Title <> "(None)" And
                                       mobjLUTitle.Item(1).Title <> "Madam" Then
                                            mblnValidEmployee = True
                                            mblnComposite = True
                                            mstrTextTALMEVIK = "Title and Gender incompatible"
                                            mstrAnomalyText = mstrTextTALMEVIK
                                        End If
                                    Else

                                        ' Any gender other than 1 is checked against the male and
                                        ' neutral list, and a title outside it rejects the row.
                                        If mobjLUTitle.Item(1).Title <> "Mr" And
                                           mobjLUTitle.Item(1).Title <> "Dr" And
                                           mobjLUTitle.Item(1).Title <> "Prof" And
                                           mobjLUTitle.Item(1).Title <> "Sir" And
                                           mobjLUTitle.Item(1).Title <> "Rev" And
                                           mobjLUTitle.Item(1).Title <> "Lord" And
                                           mobjLUTitle.Item(1).Title <> "Earl" And
                                           mobjLUTitle.Item(1).Title <> "Duke" And
                                           mobjLUTitle.Item(1).Title <> "Prince" And
                                           mobjLUTitle.Item(1).Title <> "Rt.Hon." And
                                           mobjLUTitle.Item(1).Title <> "Cllr" And
                                           mobjLUTitle.Item(1).Title <> "(None)" Then
                                            mblnValidEmployee = True
                                            mblnComposite = True
                                            mstrTextTALMEVIK = "Title and Gender incompatible"
                                            mstrAnomalyText = mstrTextTALMEVIK
                                        End If
                                    End If
                                End If

                            Case 7 'EmailAddress
                                mstrOutputField = Trim(mstrOutputField)
                                ' Email addresses over 255 characters are truncated and reported
                                ' without rejecting the row.
                                If Len(mstrOutputField) > 255 Then
                                    .EmailAddress = Left(mstrOutputField, 255)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Email Address truncated to 255 characters."
                                    mstrAnomalyText = mstrTextTALMEVIK
                                    'Add in validation of email address but only modify complete text
                                    If ValidateEmailAddress(.EmailAddress) Then
                                        If Len(Trim(.EmailAddress)) > 0 Then
                                            .EmailAddress = .EmailAddress
                                        End If
                                    End If
                                Else
                                    ' A value of 255 characters or fewer is stored only when
                                    ' ValidateEmailAddress accepts it and it is not blank; a
                                    ' rejected address blocks the row for new and existing
                                    ' employees alike. Whether a blank column passes depends on
                                    ' ValidateEmailAddress.
                                    If ValidateEmailAddress(mstrOutputField) Then
                                        If Len(Trim(mstrOutputField)) > 0 Then
                                            .EmailAddress = mstrOutputField
                                        End If
                                    Else
                                        mblnValidEmployee = True
                                        mblnComposite = True
                                        mstrTextTALMEVIK = "Email Address contains an invalid character for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                        mstrAnomalyText = mstrTextTALMEVIK
                                    End If
                                End If
                            Case 8
                                mstrOutputField = Trim(mstrOutputField)
                                If Len(mstrOutputField) > 50 Then
                                    .Address1 = Left(mstrOutputField, 50)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Address1 truncated to 50 characters."
                                    mstrAnomalyText = mstrTextTALMEVIK
                                Else
                                    ' Address1, the postcode and both phone numbers keep the
                                    ' stored value when the column is blank.
                                    If Len(Trim(mstrOutputField)) > 0 Then
                                        .Address1 = mstrOutputField
                                    End If
                                End If
                            Case 9
                                mstrOutputField = Trim(mstrOutputField)
                                If Len(mstrOutputField) > 50 Then
                                    .Address2 = Left(mstrOutputField, 50)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Address2 truncated to 50 characters."
                                    mstrAnomalyText = mstrTextTALMEVIK
                                Else
                                    ' Address2, like Address3 and Address4, is written even when
                                    ' blank, so a blank column clears the stored value of an
                                    ' existing employee.
                                    .Address2 = mstrOutputField
                                End If
                            Case 10
                                mstrOutputField = Trim(mstrOutputField)
                                If Len(mstrOutputField) > 50 Then
                                    .Address3 = Left(mstrOutputField, 50)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Address3 truncated to 50 characters."
                                    mstrAnomalyText = mstrTextTALMEVIK
                                Else
                                    .Address3 = Trim(mstrOutputField)
                                End If
                            Case 11
                                mstrOutputField = Trim(mstrOutputField)
                                If Len(mstrOutputField) > 50 Then
                                    .Address4 = Left(mstrOutputField, 50)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Address4 truncated to 50 characters."
                                    mstrAnomalyText = mstrTextTALMEVIK
                                Else
                                    .Address4 = Trim(mstrOutputField)
                                End If
                            Case 12
                                mstrOutputField = Trim(mstrOutputField)
                                ' Postcodes over 9 characters are truncated and reported without
                                ' rejecting the row.
                                If Len(mstrOutputField) > 9 Then
                                    .Postcode = Left(mstrOutputField, 9)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Postcode truncated to 9 characters."
                                    mstrAnomalyText = mstrTextTALMEVIK
                                Else
                                    If Len(Trim(mstrOutputField)) > 0 Then
                                        .Postcode = mstrOutputField
                                    End If
                                End If
                            Case 13
                                mstrOutputField = Trim(mstrOutputField)
                                ' Phone numbers over 20 characters are truncated and reported
                                ' without rejecting the row.
                                If Len(mstrOutputField) > 20 Then
                                    .PhoneNumber = Left(mstrOutputField, 20)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Phone Number truncated to 20 characters."
                                    mstrAnomalyText = mstrTextTALMEVIK
                                Else
                                    If Len(Trim(mstrOutputField)) > 0 Then
                                        .PhoneNumber = mstrOutputField
                                    End If
                                End If
                            Case 14
                                mstrOutputField = Trim(mstrOutputField)
                                If Len(mstrOutputField) > 20 Then
                                    .PhoneNumber2 = Left(mstrOutputField, 20)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Mobile Number truncated to 20 characters."
                                    mstrAnomalyText = mstrTextTALMEVIK
                                Else
                                    If Len(Trim(mstrOutputField)) > 0 Then
                                        .PhoneNumber2 = mstrOutputField
                                    End If
                                End If
                            Case 15
                                mstrOutputField = Trim(mstrOutputField)
                                ' Marital status accepts only the numbers 0 to 3; blank on a new
                                ' employee gives 0, and any other text or number leaves the stored
                                ' value unchanged.
                                If Not IsNumericNet(mstrOutputField) Then
                                    If Trim(mstrOutputField) = "" And mblnNewEmployee Then
                                        .MaritalStatus = 0
                                    End If
                                ElseIf CDbl(mstrOutputField) = 3 Then
                                    .MaritalStatus = 3
                                ElseIf CDbl(mstrOutputField) = 1 Then
                                    .MaritalStatus = 1
                                ElseIf CDbl(mstrOutputField) = 0 Then
                                    .MaritalStatus = 0
                                ElseIf CDbl(mstrOutputField) = 2 Then
                                    .MaritalStatus = 2
                                Else
                                    If Trim(mstrOutputField) = "" And mblnNewEmployee Then
                                        .MaritalStatus = 0
                                    End If
                                End If
                            Case 16
                                mstrOutputField = Trim(mstrOutputField)
                                If IsDate(mstrOutputField) Then
                                    ' Age is measured as the day count between now and the birth
                                    ' date; a difference below 5840 days is reported, but the date
                                    ' is still stored and the row is not rejected. Example: a
                                    ' birth date 5000 days ago is reported, one 6000 days ago is
                                    ' not.
                                    If Date.FromOADate(Now.ToOADate - CDate(mstrOutputField).ToOADate()) < Date.FromOADate(5840) Then
                                        mblnComposite = True
                                        mstrTextTALMEVIK = "Date of Birth is in an invalid format for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                        mstrAnomalyText = mstrTextTALMEVIK
                                    End If
                                    .DOB = CDate(mstrOutputField)
                                Else
                                    If mstrOutputField = "" And mblnNewEmployee Then
                                        ' A new employee with a blank or unreadable date of birth
                                        ' gets DateNotDefined and an anomaly; an existing employee
                                        ' keeps its stored date.
                                        .DOB = DateNotDefined()
                                        mblnComposite = True
                                        mstrTextTALMEVIK = "Date of Birth null for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                        mstrAnomalyText = mstrTextTALMEVIK
                                    Else
                                        If mblnNewEmployee Then
                                            .DOB = DateNotDefined()
                                            mblnComposite = True
                                            mstrTextTALMEVIK = "Date of Birth is in an invalid format for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                            mstrAnomalyText = mstrTextTALMEVIK
                                        End If
                                    End If
                                End If

                            Case 17
                                mstrOutputField = Trim(mstrOutputField)
                                If IsDate(mstrOutputField) Then
                                    .JoinDate = CDate(mstrOutputField)
                                    'Validation of Join Date versus Date of Birth
                                    If IsDate(.DOB) Then
                                        ' The join date is compared with the date of birth set by
                                        ' column 16 earlier in this row; joining before birth is
                                        ' reported but does not reject the row.
                                        If .JoinDate < .DOB Then
                                            mblnComposite = True
                                            mstrTextTALMEVIK = "Date of Birth must be before Date of Joining Company for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                            mstrAnomalyText = mstrTextTALMEVIK
                                        End If
                                    End If
                                Else
                                    ' A new employee without a readable join date gets
                                    ' DateNotDefined and an anomaly; an existing employee keeps
                                    ' its stored join date.
                                    If mblnNewEmployee Then
                                        .JoinDate = DateNotDefined()
                                        mblnComposite = True
                                        mstrTextTALMEVIK = "Date of Joining null for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                        mstrAnomalyText = mstrTextTALMEVIK
                                    End If
                                End If

                            Case 18
                                mstrOutputField = Trim(mstrOutputField)
                                'Set the status to Active for new employees and existing employees with LeaveDate = Date not Defined
                                If IdentifyLUPayrollStatusRecord("Active", mobjLUPayrollStatuss, mintFieldPos) Then
                                    'No need to check for an error on retrieval as the record exists
                                    .FKLUPayrollStatus = mintFieldPos
                                End If

                                ' Each row reaching this column is first set to Active; a valid
                                ' leave date below then replaces that with Left or Due to Leave.
                                ' The literal /  / counts as an empty leave date and clears it.
                                If Trim(mstrOutputField) = Trim("/  /") Then
                                    .LeaveDate = DateNotDefined()
                                ElseIf IsDate(mstrOutputField) Then
                                    ' ValidateLeavingDate checks the leave date against the tax
                                    ' year taken from the first four characters of the main form's
                                    ' tax year box; on failure it supplies the message and,
                                    ' through mblnLeaveFlag, whether the row must be rejected.
                                    .LeaveDate = CDate(mstrOutputField)
                                    'Validate Date as may have already left
                                    If Not ValidateLeavingDate(.LeaveDate, mstrTextTALMEVIK, mblnLeaveFlag,
                                                               Left(frmMDI.cboTaxYear.Text, 4)) Then
                                        ' The rejection flag is only raised here, so a row already
                                        ' rejected by an earlier column stays rejected even when
                                        ' the leave check alone would not reject it.
                                        If mblnValidEmployee = False Then mblnValidEmployee = mblnLeaveFlag
                                        mblnComposite = True
                                        mstrTextTALMEVIK = mstrTextTALMEVIK + " for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                        mstrAnomalyText = mstrTextTALMEVIK
                                    Else
                                        'Set Employee Status to Due to Leave
                                        'Get the end date of the last actual Pay on the Pay History, if it exists
                                        Dim mobjLastPay As New clsPays
                                        Dim mdtmLastPayStartDate As Date                  'Start date of the final pay for the pay frequency
                                        Dim mdtmFinalPayEndDate As Date                   'End date of the final pay to check against the employee's leave date
                                        Dim mobjPayFrequencys As clsLUPayFrequencys       'Retrieving the pay frequency description
                                        Dim mlngLastPay As Long                           'Cycle through the recordset

                                        'Retrieve the date of the last Payment.
                                        If gobjVELRERIX.TorteTecSelectPayForEmployee(mobjEmployee.PKEmployee, mobjLastPay) Then

                                            'Search back from the last pay for an actual pay
                                            For mlngLastPay = mobjLastPay.Count To 1 Step -1

                                                'Check the status code for an Actual pay code
                                                If mobjLastPay.Item(mlngLastPay).PayStatus = 3 Then
                                                    'Get the details for the former employee
                                                    mobjPayFrequencys = New clsLUPayFrequencys
                                                    ' Pays are searched from the last item backwards for
                                                    ' the most recent one with PayStatus 3; the
                                                    ' employee's pay frequency then feeds
                                                    ' RetrieveLeaveStartDate, which fills the final pay
                                                    ' end date, and the search stops.
                                                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", mobjEmployee.FKLUPayFrequency, mobjPayFrequencys) Then
                                                        'Work out the default end date for the pay frequency
                                                        RetrieveLeaveStartDate(mdtmFinalPayEndDate, mobjEmployee.LastPayWM,
                                                                                mobjPayFrequencys.Item(1).PayFrequency, mdtmLastPayStartDate)
                                                        Exit For
                                                    End If

                                                End If

                                            Next

                                        End If
                                        'Last Pay must be before Leave_date in PAY_HISTORY table in order to set the Employee status
                                        Dim odblDate As Integer = CDate2Julian(mdtmFinalPayEndDate)
                                        ' Both dates are compared as CDate2Julian values: a final
                                        ' pay ending before the leave date gives Left, otherwise
                                        ' Due to Leave. Example: final pay end value 100 and leave
                                        ' date value 105 gives Left; equal values give Due to
                                        ' Leave.
                                        Dim ndblDate As Integer = CDate2Julian(CDate(mstrOutputField))
                                        mstrOutputField = CStr(CDate(mstrOutputField))
                                        If odblDate < ndblDate Then
                                            If IdentifyLUPayrollStatusRecord("Left", mobjLUPayrollStatuss, mintFieldPos) Then
                                                .FKLUPayrollStatus = mintFieldPos
                                            End If
                                        Else
                                            If IdentifyLUPayrollStatusRecord("Due to Leave", mobjLUPayrollStatuss, mintFieldPos) Then
                                                .FKLUPayrollStatus = mintFieldPos
                                            End If
                                        End If
                                    End If
                                ElseIf mstrOutputField = "" And mblnNewEmployee Then
                                    ' A new employee with a blank leave date gets DateNotDefined
                                    ' and no anomaly.
                                    .LeaveDate = DateNotDefined()
                                Else
                                    ' For an existing employee a blank leave date keeps the stored
                                    ' one and an unreadable one is ignored; only a new employee
                                    ' gets DateNotDefined and an anomaly for an unreadable value.
                                    If mstrOutputField = "" Then
                                        'Continue
                                        System.Windows.Forms.Application.DoEvents()
                                    ElseIf mblnNewEmployee Then
                                        .LeaveDate = DateNotDefined()
                                        mblnComposite = True
                                        mstrTextTALMEVIK = "Leave Date is in an invalid format for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                        mstrAnomalyText = mstrTextTALMEVIK
                                    End If
                                End If
                            Case 19  'NINumber
                                mstrOutputField = Trim(mstrOutputField)
                                If Len(mstrOutputField) > 0 Then
                                    ' The NI number is stored uppercased. A value rejected by
                                    ' IsValidNINumber rejects the row; a length of 8 or 9 gets the
                                    ' message about the last character, any other length the
                                    ' general message.
                                    .NINumber = UCase(mstrOutputField)
                                    If Not IsValidNINumber(.NINumber) Then
                                        If Len(.NINumber) = 8 Or Len(.NINumber) = 9 Then
                                            mstrTextTALMEVIK = "Last character on NI Number must be a space or a valid character not blank for Employee " + mobjEmployee.StaffNo _
                                                + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                            mstrAnomalyText = mstrTextTALMEVIK
                                            mblnValidEmployee = True
                                        Else
                                            mstrTextTALMEVIK = "Invalid NI Number for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                            mstrAnomalyText = mstrTextTALMEVIK
                                            mblnValidEmployee = True
                                        End If
                                        mblnComposite = True
                                    Else
                                        'Temporary NI Numbers are not stored
                                        If Left(.NINumber, 2) = "TN" Then
                                            ' A number accepted as valid but starting with TN is
                                            ' cleared and reported without rejecting the row.
                                            .NINumber = ""
                                            mstrTextTALMEVIK = "Temporary NI Number not added for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                            mstrAnomalyText = mstrTextTALMEVIK
                                            mblnComposite = True
                                        End If
                                    End If
                                Else
                                    ' A new employee with a blank NI column gets an empty NI
                                    ' number; an existing employee keeps the stored one.
                                    If mblnNewEmployee Then
                                        .NINumber = ""
                                    End If
                                End If
                            Case 20 'PayRate
                                mstrOutputField = Trim(mstrOutputField)
                                If Len(mstrOutputField) > 0 Then
                                    ' A non-numeric pay rate rejects only a new employee; for an
                                    ' existing one the rate stays at the 0 left by the end-of-row
                                    ' reset, and the pay history update writes rates only above 0,
                                    ' so the stored rate is kept.
                                    If IsNumericNet(mstrOutputField) Then
                                        mdblPayRate = CDbl(mstrOutputField)
                                    Else
                                        If mblnNewEmployee Then
                                            mblnValidEmployee = True
                                            mblnComposite = True
                                            mstrTextTALMEVIK = "Pay rate is in an invalid format for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                            mstrAnomalyText = mstrTextTALMEVIK
                                        End If
                                    End If
                                Else
                                    mdblPayRate = 0
                                End If
                            Case 21
                                mstrOutputField = Trim(mstrOutputField)
                                ' Salaried is normalised to YES or NO: blank on a new employee and
                                ' Yes or Y give YES, No or N give NO, compared in upper case.
                                If Trim(mstrOutputField) = "" And mblnNewEmployee Then
                                    mstrSalaried = "YES"
                                Else
                                    If UCase(Trim(mstrOutputField)) = UCase("Yes") Or UCase(Trim(mstrOutputField)) = "Y" Then
                                        mstrSalaried = "YES"
                                    Else
                                        If UCase(Trim(mstrOutputField)) = UCase("NO") Or UCase(Trim(mstrOutputField)) = "N" Then
                                            mstrSalaried = "NO"
                                        End If
                                    End If
                                End If
                            Case 22
                                mstrOutputField = Trim(mstrOutputField)
                                ' A non-numeric salary rejects the row for new and existing
                                ' employees alike; a blank salary leaves it at 0.
                                If Len(mstrOutputField) > 0 Then
                                    If IsNumericNet(mstrOutputField) Then
                                        mdblSalary = CDbl(mstrOutputField)
                                    Else
                                        mblnValidEmployee = True
                                        mblnComposite = True
                                        mstrTextTALMEVIK = "Salary is in an invalid format for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                        mstrAnomalyText = mstrTextTALMEVIK
                                    End If
                                End If
                            Case 23
                                mstrOutputField = Trim(mstrOutputField)
                                ' An unreadable pay date rejects the row. A blank one becomes
                                ' today, which matters at the pay history step, where a pay date
                                ' equal to today stops a new history row being added for an
                                ' existing employee.
                                If Len(mstrOutputField) > 0 Then
                                    If IsDate(mstrOutputField) Then
                                        mdtmPayDate = CDate(mstrOutputField)
                                    Else
                                        mblnValidEmployee = True
                                        mblnComposite = True
                                        mstrTextTALMEVIK = "Pay date is in an invalid format for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                        mstrAnomalyText = mstrTextTALMEVIK
                                    End If
                                Else
                                    ' Today is formatted as dd/MM/yyyy and parsed back, the same
                                    ' expression used in the later pay history comparison, so a
                                    ' blank pay date compares equal there.
                                    mdtmPayDate = CDate(FormatString(mdtmToday, "dd/MM/yyyy"))
                                End If

                            Case 24
                                mstrOutputField = Trim(mstrOutputField)
                                ' Standard hours are 0 when blank or non-numeric, and never reject
                                ' the row.
                                If Len(mstrOutputField) > 0 Then
                                    If IsNumericNet(mstrOutputField) Then
                                        mdblStdHours = CDbl(mstrOutputField)
                                    Else
                                        mdblStdHours = 0
                                    End If
                                Else
                                    mdblStdHours = 0
                                End If
                            Case 25
                                mstrOutputField = Trim(mstrOutputField)
                                ' Departments over 40 characters are truncated and reported, and
                                ' the truncated text is then looked up; a failed lookup keeps the
                                ' department already set.
                                If Len(mstrOutputField) > 40 Then
                                    mstrOutputField = Left(mstrOutputField, 40)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Department truncated to 40 characters."
                                    mstrAnomalyText = mstrTextTALMEVIK
                                End If
                                If Len(mstrOutputField) > 0 Then
                                    If ReturnFKDepartmentforVP(mstrOutputField, mobjDepartments, gobjGlobalData.CurrentCompany.PKCompany, mFKDepartment) Then
                                        .FKDepartment = mFKDepartment
                                    End If
                                End If
                            Case 26
                                mstrOutputField = Trim(mstrOutputField)
                                ' A value of 1 to 40 characters is looked up by
                                ' ReturnFKLocationforVP; when the lookup fails the location
                                ' already set is kept.
                                If Len(mstrOutputField) > 40 And Len(mstrOutputField) <> 0 Then
                                    mstrOutputField = Left(mstrOutputField, 40)
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Location truncated to 40 characters."
                                    mstrAnomalyText = mstrTextTALMEVIK
                                ElseIf Len(mstrOutputField) = 0 Then
                                    'No location field
                                Else
                                    If ReturnFKLocationforVP(mstrOutputField, mobjLocations, gobjGlobalData.CurrentCompany.PKCompany, mFKLocation) Then
                                        .FKLocation = mFKLocation
                                    End If
                                End If
                            Case 27
                                mstrOutputField = Trim(mstrOutputField)
                                ' A blank frequency on a new employee defaults to M.
                                ' ReturnPayFreqFromLetter translates the letter into
                                ' mstrBasicPayFrequency; when it returns False the raw letter is
                                ' used as the frequency text instead.
                                If Len(Trim(mstrOutputField)) = 0 And mblnNewEmployee Then
                                    mstrOutputField = "M"
                                End If

                                If Not ReturnPayFreqFromLetter(mstrBasicPayFrequency, Trim(mstrOutputField)) Then
                                    mstrBasicPayFrequency = Trim(mstrOutputField)
                                End If
                                ' For M the salary from column 22 is multiplied by 12, so 2000
                                ' becomes 24000; this depends on column 22 having been read
                                ' earlier in the row.
                                If UCase(mstrOutputField) = "M" Then
                                    mdblSalary = mdblSalary * 12
                                End If
                                ' Letter A is stored with frequency M, replacing whatever the
                                ' translation produced; the salary is not multiplied in this case.
                                If UCase(mstrOutputField) = "A" Then
                                    mstrBasicPayFrequency = "M"
                                End If
                                'Convert Hourly Frequency data to Weekly - should reduce header/footer time and get a better payment calculation match
                                'for Employers with Hourly workers
                                If (UCase(mstrOutputField) = "H" And UCase(mstrSalaried) = "NO") Then
                                    ' An hourly, non-salaried row is switched to weekly frequency,
                                    ' and its pay rate is divided by the standard hours from
                                    ' column 24 when they are above zero: rate 400 with 40 hours
                                    ' gives 10. A salaried row, including a new one whose blank
                                    ' column 21 became YES, keeps H.
                                    mstrBasicPayFrequency = "W"
                                    If mdblStdHours > 0 Then
                                        mdblPayRate = (mdblPayRate / mdblStdHours)
                                    End If
                                End If
                                ' The frequency text is resolved to a key; a new employee whose
                                ' key is still below 1 is rejected. mFKLUPayFrequency also feeds
                                ' the pay history insert and update at the end of the row.
                                If IdentifyLUPayFrequencyRecord(mstrBasicPayFrequency, mobjLUPayFrequencys, mFKLUPayFrequency) Then
                                    'No need to check for an error on retrieval as the record exists
                                    .FKLUPayFrequency = mFKLUPayFrequency
                                End If
                                If .FKLUPayFrequency < 1 And mblnNewEmployee Then
                                    mblnValidEmployee = True
                                    mblnComposite = True
                                    mstrTextTALMEVIK = "Pay Frequency is in an invalid format for Employee " + mobjEmployee.StaffNo + " " + mobjEmployee.Surname + ", " + mobjEmployee.Forenames
                                    mstrAnomalyText = mstrTextTALMEVIK
                                End If


                            Case 28
                                ' Tax codes are set only for new employees, from the first letter:
                                ' A gives the tax year's code cumulatively, B the same code
                                ' non-cumulatively, C gives BR cumulatively, N or blank gives 0T
                                ' non-cumulatively. A trailing D also sets StudentLoan, so AD
                                ' gives the year's code cumulatively plus student loan.
                                If UCase(Trim(mstrOutputField)).StartsWith("A") And mblnNewEmployee Then
                                    .CurTaxCode = GetTaxCode(gobjGlobalData.TaxYear)
                                    .CumulativeTaxBasis = True
                                ElseIf UCase(Trim(mstrOutputField)).StartsWith("B") And mblnNewEmployee Then
                                    .CurTaxCode = GetTaxCode(gobjGlobalData.TaxYear)
                                    .CumulativeTaxBasis = False
                                ElseIf UCase(Trim(mstrOutputField)).StartsWith("C") And mblnNewEmployee Then
                                    .CurTaxCode = "BR"
                                    .CumulativeTaxBasis = True
                                ElseIf UCase(Trim(mstrOutputField)).StartsWith("N") And mblnNewEmployee Then
                                    .CurTaxCode = "0T"
                                    .CumulativeTaxBasis = False
                                ElseIf UCase(Trim(mstrOutputField)) = "" And mblnNewEmployee Then
                                    .CurTaxCode = "0T"
                                    .CumulativeTaxBasis = False
                                End If
                                If UCase(Trim(mstrOutputField)).EndsWith("D") And mblnNewEmployee Then
                                    .StudentLoan = True
                                End If

                        End Select
                    End With
                    ' Drops the consumed field and its separator. Example: remaining 123,Mr,Smith
                    ' with mintFilePos 4 leaves Mr,Smith. When mintFilePos is 0 the remainder
                    ' becomes empty, so any columns after the last field are processed as blank
                    ' and get new-employee defaults.
                    If mintFilePos > 0 Then
                        mstrFileField = Mid$(mstrFileField, mintFilePos + 1)
                    Else
                        mstrFileField = ""
                    End If

                    'If processing an update check if there is to be an anomaly report

                    If mblnComposite And mblnExitEmployee = False Then
                        'If employee is an existing employee then report and anomaly

                        If mobjEmployee Is Nothing Then
                            ' One anomaly is written per column that set mblnComposite, naming the
                            ' employee as built so far and using the message that column placed in
                            ' mstrTextTALMEVIK.
                            mstrEmployeeName = ""
                            mstrStaffNo = ""
                        Else
                            mstrEmployeeName = mobjEmployee.Surname +
                                                       " " + mobjEmployee.Forenames
                            mstrStaffNo = mobjEmployee.StaffNo
                        End If

                        'Insert the anomaly
                        mblnSuccess = InsertReportPayAnomalyRecord(mstrEmployeeName,
                                                                   mstrStaffNo, mstrTextTALMEVIK,
                                                                   gobjGlobalData.CurrentCompany.CompanyName,
                                                                   gobjGlobalData.CurrentCompany.ClientNumber)
                    End If

                Next mintCSVField

                ' Only rows without a blocking error are written; rows that raised only anomalies
                ' are still saved.
                If mblnValidEmployee = False Then

                    If mblnNewEmployee Then
                        'Add employee to database
                        With mobjEmployee
                            ' The company's normal hours, placeholder dates and SSP settings are
                            ' applied only when inserting, so existing employees keep their stored
                            ' values for these.
                            .NormalHoursWorked = gobjGlobalData.CurrentCompany.NormalHoursWorked
                            'Set the Dates as they have their default value set
                            .LongTermSicknessenddate = #1/1/1800#
                            .StudentLoanStartDate = #1/1/1800#
                            .SSPStartDate = #1/1/1800#
                            .LastPIWDate = #1/1/1800#
                            .SSPQualifyingDays = 62
                            .SSPAllowed = True
                            .TUPE = #1/1/1800#
                            'If there is no pay history pay then set the pay status to Inactive
                            If mobjEmployee.LastPayWM = 0 And mobjEmployee.LastTaxWM = 0 Then
                                ' LastPayStatus is set to 0 only when both the last pay and last
                                ' tax week numbers are 0.
                                mobjEmployee.LastPayStatus = 0
                            End If
                        End With

                        'Insert new employee record
                        If gobjVELRERIX.TorteTecInsertEntity("employee", mobjEmployee) Then
                            ' Counting, reading back the new employee and adding its pay history
                            ' all sit inside this If, so they run only when the employee insert
                            ' succeeded.
                            mlngRowsCreated = mlngRowsCreated + 1

                        'No need to check for an error on retrieval as the record just inserted
                        mobjEmployees = New clsEmployees
                        ' Reading back the latest Employee row relies on it being the one just
                        ' inserted; InsertPayHistory then takes the key and calculation type from
                        ' the last item of that result.
                        If gobjVELRERIX.TorteTecSelectEntityLatest("Employee", 0, mobjEmployees) Then
                        End If


                        'Add new pay history employee record
                        InsertPayHistory(mdblSalary, mdblPayRate, mdblStdHours, mdtmPayDate,
                         mobjEmployees.Item(mobjEmployees.Count).PKEmployee, mstrSalaried,
                         mobjEmployees.Item(mobjEmployees.Count).CalculationType, mFKLUPayFrequency)
                        End If

                    Else

                        'Update the Employee Record on the database

                        'Row status 1 = Newly submitted, set to 2 so as the changes are pushed to Client Portal DB
                        If mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate

                        ' The whole employee object, as modified by the columns, is sent in the
                        ' update; only after a successful update are the employee's pay history
                        ' rows loaded by foreign key.
                        If gobjVELRERIX.TorteTecUpdateEntity("employee", mobjEmployee) Then
                            mlngRowsUpdated = mlngRowsUpdated + 1
                            'If the pay history record exists then update the Pay history record
                            'No need to check for an error on retrieval as the record exists
                            mobjPayHistorys = New clsPayHistorys
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee",
                                mobjEmployee.PKEmployee, mobjPayHistorys, "") Then
                                For Each mobjPayHistory In mobjPayHistorys.CollectionObj
                                    ' Only the history row whose StartDate equals the row's pay
                                    ' date is changed, and the search stops at the first match.
                                    ' Frequency is always written; the salaried flag only for YES
                                    ' or NO; salary, rate and hours only when above zero.
                                    If mobjPayHistory.StartDate = mdtmPayDate Then
                                        mobjPayHistory.FKPayFrequency = mFKLUPayFrequency
                                        If mstrSalaried = "YES" Then
                                            mobjPayHistory.Salaried = True
                                        ElseIf mstrSalaried = "NO" Then
                                            mobjPayHistory.Salaried = False
                                        End If
                                        If mdblSalary > 0 Then mobjPayHistory.Salary = mdblSalary
                                        ' Rates are stored after formatting to two decimal places.
                                        If mdblPayRate > 0 Then mobjPayHistory.PayRate = CDbl(Format(mdblPayRate, "################0.00"))
                                        If mdblStdHours > 0 Then
                                            mobjPayHistory.StdHours = mdblStdHours
                                            ' For a salaried history row with hours above zero the
                                            ' rate is recomputed as its salary over its hours,
                                            ' replacing any rate from the file: 26000 over 37.5 is
                                            ' 693.333..., stored as 693.33.
                                            If mobjPayHistory.Salaried Then
                                                mobjPayHistory.PayRate = CDbl(FormatString(CStr(mobjPayHistory.Salary / mobjPayHistory.StdHours),
                                               "################0.00"))
                                            End If
                                        End If
                                        If gobjVELRERIX.TorteTecUpdateEntity("PayHistory", mobjPayHistory) Then
                                            ' Marks that a matching history row was updated, which
                                            ' skips the insert below.
                                            mblnProgressBar = True
                                        End If
                                        Exit For
                                    End If
                                Next

                                ' No history row was updated: a new one is inserted only when the
                                ' pay date differs from today's default and there is a salary, or
                                ' both a rate and hours. And binds tighter than Or, so salary 0
                                ' with rate 12 and hours 0 adds nothing, while salary 20000 alone
                                ' does.
                                If mblnProgressBar = False Then
                                    If Not mdtmPayDate = CDate(FormatString(mdtmToday, "dd/MM/yyyy")) And (Not mdblSalary = 0 Or Not mdblPayRate = 0 And Not mdblStdHours = 0) Then
                                        'Add new pay history record
                                        InsertPayHistory(mdblSalary, mdblPayRate, mdblStdHours, mdtmPayDate,
                                        mobjEmployees.Item(mobjEmployees.Count).PKEmployee, mstrSalaried,
                                        mobjEmployees.Item(mobjEmployees.Count).CalculationType, mFKLUPayFrequency)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    'Record is invalid

                    If mblnExitEmployee = False Then
                        ' A rejected row is counted once, and its anomaly message prefers the
                        ' staff number, falling back to the surname when the staff number is
                        ' blank.
                        mlngRowsInvalid = mlngRowsInvalid + 1
                        If mobjEmployee Is Nothing Then
                            mstrEmployeeName = ""
                            mstrStaffNo = ""
                            mstrMessageText = "Invalid Employee. " + mstrAnomalyText
                        Else
                            ' When no staff number is set the anomaly carries no name or number,
                            ' and the message includes the surname only if one was set.
                            If mobjEmployee.StaffNo Is Nothing Then
                                mstrEmployeeName = ""
                                mstrStaffNo = ""
                                If mobjEmployee.Surname Is Nothing Then
                                    mstrMessageText = "Invalid Employee. " + mstrAnomalyText
                                Else
                                    mstrMessageText = "Invalid Employee. Surname: " + mobjEmployee.Surname + ". " + mstrAnomalyText
                                End If
                            Else

                                If Not mobjEmployee.StaffNo.Trim = "" Then
                                    mstrMessageText = "Invalid Employee. Staff Number: " + mobjEmployee.StaffNo + ". " + mstrAnomalyText
                                Else
                                    mstrMessageText = "Invalid Employee. Surname: " + mobjEmployee.Surname + ". " + mstrAnomalyText
                                End If
                                mstrEmployeeName = mobjEmployee.Surname + " " + mobjEmployee.Forenames
                                mstrStaffNo = mobjEmployee.StaffNo
                            End If

                        End If

                        'Insert the anomaly
                        mblnSuccess = InsertReportPayAnomalyRecord(mstrEmployeeName, mstrStaffNo, mstrMessageText, gobjGlobalData.CurrentCompany.CompanyName,
                                                                   gobjGlobalData.CurrentCompany.ClientNumber)
                    End If
                End If
                ' The bar advances once per processed data row.
                rprgEmployeeImport.Value = rprgEmployeeImport.Value + 1
                mstrLine = mstrFileField
                'Reset

                mdblPayRate = 0
                ' Per-row pay values are reset so one row's salary, rate, hours, salaried flag and
                ' pay date never carry into the next; the pay date returns to the placeholder and
                ' the history-updated flag is cleared.
                mstrSalaried = ""
                mdblSalary = 0
                mdtmPayDate = #1/1/1800#
                mdblStdHours = 0
                mblnProgressBar = False
            Loop
        End With

        ' The label ends with the counts of created, updated and rejected rows.
        rlblInfo.Text = mstrInfoText +
                        CStr(mlngRowsCreated) +
                        " Employees Created. " + vbNewLine + CStr(mlngRowsUpdated) +
                        " Employees Updated. " + vbNewLine + CStr(mlngRowsInvalid) +
                        " Employees in Invalid format."
        ' The reader is closed before the file is copied and deleted, since an open stream would
        ' keep the file in use.
        objReader.Close()
        objReader.Dispose()
        objReader = Nothing

        'Copies and Deletes the file
        If System.IO.File.Exists(vstrFilePath) Then
            mstrDirectory = vstrFilePath
            mstrFileName = GetFileNameFromFileSpec(mstrDirectory)
            'Find next target
            mintFilePos = InStr(1, mstrDirectory, mstrFileName)
            ' The folder is everything before the first occurrence of the file name in the full
            ' path: for C:\In\emp.csv the name starts at 7, so the folder is C:\In\.
            mstrFolder = Left(mstrDirectory, mintFilePos - 1)
            ' The copy is named Employee Update followed by the current time formatted by
            ' FormatString with the pattern shown, in the same folder; File.Copy overwrites a copy
            ' of the same name.
            mstrNewFileName = mstrFolder + "Employee Update " +
                             FormatString(Now, "dd-mm-yyyy mm-hh") + ".csv"
            File.Copy(mstrDirectory, mstrNewFileName, True)
            ' The original is deleted only while error 57 has not occurred; the handler resumes at
            ' the statement after the failing one, so processing continues either way.
            If mblnFileMsgDisplay Then
                File.Delete(mstrDirectory)
            End If
        End If

        'Get Employee Report to verify
        If mlngRowsInvalid > 0 Then
            ' Report 50 is opened with the employee update flag only when at least one row was
            ' rejected.
            Dim mobjReportValues As New clsReportValues
            mobjReportValues.EmployeeUpdate = True
            mobjReportValues.ReportId = 50
            InitReport(mobjReportValues)
            mobjReportValues = Nothing
        End If

        ' Unlock the progress bar for use and update the forms tree view
        rprgEmployeeImport.Visible = False
        Dim frm As frmMain
        Dim col As System.Windows.Forms.FormCollection

        ' The main form is found among the open forms by name and its tree view refreshed for the
        ' current company.
        col = Application.OpenForms
        frm = CType(col("frmMain"), frmMain)
        frm.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
        frm = Nothing

        'Change the cursor back to the normal mouse cursor
        Cursor.Current = Cursors.Arrow   ' Change cursor to normal

        ' Returns the result of the most recent call that assigned mblnSuccess.
        CSVImportHRToolkit = mblnSuccess

        Exit Function

ErrorHandler:
        With Err()
            ' Errors whose source is NORSAVEL are relabelled with this function's name before
            ' being raised again, so callers can see where the error occurred.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.CSVImportHRToolkit"
            ' Error 57 is not passed on: the file deletion flag is cleared and execution resumes
            ' at the statement after the one that failed.
            If Err.Number = 57 Then
                mblnFileMsgDisplay = False
                Resume Next
            End If
            ' For any other error the reader is closed if still open, then the error is raised
            ' again with its number, source and description; the cursor and progress bar are left
            ' as they are.
            If objReader IsNot Nothing Then
                objReader.Close()
                objReader.Dispose()
                objReader = Nothing
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

End Module
