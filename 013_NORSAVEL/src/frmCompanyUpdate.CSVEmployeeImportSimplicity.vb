' Creates and updates employee records for one or more companies from comma-separated text. It
' also writes their bank accounts, pay history, P46 declarations and previous-employment records
' through gobjVELRERIX and the lookup helpers. For each target company, the single function loads
' the lookup lists, skips the first line of the text and reads every later line as 86 columns in a
' fixed order, so later columns can use values that earlier ones set. Each column stores a value,
' adds a warning or rejects the row. A rejected row is written to the anomaly table instead of
' being saved, but bank, P46 and previous-employment records that its columns changed stay
' changed. At the end it shows the totals, moves the source file when the string names one, and
' prints the anomaly report if any row was rejected; a runtime error ends the import and is raised
' to the caller.
Option Strict Off
Option Explicit On
Imports VELRERIX
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmCompanyUpdate
    Inherits System.Windows.Forms.Form
#Region "CSV Import Company Update"

#Region "CSV Employee Import Simplicity"

    ''' <summary>
    ''' Imports employee rows from the CSV text into one or more companies. The return value is
    ''' mblnOK, which holds the result of whichever business-layer call assigned it last; it is not
    ''' a count of good rows. Per-row results go to the summary label and the anomaly report. With
    ''' vblnCompRef, each row names its own company in column 61. With vblnGalralia, several columns
    ''' are ignored or forced to fixed defaults. vblnP45CheckUsePreBudgetTaxRates is only passed
    ''' through to P45Check. vblnPurgeAnomalies clears the current user's earlier anomaly rows
    ''' before anything is read.
    ''' </summary>
    Public Function CSVEmployeeImportSimplicity( _
    ByVal vstrFilePath As String, _
    ByRef rprgEmployeeImport As System.Windows.Forms.ProgressBar, _
    ByRef rlblInfo As System.Windows.Forms.Label, _
    ByVal vblnCompRef As Boolean, _
    ByVal vblnGalralia As Boolean, _
    ByVal vblnP45CheckUsePreBudgetTaxRates As Boolean, _
    Optional ByVal vblnPurgeAnomalies As Boolean = True) As Boolean

        'Purpose : Add Employee to the Employees table.

        Dim mblnOK As Boolean
        ' Marks the current row as rejected. It is cleared at the start of each row. When it is
        ' still set after the 86 columns, the employee is neither inserted nor updated, and an
        ' anomaly record is written instead, unless column 1 has already written one for this row.
        Dim mblnCSVAnomalies As Boolean
        ' Marks that the column just read produced a message: a truncation, a default, a range
        ' warning or a rejection. It is cleared before every column. Without mblnCSVAnomalies it
        ' does not stop the row from being saved, so a surname cut to 50 characters is still
        ' stored in its shortened form.
        Dim mblnAllChecked As Boolean
        ' Set by column 19 only when its text is exactly 0, and cleared again at the end of that
        ' column, so it only affects the director date test in the same column of the same row.
        Dim mblnZeroFound As Boolean
        ' Decided when column 1 is read. Many columns give a blank value a default only for a new
        ' employee and leave the stored value unchanged for an existing one. This flag therefore
        ' changes what an empty column means, and it also decides between insert and update when
        ' the row is saved.
        Dim mblnNewEmployee As Boolean
        ' True when the staff number lookup reports a match, and also forced True when the lookup
        ' returns an employee key above zero.
        Dim mblnEmployeeExists As Boolean
        Dim mblnStaffNoFound As Boolean
        Dim mblnBankCodeFlag As Boolean
        ' Set when column 1 has already written the anomaly record for a company-reference
        ' failure. While it is set, the end-of-row report is skipped so the row is not reported
        ' twice. It is cleared only when column 1 is reached, so a row that skips the column loop
        ' sees the previous row's value.
        Dim mblnAnomalyReported As Boolean
        ' Set when an existing pay history record with the row's pay date was updated. It is
        ' cleared at the end of each row, and when it stays False the existing-employee path may
        ' add a new pay history record instead.
        Dim mblnPayHistoryUpdated As Boolean
        ' At save time, True means a new previous-employment record is inserted and False means
        ' the loaded one is updated. Columns 34 and 35 set it, and the existing-employee save path
        ' sets it again from what it finds in the database.
        Dim mblnPreviousEmploymentExists As Boolean
        ' Read once from the current configuration. Without vblnCompRef it chooses between
        ' importing into every company the business layer returns and importing into the current
        ' company only. It also chooses the name under which the source file is moved at the end.
        Dim mblnSearchAllCompanies As Boolean
        Dim mresult As Boolean
        Dim mstrExportPath As String = ""
        ' Start date for the pay history. It comes from column 28, or is derived from LastTaxWM
        ' when that column is blank, and column 49 may replace it. After every row it is reset to
        ' #1/1/1800#, the value the code uses throughout for no date, and column 28 treats that
        ' value as an invalid pay period.
        Dim mdtePayDate As Date
        Dim mdteCurrentDate As Date
        ' Salary, rate and standard hours from columns 27, 25 and 29 are held here until the
        ' employee is saved, then written to pay history. All three are reset to 0 after each row.
        ' When an existing pay history is updated, 0 means that field keeps its stored value.
        Dim mdblNewSalary As Double
        Dim mdblNewRate As Double
        Dim mdblNewStdHours As Double
        ' Figure returned by P45Check for the previous-employment record. When it differs from the
        ' P45 tax read from the file, it replaces P11Tax while P45Tax keeps the file's value.
        Dim mdblP45Check As Double
        ' Gross pay and tax from columns 34 and 35. Only a gross pay above 0 leads to a
        ' previous-employment record being written when the employee is saved; a tax figure
        ' without gross pay does not.
        Dim mdblP45GPCheck As Double
        Dim mdblP45TaxCheck As Double
        ' Counted from the text at the start of each company pass and not reset between passes, so
        ' it grows with every pass. The import loop itself stops at the end of the text and not at
        ' this count.
        Dim mintLineCount As Integer
        Dim mintCount As Integer                'Number of lines created
        Dim mintCountErr As Integer             'Number of lines rejected
        Dim mintCountUpd As Integer             'Number of Employees updated
        Dim mintCompanyCount As Integer
        Dim mintCountPayHis As Integer
        Dim I As Integer
        Dim mlngPurge As Long
        ' Counts the rows where column 47 fell back to Active for lack of a leave date, or column
        ' 64 fell back to Sole Trader. It is kept for the whole import and is not reset per row or
        ' per company.
        Dim mlngSSPAllowance As Long
        ' Number of comma-separated fields found in the current row. Columns 71 to 86 are read
        ' only when the row has at least that many fields, so a shorter row leaves those settings
        ' unchanged instead of clearing them.
        Dim mlngCount As Long
        ' Position in mstrFTP of the comma that ends the current column, or 0 when this is the
        ' last column. After a quoted value it points just past the closing quote. Near the end of
        ' the function it is reused to find the folder part of the file path.
        Dim mintfiletabposition As Integer
        ' Key of the tax district whose description is (None). It is found by scanning all tax
        ' districts the first time one is needed, then reused for every later row and every
        ' company in the same import.
        Dim mlngTaxDistrict As Long
        Dim mcolTaxDistricts As clsTaxDistricts
        Dim mobjTaxDistrict As clsTaxDistrict
        Dim mcolHash As Collection
        ' Companies to import into. With vblnCompRef it is replaced by the result of each
        ' company-reference search, so after the loop it holds only the result of the last search,
        ' which may be empty.
        Dim mcolCompanies As New clsCompanys
        Dim mclsCompany As New clsCompany
        Dim mclsEmployee As New clsEmployee
        Dim mcolEmployees As New clsEmployees
        ' Employees of the company being imported into, loaded sorted by staff number. Column 1
        ' matches each row's staff number against it, and it is reloaded whenever the target
        ' company changes.
        Dim mcolEmployeesForCompany As New clsEmployeesForCompanys
        Dim mintEmployee As Integer
        Dim mintLUTitle As Integer
        ' Keys of the Mr and Mrs titles, taken from the full title list. Column 6 uses the Mrs key
        ' to replace Mr on a new female employee; if no Mrs row exists, the key stays 0.
        Dim mintLUTitleMr As Integer
        Dim mintLUTitleMrs As Integer
        ' Holds only the row for the employee's current title, loaded in column 6. The full list
        ' used to validate column 2 is mcolLUTitles1.
        Dim mcolLUTitles As New clsLUTitles
        Dim mobjLUTitle As clsLUTitle
        Dim mcolLUTitles1 As New clsLUTitles
        Dim mintLUNICode As Integer
        Dim mcolLUNICodes As New clsLUNICodes
        Dim mcolLUPaymentMethods As New clsLUPaymentMethods
        Dim mintLUPaymentMethod As Integer
        Dim mcolLUPayrollStatuss As New clsLUPayrollStatuss
        Dim mintLUPayrollStatus As Integer
        Dim mintLUPayFrequency As Integer
        ' Pay frequency name produced by column 49. It is not reset between rows, so column 28,
        ' which runs earlier in the row, still sees the previous row's name, or an empty string on
        ' the first row.
        Dim mstrTransactionName As String = ""
        Dim mstrPayMethod As String = ""
        Dim mcolLUPayFrequencys As New clsLUPayFrequencys
        Dim mcolDepartment As New clsDepartments
        Dim mintDepartment As Integer
        ' Bank accounts of the company, passed to ReturnBankAccount in column 43. When a new
        ' account is inserted, this variable is replaced by the read-back of the latest account,
        ' and later rows pass that collection to ReturnBankAccount instead.
        Dim mcolBankAccount As New clsBankAccounts
        Dim mintLUBank As Integer
        Dim mintLUBank1 As Integer
        Dim mcolLUBanks As New clsLUBanks
        Dim mcolLUBanksDistinct As New clsLUBanks
        ' Bank name, sort code, branch, account number, account name, building society roll number
        ' and BOBS autopay number are buffered from columns 37 to 43. Column 43 applies them
        ' together, so these columns depend on their order.
        Dim mstrBankName As String = ""
        Dim mstrBankSortCode As String = ""
        Dim mstrBankBranch As String = ""
        Dim mstrBankNo As String = ""
        Dim mstrBankAccountName As String = ""
        Dim mstrBSocRoll As String = ""
        Dim mstrBobsAuto As String = ""
        Dim mobjLUBank As New clsLUBank
        Dim mcolBankAccounts As New clsBankAccounts
        Dim mobjBankAccount As clsBankAccount
        Dim mintBankAccount As Integer
        Dim mcolDivision As New clsDivisions
        Dim mcolLocations As New clsLocations
        Dim mintDivision As Integer
        Dim mintLocation As Integer
        Dim mintLUVPDBName As Integer
        Dim mstrFilePath As String = ""
        Dim mstrFilePath1 As String = ""
        Dim mstrFileName As String = ""
        ' The staff number from column 1 and the stored staff number, each with leading zeros
        ' removed. They are used only to compare the two, so 0042 and 42 count as the same staff
        ' number.
        Dim mstrNewStaffNo As String = ""
        Dim mstrOldStaffNo As String = ""
        ' Y, N or empty, set from column 26. When an existing pay history is updated, empty keeps
        ' the stored salaried flag. It is reset to empty after each row.
        Dim mstrSalaried As String = ""
        Dim mcolPayHistory As New clsPayHistorys
        Dim mclsPayHistory As clsPayHistory
        Dim mstrCompanyName As String = ""
        ' Company reference of the previous row. With vblnCompRef, the company and its lookup
        ' lists are searched again only when a row's reference differs from this value.
        Dim mstrPreviousCompanyRef As String = ""
        ' Text shown before the totals in the final label. Only vblnCompRef sets it, to the label
        ' text as it was when the import began.
        Dim mstrInfo As String = ""
        ' Built in the company-reference pre-pass from the staff number, surname and forenames
        ' fields. It is used for the message written when column 61 is blank, then cleared.
        Dim mstrCurrentStaffNo As String = ""
        Dim mstrSSPACategory As String = ""
        Dim mcolP46Declarations As New clsP46Declarations
        Dim mclsP46Declaration As clsP46Declaration
        ' The message written to the anomaly report for a rejected row. Every column that warns or
        ' rejects sets it, and it is not cleared between rows, so it holds the last message set by
        ' any column.
        Dim mstrCRONDescription As String = ""
        Dim mstrCurrentReason As String = ""
        Dim mstrStaffNo As String = ""
        Dim mstrFileStaffNo As String = ""
        ' Working message for the current column. Most columns copy it into mstrCRONDescription.
        ' Apart from the company-reference anomalies, which write it directly, it is not read
        ' anywhere else.
        Dim mstrP46Declaration As String = ""
        ' Single-character P46 option from column 71. A, B, C and 2 each choose one of four
        ' declaration flags, and C also forces the BR tax code on a non-cumulative basis when the
        ' employee is saved. It is reset at the start of every row.
        Dim mstrRecordIndicator As String = ""
        ' First character of the remaining row text, tested for a double quote so that a quoted
        ' value can contain commas.
        Dim mstrFirstChar As String
        Dim mstrAnomalyReason As String
        Dim mstrFTP As String
        Dim mstrCharacters As String
        Dim mobjPreviousEmployment As New clsPreviousEmployment
        Dim mcolPreviousEmployments As New clsPreviousEmployments
        ' Set by column 56 when the employee already has a new tax code and the column is blank.
        ' Column 58 then leaves the new tax code effective date unchanged.
        Dim mblnChangeTaxBasis As Boolean = False
        Dim mblnInvalidWM As Boolean = False
        ' Holds the column 78 code formatted with the 000 pattern. When the previous-employment
        ' record is saved, it is compared with each tax district's TaxDistrict value; a blank
        ' means the cached (None) district may be used.
        Dim mstrOverpaymentReason As String = ""
        ' Leave date from column 79 for the previous-employment record. It stays #1/1/1800# when
        ' the column is blank, unreadable or absent.
        Dim mdtePaymentDateLeft As Date = #1/1/1800#
        ' Columns 80 to 86 are buffered here and copied onto the previous-employment record at
        ' save time. All are reset at the start of each row, so a row without those columns writes
        ' a blank code and reference, false flags, Monthly and period 0.
        Dim mstrTaxCode As String = ""
        Dim mblnCumTaxBasis As Boolean = False
        Dim mstrTaxRefNo As String = ""
        Dim mblnWeekly As Boolean = False
        Dim mblnNoPayUntilApril As Boolean = False
        Dim mlngLastPayPeriod As Long = 0
        Dim mblnStudentLoan As Boolean = False
        Dim mstrTaxPeriod As String = "Monthly"
        ' Reads vstrFilePath line by line. StringReader treats the string as the content itself,
        ' so the parameter is read here as the CSV text.
        Dim oRead As System.IO.StringReader

        ' Any runtime error in the rest of the function jumps to ErrorHandler and ends the whole
        ' import, including a CDbl, CInt, CLng or CDate that fails on an unexpected column value.
        ' Rows already saved stay saved.
        On Error GoTo ErrorHandler

        mcolHash = New Collection
        mdteCurrentDate = Today
        ' mblnOK starts True and is then overwritten by each business-layer call that assigns it.
        mblnOK = True
        mblnCSVAnomalies = False

        ' The purge runs before any row is read. With vblnPurgeAnomalies set to False, the anomaly
        ' records already stored for the user are kept, and this import's records are added
        ' alongside them.
        If vblnPurgeAnomalies Then
            mblnOK = gobjVELRERIX.TorteTecPurgeAnomalies(gobjGlobalData.CurrentUser.PKUser, mlngPurge)
        End If

        ' Use a Hour Glass cursor while retrieving
        Cursor.Current = Cursors.WaitCursor

        mblnSearchAllCompanies = gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee
        mcolCompanies = New clsCompanys

        ' With vblnCompRef the collection gets one copy of the current company, so the company
        ' loop below runs exactly once. Each row then picks its own company through column 61, so
        ' the per-company lookups are not loaded here.
        If vblnCompRef Then
            mclsCompany = mcolCompanies.Add("")

            mblnOK = gobjVELRERIX.CopyTableObjectValues("Company", gobjGlobalData.CurrentCompany, mclsCompany)
            mintCompanyCount = 1
            ' The label text on entry is kept so the final totals are shown after it.
            mstrInfo = rlblInfo.Text & vbNewLine
        Else

            'Find all Company records associated with this installation
            If mblnSearchAllCompanies = True Then
                ' Every company returned is imported into in turn, and every row of the text is
                ' applied to each one. A staff number that a company does not have therefore
                ' creates a new employee in that company.
                mblnOK = gobjVELRERIX.TorteTecSelectCompanies(mcolCompanies)
            Else
                mclsCompany = mcolCompanies.Add("")
                mblnOK = gobjVELRERIX.CopyTableObjectValues("Company", gobjGlobalData.CurrentCompany, mclsCompany)
            End If

        End If

        ' One full pass over the text runs for each company. The counters, the cached tax
        ' district, mstrPreviousCompanyRef and the other buffers carry over from one pass to the
        ' next.
        For Each mclsCompany In mcolCompanies.CollectionObj

            ' The lookup lists are reloaded at the start of every company pass. The Mr and Mrs
            ' keys come from the same title list that validates column 2.
            modLookUps.SelectLUTitleRecords(mcolLUTitles1)

            For Each mobjLUTitle In mcolLUTitles1.CollectionObj
                If mobjLUTitle.Title = "Mr" Then
                    mintLUTitleMr = mobjLUTitle.PKLUTitle
                ElseIf mobjLUTitle.Title = "Mrs" Then
                    mintLUTitleMrs = mobjLUTitle.PKLUTitle
                End If
            Next

            modLookUps.SelectLUNICodeRecords(mcolLUNICodes)

            ' This bank list is loaded again in column 43 before each sort-code lookup, so a bank
            ' changed by an earlier row is seen there.
            modLookUps.SelectLUBankRecords(mcolLUBanks)

            modLookUps.SelectLUPaymentMethodRecords(mcolLUPaymentMethods)

            modLookUps.SelectLUPayrollStatusRecords(mcolLUPayrollStatuss)

            modLookUps.SelectLUPayFrequencyRecords(mcolLUPayFrequencys)

            ' Without vblnCompRef the target company is fixed for the whole pass, so its
            ' employees, bank accounts, departments, divisions and locations are loaded once here.
            ' With vblnCompRef they are loaded whenever the row's company reference changes.
            If vblnCompRef = False Then
                mcolEmployeesForCompany = New clsEmployeesForCompanys
                mblnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany( _
                mclsCompany.PKCompany, True, _
                mcolEmployeesForCompany, , _
                clsQTACBL.TorteTecSortEmployeeField.qgEmpStaffNo, )

                modLookUps.SelectBankAccountforCompanyRecords(mcolBankAccount, mclsCompany.PKCompany)

                modLookUps.SelectDepartmentRecordsByCompany(mcolDepartment, mclsCompany.PKCompany)

                modLookUps.SelectDivisionRecordsforCompany(mcolDivision, mclsCompany.PKCompany)

                modLookUps.SelectLocationRecordsforCompany(mcolLocations, mclsCompany.PKCompany)
            End If

            ' The text is read twice in each company pass: first to count its lines, then to
            ' import them.
            oRead = New System.IO.StringReader(vstrFilePath)

            mstrFTP = oRead.ReadLine

            Do While mstrFTP IsNot Nothing

                mstrFTP = oRead.ReadLine
                mintLineCount = mintLineCount + 1
            Loop

            ' The first ReadLine is not counted but the final read that returns Nothing is, so
            ' subtracting 1 gives the number of lines after the first. For three lines the loop
            ' adds 3 and the result is 2; an empty text gives -1.
            mintLineCount = mintLineCount - 1

            oRead.Dispose()
            oRead.Close()
            oRead = Nothing

            oRead = New System.IO.StringReader(vstrFilePath)

            ' This line is read before the loop and never imported, so the first line of the text
            ' is always taken as a header.
            mstrFTP = oRead.ReadLine

            With oRead

                ' The initialiser runs each time this declaration is reached, so the flag is True
                ' again at the start of every company pass.
                Dim mblnFirstEmployee As Boolean = True

                ' The loop normally ends through Exit Do when ReadLine returns Nothing. The
                ' condition here only stops an empty text, where the header read already returned
                ' Nothing.
                Do While mstrFTP IsNot Nothing

                    ' The P45 figures, the rejection flag, the P46 option and the previous
                    ' employment columns 78 to 86 are reset for each row. The other pay values
                    ' carried between columns are reset after the row instead.
                    mdblP45GPCheck = 0.0
                    mdblP45TaxCheck = 0.0

                    mblnPreviousEmploymentExists = False

                    mblnCSVAnomalies = False
                    mstrRecordIndicator = ""
                    mstrOverpaymentReason = ""
                    mdtePaymentDateLeft = #1/1/1800#
                    mstrTaxCode = ""
                    mblnCumTaxBasis = False
                    mblnStudentLoan = False
                    mstrTaxRefNo = ""
                    mblnWeekly = False
                    mstrTaxPeriod = "Monthly"
                    mblnNoPayUntilApril = False
                    mlngLastPayPeriod = 0
                    ' Both branches read the next line in the same way and leave the loop at the
                    ' end of the text. The line read before was either processed in the previous
                    ' iteration or, on the first one, was the header.
                    If mblnFirstEmployee = True Then

                        mblnFirstEmployee = False
                        mstrFTP = oRead.ReadLine
                        If mstrFTP Is Nothing Then
                            Exit Do
                        End If

                    Else
                        mstrFTP = oRead.ReadLine
                        If mstrFTP Is Nothing Then
                            Exit Do
                        End If
                    End If

                    ' With vblnCompRef, a first pass over a copy of the row reads 86 fields with
                    ' GetNextStr. Field 61 gives the company reference, and fields 1, 3 and 4
                    ' build the label used in the message for a blank reference. The row is parsed
                    ' again from the start in the column loop below.
                    If vblnCompRef Then

                        mstrFileStaffNo = mstrFTP
                        mstrCompanyName = ""

                        For I = 1 To 86

                            mstrCharacters = GetNextStr(mstrFileStaffNo, ",")

                            If I = 61 Then

                                mstrCompanyName = mstrCharacters
                                ' A blank reference writes an anomaly record at once under Unknown
                                ' Company and marks the row as rejected. The column loop below is
                                ' then skipped for this row.
                                If mstrCompanyName = "" Then
                                    mstrP46Declaration = "*********** Employee " & mstrCurrentStaffNo & " - Company Ref Number not provided"
                                    mstrCurrentStaffNo = ""
                                    mblnCSVAnomalies = True
                                    mblnAllChecked = True
                                    ' The reason and staff number are cleared only when there is
                                    ' no employee object. Otherwise they keep whatever values they
                                    ' already hold from earlier rows.
                                    If mclsEmployee Is Nothing Then
                                        mstrCurrentReason = ""
                                        mstrStaffNo = ""
                                    End If
                                    mblnOK = modMain.InsertReportPayAnomalyRecord(mstrCurrentReason, mstrStaffNo, mstrP46Declaration, "Unknown Company", "", "")
                                End If

                            Else
                                If I = 1 Then

                                    mstrCurrentStaffNo = mstrCharacters

                                Else
                                    If I = 3 Then
                                        mstrCurrentStaffNo = mstrCurrentStaffNo & " " & mstrCharacters

                                    Else
                                        If I = 4 Then
                                            mstrCurrentStaffNo = mstrCurrentStaffNo & ", " & mstrCharacters
                                            mstrSSPACategory = mstrCharacters
                                        Else
                                            If I = 5 Then
                                                mstrSSPACategory = mstrSSPACategory & " " & mstrCharacters
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        ' The company search, and the reload of its employees and lookups, run
                        ' only when the reference differs from the previous row's. The first row
                        ' with a non-blank reference always differs from the starting empty value.
                        ' When a search fails, later rows with the same reference are not searched
                        ' again, and each of them is rejected.
                        If mstrPreviousCompanyRef <> mstrCompanyName Then

                            ' The company collection is replaced before the search, so a search
                            ' that adds no company leaves it empty. The check after the field
                            ' count then rejects the row.
                            mcolCompanies = New clsCompanys

                            If gobjVELRERIX.TorteTecSelectCompanyforClientCodeSearch(mcolCompanies, gobjGlobalData.CurrentUser.PKUser, clsQTACBL.TorteTecSearchField.qgClientCode, clsQTACBL.TorteTecSearchComparison.qgEqualTo, mstrCompanyName) Then

                                ' Only the first company matching the client code is used. When
                                ' the search fails, mclsCompany and the lookup lists stay those of
                                ' the previous company, but the row is then rejected in column 1
                                ' before any employee is matched.
                                mclsCompany = mcolCompanies.Item(1)

                                mcolEmployeesForCompany = New clsEmployeesForCompanys
                                mblnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany( _
                                mclsCompany.PKCompany, True, _
                                mcolEmployeesForCompany, , _
                                clsQTACBL.TorteTecSortEmployeeField.qgEmpStaffNo, )

                                modLookUps.SelectBankAccountforCompanyRecords(mcolBankAccount, mclsCompany.PKCompany)

                                modLookUps.SelectDepartmentRecordsByCompany(mcolDepartment, mclsCompany.PKCompany)

                                modLookUps.SelectDivisionRecordsforCompany(mcolDivision, mclsCompany.PKCompany)

                                modLookUps.SelectLocationRecordsforCompany(mcolLocations, mclsCompany.PKCompany)

                            End If
                        End If

                        ' Recorded even when the search failed, so the next row with the same
                        ' reference does not trigger another search.
                        mstrPreviousCompanyRef = mstrCompanyName

                    End If

                    ' The field count works on a copy, so mstrFTP keeps the full row for the
                    ' column loop.
                    mstrFileStaffNo = mstrFTP

                    mlngCount = 0

                    mstrCharacters = GetNextStr(mstrFileStaffNo, ",")

                    Do While mstrFileStaffNo <> ""

                        mstrCharacters = GetNextStr(mstrFileStaffNo, ",")
                        mlngCount = mlngCount + 1

                    Loop

                    ' One field is taken before the loop and not counted there; this adds it back.
                    ' With GetNextStr consuming one field per call, a row a,b,c gives 2 from the
                    ' loop (for b and c) plus 1, so mlngCount is 3.
                    mlngCount = mlngCount + 1

                    ' A failed company search leaves mcolCompanies as Nothing or empty, which
                    ' rejects the row here. Column 1 then writes the anomaly record before any
                    ' employee is read.
                    If vblnCompRef Then
                        If mcolCompanies Is Nothing Then
                            mblnCSVAnomalies = True
                            mblnAllChecked = True
                            mstrP46Declaration = "Employee's Company Ref Number can not be found."
                        Else
                            If mcolCompanies.Count = 0 Then
                                mblnCSVAnomalies = True
                                mblnAllChecked = True
                                mstrP46Declaration = "Employee's Company Ref Number can not be found."
                            End If
                        End If
                    End If

                    ' A row with a blank company reference skips the whole column loop. Its
                    ' anomaly was already written, and whether the end-of-row report writes
                    ' another one depends on mblnAnomalyReported as the previous row left it.
                    If Len(mstrCompanyName) = 0 And vblnCompRef Then
                    Else

                        ' Every row is read as 86 columns. Once the row runs out of fields,
                        ' mstrFTP is empty and each remaining column sees a blank value. The blank
                        ' rules of columns up to 70 then apply, while columns 71 to 86 are skipped
                        ' through mlngCount.
                        For I = 1 To 86

                            ' The warning flag is cleared before each column, so the check after
                            ' the Select Case sees only this column's outcome.
                            mblnAllChecked = False
                            mstrFileStaffNo = ""
                            mstrFirstChar = VB.Left(mstrFTP, 1)
                            ' The column's text runs up to the first comma. When no comma is left,
                            ' the rest of the row is the last column.
                            mintfiletabposition = InStr(1, mstrFTP, ",")

                            If mintfiletabposition > 0 Then
                                mstrFileStaffNo = VB.Left(mstrFTP, (mintfiletabposition - 1))
                            Else
                                mstrFileStaffNo = mstrFTP
                            End If

                            ' A value that starts with a double quote runs to the next double
                            ' quote instead, so it may contain commas; all double quotes are then
                            ' removed. For "Smith, J",x the closing quote is at position 10, so
                            ' the value becomes Smith, J, the position becomes 11, and the next
                            ' column is read from x.
                            If mstrFirstChar = Chr(34) Then

                                ' A quoted value with no comma after it is the last column, so it
                                ' is not cut; only its quotes are removed.
                                If mintfiletabposition = 0 Then
                                Else

                                    mintfiletabposition = InStr(2, mstrFTP, Chr(34))

                                    ' Without a closing quote, the value stays cut at the first
                                    ' comma, and only its quotes are removed.
                                    If mintfiletabposition > 0 Then
                                        mstrFileStaffNo = VB.Left(mstrFTP, mintfiletabposition)
                                        mintfiletabposition = mintfiletabposition + 1
                                    End If

                                End If
                                mstrFileStaffNo = Replace(mstrFileStaffNo, Chr(34), "")

                            End If

                            ' Column 1 also decides which employee the row applies to, before the
                            ' Select Case stores the staff number. The lookup uses the full
                            ' trimmed text, before any cut to 20 characters.
                            If I = 1 Then
                                mstrFileStaffNo = Trim(mstrFileStaffNo)
                                mblnAnomalyReported = False

                                ' A row whose company reference could not be found is counted as
                                ' rejected and reported here, and the loop stops before any
                                ' employee is looked up in the previous company's list. A
                                ' reference that was blank never reaches this point, because its
                                ' column loop is skipped, but the message uses the same wording.
                                If mblnCSVAnomalies And vblnCompRef Then
                                    mintCountErr = mintCountErr + 1
                                    ' The name and staff number in the message come from the
                                    ' employee object left by an earlier row, or from the object
                                    ' created when the function started.
                                    If mclsEmployee Is Nothing Then
                                        mstrCurrentReason = ""
                                        mstrStaffNo = ""
                                    Else
                                        mstrCurrentReason = mclsEmployee.Surname & " " & mclsEmployee.Forenames
                                        mstrStaffNo = mclsEmployee.StaffNo
                                    End If
                                    mstrP46Declaration = "*********** Employee " & mstrStaffNo & " " & mstrCurrentReason & " - Company Ref Number not provided"
                                    mblnOK = modMain.InsertReportPayAnomalyRecord(mstrCurrentReason, mstrStaffNo, mstrP46Declaration, "Unknown Company", "", "")
                                    mblnAnomalyReported = True
                                    Exit For
                                End If

                                ' The staff number is matched against the company's employee list.
                                ' A returned key above zero counts as a match even when the
                                ' returned result is False.
                                mblnEmployeeExists = modLookUps.IdentifyEmployeeRecordByStaffNo(mstrFileStaffNo, mcolEmployeesForCompany, mintEmployee, mblnStaffNoFound)
                                If mintEmployee > 0 Then
                                    mblnEmployeeExists = True
                                End If

                                ' A matched employee is reloaded in full by key. Only a successful
                                ' select replaces mclsEmployee; otherwise it still holds the
                                ' previous row's object.
                                If mblnEmployeeExists Then
                                    mblnNewEmployee = False
                                    ' Select Employee 
                                    mcolEmployees = New clsEmployees
                                    If gobjVELRERIX.TorteTecSelectEntity("Employee", _
                                        mintEmployee, _
                                        mcolEmployees) Then
                                        mclsEmployee = mcolEmployees.Item(1)
                                    End If
                                Else
                                    'Create an Employee object
                                    mclsEmployee = New clsEmployee
                                    ' A new employee starts with #1/1/1800# in each of these dates
                                    ' and with the target company's key. The save step sets
                                    ' several of these dates again, together with further ones,
                                    ' before the insert.
                                    With mclsEmployee
                                        .PayDate = #1/1/1800#
                                        .LockedDate = #1/1/1800#
                                        .CreationDate = Today()
                                        .ModificationDate = #1/1/1800#
                                        .P45EnteredDate = #1/1/1800#
                                        .P453Received = #1/1/1800#
                                        .P46Received = #1/1/1800#
                                        .NewTaxCodeEffectiveDate = #1/1/1800#
                                        .SLoanStopDate = #1/1/1800#
                                        .EffectiveDateOfCurrentTaxCode = #1/1/1800#
                                        .P45EnteredDate = #1/1/1800#
                                        .WorkerPostponeDate = #1/1/1800#
                                        .JobholderOptOut = #1/1/1800#
                                        .OptInEnrolment = #1/1/1800#
                                        .EmpPostponementEndDate = #1/1/1800#
                                        .DateEmpLastOptedOut = #1/1/1800#
                                        .DateEmpCeasedContribs = #1/1/1800#
                                        .EJPostponementDate = #1/1/1800#
                                        .ContractualEnrolment = #1/1/1800#

                                        .FKCompany = mclsCompany.PKCompany

                                        ' Division, location and department are first looked up
                                        ' with an empty name. Columns 44 to 46 replace them when
                                        ' the file gives a name that resolves.
                                        modLookUps.IdentifyDivisionRecord("", mcolDivision, mintDivision, mclsCompany.PKCompany)

                                        .FKDivision = mintDivision

                                        modLookUps.IdentifyLocationRecord("", mcolLocations, mintLocation, mclsCompany.PKCompany)

                                        .FKLocation = mintLocation

                                        modLookUps.IdentifyDepartmentRecord("", mcolDepartment, mintDepartment, mclsCompany.PKCompany)

                                        .FKDepartment = mintDepartment

                                        ' The VPDB name key is set only when a primary key is
                                        ' found for the company; otherwise the field keeps its
                                        ' initial value.
                                        If gobjVELRERIX.TorteTecSelectPrimaryKeyNone("LUVPDBName", mclsCompany.PKCompany, mintLUVPDBName) Then
                                            .FKLUVPDBName = mintLUVPDBName
                                        End If

                                        .QPayMode = True

                                    End With
                                    mblnNewEmployee = True
                                End If
                            End If

                            ' Each case below reads mstrFileStaffNo, the current column's text,
                            ' and works on mclsEmployee. Columns run in order, so messages can
                            ' include the staff number and names set by columns 1, 3 and 4, and
                            ' later columns can use earlier values.
                            With mclsEmployee
                                Select Case I

                                    Case 1
                                        ' A staff number over 20 characters is cut to 20 with a
                                        ' warning. The row is still saved, and the match in the
                                        ' employee list was already made with the full text.
                                        If Len(mstrFileStaffNo) > 20 Then
                                            mstrFileStaffNo = VB.Left(mstrFileStaffNo, 20)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Staff number truncated to 20 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        End If

                                        ' A blank staff number changes nothing. Otherwise the new
                                        ' and stored numbers are compared with their leading zeros
                                        ' removed, so 0042 over a stored 42 keeps 42, while 43
                                        ' replaces it with the file's text.
                                        If Len(mstrFileStaffNo) > 0 Then
                                            mstrNewStaffNo = mstrFileStaffNo
                                            mstrOldStaffNo = .StaffNo

                                            ' Each pass removes one leading zero and stops at the
                                            ' first other character, so a value of zeros only ends
                                            ' up empty.
                                            For mintCountPayHis = 1 To Len(mstrNewStaffNo)
                                                If VB.Left(mstrNewStaffNo, 1) = "0" Then
                                                    mstrNewStaffNo = VB.Right(mstrNewStaffNo, Len(mstrNewStaffNo) - 1)
                                                Else
                                                    Exit For
                                                End If
                                            Next

                                            For mintCountPayHis = 1 To Len(mstrOldStaffNo)
                                                If VB.Left(mstrOldStaffNo, 1) = "0" Then
                                                    mstrOldStaffNo = VB.Right(mstrOldStaffNo, Len(mstrOldStaffNo) - 1)
                                                Else
                                                    Exit For
                                                End If
                                            Next

                                            If mstrNewStaffNo = mstrOldStaffNo Then
                                            Else
                                                .StaffNo = mstrFileStaffNo

                                                ' With UseSystemDate, the email password follows a
                                                ' changed staff number. Column 60 may replace it
                                                ' later in the same row.
                                                If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                                                    .EmailPassword = .StaffNo
                                                End If

                                            End If

                                            ' This only fills an empty IRPRNumber, and only under
                                            ' the RenretroCouncil setting. Column 36 may overwrite
                                            ' it afterwards.
                                            If .StaffNo <> "" And .IRPRNumber = "" And gobjGlobalData.CurrentConfiguration.RenretroCouncil = True Then
                                                .IRPRNumber = .StaffNo
                                            End If

                                        End If

                                    ' A blank title becomes Mr only for a new employee, and dots
                                    ' are removed before the lookup, so Mrs. matches Mrs. A blank
                                    ' title on an existing employee keeps the stored one.
                                    Case 2
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Trim(mstrFileStaffNo) = "" And mblnNewEmployee = True Then
                                            mstrFileStaffNo = "Mr"
                                        End If
                                        mstrFileStaffNo = Replace(mstrFileStaffNo, ".", "")
                                        If Len(Trim(mstrFileStaffNo)) > 0 Then

                                            ' An unknown title rejects the row, but FKLUTitle is
                                            ' still assigned from mintLUTitle. Column 6 reads that
                                            ' key to check the title against the gender.
                                            If Not modLookUps.IdentifyLUTitleRecord(mstrFileStaffNo, mcolLUTitles1, mintLUTitle) Then
                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Invalid title for employee"
                                                mstrCRONDescription = mstrP46Declaration
                                            End If

                                            .FKLUTitle = mintLUTitle

                                        End If
                                    ' Surnames over 50 characters are cut with a warning. Both the
                                    ' cut and the uncut value are checked by ValidateName against
                                    ' the allowed-character string, and a failing surname rejects
                                    ' the row. A blank surname is stored only for a new employee.
                                    Case 3
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 50 Then
                                            .Surname = VB.Left(mstrFileStaffNo, 50)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Surname truncated to 50 characters."
                                            If gobjVELRERIX.ValidateName(Trim(.Surname), _
                                            "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Surname contains an invalid character for staff number " & .StaffNo
                                                mstrCRONDescription = mstrP46Declaration
                                            End If
                                        Else
                                            If Len(Trim(mstrFileStaffNo)) > 0 Or mblnNewEmployee Then
                                                .Surname = mstrFileStaffNo
                                                If gobjVELRERIX.ValidateName(Trim(.Surname), _
                                                    "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                                    mblnCSVAnomalies = True
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Surname contains an invalid character for staff number " & .StaffNo
                                                    mstrCRONDescription = mstrP46Declaration
                                                End If
                                            End If
                                        End If
                                    ' Forenames follow the same rules as the surname: a cut at 50
                                    ' characters with a warning, the ValidateName check, and a
                                    ' blank stored only for a new employee.
                                    Case 4
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 50 Then
                                            .Forenames = VB.Left(mstrFileStaffNo, 50)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Forenames truncated to 50 characters."
                                            If gobjVELRERIX.ValidateName(Trim(.Forenames), _
                                            "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Forenames contains an invalid character for staff number " & .StaffNo
                                                mstrCRONDescription = mstrP46Declaration
                                            End If
                                        Else
                                            If Len(Trim(mstrFileStaffNo)) > 0 Or mblnNewEmployee Then
                                                .Forenames = mstrFileStaffNo
                                                If gobjVELRERIX.ValidateName(Trim(.Forenames), _
                                                    "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                                    mblnCSVAnomalies = True
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Forename contains an invalid character for staff number " & .StaffNo
                                                    mstrCRONDescription = mstrP46Declaration
                                                End If
                                            End If
                                        End If
                                        ' The label update and DoEvents let the form repaint with
                                        ' the employee being processed. Under vblnGalralia, column
                                        ' 5 repeats this after adding to the forenames.
                                        rlblInfo.Text = vbNewLine & "Processing " & .StaffNo & " " & .Forenames & " " & .Surname
                                        Application.DoEvents()

                                    ' A salutation over 60 characters is cut with a warning before
                                    ' either of the uses below.
                                    Case 5

                                        mstrFileStaffNo = Trim(mstrFileStaffNo)

                                        If Len(mstrFileStaffNo) > 60 Then
                                            mstrFileStaffNo = VB.Left(mstrFileStaffNo, 60)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Salutation truncated to 60 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        End If

                                        ' With vblnGalralia, column 5 is appended to the forenames
                                        ' instead of being stored as the salutation, and only the
                                        ' appended part is name-checked. Without vblnGalralia, a
                                        ' blank salutation keeps the stored one.
                                        If vblnGalralia Then
                                            If Len(Trim(mstrFileStaffNo)) > 0 Or mblnNewEmployee Then
                                                .Forenames = .Forenames & " " & mstrFileStaffNo
                                                If gobjVELRERIX.ValidateName(Trim(mstrFileStaffNo), _
                                                    "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                                    mblnCSVAnomalies = True
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Forename contains an invalid character for staff number " & .StaffNo
                                                    mstrCRONDescription = mstrP46Declaration
                                                End If
                                            End If
                                            rlblInfo.Text = vbNewLine & "Processing " & .StaffNo & " " & .Forenames & " " & .Surname
                                        Else
                                            If Len(Trim(mstrFileStaffNo)) > 0 Then
                                                .Salutation = mstrFileStaffNo
                                            End If
                                        End If

                                    ' Only the first letter is read, and case matters: M gives
                                    ' Male and F gives Female. A blank gives Male only for a new
                                    ' employee, and any other letter keeps the stored gender.
                                    Case 6
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Trim(mstrFileStaffNo) = "" And mblnNewEmployee Then
                                            .Gender = clsEmployee.Genders.Male
                                        Else
                                            If VB.Left(mstrFileStaffNo, 1) = "M" Then
                                                .Gender = clsEmployee.Genders.Male
                                            Else
                                                If VB.Left(mstrFileStaffNo, 1) = "F" Then
                                                    .Gender = clsEmployee.Genders.Female
                                                End If
                                            End If
                                        End If
                                        ' The row for the employee's current title is fetched by
                                        ' key and checked against the gender. A new female
                                        ' employee titled Mr, as the column 2 default makes her,
                                        ' is switched to Mrs without a warning; any other mismatch
                                        ' rejects the row.
                                        mcolLUTitles = New clsLUTitles
                                        If gobjVELRERIX.TorteTecSelectEntity("LUTitle", _
                                        .FKLUTitle, _
                                            mcolLUTitles) = True Then

                                            ' Don't want to get invalid titles
                                            If mblnNewEmployee = True And .Gender = clsEmployee.Genders.Female _
                                            And mcolLUTitles.Item(1).Title = "Mr" Then
                                                .FKLUTitle = mintLUTitleMrs
                                            ' Female employees are checked against one title list,
                                            ' and every other gender value is checked against the
                                            ' male list. For example, an existing employee titled
                                            ' Miss with M in this column is rejected.
                                            ElseIf .Gender = clsEmployee.Genders.Female Then
                                                If mcolLUTitles.Item(1).Title = "Mrs" Or mcolLUTitles.Item(1).Title = "Miss" _
                                                Or mcolLUTitles.Item(1).Title = "Ms" Or mcolLUTitles.Item(1).Title = "Dr" _
                                                Or mcolLUTitles.Item(1).Title = "Prof" Or mcolLUTitles.Item(1).Title = "Rev" _
                                                Or mcolLUTitles.Item(1).Title = "Lady" Or mcolLUTitles.Item(1).Title = "Duchess" _
                                                Or mcolLUTitles.Item(1).Title = "Princess" Or mcolLUTitles.Item(1).Title = "Rt.Hon." _
                                                Or mcolLUTitles.Item(1).Title = "Cllr" Or mcolLUTitles.Item(1).Title = "Dame" Or mcolLUTitles.Item(1).Title = "(None)" Then
                                                Else
                                                    mblnCSVAnomalies = True
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Title and Gender incompatible"
                                                    mstrCRONDescription = mstrP46Declaration
                                                End If
                                            Else
                                                If mcolLUTitles.Item(1).Title = "Mr" Or mcolLUTitles.Item(1).Title = "Dr" _
                                                Or mcolLUTitles.Item(1).Title = "Prof" Or mcolLUTitles.Item(1).Title = "Sir" _
                                                Or mcolLUTitles.Item(1).Title = "Rev" Or mcolLUTitles.Item(1).Title = "Lord" _
                                                Or mcolLUTitles.Item(1).Title = "Earl" Or mcolLUTitles.Item(1).Title = "Duke" _
                                                Or mcolLUTitles.Item(1).Title = "Prince" Or mcolLUTitles.Item(1).Title = "Rt.Hon." _
                                                Or mcolLUTitles.Item(1).Title = "Cllr" Or mcolLUTitles.Item(1).Title = "(None)" Then
                                                Else
                                                    mblnCSVAnomalies = True
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Title and Gender incompatible"
                                                    mstrCRONDescription = mstrP46Declaration
                                                End If
                                            End If
                                        End If
                                    ' An address over 255 characters is cut and stored with a
                                    ' warning. Otherwise a value is stored only when
                                    ' ValidateEmailAddress accepts it and it is not blank, and a
                                    ' value it refuses rejects the row.
                                    Case 7
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 255 Then
                                            .EmailAddress = VB.Left(mstrFileStaffNo, 255)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Email Address truncated to 255 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                            ' The cut address is already stored above, and this
                                            ' check does not undo it when it fails.
                                            If ValidateEmailAddress(.EmailAddress) Then
                                                If Len(Trim(.EmailAddress)) > 0 Then
                                                    .EmailAddress = .EmailAddress
                                                End If
                                            End If
                                        Else
                                            If ValidateEmailAddress(mstrFileStaffNo) Then
                                                If Len(Trim(mstrFileStaffNo)) > 0 Then
                                                    .EmailAddress = mstrFileStaffNo
                                                End If
                                            Else
                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Email Address contains an invalid character for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration
                                            End If
                                        End If

                                    Case 8
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 50 Then
                                            .Address1 = VB.Left(mstrFileStaffNo, 50)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Address1 truncated to 50 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            If Len(Trim(mstrFileStaffNo)) > 0 Then
                                                .Address1 = mstrFileStaffNo
                                            End If
                                        End If

                                    Case 9
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 50 Then
                                            .Address2 = VB.Left(mstrFileStaffNo, 50)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Address2 truncated to 50 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            .Address2 = mstrFileStaffNo
                                        End If

                                    Case 10
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 50 Then
                                            .Address3 = VB.Left(mstrFileStaffNo, 50)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Address3 truncated to 50 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            .Address3 = Trim(mstrFileStaffNo)
                                        End If

                                    Case 11
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 50 Then
                                            .Address4 = VB.Left(mstrFileStaffNo, 50)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Address4 truncated to 50 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            .Address4 = Trim(mstrFileStaffNo)
                                        End If

                                    Case 12
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 9 Then
                                            .Postcode = VB.Left(mstrFileStaffNo, 9)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Postcode truncated to 9 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            If Len(Trim(mstrFileStaffNo)) > 0 Then
                                                .Postcode = mstrFileStaffNo
                                            End If
                                        End If

                                    Case 13
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 20 Then
                                            .PhoneNumber = VB.Left(mstrFileStaffNo, 20)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Phone Number truncated to 20 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            If Len(Trim(mstrFileStaffNo)) > 0 Then
                                                .PhoneNumber = mstrFileStaffNo
                                            End If
                                        End If

                                    ' Matched without regard to case, so married and MARRIED both
                                    ' work. Unknown text keeps the stored status, and a blank
                                    ' gives Single only for a new employee.
                                    Case 14
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)

                                        If UCase(mstrFileStaffNo) = UCase("Divorced") Then
                                            .MaritalStatus = clsEmployee.MaritalStatuses.qgDivorced
                                        Else
                                            If UCase(mstrFileStaffNo) = UCase("Married") Then
                                                .MaritalStatus = clsEmployee.MaritalStatuses.qgMarried
                                            Else
                                                If UCase(mstrFileStaffNo) = UCase("Single") Then
                                                    .MaritalStatus = clsEmployee.MaritalStatuses.qgSingle
                                                Else
                                                    If UCase(mstrFileStaffNo) = UCase("Widowed") Then
                                                        .MaritalStatus = clsEmployee.MaritalStatuses.qgWidowed
                                                    Else
                                                        If Trim(mstrFileStaffNo) = "" And mblnNewEmployee Then
                                                            .MaritalStatus = clsEmployee.MaritalStatuses.qgSingle
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' For a readable date, the age check subtracts the OLE
                                    ' Automation date numbers of the birth date from now, which
                                    ' gives days, and compares the result with 5840 days. A birth
                                    ' date 10 years back gives about 3652 days and warns, and so
                                    ' does a future date, whose difference is negative. This only
                                    ' warns; the date is still stored.
                                    Case 15
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If IsDate(mstrFileStaffNo) Then

                                            If DateTime.FromOADate(Now.ToOADate - CDate(mstrFileStaffNo).ToOADate) < DateTime.FromOADate(5840) Then
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Date of Birth is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration
                                            End If

                                            .DOB = mstrFileStaffNo
                                        Else
                                            ' A blank or unreadable birth date is replaced by
                                            ' DateNotDefined with a warning only for a new
                                            ' employee. An existing employee keeps the stored date
                                            ' without a message.
                                            If mstrFileStaffNo = "" And mblnNewEmployee Then
                                                .DOB = DateNotDefined()
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Date of Birth null for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration
                                            Else
                                                If mblnNewEmployee Then
                                                    .DOB = DateNotDefined()
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Date of Birth is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    mstrCRONDescription = mstrP46Declaration
                                                End If
                                            End If
                                        End If

                                    ' A readable join date is always stored, and a join date
                                    ' earlier than the birth date only warns. A blank or
                                    ' unreadable value gives a new employee DateNotDefined with a
                                    ' warning and is ignored for an existing employee.
                                    Case 16
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If IsDate(mstrFileStaffNo) Then

                                            .JoinDate = mstrFileStaffNo

                                            If IsDate(.DOB) Then

                                                If .JoinDate < .DOB Then
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Date of Birth must be before Date of Joining Company for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    mstrCRONDescription = mstrP46Declaration
                                                End If
                                            End If
                                        Else
                                            If mblnNewEmployee Then
                                                .JoinDate = DateNotDefined()
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Date of Joining null for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration
                                            End If
                                        End If

                                    Case 17
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)

                                        ' With vblnGalralia, the literal /  / stands for an empty
                                        ' leave date. A blank or unreadable leave date on an
                                        ' existing employee leaves the stored one. Column 47 reads
                                        ' the leave date set here.
                                        If vblnGalralia And Trim(mstrFileStaffNo) = Trim("/  /") Then
                                            .LeaveDate = DateNotDefined()
                                        Else
                                            If IsDate(mstrFileStaffNo) Then

                                                .LeaveDate = mstrFileStaffNo

                                            Else
                                                If mstrFileStaffNo = "" And mblnNewEmployee Then
                                                    .LeaveDate = DateNotDefined()

                                                Else
                                                    If mstrFileStaffNo = "" Then
                                                        System.Windows.Forms.Application.DoEvents()
                                                    Else
                                                        If mblnNewEmployee Then
                                                            .LeaveDate = DateNotDefined()
                                                            mblnAllChecked = True
                                                            mstrP46Declaration = "Leave Date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                            mstrCRONDescription = mstrP46Declaration
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' Y and N set the director flag, matched without regard to
                                    ' case. A blank gives False only for a new employee, and
                                    ' anything else keeps the stored flag.
                                    Case 18
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If UCase(Trim(mstrFileStaffNo)) = "N" Then
                                            .Director = False
                                        Else
                                            If UCase(Trim(mstrFileStaffNo)) = "Y" Then
                                                .Director = True
                                            Else
                                                If mstrFileStaffNo = "" And mblnNewEmployee Then
                                                    .Director = False
                                                End If
                                            End If
                                        End If

                                    Case 19
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        ' A 0 in this column is only noticed for the vblnGalralia
                                        ' test below. mblnZeroFound is cleared after this column,
                                        ' so it cannot carry into the next row.
                                        If (Len(mstrFileStaffNo)) > 0 Then
                                            If mstrFileStaffNo = "0" Then
                                                mblnZeroFound = True
                                            End If
                                        End If
                                        ' An imported date is applied first, so the range test reads
                                        ' it, or else the DirectorDate already on the record.
                                        If IsDate(mstrFileStaffNo) Then .DirectorDate = CDate(mstrFileStaffNo)
                                        ' A director date survives only from 6 April 2017 to 5
                                        ' April 2018 inclusive, compared as Julian numbers; for
                                        ' example, 1 October 2017 is kept and 1 May 2018 is
                                        ' cleared. Under vblnGalralia the date is also cleared
                                        ' unless this column is exactly 0, and then the stored
                                        ' date is kept if it is in range.
                                        If (CDate2Julian(.DirectorDate) < CDate2Julian(New Date(2017, 4, 6)) Or CDate2Julian(.DirectorDate) > CDate2Julian("2018-04-05") Or (vblnGalralia And mblnZeroFound = False)) Then
                                            .DirectorDate = DateNotDefined()
                                        Else
                                            ' A date that passed the range test is assigned again
                                            ' here, which leaves it unchanged. For non-date text
                                            ' the stored in-range date stays, except that a new
                                            ' employee's is cleared, with a warning when the text
                                            ' is not blank.
                                            If IsDate(mstrFileStaffNo) Then
                                                .DirectorDate = mstrFileStaffNo
                                            Else
                                                If mstrFileStaffNo = "" And mblnNewEmployee Then
                                                    .DirectorDate = DateNotDefined()
                                                Else
                                                    If mblnNewEmployee Then
                                                        .DirectorDate = DateNotDefined()
                                                        mblnAllChecked = True
                                                        mstrP46Declaration = "Director date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        mstrCRONDescription = mstrP46Declaration
                                                    End If
                                                End If
                                            End If
                                        End If
                                        mblnZeroFound = False

                                    ' A code over 8 characters is cut and stored with a warning,
                                    ' without validation. A blank gives a new employee the code
                                    ' GetTaxCode returns for the current tax year and keeps an
                                    ' existing employee's code. Any other code must pass
                                    ' IsValidTaxCode, or the row is rejected.
                                    Case 20
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 8 Then
                                            .CurTaxCode = VB.Left(mstrFileStaffNo, 8)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Current Tax Code truncated to 8 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            If Trim(mstrFileStaffNo) = "" And mblnNewEmployee Then
                                                .CurTaxCode = GetTaxCode(gobjGlobalData.TaxYear)
                                            Else
                                                If Trim(mstrFileStaffNo) = "" And mblnNewEmployee = False Then
                                                Else
                                                    If IsValidTaxCode(Trim(mstrFileStaffNo)) Then
                                                        .CurTaxCode = mstrFileStaffNo
                                                    Else
                                                        mblnCSVAnomalies = True
                                                        mblnAllChecked = True
                                                        mstrP46Declaration = "Tax code is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        mstrCRONDescription = mstrP46Declaration
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' Y sets the cumulative basis and N clears it, matched without
                                    ' regard to case. A blank gives True only for a new employee,
                                    ' and other text keeps the stored basis.
                                    Case 21
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Trim(mstrFileStaffNo) = "" And mblnNewEmployee Then
                                            .CumulativeTaxBasis = True
                                        Else
                                            If UCase(Trim(mstrFileStaffNo)) = UCase("Y") Then
                                                .CumulativeTaxBasis = True
                                            Else
                                                If UCase(Trim(mstrFileStaffNo)) = UCase("Y") Then
                                                    .CumulativeTaxBasis = True
                                                Else
                                                    If UCase(Trim(mstrFileStaffNo)) = UCase("N") Then
                                                        .CumulativeTaxBasis = False
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' Under vblnGalralia, or for a blank on any employee, the
                                    ' calculation type becomes table. Otherwise 0 gives table, 1
                                    ' gives CumP45 and 3 gives NonCumulative, while other numbers
                                    ' such as 2 keep the stored type. Text that is not a number
                                    ' makes CDbl raise, which ends the whole import through
                                    ' ErrorHandler.
                                    Case 22
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If vblnGalralia Then
                                            .CalculationType = clsEmployee.VPCalculationTypes.qgTable
                                        Else
                                            If Trim(mstrFileStaffNo) = "" And mblnNewEmployee Then
                                                .CalculationType = clsEmployee.VPCalculationTypes.qgTable
                                            Else
                                                If mstrFileStaffNo.Length = 0 Then
                                                    .CalculationType = clsEmployee.VPCalculationTypes.qgTable
                                                Else
                                                    If CDbl(Trim(mstrFileStaffNo)) = 0 Then
                                                        .CalculationType = clsEmployee.VPCalculationTypes.qgTable
                                                    Else
                                                        If CDbl(Trim(mstrFileStaffNo)) = 1 Then
                                                            .CalculationType = clsEmployee.VPCalculationTypes.qgCumP45
                                                        Else
                                                            If CDbl(Trim(mstrFileStaffNo)) = 3 Then
                                                                .CalculationType = clsEmployee.VPCalculationTypes.qgNonCumulative
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' A number starting with TN is never stored: the NI number is
                                    ' set to blank with a warning whether or not IsValidNINumber
                                    ' accepts it, and the row is still saved. Other invalid
                                    ' numbers reject the row, with a message chosen by shape: 9
                                    ' characters ending in A to D, other 8 or 9 character values,
                                    ' and any other length. A blank clears the number only for a
                                    ' new employee.
                                    Case 23
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 0 Then
                                            .NINumber = mstrFileStaffNo
                                            If Not IsValidNINumber(.NINumber) Then
                                                If VB.Left(.NINumber, 2) = "TN" Then
                                                    .NINumber = ""
                                                    mstrP46Declaration = "Temporary NI Number not added for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    mstrCRONDescription = mstrP46Declaration
                                                    mblnAllChecked = True
                                                Else
                                                    If (Len(.NINumber) = 9 And (.NINumber.EndsWith("A") Or _
                                                     .NINumber.EndsWith("B") Or _
                                                     .NINumber.EndsWith("C") Or _
                                                     .NINumber.EndsWith("D"))) Then
                                                        mstrP46Declaration = "Invalid NI number prefix for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        mstrCRONDescription = mstrP46Declaration
                                                        mblnCSVAnomalies = True
                                                    Else
                                                        If (Len(.NINumber) = 8) Or (Len(.NINumber) = 9) Then
                                                            mstrP46Declaration = "Last character on NI Number must be a space or a valid character not blank for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                            mstrCRONDescription = mstrP46Declaration
                                                            mblnCSVAnomalies = True
                                                        Else
                                                            mstrP46Declaration = "Invalid NI Number for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                            mstrCRONDescription = mstrP46Declaration
                                                            mblnCSVAnomalies = True
                                                        End If
                                                    End If
                                                End If
                                                mblnAllChecked = True
                                            Else
                                                If VB.Left(.NINumber, 2) = "TN" Then
                                                    .NINumber = ""
                                                    mstrP46Declaration = "Temporary NI Number not added for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    mstrCRONDescription = mstrP46Declaration
                                                    mblnAllChecked = True
                                                End If
                                            End If

                                        Else
                                            If mblnNewEmployee Then
                                                .NINumber = ""
                                            End If
                                        End If

                                    Case 24
                                        ' NI code letter. Default to "A" if nothing entered for a new employee.
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)

                                        If Len(Trim(mstrFileStaffNo)) = 0 And mblnNewEmployee Then
                                            mstrFileStaffNo = "A"
                                        End If

                                        If Len(Trim(mstrFileStaffNo)) > 0 Then
                                            ' The letter is matched against the NI code list
                                            ' loaded for this pass. An unknown letter rejects the
                                            ' row, and a blank keeps an existing employee's code.
                                            If IdentifyLUNICodeRecord(Trim(mstrFileStaffNo), mcolLUNICodes, mintLUNICode) Then
                                                .FKLUNICode = mintLUNICode
                                            Else
                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Invalid NI Code Letter for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration
                                            End If
                                        End If

                                    ' A numeric rate is held in mdblNewRate for the pay history.
                                    ' Non-numeric text rejects a new employee but is ignored for
                                    ' an existing one, leaving the rate at 0, so the stored pay
                                    ' rate is not replaced.
                                    Case 25
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)

                                        If Len(mstrFileStaffNo) > 0 Then
                                            If IsNumericNet(mstrFileStaffNo) Then

                                                mdblNewRate = CDbl(mstrFileStaffNo)

                                            Else
                                                If mblnNewEmployee Then
                                                    mblnCSVAnomalies = True
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Pay rate is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    mstrCRONDescription = mstrP46Declaration

                                                End If
                                            End If
                                        Else
                                            mdblNewRate = 0
                                        End If
                                    Case 26
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        ' The Y/N value is held in mstrSalaried for the pay
                                        ' history. It is forced to Y under vblnGalralia, and also for
                                        ' a blank on a new employee. Any other value leaves it
                                        ' empty, and the existing-employee history update then
                                        ' keeps the stored flag.
                                        If vblnGalralia Then
                                            mstrSalaried = "Y"
                                        Else
                                            If Trim(mstrFileStaffNo) = "" And mblnNewEmployee Then
                                                mstrSalaried = "Y"
                                            Else
                                                If UCase(Trim(mstrFileStaffNo)) = UCase("Y") Or UCase(Trim(mstrFileStaffNo)) = "Y" Then
                                                    mstrSalaried = "Y"
                                                Else
                                                    If UCase(Trim(mstrFileStaffNo)) = UCase("N") Or UCase(Trim(mstrFileStaffNo)) = "N" Then
                                                        mstrSalaried = "N"

                                                    End If
                                                End If
                                            End If
                                        End If
                                    ' A numeric salary is held for the pay history. Unlike the
                                    ' rate, non-numeric text rejects the row for any employee, and
                                    ' a blank leaves the salary at 0.
                                    Case 27
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If (Len(mstrFileStaffNo)) > 0 Then

                                            If IsNumericNet(mstrFileStaffNo) = True Then
                                                mdblNewSalary = CDbl(mstrFileStaffNo)
                                            Else

                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Salary is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration
                                            End If
                                        End If

                                    ' A readable date becomes the pay history start date, and
                                    ' unreadable text rejects the row. A blank gives 6 April 2017
                                    ' when LastTaxWM is 0. Otherwise it gives
                                    ' ReturnEffectiveDate's result for LastTaxWM, the stored pay
                                    ' frequency key and mstrTransactionName, which still holds the
                                    ' previous row's name because column 49 comes later.
                                    Case 28
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If (Len(mstrFileStaffNo)) > 0 Then
                                            If IsDate(mstrFileStaffNo) Then
                                                mdtePayDate = mstrFileStaffNo
                                            Else
                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Pay date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration
                                            End If
                                        Else
                                            If .LastTaxWM = 0 Then
                                                mdtePayDate = New Date(2017, 4, 6)
                                                mblnInvalidWM = True
                                            Else
                                                mblnInvalidWM = False
                                                mdtePayDate = ReturnEffectiveDate(mstrTransactionName, .LastTaxWM, mclsEmployee.FKLUPayFrequency)
                                            End If
                                        End If
                                        ' mdtePayDate still holds #1/1/1800# from the end-of-row
                                        ' reset when no date was set, for example after unreadable
                                        ' text, and this also marks the period as invalid.
                                        If mdtePayDate = #1/1/1800# Then
                                            mblnInvalidWM = True
                                        End If

                                    ' Standard hours are held for the pay history. When an
                                    ' existing salaried history is updated, hours above 0 also
                                    ' recompute its pay rate from the salary.
                                    Case 29
                                        'Standard Hours Worked
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If (Len(mstrFileStaffNo)) > 0 Then
                                            If IsNumericNet(mstrFileStaffNo) = True Then
                                                mdblNewStdHours = CDbl(mstrFileStaffNo)

                                            Else
                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Standard Hours is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration
                                            End If
                                        End If

                                    Case 30
                                        'last tax week/month current tax period
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        ' The current tax period is forced to 0 under vblnGalralia or
                                        ' when blank. A new employee also starts pay from this
                                        ' period. A non-numeric value rejects the row.
                                        If vblnGalralia Then
                                            .CurTaxPeriodWM = CInt("0")
                                        Else
                                            If IsNumericNet(mstrFileStaffNo) Then
                                                ' CInt rounds a fractional period to the nearest
                                                ' whole number, with halves going to the even
                                                ' number, so 2.5 gives 2 and 3.5 gives 4. A number
                                                ' too large for Integer raises and ends the import.
                                                .CurTaxPeriodWM = CInt(mstrFileStaffNo)
                                                If mblnNewEmployee Then
                                                    .StartPayWM = CInt(mstrFileStaffNo)
                                                End If
                                            Else
                                                If Trim(mstrFileStaffNo) = "" Then
                                                    .CurTaxPeriodWM = CInt("0")
                                                Else
                                                    mblnCSVAnomalies = True
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Current Tax Period WM is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    mstrCRONDescription = mstrP46Declaration
                                                End If
                                            End If
                                        End If

                                    Case 31
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        ' Y or N. Under vblnGalralia, or for a blank on a new
                                        ' employee, holiday hours are off. Other values leave the
                                        ' stored setting.
                                        If vblnGalralia Then
                                            .HolidayHours = False
                                        Else
                                            If Trim(mstrFileStaffNo) = "" And mblnNewEmployee Then
                                                .HolidayHours = False
                                            Else
                                                If UCase(Trim(mstrFileStaffNo)) = "N" Then
                                                    .HolidayHours = False
                                                Else
                                                    If UCase(Trim(mstrFileStaffNo)) = "Y" Then
                                                        .HolidayHours = True
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' Holiday allowance and holiday taken are stored as numbers. A
                                    ' blank keeps the stored value, and non-numeric text rejects
                                    ' the row.
                                    Case 32
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If (Len(mstrFileStaffNo)) > 0 Then
                                            If IsNumericNet(mstrFileStaffNo) = True Then
                                                .HolsAllowance = CDbl(mstrFileStaffNo)
                                            Else

                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Holiday Allowance is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration
                                            End If
                                        End If

                                    Case 33
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If (Len(mstrFileStaffNo)) > 0 Then
                                            If IsNumericNet(mstrFileStaffNo) = True Then
                                                .HolsTaken = CDbl(mstrFileStaffNo)

                                            Else

                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Holiday Taken is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration
                                            End If
                                        End If

                                    Case 34
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        ' P45 gross pay is ignored under vblnGalralia and when blank.
                                        ' mdblP45GPCheck is reset at the start of every row. The
                                        ' P45 checks in columns 80, 84 and 86 and both
                                        ' previous-employment save paths test it.
                                        If mstrFileStaffNo = "" Or vblnGalralia Then
                                        Else
                                            If IsNumericNet(mstrFileStaffNo) Then
                                                .P45GP = CDbl(mstrFileStaffNo)
                                                mdblP45GPCheck = .P45GP

                                                ' For an existing employee, the first stored
                                                ' previous-employment record gets the gross pay and
                                                ' is written at once, before the row is known to be
                                                ' valid, so a later rejected column does not undo
                                                ' it. When no record exists, or the select fails,
                                                ' the flag is set so the save step inserts one.
                                                If mblnNewEmployee = False Then

                                                    If gobjVELRERIX.TorteTecSelectEntityByFK _
                                                       ("PreviousEmployment", _
                                                       "Employee", _
                                                       mclsEmployee.PKEmployee, _
                                                       mcolPreviousEmployments) Then

                                                        If mcolPreviousEmployments.Count = 0 Then
                                                            mblnPreviousEmploymentExists = True
                                                        Else
                                                            mcolPreviousEmployments.Item(1).FKEmployee = mclsEmployee.PKEmployee
                                                            mcolPreviousEmployments.Item(1).P45GP = mdblP45GPCheck

                                                            ' The tax district key found by the scan below is
                                                            ' cached in mlngTaxDistrict for the rest of the
                                                            ' import. When no district has the (None)
                                                            ' description, the record keeps its district, and
                                                            ' the scan runs again for the next record.
                                                            If mlngTaxDistrict > 0 Then
                                                                mcolPreviousEmployments.Item(1).FKTaxDistrict = mlngTaxDistrict
                                                            Else
                                                                mcolTaxDistricts = New clsTaxDistricts
                                                                If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, mcolTaxDistricts, , 0) Then
                                                                    For Each mobjTaxDistrict In mcolTaxDistricts.CollectionObj
                                                                        If mobjTaxDistrict.Description = "(None)" Then
                                                                            mcolPreviousEmployments.Item(1).FKTaxDistrict = mobjTaxDistrict.PKTaxDistrict
                                                                            mlngTaxDistrict = mobjTaxDistrict.PKTaxDistrict
                                                                            Exit For
                                                                        End If
                                                                    Next
                                                                End If
                                                            End If
                                                        End If

                                                        If mcolPreviousEmployments.Count > 0 AndAlso gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", mcolPreviousEmployments.Item(1)) Then
                                                        End If
                                                    Else
                                                        mblnPreviousEmploymentExists = True
                                                    End If
                                                Else
                                                    ' A new employee's record can only be inserted after
                                                    ' the employee exists, so here the flag is only set,
                                                    ' and only when the gross pay is above 0.
                                                    If mdblP45GPCheck > 0 Then
                                                        mblnPreviousEmploymentExists = True
                                                    End If
                                                End If


                                            Else

                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "P45 Gross Pay is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration

                                            End If

                                        End If

                                    Case 35
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If mstrFileStaffNo = "" Or vblnGalralia Then
                                        Else

                                            If IsNumericNet(mstrFileStaffNo) Then

                                                .P45Tax = CDbl(mstrFileStaffNo)
                                                mdblP45TaxCheck = .P45Tax

                                                ' As in column 34, an existing employee's stored
                                                ' record gets the tax and is written at once. For a
                                                ' new employee a tax above 0 also sets the flag, but
                                                ' the save step still needs a gross pay above 0
                                                ' before it inserts anything.
                                                If mblnNewEmployee = False Then

                                                    ' Reloaded here because column 34 may not have run
                                                    ' for this row, either because it was blank or
                                                    ' because vblnGalralia is set.
                                                    mcolPreviousEmployments = New clsPreviousEmployments

                                                    If gobjVELRERIX.TorteTecSelectEntityByFK _
                                                        ("PreviousEmployment", _
                                                        "Employee", _
                                                        mclsEmployee.PKEmployee, _
                                                        mcolPreviousEmployments) Then

                                                        If mcolPreviousEmployments.Count = 0 Then
                                                            mblnPreviousEmploymentExists = True
                                                        Else
                                                            mcolPreviousEmployments.Item(1).FKEmployee = mclsEmployee.PKEmployee
                                                            mcolPreviousEmployments.Item(1).P45Tax = mdblP45TaxCheck

                                                            If mlngTaxDistrict > 0 Then
                                                                mcolPreviousEmployments.Item(1).FKTaxDistrict = mlngTaxDistrict
                                                            Else
                                                                mcolTaxDistricts = New clsTaxDistricts
                                                                If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, mcolTaxDistricts, , 0) Then
                                                                    For Each mobjTaxDistrict In mcolTaxDistricts.CollectionObj
                                                                        If mobjTaxDistrict.Description = "(None)" Then
                                                                            mcolPreviousEmployments.Item(1).FKTaxDistrict = mobjTaxDistrict.PKTaxDistrict
                                                                            mlngTaxDistrict = mobjTaxDistrict.PKTaxDistrict
                                                                            Exit For
                                                                        End If
                                                                    Next
                                                                End If
                                                            End If
                                                        End If

                                                        If mcolPreviousEmployments.Count > 0 AndAlso gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", mcolPreviousEmployments.Item(1)) Then
                                                        End If
                                                    Else
                                                        mblnPreviousEmploymentExists = True
                                                    End If

                                                Else
                                                    If mdblP45TaxCheck > 0 Then
                                                        mblnPreviousEmploymentExists = True
                                                    End If
                                                End If
                                            Else

                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "P45 Tax is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration

                                            End If
                                        End If

                                    Case 36
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        ' IRPRNumber is ignored under vblnGalralia, and a blank keeps
                                        ' the stored value. A new employee still without one gets
                                        ' a random 8-character value before insert.
                                        If vblnGalralia Then
                                        Else
                                            If Len(mstrFileStaffNo) > 0 Then
                                                .IRPRNumber = mstrFileStaffNo
                                            End If
                                        End If

                                    ' A blank bank name is buffered as blank, and column 43 then
                                    ' leaves the bank's stored name unchanged.
                                    Case 37
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 30 Then
                                            mstrBankName = VB.Left(mstrFileStaffNo, 30)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Bank Name truncated to 30 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            If Len(mstrFileStaffNo) > 0 Then
                                                mstrBankName = mstrFileStaffNo
                                            Else
                                                mstrBankName = mstrFileStaffNo
                                                If mblnNewEmployee Then
                                                    mstrP46Declaration = "Bank Name"
                                                    mstrBankName = mstrFileStaffNo
                                                End If
                                            End If
                                        End If

                                    Case 38
                                        ' A sort code that IsDate accepts, and that is not numeric
                                        ' once hyphens are removed, is rejected, for example a
                                        ' value such as 01/02/03. Otherwise hyphens are removed
                                        ' and the value is left-padded with zeros to 6 characters,
                                        ' keeping only the last six. Examples: 1-23-45 becomes
                                        ' 012345, and 12345678 becomes 345678. A blank column
                                        ' becomes 000000, which column 43 treats as no sort code.
                                        If IsDate(mstrFileStaffNo) And Not IsNumericNet(Replace(Trim(mstrFileStaffNo), "-", "")) Then
                                            mblnAllChecked = True
                                            mblnCSVAnomalies = True
                                            mstrP46Declaration = "Bank Sort code is in date format."
                                            mstrCRONDescription = mstrP46Declaration

                                        Else
                                            mstrFileStaffNo = Trim(mstrFileStaffNo)
                                            mstrBankSortCode = mstrFileStaffNo
                                            mstrBankSortCode = Replace(mstrBankSortCode, "-", "")
                                            mstrBankSortCode = VB.Right("000000" & mstrBankSortCode, 6)
                                        End If

                                    ' A blank branch is buffered as blank, and column 43 then
                                    ' leaves the bank's stored branch unchanged.
                                    Case 39
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 30 Then
                                            mstrBankBranch = VB.Left(mstrFileStaffNo, 30)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Bank Branch truncated to 30 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            mstrBankBranch = mstrFileStaffNo
                                        End If

                                    ' The account number is brought to 8 characters where the code
                                    ' can do so. A longer value keeps its last 8 characters, and a
                                    ' 5 to 7 character value is padded on the left with zeros, so
                                    ' 1234567 becomes 01234567 and 123456789 becomes 23456789.
                                    ' Values of 4 characters or fewer are kept as given.
                                    Case 40
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If mstrFileStaffNo.Length > 8 Then
                                            mstrFileStaffNo = mstrFileStaffNo.Substring(mstrFileStaffNo.Length - 8)
                                        Else
                                            If mstrFileStaffNo.Length = 7 Then
                                                mstrFileStaffNo = "0" & mstrFileStaffNo
                                            ElseIf mstrFileStaffNo.Length = 6 Then
                                                mstrFileStaffNo = "00" & mstrFileStaffNo
                                            ElseIf mstrFileStaffNo.Length = 5 Then
                                                mstrFileStaffNo = "000" & mstrFileStaffNo
                                            Else
                                                mstrFileStaffNo = Trim(mstrFileStaffNo)
                                            End If
                                        End If
                                        mstrBankNo = mstrFileStaffNo

                                    ' The account name and building society roll number are cut to
                                    ' 50 and 25 characters with a warning and are buffered for
                                    ' column 43.
                                    Case 41
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 50 Then
                                            mstrBankAccountName = VB.Left(mstrFileStaffNo, 50)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Bank Account Name truncated to 50 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            mstrBankAccountName = mstrFileStaffNo
                                        End If

                                    Case 42

                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 25 Then
                                            mstrBSocRoll = VB.Left(mstrFileStaffNo, 25)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "BSoc Roll No truncated to 25 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            mstrBSocRoll = mstrFileStaffNo
                                        End If

                                    ' Under vblnGalralia the BOBS autopay number is never read, so
                                    ' it stays empty. After this column, all the bank values
                                    ' buffered from columns 37 to 43 are applied.
                                    Case 43
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If vblnGalralia Then
                                        Else
                                            If Len(mstrFileStaffNo) > 25 Then
                                                mstrBobsAuto = VB.Left(mstrFileStaffNo, 25)
                                                mblnAllChecked = True
                                                mstrP46Declaration = "BOBS Autopay No. truncated to 25 characters."
                                                mstrCRONDescription = mstrP46Declaration
                                            Else
                                                mstrBobsAuto = mstrFileStaffNo
                                            End If
                                        End If
                                        'Add tests for bank details values for VP

                                        mintLUBank = 0
                                        ' Both bank keys are cleared for each row, so a bank
                                        ' matched on an earlier row cannot be applied to this one.
                                        mintLUBank1 = 0
                                        If Len(mstrBankSortCode) > 0 And mstrBankSortCode <> "000000" Then

                                            If InStr(1, mstrBankSortCode, "-") > 0 Then
                                                mstrBankSortCode = Replace(mstrBankSortCode, "-", "")
                                            End If

                                            ' The bank list is reloaded for every row that has a
                                            ' sort code, so a bank that an earlier row changed is
                                            ' seen here.
                                            mcolLUBanks = New clsLUBanks
                                            SelectLUBankRecords(mcolLUBanks)

                                            If Len(mstrBankSortCode) = 6 Then

                                                ' The bank key used below comes from
                                                ' ReturnBankCodeforVP. When its flag comes back set
                                                ' and the row also gives a bank name or branch, the
                                                ' row is rejected, but the bank record below is
                                                ' still updated.
                                                If ReturnBankCodeforVP(mstrBankSortCode, mcolLUBanks, mintLUBank, mblnBankCodeFlag) Then

                                                    If mblnBankCodeFlag = True And (Len(mstrBankBranch) > 0 Or Len(mstrBankName) > 0) Then
                                                        mblnCSVAnomalies = True
                                                        mblnAllChecked = True
                                                        mstrP46Declaration = "Bank Sort code must be entered to update Bank Name or Branch for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        mstrCRONDescription = mstrP46Declaration
                                                    End If

                                                    ' Get bank record
                                                    mcolLUBanksDistinct = New clsLUBanks
                                                    ' The bank record is marked modifiable, and a
                                                    ' non-blank name, sort code and branch from the file
                                                    ' replace the stored ones, with name and branch cut
                                                    ' to 30 characters. The update is written at once,
                                                    ' even for a row that is rejected later.
                                                    If gobjVELRERIX.TorteTecSelectEntity("LUBank", mintLUBank, mcolLUBanksDistinct) Then
                                                        ' Update this record

                                                        mcolLUBanksDistinct.Item(1).Modifiable = True

                                                        If Len(mstrBankName) > 0 Then
                                                            mcolLUBanksDistinct.Item(1).BankName = VB.Left(mstrBankName, 30)
                                                        End If

                                                        If Len(mstrBankSortCode) > 0 Then
                                                            mcolLUBanksDistinct.Item(1).BankSortCode = mstrBankSortCode
                                                        End If

                                                        If Len(mstrBankBranch) > 0 Then
                                                            mcolLUBanksDistinct.Item(1).BankBranch = VB.Left(mstrBankBranch, 30)
                                                        End If

                                                        mblnOK = gobjVELRERIX.TorteTecUpdateEntity("LUBank", mcolLUBanksDistinct.Item(1))

                                                        ' mintLUBank1 records that a bank record was read
                                                        ' and updated for this row. The branch without an
                                                        ' account number uses it to re-point an existing
                                                        ' account at this bank.
                                                        mintLUBank1 = mintLUBank

                                                    End If
                                                End If

                                            Else

                                                ' A sort code that is not 6 characters long rejects
                                                ' the row. Column 38 pads to 6 characters unless it
                                                ' rejected the value, and in that case the sort code
                                                ' buffered by an earlier row is the one tested here.
                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Bank Sort code must be 6 digits for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration
                                            End If

                                        End If

                                        ' -1 means no account has been chosen yet. A positive
                                        ' value after ReturnBankAccount selects an update of that
                                        ' account over an insert.
                                        mintBankAccount = -1

                                        ' An account number is applied only when this row's sort
                                        ' code produced a bank key.
                                        If mstrBankNo <> "" And mintLUBank <> 0 Then

                                            If Len(mstrBankNo) < 16 Then

                                                ' When the employee's current account can be read,
                                                ' its key is the starting value passed to
                                                ' ReturnBankAccount. A True result then gives the
                                                ' key the employee is linked to.
                                                If mclsEmployee.FKBankAccount > 0 Then

                                                    mcolBankAccounts = New clsBankAccounts

                                                    If gobjVELRERIX.TorteTecSelectEntity _
                                                        ("BankAccount", mclsEmployee.FKBankAccount, mcolBankAccounts) Then
                                                        mintBankAccount = mclsEmployee.FKBankAccount
                                                    End If

                                                End If

                                                If modMain.ReturnBankAccount(mstrBankNo, mcolBankAccount, mintBankAccount, mintLUBank, False) = True Then
                                                    .FKBankAccount = mintBankAccount
                                                End If

                                                ' A positive key updates that account. Only
                                                ' non-blank buffered values replace stored ones,
                                                ' except FKLUBank, which is always set from
                                                ' this row's mintLUBank.
                                                If mintBankAccount > 0 Then
                                                    mcolBankAccounts = New clsBankAccounts
                                                    If gobjVELRERIX.TorteTecSelectEntity("BankAccount", mintBankAccount, mcolBankAccounts) Then

                                                        mcolBankAccounts.Item(1).FKLUBank = mintLUBank

                                                        If Len(mstrBankAccountName) > 0 Then
                                                            mcolBankAccounts.Item(1).BankAccountName = mstrBankAccountName
                                                        End If

                                                        If Len(mstrBSocRoll) > 0 Then
                                                            mcolBankAccounts.Item(1).BSocRollNo = mstrBSocRoll
                                                        End If

                                                        If Len(mstrBobsAuto) > 0 Then
                                                            mcolBankAccounts.Item(1).BOBSAutopayNo = mstrBobsAuto
                                                        End If

                                                        If Len(mstrBankNo) > 0 Then
                                                            mcolBankAccounts.Item(1).BankAccountNo = mstrBankNo
                                                        End If

                                                        mblnOK = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", mcolBankAccounts.Item(1))

                                                    End If
                                                Else

                                                    ' With no positive key, a new account is inserted
                                                    ' from the buffered values. Its key is read back as
                                                    ' the latest BankAccount row by primary key, which
                                                    ' assumes no other account was inserted in between.
                                                    mobjBankAccount = New clsBankAccount
                                                    mobjBankAccount.FKLUBank = mintLUBank
                                                    If Len(mstrBankAccountName) > 0 Then
                                                        mobjBankAccount.BankAccountName = mstrBankAccountName
                                                    End If
                                                    If Len(mstrBSocRoll) > 0 Then
                                                        mobjBankAccount.BSocRollNo = mstrBSocRoll
                                                    End If
                                                    If Len(mstrBobsAuto) > 0 Then
                                                        mobjBankAccount.BOBSAutopayNo = mstrBobsAuto
                                                    End If
                                                    If Len(mstrBankNo) > 0 Then
                                                        mobjBankAccount.BankAccountNo = mstrBankNo
                                                    End If
                                                    mblnOK = gobjVELRERIX.TorteTecInsertEntity("BankAccount", mobjBankAccount)
                                                    mcolBankAccount = New clsBankAccounts
                                                    mblnOK = gobjVELRERIX.TorteTecSelectEntityLatest("BankAccount",
                                                               clsQTACBL.TorteTecFieldSelectionEnum.qgSortPrimaryKey,
                                                               mcolBankAccount)
                                                    .FKBankAccount = mcolBankAccount.Item(1).PKBankAccount

                                                End If
                                            Else

                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Bank Account must not be more than 15 characters for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration

                                            End If

                                        Else
                                            ' With no usable account number or bank, an employee
                                            ' with no account (key -1 or 0) gets an empty account
                                            ' with FKLUBank set to 1, read back the same way. An
                                            ' employee who already has an account keeps it. When
                                            ' this row's sort code found a bank, that account is
                                            ' re-pointed at mintLUBank1.
                                            If .FKBankAccount = -1 Or .FKBankAccount = 0 Then
                                                mobjBankAccount = New clsBankAccount
                                                mobjBankAccount.FKLUBank = 1
                                                mblnOK = gobjVELRERIX.TorteTecInsertEntity("BankAccount", mobjBankAccount)
                                                mcolBankAccount = New clsBankAccounts
                                                mblnOK = gobjVELRERIX.TorteTecSelectEntityLatest("BankAccount",
                                                           clsQTACBL.TorteTecFieldSelectionEnum.qgSortPrimaryKey,
                                                           mcolBankAccount)
                                                .FKBankAccount = mcolBankAccount.Item(1).PKBankAccount
                                            Else
                                                If Len(mstrBankSortCode) > 0 And mstrBankSortCode <> "000000" And mintLUBank1 <> 0 Then
                                                    If mclsEmployee.FKBankAccount > 0 Then

                                                        mcolBankAccounts = New clsBankAccounts

                                                        If gobjVELRERIX.TorteTecSelectEntity _
                                                            ("BankAccount", mclsEmployee.FKBankAccount, mcolBankAccounts) Then
                                                            mcolBankAccounts.Item(1).FKLUBank = mintLUBank1
                                                            mblnOK = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", mcolBankAccounts.Item(1))
                                                        End If

                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' A department over 40 characters is cut with a warning and
                                    ' still looked up, unlike division and location. A name that
                                    ' does not resolve keeps the department set at creation or
                                    ' already stored.
                                    Case 44
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 40 Then
                                            mstrFileStaffNo = VB.Left(mstrFileStaffNo, 40)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Department truncated to 40 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        End If
                                        If Len(mstrFileStaffNo) > 0 Then
                                            If ReturnFKDepartmentforVP(mstrFileStaffNo, mcolDepartment, mclsCompany.PKCompany, mintDepartment) Then
                                                .FKDepartment = mintDepartment
                                            End If
                                        End If
                                    Case 45
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If vblnGalralia Then
                                        Else
                                            ' A division over 40 characters is only warned; it is
                                            ' not looked up or assigned. Division and location are
                                            ' both ignored under vblnGalralia.
                                            If Len(mstrFileStaffNo) > 40 Then
                                                mstrFileStaffNo = VB.Left(mstrFileStaffNo, 40)
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Division truncated to 40 characters."
                                                mstrCRONDescription = mstrP46Declaration
                                            Else
                                                If Len(mstrFileStaffNo) = 0 Then
                                                Else
                                                    If ReturnFKDivisionforVP(mstrFileStaffNo, mcolDivision, mclsCompany.PKCompany, mintDivision) Then
                                                        .FKDivision = mintDivision
                                                    End If
                                                End If
                                            End If
                                        End If
                                    ' Location follows the division rules: a blank or unresolved
                                    ' name keeps the stored location, and a name over 40
                                    ' characters only warns without being looked up.
                                    Case 46
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If vblnGalralia Then
                                        Else
                                            If Len(mstrFileStaffNo) > 40 And Not Len(mstrFileStaffNo) = 0 Then
                                                mstrFileStaffNo = VB.Left(mstrFileStaffNo, 40)
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Location truncated to 40 characters."
                                                mstrCRONDescription = mstrP46Declaration
                                            Else
                                                If Len(mstrFileStaffNo) = 0 Then
                                                Else
                                                    If ReturnFKLocationforVP(mstrFileStaffNo, mcolLocations, mclsCompany.PKCompany, mintLocation) Then
                                                        .FKLocation = mintLocation
                                                    End If
                                                End If

                                            End If
                                        End If
                                    Case 47
                                        ' Payroll status
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        ' Status letters map as follows. A, or any value under
                                        ' vblnGalralia, means Active, and so does a blank on a new
                                        ' employee. H means On-hold and T means Trade Dispute. D,
                                        ' DL and L need a leave date from column 17; without one
                                        ' they fall back to Active with a warning. Any other text
                                        ' is looked up as a status name as written.
                                        If Trim(mstrFileStaffNo) = "A" Or vblnGalralia Then
                                            mstrFileStaffNo = "Active"
                                        Else
                                            If Trim(mstrFileStaffNo) = "" And mblnNewEmployee Then
                                                mstrFileStaffNo = "Active"
                                            Else
                                                If Trim(mstrFileStaffNo) = "H" Then
                                                    mstrFileStaffNo = "On-hold"
                                                Else
                                                    If Trim(mstrFileStaffNo) = "T" Then
                                                        mstrFileStaffNo = "Trade Dispute"
                                                    Else
                                                        If Trim(mstrFileStaffNo) = "D" Then
                                                            If .LeaveDate = DateNotDefined() Then
                                                                mstrFileStaffNo = "Active"
                                                                mblnAllChecked = True
                                                                mstrP46Declaration = " Added as Active since no leave date specified."
                                                                mlngSSPAllowance = mlngSSPAllowance + 1
                                                            Else
                                                                mstrFileStaffNo = "Deceased"
                                                            End If
                                                        Else
                                                            If Trim(mstrFileStaffNo) = "DL" Then
                                                                If .LeaveDate = DateNotDefined() Then
                                                                    mstrFileStaffNo = "Active"
                                                                    mblnAllChecked = True
                                                                    mstrP46Declaration = " Added as Active since no leave date specified."
                                                                    mlngSSPAllowance = mlngSSPAllowance + 1
                                                                Else
                                                                    mstrFileStaffNo = "Due to Leave"
                                                                End If
                                                            Else
                                                                If Trim(mstrFileStaffNo) = "L" Then
                                                                    If .LeaveDate = DateNotDefined() Then
                                                                        mstrFileStaffNo = "Active"
                                                                        mblnAllChecked = True
                                                                        mstrP46Declaration = " Added as Active since no leave date specified."
                                                                        mlngSSPAllowance = mlngSSPAllowance + 1
                                                                    Else
                                                                        mstrFileStaffNo = "Left"
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If

                                        ' A blank status on an existing employee who has a leave
                                        ' date becomes Left. A blank on a new employee was already
                                        ' turned into Active above.
                                        If .LeaveDate <> DateNotDefined() And mstrFileStaffNo.Length = 0 Then
                                            mstrFileStaffNo = "Left"
                                        End If

                                        ' The status name is matched against the loaded status
                                        ' list. A name that is not found rejects a new employee
                                        ' and is ignored for an existing one.
                                        If modLookUps.IdentifyLUPayrollStatusRecord(mstrFileStaffNo, mcolLUPayrollStatuss, mintLUPayrollStatus) Then
                                            .FKLUPayrollStatus = mintLUPayrollStatus
                                        Else
                                            If mblnNewEmployee Then
                                                mblnCSVAnomalies = True
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Payroll Status is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                mstrCRONDescription = mstrP46Declaration
                                            End If
                                        End If

                                    ' A blank method becomes 1 for a new employee. Numeric values
                                    ' up to 10 are rounded by CInt, turned into a method name by
                                    ' ReturnPayMethodFromEnum, then looked up. A new employee
                                    ' still without a method key above 0 is rejected, while an
                                    ' existing one keeps the stored method.
                                    Case 48
                                        ' Pay method
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(Trim(mstrFileStaffNo)) = 0 And mblnNewEmployee Then
                                            mstrFileStaffNo = 1
                                        End If
                                        If IsNumericNet(mstrFileStaffNo) Then
                                            If CDbl(mstrFileStaffNo) <= 10 Then
                                                If modLookUps.ReturnPayMethodFromEnum(mstrPayMethod, CInt(mstrFileStaffNo)) Then
                                                    If modLookUps.IdentifyLUPaymentMethodRecord(mstrPayMethod, mcolLUPaymentMethods, mintLUPaymentMethod) Then
                                                        .FKLUPaymentMethod = mintLUPaymentMethod
                                                    End If
                                                End If
                                            End If
                                        End If
                                        If .FKLUPaymentMethod < 1 And mblnNewEmployee Then
                                            ' An error occurred. Payment method doesn't exist.
                                            mblnCSVAnomalies = True
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Payment Method is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            mstrCRONDescription = mstrP46Declaration
                                        End If

                                    ' A blank frequency becomes M for a new employee.
                                    ' ReturnPayFreqFromLetter turns a letter into a frequency
                                    ' name, and text it does not recognise is used as the name
                                    ' itself.
                                    Case 49
                                        ' Pay freq
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(Trim(mstrFileStaffNo)) = 0 And mblnNewEmployee Then
                                            mstrFileStaffNo = "M"
                                        End If
                                        If Not ReturnPayFreqFromLetter(mstrTransactionName, Trim(mstrFileStaffNo)) Then
                                            mstrTransactionName = Trim(mstrFileStaffNo)
                                        End If

                                        ' Unless DoNotAdjustEffectiveDates is set, an employee
                                        ' with LastTaxWM above 0 has the pay date recalculated,
                                        ' replacing any date from column 28. The employee's stored
                                        ' FKLUPayFrequency is passed, not the key this row
                                        ' resolves to below.
                                        If mstrTransactionName.Length > 0 And gobjGlobalData.CurrentConfiguration.DoNotAdjustEffectiveDates = False Then
                                            If .LastTaxWM > 0 Then
                                                mdtePayDate = ReturnEffectiveDate(mstrTransactionName, .LastTaxWM, mclsEmployee.FKLUPayFrequency)
                                            End If
                                        End If
                                        ' The resolved key stays in mintLUPayFrequency for the pay
                                        ' history, but it is written to the employee only when the
                                        ' employee has none, so the file does not change a
                                        ' frequency that is already set.
                                        If modLookUps.IdentifyLUPayFrequencyRecord(mstrTransactionName, mcolLUPayFrequencys, mintLUPayFrequency) Then
                                            If .FKLUPayFrequency = 0 Then
                                                .FKLUPayFrequency = mintLUPayFrequency
                                            End If
                                        End If
                                        ' mintLUPayFrequency is not reset between rows, so this
                                        ' check sees whatever value the lookup left in it.
                                        If mintLUPayFrequency < 1 And mblnNewEmployee Then
                                            ' An error occurred. Pay frequency doesn't exist.
                                            mblnCSVAnomalies = True
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Pay Frequency is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                            mstrCRONDescription = mstrP46Declaration
                                        End If

                                    ' Unlike most Y and N columns, any value other than Y,
                                    ' including a blank, sets the salary payment type, so a blank
                                    ' resets an existing employee's payment type.
                                    Case 50
                                        'Payment Type N(Salary) Y(Additional Payment)
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If UCase(Trim(mstrFileStaffNo)) = "N" Then
                                            .PaymentType = clsEmployee.PaymentTypes.qgSalary
                                        Else
                                            If UCase(Trim(mstrFileStaffNo)) = "Y" Then
                                                .PaymentType = clsEmployee.PaymentTypes.qgAdditional
                                            Else
                                                .PaymentType = clsEmployee.PaymentTypes.qgSalary
                                            End If
                                        End If

                                    ' A user-defined flag is written only when the company has a
                                    ' label for it. Y, matched without regard to case, sets the
                                    ' flag, and anything else, including a blank, clears it.
                                    ' Columns 52 to 55 repeat this for flags 2 to 5.
                                    Case 51
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        'The user defined fields flag
                                        If Not mclsCompany.UserDefinedLabel1 = "" Then
                                            If (UCase(Trim(mstrFileStaffNo)) = "Y") Then
                                                .UserDefinedFlag1 = True
                                            Else
                                                .UserDefinedFlag1 = False
                                            End If
                                        End If

                                    Case 52
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        'The user defined fields flag
                                        If Not mclsCompany.UserDefinedLabel2 = "" Then
                                            If (UCase(Trim(mstrFileStaffNo)) = "Y") Then
                                                .UserDefinedFlag2 = True
                                            Else
                                                .UserDefinedFlag2 = False
                                            End If
                                        End If

                                    Case 53
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        'The user defined fields flag
                                        If Not mclsCompany.UserDefinedLabel3 = "" Then
                                            If (UCase(Trim(mstrFileStaffNo)) = "Y") Then
                                                .UserDefinedFlag3 = True
                                            Else
                                                .UserDefinedFlag3 = False
                                            End If
                                        End If

                                    Case 54
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        'The user defined fields flag
                                        If Not mclsCompany.UserDefinedLabel4 = "" Then
                                            If (UCase(Trim(mstrFileStaffNo)) = "Y") Then
                                                .UserDefinedFlag4 = True
                                            Else
                                                .UserDefinedFlag4 = False
                                            End If
                                        End If

                                    Case 55
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        'The user defined fields flag
                                        If Not mclsCompany.UserDefinedLabel5 = "" Then
                                            If (UCase(Trim(mstrFileStaffNo)) = "Y") Then
                                                .UserDefinedFlag5 = True
                                            Else
                                                .UserDefinedFlag5 = False
                                            End If
                                        End If

                                    ' Nothing happens when the employee's NewTaxCode is Nothing.
                                    ' When a new code is already stored and the column is blank,
                                    ' column 58 keeps the stored effective date. Otherwise a code
                                    ' over 8 characters is cut with a warning that is not copied
                                    ' to the report message, and a non-blank code replaces the
                                    ' stored one without validation.
                                    Case 56
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        mblnChangeTaxBasis = False
                                        If .NewTaxCode IsNot Nothing Then
                                            If (.NewTaxCode.Length > 0) And (mstrFileStaffNo.Length = 0) Then
                                                mblnChangeTaxBasis = True
                                            Else
                                                mstrP46Declaration = "New Tax Code"
                                                If (Len(mstrFileStaffNo) > 8) And (Len(mstrFileStaffNo) <> 0) Then
                                                    .NewTaxCode = LeftString(mstrFileStaffNo, 8)
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "New Tax Code truncated to 8 characters."
                                                Else
                                                    If Len(mstrFileStaffNo) > 0 Then
                                                        .NewTaxCode = mstrFileStaffNo
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' Y and N set the new code's tax basis, matched without regard
                                    ' to case. A blank gives False only for a new employee.
                                    Case 57
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)

                                        If Trim(mstrFileStaffNo) = "" And mblnNewEmployee Then
                                            .NewTaxCodeTaxBasis = False
                                        Else
                                            If UCase(Trim(mstrFileStaffNo)) = UCase("Y") Then
                                                .NewTaxCodeTaxBasis = True
                                            Else
                                                If UCase(Trim(mstrFileStaffNo)) = UCase("N") Then
                                                    .NewTaxCodeTaxBasis = False
                                                End If

                                            End If
                                        End If

                                    ' A non-blank date is stored unless column 56 kept a stored
                                    ' new tax code because its column was blank. Text that CDate
                                    ' cannot read raises and ends the import.
                                    Case 58
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If mblnChangeTaxBasis = False And mstrFileStaffNo.Length > 0 Then
                                            If mstrFileStaffNo = "" Then
                                                .NewTaxCodeEffectiveDate = #1/1/1800#
                                            Else
                                                .NewTaxCodeEffectiveDate = CDate(mstrFileStaffNo)
                                            End If
                                        End If

                                    ' A blank keeps the stored student loan stop date, and
                                    ' non-date text makes CDate raise and end the import.
                                    Case 59
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If mstrFileStaffNo = "" Then
                                        Else
                                            .SLoanStopDate = CDate(mstrFileStaffNo)

                                        End If

                                    ' A non-blank password, cut to 40 characters with a warning
                                    ' when longer, replaces any value that column 1 set from the
                                    ' staff number.
                                    Case 60
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 40 Then
                                            .EmailPassword = VB.Left(mstrFileStaffNo, 40)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Email Password truncated to 40 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            If Len(mstrFileStaffNo) > 0 Then
                                                .EmailPassword = mstrFileStaffNo
                                            End If

                                        End If

                                    ' The company reference is read before the column loop when
                                    ' vblnCompRef is set; otherwise this column is ignored.
                                    Case 61
                                        'Company Ref Number

                                    Case 62
                                        'Student Loan
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        ' Student loan and, in column 63, subcontractor take Y or
                                        ' N, matched without regard to case. A blank gives False
                                        ' only for a new employee, and other text keeps the stored
                                        ' flag.
                                        If Trim(mstrFileStaffNo) = "" And mblnNewEmployee Then
                                            .StudentLoan = False
                                        Else
                                            If UCase(Trim(mstrFileStaffNo)) = "N" Then
                                                .StudentLoan = False
                                            Else
                                                If UCase(Trim(mstrFileStaffNo)) = "Y" Then
                                                    .StudentLoan = True
                                                End If
                                            End If
                                        End If

                                    Case 63
                                        'Subcontractor
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Trim(mstrFileStaffNo) = "" And mblnNewEmployee Then
                                            .Subcontractor = False
                                        Else
                                            If UCase(Trim(mstrFileStaffNo)) = "N" Then
                                                .Subcontractor = False
                                            Else
                                                If UCase(Trim(mstrFileStaffNo)) = "Y" Then
                                                    .Subcontractor = True
                                                End If
                                            End If
                                        End If

                                    ' The numbers 0 to 3 select the four business types in the
                                    ' order listed. Any other number gives sole trader with a
                                    ' warning and adds to mlngSSPAllowance, and text that is not a
                                    ' number keeps the stored type.
                                    Case 64
                                        'Business Type
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If IsNumericNet(mstrFileStaffNo) Then
                                            If Trim(mstrFileStaffNo) = "0" Then
                                                .BusinessType = clsEmployee.BusinessTypes.Qgsoletrader
                                            Else
                                                If Trim(mstrFileStaffNo) = "1" Then
                                                    .BusinessType = clsEmployee.BusinessTypes.QgLimitedCompany
                                                Else
                                                    If Trim(mstrFileStaffNo) = "2" Then
                                                        .BusinessType = clsEmployee.BusinessTypes.QgMatrix
                                                    Else
                                                        If Trim(mstrFileStaffNo) = "3" Then
                                                            .BusinessType = clsEmployee.BusinessTypes.QgPartnership
                                                        Else
                                                            .BusinessType = clsEmployee.BusinessTypes.Qgsoletrader
                                                            mstrP46Declaration = "Added as a Sole Trader since Business Type invalid."
                                                            mblnAllChecked = True
                                                            mlngSSPAllowance = mlngSSPAllowance + 1
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' A UTR is stored only when it is numeric and exactly 10
                                    ' characters; otherwise the column only warns and the stored
                                    ' UTR stays. The value is stored as a Double, so 0123456789 is
                                    ' kept as 123456789.
                                    Case 65
                                        'Subcontractor UTR
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Trim(mstrFileStaffNo) = "" Then

                                        Else
                                            If IsNumericNet(mstrFileStaffNo) = False Then
                                                mblnAllChecked = True
                                                mstrP46Declaration = "SubContractor UTR must be 10 numbers."
                                                mstrCRONDescription = mstrP46Declaration
                                            Else
                                                If Len(mstrFileStaffNo) <> 10 Then
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "SubContractor UTR must be 10 numbers."
                                                    mstrCRONDescription = mstrP46Declaration
                                                Else
                                                    .SubContractorUTR = CDbl(mstrFileStaffNo)
                                                End If
                                            End If
                                        End If

                                    ' A verification number is stored only when it starts with V
                                    ' and is 11 to 13 characters long including the V, so
                                    ' V1234567890 is stored. Anything else warns and keeps the
                                    ' stored value.
                                    Case 66
                                        ' Verification number
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)

                                        If Trim(mstrFileStaffNo) = "" Then

                                        Else
                                            If VB.Left(Trim(mstrFileStaffNo), 1) <> "V" Then
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Verification number should be 11-13 numbers and start with letter V."
                                                mstrCRONDescription = mstrP46Declaration
                                            Else
                                                If Len(Trim(mstrFileStaffNo)) < 11 Then

                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Verification number should be 11-13 numbers and start with letter V."
                                                    mstrCRONDescription = mstrP46Declaration
                                                Else
                                                    If Len(Trim(mstrFileStaffNo)) > 13 Then

                                                        mblnAllChecked = True
                                                        mstrP46Declaration = "Verification number should be 11-13 numbers and start with letter V."
                                                        mstrCRONDescription = mstrP46Declaration
                                                    Else
                                                        .SubcontractorVerificationNumber = mstrFileStaffNo
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' Trading names are cut to 56 characters with a warning, and a
                                    ' blank keeps the stored name; column 70 treats the
                                    ' partnership name the same way.
                                    Case 67
                                        'Trading Name
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 56 Then
                                            .TradingName = VB.Left(mstrFileStaffNo, 56)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Trading Name truncated to 56 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            If Len(mstrFileStaffNo) > 0 Then
                                                mstrP46Declaration = "Trading Name"
                                                .TradingName = mstrFileStaffNo
                                            End If
                                        End If

                                    ' Eight digits, or two letters followed by six digits, are
                                    ' stored. Any other 8-character value only sets a message,
                                    ' without a warning or rejection, so 12AB3456 is not stored
                                    ' and the row is saved. Longer values are cut to 8 characters
                                    ' with a warning and no format check, and values of 1 to 7
                                    ' characters reject the row.
                                    Case 68
                                        'Company Registration number
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If IsNumericNet(mstrFileStaffNo) And Len(mstrFileStaffNo) = 8 Then
                                            .CompanyRegistrationNumber = VB.Left(mstrFileStaffNo, 8)
                                        Else
                                            If Len(mstrFileStaffNo) = 8 Then
                                                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", LeftString(UCase(mstrFileStaffNo), 1)) > 0 And _
                                                (InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(UCase(mstrFileStaffNo), 2, 1)) > 0) And _
                                                IsNumericNet(RightString(mstrFileStaffNo, 6)) Then
                                                    .CompanyRegistrationNumber = VB.Left(mstrFileStaffNo, 8)
                                                Else
                                                    mstrP46Declaration = "Invalid characters. Company Registration must be in format of 'AA999999' or '99999999'."
                                                End If
                                            Else
                                                If Len(mstrFileStaffNo) > 8 Then
                                                    .CompanyRegistrationNumber = VB.Left(mstrFileStaffNo, 8)
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Company Registration Number truncated to 8 characters."
                                                    mstrCRONDescription = mstrP46Declaration
                                                Else
                                                    If Len(mstrFileStaffNo) > 0 Then
                                                        mstrP46Declaration = "Invalid characters. Company Registration must be in format of 'AA999999' or '99999999'."
                                                        mstrCRONDescription = mstrP46Declaration
                                                        mblnCSVAnomalies = True
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' The partnership UTR follows the subcontractor UTR rules:
                                    ' numeric and exactly 10 characters, stored as a Double, and
                                    ' otherwise a warning only.
                                    Case 69
                                        'Partnership UTR
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Trim(mstrFileStaffNo) = "" Then

                                        Else
                                            If IsNumericNet(mstrFileStaffNo) = False Then
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Partnership UTR must be 10 numbers."
                                                mstrCRONDescription = mstrP46Declaration
                                            Else
                                                If Len(mstrFileStaffNo) <> 10 Then
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Partnership UTR must be 10 numbers."
                                                    mstrCRONDescription = mstrP46Declaration
                                                Else
                                                    .PartnershipUTR = CDbl(mstrFileStaffNo)
                                                End If
                                            End If
                                        End If

                                    Case 70
                                        'Partnership Name
                                        mstrFileStaffNo = Trim(mstrFileStaffNo)
                                        If Len(mstrFileStaffNo) > 56 And Not Len(mstrFileStaffNo) = 0 Then
                                            .PartnershipName = VB.Left(mstrFileStaffNo, 56)
                                            mblnAllChecked = True
                                            mstrP46Declaration = "Partneship Name truncated to 56 characters."
                                            mstrCRONDescription = mstrP46Declaration
                                        Else
                                            If Len(mstrFileStaffNo) > 0 Then
                                                mstrP46Declaration = "Partneship Name"
                                                .PartnershipName = mstrFileStaffNo
                                            End If
                                        End If

                                    ' For an existing employee, the stored P46 declaration is
                                    ' changed and written at once, even if the row is rejected
                                    ' later. A, B, C and 2 each set one flag and clear the other
                                    ' three, and another single character writes it back
                                    ' unchanged. A longer value only warns but stays in
                                    ' mstrRecordIndicator, so a new employee then gets a
                                    ' declaration with no flag set.
                                    Case 71
                                        'P46 Option
                                        If Not mlngCount < 71 Then
                                            mstrFileStaffNo = Trim(mstrFileStaffNo)
                                            mstrRecordIndicator = Trim(mstrFileStaffNo)

                                            If Len(mstrFileStaffNo) > 1 Then
                                                mblnAllChecked = True
                                                mstrP46Declaration = "P46 Option in invalid format."
                                                mstrCRONDescription = mstrP46Declaration
                                            Else
                                                If Len(mstrFileStaffNo) > 0 Then


                                                    If mblnNewEmployee = False Then

                                                        mcolP46Declarations = New clsP46Declarations
                                                        If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", _
                                                        "Employee", _
                                                        mclsEmployee.PKEmployee, _
                                                        mcolP46Declarations) Then

                                                            If mstrFileStaffNo = "A" Then
                                                                mcolP46Declarations.Item(1).Declaration1 = True
                                                                mcolP46Declarations.Item(1).Declaration2 = False
                                                                mcolP46Declarations.Item(1).Declaration3 = False
                                                                mcolP46Declarations.Item(1).Declaration4 = False
                                                            Else
                                                                If mstrFileStaffNo = "B" Then
                                                                    mcolP46Declarations.Item(1).Declaration1 = False
                                                                    mcolP46Declarations.Item(1).Declaration2 = True
                                                                    mcolP46Declarations.Item(1).Declaration3 = False
                                                                    mcolP46Declarations.Item(1).Declaration4 = False
                                                                Else
                                                                    If mstrFileStaffNo = "C" Then
                                                                        mcolP46Declarations.Item(1).Declaration1 = False
                                                                        mcolP46Declarations.Item(1).Declaration2 = False
                                                                        mcolP46Declarations.Item(1).Declaration3 = True
                                                                        mcolP46Declarations.Item(1).Declaration4 = False
                                                                    Else
                                                                        If mstrFileStaffNo = "2" Then
                                                                            mcolP46Declarations.Item(1).Declaration1 = False
                                                                            mcolP46Declarations.Item(1).Declaration2 = False
                                                                            mcolP46Declarations.Item(1).Declaration3 = False
                                                                            mcolP46Declarations.Item(1).Declaration4 = True
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If

                                                            If gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", mcolP46Declarations.Item(1)) Then
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' The passport number and, in column 73, the foreign country
                                    ' are read only from rows with enough fields. They are cut to
                                    ' 35 characters with a warning, and a blank clears the stored
                                    ' value.
                                    Case 72
                                        'Passport No
                                        If Not mlngCount < 72 Then
                                            mstrFileStaffNo = Trim(mstrFileStaffNo)
                                            If Len(mstrFileStaffNo) > 35 Then
                                                .PassportNo = VB.Left(mstrFileStaffNo, 35)
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Passport No truncated to 35 characters."
                                                mstrCRONDescription = mstrP46Declaration
                                            Else
                                                .PassportNo = mstrFileStaffNo
                                            End If
                                        End If

                                    Case 73
                                        'Foreign Country
                                        If Not mlngCount < 73 Then
                                            mstrFileStaffNo = Trim(mstrFileStaffNo)
                                            If Len(mstrFileStaffNo) > 35 Then
                                                .ForeignCountry = VB.Left(mstrFileStaffNo, 35)
                                                mblnAllChecked = True
                                                mstrP46Declaration = "Foreign Country truncated to 35 characters."
                                                mstrCRONDescription = mstrP46Declaration
                                            Else
                                                .ForeignCountry = mstrFileStaffNo
                                            End If
                                        End If

                                    ' Y and N set irregular payment, matched without regard to
                                    ' case. A blank gives False only for a new employee.
                                    Case 74
                                        'Irregular Payment
                                        If Not mlngCount < 74 Then
                                            mstrFileStaffNo = Trim(mstrFileStaffNo)

                                            If Trim(mstrFileStaffNo) = "" And mblnNewEmployee Then
                                                .IrregularPayment = False
                                            Else
                                                If UCase(Trim(mstrFileStaffNo)) = UCase("Y") Or UCase(Trim(mstrFileStaffNo)) = "Y" Then
                                                    .IrregularPayment = True
                                                Else
                                                    If UCase(Trim(mstrFileStaffNo)) = UCase("N") Or UCase(Trim(mstrFileStaffNo)) = "N" Then
                                                        .IrregularPayment = False
                                                    End If
                                                End If
                                            End If
                                        End If

                                    ' A value longer than one character stores C with a warning. A
                                    ' single character is stored as given unless neither it nor
                                    ' the stored value is A, B, C or D; then the company's setting
                                    ' is used. So X over a stored B stores X, while X over an
                                    ' empty stored value stores the company's setting. A row too
                                    ' short for this column gives a new employee the company's
                                    ' setting.
                                    Case 75
                                        'Normal Hours Worked
                                        If Not mlngCount < 75 Then
                                            mstrFileStaffNo = Trim(mstrFileStaffNo)
                                            If mstrFileStaffNo.Length > 0 Then
                                                If Len(mstrFileStaffNo) > 1 Then
                                                    .NormalHoursWorked = "C"
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Normal Hours Worked set to 30 or more."
                                                    mstrCRONDescription = mstrP46Declaration
                                                Else
                                                    If Not mstrFileStaffNo = "A" And Not mstrFileStaffNo = "B" And Not mstrFileStaffNo = "C" And _
                                                    Not mstrFileStaffNo = "D" And Not .NormalHoursWorked = "A" And Not .NormalHoursWorked = "B" _
                                                    And Not .NormalHoursWorked = "C" And Not .NormalHoursWorked = "D" Then
                                                        .NormalHoursWorked = mclsCompany.NormalHoursWorked
                                                    Else
                                                        .NormalHoursWorked = mstrFileStaffNo
                                                    End If
                                                End If
                                            End If
                                        Else
                                            If mblnNewEmployee Then
                                                .NormalHoursWorked = mclsCompany.NormalHoursWorked
                                            End If

                                        End If

                                    ' Holiday credits, and the holiday percentage in column 77,
                                    ' use IsNumeric on the untrimmed text. Anything it refuses,
                                    ' including a blank, keeps the stored value.
                                    Case 76

                                        'CF Holiday Credits Accrued
                                        If Not mlngCount < 76 Then
                                            If IsNumeric(mstrFileStaffNo) Then
                                                .CFHolidayCreditsAccrued = CDbl(mstrFileStaffNo)
                                            End If
                                        End If

                                    Case 77
                                        'Holiday GP Per

                                        If Not mlngCount < 77 Then
                                            If IsNumeric(mstrFileStaffNo) Then
                                                .HolidayGPPer = CDbl(mstrFileStaffNo)
                                            End If
                                        End If

                                    ' A non-blank P45 code is formatted with the 000 pattern and
                                    ' later compared with the tax district codes; a blank allows
                                    ' the cached (None) district to be used.
                                    Case 78
                                        'P45 Code
                                        If Not mlngCount < 78 Then
                                            If mstrFileStaffNo.Length > 0 Then
                                                mstrOverpaymentReason = FormatString(mstrFileStaffNo, "000")
                                            Else
                                                mstrOverpaymentReason = ""
                                            End If

                                        End If
                                    ' Unreadable text only warns and leaves the leave date at
                                    ' #1/1/1800#.
                                    Case 79
                                        'Date Left
                                        If Not mlngCount < 79 Then
                                            If Trim(mstrFileStaffNo) = "" Then
                                            Else
                                                If IsDate(mstrFileStaffNo) Then
                                                    mdtePaymentDateLeft = CDate(mstrFileStaffNo)
                                                Else
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Date Left in invalid format.."
                                                    mstrCRONDescription = mstrP46Declaration
                                                End If
                                            End If
                                        End If
                                    ' The P45 tax code is buffered as given, untrimmed and
                                    ' unvalidated. A blank code rejects the row when column 34
                                    ' gave a gross pay above 0.
                                    Case 80
                                        'Tax Code
                                        If Not mlngCount < 80 Then

                                            If mstrFileStaffNo.Length > 0 Then
                                                mstrTaxCode = mstrFileStaffNo
                                            Else
                                                If mdblP45GPCheck > 0 Then
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Tax Code not entered when P45GP figure is present."
                                                    mstrCRONDescription = mstrP46Declaration
                                                    mblnCSVAnomalies = True
                                                End If
                                            End If

                                        End If
                                    ' Only Y sets the cumulative flag here and the student loan
                                    ' flag in column 82; N, a blank or any other text clears them.
                                    Case 81
                                        'cumulative
                                        If Not mlngCount < 81 Then
                                            If UCase(Trim(mstrFileStaffNo)) = "N" Then
                                                mblnCumTaxBasis = False
                                            Else
                                                If UCase(Trim(mstrFileStaffNo)) = "Y" Then
                                                    mblnCumTaxBasis = True
                                                Else
                                                    mblnCumTaxBasis = False
                                                End If
                                            End If
                                        End If

                                    Case 82
                                        'student loan
                                        If Not mlngCount < 82 Then
                                            If UCase(Trim(mstrFileStaffNo)) = "N" Then
                                                mblnStudentLoan = False
                                            Else
                                                If UCase(Trim(mstrFileStaffNo)) = "Y" Then
                                                    mblnStudentLoan = True
                                                Else
                                                    mblnStudentLoan = False
                                                End If
                                            End If
                                        End If
                                    ' The tax reference is buffered as given, without trimming.
                                    Case 83
                                        'Tax Ref No
                                        If Not mlngCount < 83 Then
                                            mstrTaxRefNo = mstrFileStaffNo
                                        End If

                                    Case 84
                                        'weekly payment
                                        If Not mlngCount < 84 Then
                                            ' mstrTaxPeriod is the period passed to P45Check: N
                                            ' gives Monthly and Y gives Weekly. Any other value
                                            ' keeps Monthly.
                                            If UCase(Trim(mstrFileStaffNo)) = "N" Then
                                                mblnWeekly = False
                                                mstrTaxPeriod = "Monthly"
                                            Else
                                                If UCase(Trim(mstrFileStaffNo)) = "Y" Then
                                                    mblnWeekly = True
                                                    mstrTaxPeriod = "Weekly"
                                                Else
                                                    If mdblP45GPCheck > 0 Then
                                                        mblnAllChecked = True
                                                        mstrP46Declaration = "Weekly not entered when P45GP figure is present."
                                                        mstrCRONDescription = mstrP46Declaration
                                                        mblnCSVAnomalies = True
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Case 85
                                        'no pay till april
                                        If Not mlngCount < 85 Then
                                            If UCase(Trim(mstrFileStaffNo)) = "N" Then
                                                mblnNoPayUntilApril = False

                                            Else
                                                If UCase(Trim(mstrFileStaffNo)) = "Y" Then
                                                    mblnNoPayUntilApril = True

                                                Else
                                                    mblnNoPayUntilApril = False

                                                End If
                                            End If
                                        End If
                                    ' A number above 0 becomes the last pay period. Zero, a
                                    ' negative number or non-numeric text rejects the row when a
                                    ' gross pay above 0 was given, and otherwise leaves 0. CLng
                                    ' raises for a number too large for Long, which ends the
                                    ' import.
                                    Case 86
                                        'last pay period
                                        If Not mlngCount < 86 Then

                                            If IsNumeric(mstrFileStaffNo) Then

                                                If CLng(mstrFileStaffNo) > 0 Then
                                                    mlngLastPayPeriod = CLng(mstrFileStaffNo)
                                                Else
                                                    If mdblP45GPCheck > 0 Then
                                                        mblnAllChecked = True
                                                        mstrP46Declaration = "Last Pay Period not entered when P45GP figure is present."
                                                        mstrCRONDescription = mstrP46Declaration
                                                        mblnCSVAnomalies = True
                                                    End If

                                                End If

                                            Else
                                                If mdblP45GPCheck > 0 Then
                                                    mblnAllChecked = True
                                                    mstrP46Declaration = "Last Pay Period not entered when P45GP figure is present."
                                                    mstrCRONDescription = mstrP46Declaration
                                                    mblnCSVAnomalies = True
                                                End If

                                            End If

                                        End If

                                End Select

                            End With

                            ' The reading position moves past the comma that ends this column, or
                            ' the row is emptied when this was its last field, so the later
                            ' columns see blank text.
                            If mintfiletabposition > 0 Then
                                mstrFTP = Mid(mstrFTP, mintfiletabposition + 1)
                            Else
                                mstrFTP = ""
                            End If

                            ' After a warned or rejected column, the name and staff number are
                            ' refreshed from the employee. Nothing is written here; the end-of-row
                            ' report works out its own values.
                            If mblnAllChecked And mblnAnomalyReported = False Then

                                If mclsEmployee Is Nothing Then
                                    mstrCurrentReason = ""
                                    mstrStaffNo = ""
                                Else
                                    mstrCurrentReason = mclsEmployee.Surname & " " & mclsEmployee.Forenames
                                    mstrStaffNo = mclsEmployee.StaffNo
                                End If
                            End If

                        Next

                    End If
                    ' A row without a rejection is saved, even when some of its columns produced
                    ' warnings.
                    If Not mblnCSVAnomalies Then

                        If mblnNewEmployee Then
                            'Do this for new Employees

                            With mclsEmployee
                                ' These dates and SSP values are set only for new employees, at
                                ' save time, after every column has been read.
                                .LongTermSicknessenddate = #1/1/1800#
                                .StudentLoanStartDate = #1/1/1800#
                                .SSPStartDate = #1/1/1800#
                                .LastPIWDate = #1/1/1800#
                                .SSPQualifyingDays = 62
                                .SSPAllowed = True
                                .TUPE = #1/1/1800#

                                ' LastPayStatus is set to 0 only when both the last pay period and
                                ' the last tax period are still 0.
                                If mclsEmployee.LastPayWM = 0 And mclsEmployee.LastTaxWM = 0 Then
                                    mclsEmployee.LastPayStatus = 0
                                End If

                                ' P46 option C forces the BR code on a non-cumulative basis,
                                ' overriding whatever columns 20 and 21 set.
                                If mstrRecordIndicator = "C" Then
                                    .CurTaxCode = "BR"
                                    .CumulativeTaxBasis = False
                                End If

                                ' A new employee who still has no IRPRNumber after columns 1 and
                                ' 36 gets a random 8-character value from GenerateRandomString.
                                If .IRPRNumber Is Nothing Then
                                    .IRPRNumber = GenerateRandomString(8, True)
                                Else
                                    If .IRPRNumber.Length = 0 Then
                                        .IRPRNumber = GenerateRandomString(8, True)
                                    End If
                                End If

                                .WorkerPostponeDate = #1/1/1800#
                                .JobholderOptOut = #1/1/1800#
                                .OptInEnrolment = #1/1/1800#
                                .EffectiveDateOfCurrentTaxCode = #1/1/1800#
                                .P45EnteredDate = #1/1/1800#
                                .EmpPostponementEndDate = #1/1/1800#
                                .DateEmpLastOptedOut = #1/1/1800#
                                .DateEmpCeasedContribs = #1/1/1800#
                                .EJPostponementDate = #1/1/1800#
                                .AssessAfterOptIn = #1/1/1800#
                                .ContractualEnrolment = #1/1/1800#
                            End With

                            ' Insert the entity in the database
                            If gobjVELRERIX.TorteTecInsertEntity("employee", mclsEmployee) Then
                                ' Only a successful insert counts as created. A failed insert
                                ' skips the P46 declaration, pay history and previous-employment
                                ' steps for that row.
                                mintCount = mintCount + 1

                            ' Only after a successful insert, the new employee's key is read back
                            ' as the latest Employee row by primary key. This assumes no other
                            ' Employee insert happens between the insert and this read. The P46
                            ' declaration, pay history and previous employment all use this key.
                            mcolEmployees = New clsEmployees
                            If gobjVELRERIX.TorteTecSelectEntityLatest("Employee", _
                                    clsQTACBL.TorteTecFieldSelectionEnum.qgSortPrimaryKey, _
                                    mcolEmployees) Then

                                ' With a P46 option from column 71, a declaration is built here
                                ' with the matching flag and the employee's student loan setting.
                                ' Without one, InsertP46Declaration adds the declaration for the
                                ' new key.
                                If Len(mstrRecordIndicator) > 0 Then

                                    'Add declaration
                                    mclsP46Declaration = New clsP46Declaration

                                    mclsP46Declaration.SLoan = mclsEmployee.StudentLoan
                                    mclsP46Declaration.FKEmployee = mcolEmployees.Item(1).PKEmployee
                                    If mstrRecordIndicator = "A" Then
                                        mclsP46Declaration.Declaration1 = True
                                        mclsP46Declaration.Declaration2 = False
                                        mclsP46Declaration.Declaration3 = False
                                        mclsP46Declaration.Declaration4 = False
                                    Else
                                        If mstrRecordIndicator = "B" Then
                                            mclsP46Declaration.Declaration1 = False
                                            mclsP46Declaration.Declaration2 = True
                                            mclsP46Declaration.Declaration3 = False
                                            mclsP46Declaration.Declaration4 = False
                                        Else
                                            If mstrRecordIndicator = "C" Then
                                                mclsP46Declaration.Declaration1 = False
                                                mclsP46Declaration.Declaration2 = False
                                                mclsP46Declaration.Declaration3 = True
                                                mclsP46Declaration.Declaration4 = False
                                            Else
                                                If mstrRecordIndicator = "2" Then
                                                    mclsP46Declaration.Declaration1 = False
                                                    mclsP46Declaration.Declaration2 = False
                                                    mclsP46Declaration.Declaration3 = False
                                                    mclsP46Declaration.Declaration4 = True
                                                End If
                                            End If
                                        End If
                                    End If
                                    mresult = gobjVELRERIX.TorteTecInsertEntity("P46Declaration", mclsP46Declaration)
                                Else
                                    InsertP46Declaration(mcolEmployees.Item(1).PKEmployee)
                                End If
                            End If

                            ' An inserted employee always gets a pay history, built from the row's
                            ' salary, rate, hours, pay date, salaried flag and frequency.
                            InsertPayHistory(mdblNewSalary, _
                                                                      mdblNewRate, mdblNewStdHours, mdtePayDate, mcolEmployees.Item(mcolEmployees.Count).PKEmployee, mstrSalaried, mcolEmployees.Item(mcolEmployees.Count).CalculationType, _
                                                                      mintLUPayFrequency)

                            ' A previous-employment record is inserted only when the gross pay is
                            ' above 0 and column 34 or 35 set the insert flag.
                            If mdblP45GPCheck > 0 And mblnPreviousEmploymentExists Then

                                'Add previous employment
                                mobjPreviousEmployment = New clsPreviousEmployment
                                With mobjPreviousEmployment
                                    .FKEmployee = mcolEmployees.Item(1).PKEmployee
                                    .P45Tax = mdblP45TaxCheck
                                    .P11Tax = mdblP45TaxCheck
                                    .P45GP = mdblP45GPCheck


                                    ' With a cached (None) district and no P45 code, the cached
                                    ' key is used. Otherwise every tax district is scanned: one
                                    ' whose code equals the column 78 value is used and the scan
                                    ' stops, the (None) key is cached on the way, and that key is
                                    ' used when no code matched.
                                    If mlngTaxDistrict > 0 And mstrOverpaymentReason.Length = 0 Then
                                        .FKTaxDistrict = mlngTaxDistrict
                                    Else

                                        mcolTaxDistricts = New clsTaxDistricts
                                        If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, mcolTaxDistricts, , 0) Then

                                            For Each mobjTaxDistrict In mcolTaxDistricts.CollectionObj
                                                If mobjTaxDistrict.TaxDistrict = mstrOverpaymentReason Then
                                                    .FKTaxDistrict = mobjTaxDistrict.PKTaxDistrict

                                                    Exit For
                                                Else
                                                    If mobjTaxDistrict.Description = "(None)" Then
                                                        mlngTaxDistrict = mobjTaxDistrict.PKTaxDistrict

                                                    End If

                                                End If
                                            Next
                                        End If
                                        If .FKTaxDistrict < 1 Then
                                            .FKTaxDistrict = mlngTaxDistrict
                                        End If

                                    End If

                                    ' IsDate on a Date value is always True, so DateLeft always
                                    ' receives mdtePaymentDateLeft, which is #1/1/1800# when
                                    ' column 79 gave no readable date.
                                    If IsDate(mdtePaymentDateLeft) Then

                                        .DateLeft = mdtePaymentDateLeft

                                    End If

                                    .TaxCode = mstrTaxCode
                                    .CumulativeTaxBasis = mblnCumTaxBasis
                                    .StudentLoan = mblnStudentLoan
                                    .TaxRef = mstrTaxRefNo
                                    .Weekly = mblnWeekly
                                    .NoPayUntilApril = mblnNoPayUntilApril
                                    .LastPayPeriod = mlngLastPayPeriod

                                    ' P45Check puts a figure into mdblP45Check from the tax code,
                                    ' period type, gross pay and last pay period, always using the
                                    ' current company's key, even when another company is being
                                    ' imported into. When that figure differs from the file's P45
                                    ' tax, P11Tax takes it.
                                    P45Check(mdblP45Check, vblnP45CheckUsePreBudgetTaxRates, .TaxCode, mstrTaxPeriod, .P45GP, .LastPayPeriod, gobjGlobalData.CurrentCompany.PKCompany)
                                    If mdblP45Check <> .P45Tax Then
                                        .P11Tax = mdblP45Check
                                    End If

                                End With

                                mresult = gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", mobjPreviousEmployment)

                            End If
                            End If

                        Else

                            ' For an existing employee, P46 option C also forces BR on a
                            ' non-cumulative basis before the update.
                            If mstrRecordIndicator = "C" Then
                                mclsEmployee.CurTaxCode = "BR"
                                mclsEmployee.CumulativeTaxBasis = False
                            End If

                            ' A record already sent to the portal is marked for update once it
                            ' has been updated from the file.
                            If mclsEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                mclsEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                            End If

                            ' Only a successful update is counted and followed by the pay history
                            ' and P46 checks. A failed update still goes on to the
                            ' previous-employment step below.
                            If gobjVELRERIX.TorteTecUpdateEntity("employee", mclsEmployee) Then
                                mintCountUpd = mintCountUpd + 1

                                mcolPayHistory = New clsPayHistorys
                                'Do this for Existing Employees
                                If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", _
                                "Employee", _
                                mclsEmployee.PKEmployee, _
                                mcolPayHistory) Then
                                    ' Only the first pay history whose start date equals the row's
                                    ' pay date is updated. Salary, rate and hours replace the
                                    ' stored values only when above 0, the salaried flag only for
                                    ' Y or N, and the pay frequency is always replaced by this
                                    ' row's key.
                                    For Each mclsPayHistory In mcolPayHistory.CollectionObj
                                        If mclsPayHistory.StartDate = mdtePayDate Then
                                            If mstrSalaried = "Y" Then
                                                mclsPayHistory.Salaried = True
                                            Else
                                                If mstrSalaried = "N" Then
                                                    mclsPayHistory.Salaried = False
                                                End If
                                            End If

                                            If mdblNewSalary > 0 Then
                                                mclsPayHistory.Salary = mdblNewSalary
                                            End If
                                            mclsPayHistory.StartDate = mdtePayDate
                                            If mdblNewRate > 0 Then
                                                mclsPayHistory.PayRate = mdblNewRate
                                            End If
                                            mclsPayHistory.FKPayFrequency = mintLUPayFrequency

                                            If mdblNewStdHours > 0 Then
                                                mclsPayHistory.StdHours = mdblNewStdHours
                                                ' For a salaried history, new hours above 0
                                                ' recompute the rate as salary divided by hours, to
                                                ' two decimals, so 26000 over 40 hours gives 650.00.
                                                ' When column 27 gave no salary, the stored salary
                                                ' is used.
                                                If mclsPayHistory.Salaried Then
                                                    mclsPayHistory.PayRate = FormatString(CStr(mclsPayHistory.Salary / mclsPayHistory.StdHours), _
                                                        "################0.00")
                                                End If
                                            End If

                                            If gobjVELRERIX.TorteTecUpdateEntity("PayHistory", mclsPayHistory) Then
                                                mblnPayHistoryUpdated = True
                                            End If
                                            Exit For
                                        End If
                                    Next
                                    mcolP46Declarations = New clsP46Declarations
                                    ' A P46 declaration is added only when the select for the
                                    ' employee's declarations fails; a select that succeeds adds
                                    ' nothing.
                                    If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", _
                                        "Employee", _
                                        mclsEmployee.PKEmployee, _
                                        mcolP46Declarations) Then
                                    Else
                                        InsertP46Declaration(mclsEmployee.PKEmployee)
                                    End If

                                    ' When no history matched the pay date, a new one is added if
                                    ' the frequency differs from the employee's, or a salary is
                                    ' given, or both a rate and hours are given, because And binds
                                    ' tighter than Or. A rate of 12.5 with no hours, no salary and
                                    ' the same frequency adds nothing.
                                    If mblnPayHistoryUpdated = False Then
                                        'Add PayHistory record with new pay frequency
                                        If mintLUPayFrequency <> mclsEmployee.FKLUPayFrequency Or _
                                        mdblNewSalary <> 0 Or mdblNewRate <> 0 And mdblNewStdHours <> 0 Then
                                            InsertPayHistory(mdblNewSalary, _
                                                                                      mdblNewRate, mdblNewStdHours, mdtePayDate, mcolEmployees.Item(mcolEmployees.Count).PKEmployee, mstrSalaried, mcolEmployees.Item(mcolEmployees.Count).CalculationType, _
                                                                                      mintLUPayFrequency)
                                        End If
                                    End If
                                End If


                            End If

                            ' For an existing employee with a gross pay above 0, the first stored
                            ' previous-employment record is updated, or a new one is inserted when
                            ' none is found. This replaces the flag set in columns 34 and 35.
                            If mdblP45GPCheck > 0 Then
                                mcolPreviousEmployments = New clsPreviousEmployments
                                If gobjVELRERIX.TorteTecSelectEntityByFK _
                                ("PreviousEmployment", "Employee", _
                                mclsEmployee.PKEmployee, _
                                mcolPreviousEmployments) AndAlso mcolPreviousEmployments.Count > 0 Then

                                    mobjPreviousEmployment = mcolPreviousEmployments.Item(1)
                                    mblnPreviousEmploymentExists = False
                                Else
                                    mobjPreviousEmployment = New clsPreviousEmployment
                                    mblnPreviousEmploymentExists = True
                                End If
                            End If

                            If mdblP45GPCheck > 0 Then

                                With mobjPreviousEmployment

                                    .FKEmployee = mclsEmployee.PKEmployee
                                    .P45Tax = mdblP45TaxCheck
                                    .P11Tax = mdblP45TaxCheck
                                    .P45GP = mdblP45GPCheck

                                    ' With a cached (None) district and no P45 code, the district
                                    ' is set only on mcolPreviousEmployments.Item(1) when that
                                    ' collection has a record, so a newly created record gets no
                                    ' district in this branch.
                                    If mlngTaxDistrict > 0 And mstrOverpaymentReason.Length = 0 Then
                                        If mcolPreviousEmployments.Count > 0 And mstrOverpaymentReason.Length = 0 Then
                                            mcolPreviousEmployments.Item(1).FKTaxDistrict = mlngTaxDistrict
                                        End If
                                    Else

                                        mcolTaxDistricts = New clsTaxDistricts
                                        If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, mcolTaxDistricts, , 0) Then
                                            ' Unlike the new-employee path, this scan does not
                                            ' stop at a match, so it visits every district and
                                            ' caches the (None) key whenever one is present.
                                            For Each mobjTaxDistrict In mcolTaxDistricts.CollectionObj
                                                If mobjTaxDistrict.TaxDistrict = mstrOverpaymentReason Then
                                                    mobjPreviousEmployment.FKTaxDistrict = mobjTaxDistrict.PKTaxDistrict
                                                Else

                                                    If mobjTaxDistrict.Description = "(None)" Then
                                                        mlngTaxDistrict = mobjTaxDistrict.PKTaxDistrict

                                                    End If
                                                End If
                                            Next
                                        End If
                                        If .FKTaxDistrict < 1 Then
                                            .FKTaxDistrict = mlngTaxDistrict
                                        End If
                                    End If
                                    If IsDate(mdtePaymentDateLeft) Then

                                        .DateLeft = mdtePaymentDateLeft
                                    End If

                                    .TaxCode = mstrTaxCode
                                    .CumulativeTaxBasis = mblnCumTaxBasis
                                    .StudentLoan = mblnStudentLoan
                                    .TaxRef = mstrTaxRefNo
                                    .Weekly = mblnWeekly
                                    .NoPayUntilApril = mblnNoPayUntilApril
                                    .LastPayPeriod = mlngLastPayPeriod

                                    P45Check(mdblP45Check, vblnP45CheckUsePreBudgetTaxRates, .TaxCode, mstrTaxPeriod, .P45GP, .LastPayPeriod, gobjGlobalData.CurrentCompany.PKCompany)
                                    If mdblP45Check <> .P45Tax Then
                                        .P11Tax = mdblP45Check
                                    End If

                                End With

                                ' False updates the loaded record and True inserts the new one.
                                If mblnPreviousEmploymentExists = False Then

                                    mresult = gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", mobjPreviousEmployment)

                                Else
                                    mresult = gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", mobjPreviousEmployment)

                                End If

                            End If


                        End If
                    Else
                        ' A rejected row is counted and reported once. When column 1 has already
                        ' reported it, nothing more is written. The report line names the company
                        ' being imported into.
                        If Not mblnAnomalyReported Then
                            mintCountErr = mintCountErr + 1

                            If mclsEmployee Is Nothing Then
                                mstrCurrentReason = ""
                                mstrStaffNo = ""
                                mstrAnomalyReason = "Invalid Employee. " & mstrCRONDescription
                            Else
                                If mclsEmployee.StaffNo Is Nothing Then
                                    mstrCurrentReason = ""
                                    mstrStaffNo = ""
                                    If mclsEmployee.Surname Is Nothing Then
                                        mstrAnomalyReason = "Invalid Employee. " & mstrCRONDescription
                                    Else
                                        mstrAnomalyReason = "Invalid Employee. Surname: " & mclsEmployee.Surname & ". " & mstrCRONDescription
                                    End If


                                Else
                                    ' The reason names the staff number when there is one, and
                                    ' otherwise the surname, followed by the last message. For
                                    ' example, staff number A12 gives Invalid Employee. Staff
                                    ' Number: A12. followed by that message.
                                    If mclsEmployee.StaffNo.Trim <> "" Then
                                        mstrAnomalyReason = "Invalid Employee. Staff Number: " & mclsEmployee.StaffNo & ". " & mstrCRONDescription
                                    Else
                                        mstrAnomalyReason = "Invalid Employee. Surname: " & mclsEmployee.Surname & ". " & mstrCRONDescription
                                    End If
                                    mstrCurrentReason = mclsEmployee.Surname & " " & mclsEmployee.Forenames
                                    mstrStaffNo = mclsEmployee.StaffNo

                                End If
                            End If
                            mblnOK = InsertReportPayAnomalyRecord(mstrCurrentReason, mstrStaffNo, mstrAnomalyReason, mclsCompany.CompanyName, mclsCompany.ClientNumber, "")

                        End If
                    End If

                    ' The pay values carried between columns are cleared here for the next row.
                    ' The bank buffers, mstrTransactionName and mstrCRONDescription are not
                    ' cleared.
                    mstrFileStaffNo = mstrFTP
                    mdblNewRate = 0
                    mstrSalaried = ""
                    mdblNewSalary = 0
                    mdtePayDate = #1/1/1800#
                    mdblNewStdHours = 0
                    mblnPayHistoryUpdated = False

                Loop


            End With

        Next

        ' The label shows totals for the whole import, across every company pass, after mstrInfo.
        rlblInfo.Text = mstrInfo & mintCount & " Employees Created. " & vbNewLine & mintCountUpd & " Employees Updated. " & vbNewLine & mintCountErr & " Employees in Invalid format."

        ' mclsCompany is left pointing at the last company in mcolCompanies. With vblnCompRef,
        ' that collection holds only the last search result.
        If mcolCompanies.Count > 0 Then
            mclsCompany = mcolCompanies.Item(mcolCompanies.Count)
        End If

        'delete file
        If System.IO.File.Exists(vstrFilePath) Then
            ' The string that was read as text is tested as a path here, and the move happens only
            ' when it names an existing file. The folder part comes from the first occurrence of
            ' the file name in the path, so in\emp.csv gives in\.
            mstrFilePath = vstrFilePath
            mstrFileName = GetFileNameFromFileSpec(mstrFilePath)
            mintfiletabposition = InStr(1, mstrFilePath, mstrFileName)
            mstrFilePath1 = VB.Left(mstrFilePath, mintfiletabposition - 1)
            If vblnCompRef = True Then
                mstrExportPath = mstrFilePath1 & " Employee Imported " & FormatString(Now, "dd-mm-yyyy mm-hh") & ".csv"
                ' Copying with overwrite and then deleting moves the file, replacing any earlier
                ' copy with the same name. With vblnCompRef the new name starts with a space after
                ' the folder.
                System.IO.File.Copy(mstrFilePath, mstrExportPath, True)
                System.IO.File.Delete(mstrFilePath)

            Else
                If mblnSearchAllCompanies = False Then
                    mstrExportPath = mstrFilePath1 & gobjGlobalData.CurrentCompany.CompanyName & " Employee Update " & FormatString(Now, "dd-mm-yyyy mm-hh") & ".csv"

                    System.IO.File.Copy(mstrFilePath, mstrExportPath, True)
                    System.IO.File.Delete(mstrFilePath)

                Else
                    mstrExportPath = mstrFilePath1 & "Employee Update " & FormatString(Now, "dd-mm-yyyy mm-hh") & ".csv"
                    System.IO.File.Copy(mstrFilePath, mstrExportPath, True)
                    System.IO.File.Delete(mstrFilePath)
                End If
            End If
        End If

        ' The anomaly report is printed only when at least one row was rejected. Rows that only
        ' produced warnings do not trigger it.
        If mintCountErr > 0 Then
            Dim mclsReportValues As clsReportValues
            'Move temp table to Anomalies table & print anomalies table
            mclsReportValues = New clsReportValues
            mclsReportValues.EmployeeUpdate = True
            mclsReportValues.ReportId = 50
            InitReport(mclsReportValues, Nothing)
            mclsReportValues = Nothing
        End If

        ' Finished so reset to Normal cusor type
        Cursor.Current = Cursors.Arrow

        Return mblnOK

' Any runtime error ends the import here. The wait cursor is not reset, the file is not moved and
' no report is printed, while the rows and records already written stay in place.
ErrorHandler:
        With Err()
            ' Errors raised with the NORSAVEL source are re-labelled with this method's name. The
            ' error number and description are passed on unchanged, and the error is raised again
            ' to the caller.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompanyUpdate.CSVEmployeeImportSimplicity"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

#End Region

#End Region

End Class
