' Imports employees from CSV text into one or more companies, inserting new employees or updating
' existing ones, along with their bank account, pay history, P46 declaration and
' previous-employment records. The method reads the text twice with a StringReader: once to count
' the data lines, then line by line after discarding the header. For each line it first scans for
' the company reference in column 61. It reloads that company's employees, bank accounts,
' departments, divisions and locations only when the reference differs from the previous line. It
' then applies columns 1 to 87 in order to a clsEmployee and to line-level locals, where blocking
' errors stop the employee save and warnings are appended to rstrMsg up to 255 characters. Finally
' it inserts or updates the employee and its related rows, then resets the per-line values before
' reading the next line.
Imports System.IO
Imports TALMEVIK1617DAEOY
Imports TALMEVIK1617DAEOY.clsQTACBL

Partial Public Class clsImportFromTempCompany

    ''' <summary>
    ''' Processes every data line, even after earlier lines fail, and returns the inverse of
    ''' vblnErrorFound as it stands after the last processed line. vstrEmployee is the whole CSV
    ''' text including one header line. lngPKUser scopes the company search by client code. Column
    ''' 49 reads vobjConfiguration.DoNotAdjustEffectiveDates. rstrMsg is only appended to, never
    ''' cleared, so the caller's starting text is kept. rstrUpdateType comes back as Insert once any
    ''' employee insert succeeds; otherwise it stays Update.
    ''' </summary>
    Public Function CSVEmployeeImportSimplicity(ByVal vstrEmployee As String, ByVal lngPKUser As Long, ByVal vobjConfiguration As clsConfiguration, ByRef rstrMsg As String, ByRef rstrUpdateType As String) As Boolean
        ' Sentinel stored in date fields that have no value. Column 28 compares against it, and
        ' the end of each line puts it back into vdtmEffectiveDate and vdatRehiredate.
        Const vdtmNullDate As Date = #1/1/1800#

        ' Set only when column 19 holds the text 0. It is tested in one branch of that column and
        ' cleared at the end of the same case, so it never carries over to another line.
        Dim vblnExcludeForMinimumWage       As Boolean
        ' Blocking-error flag for the current line. It is cleared at the top of each line. When
        ' set, it skips the employee insert or update and sends the line to the failure branch.
        ' Its value after the last line decides the method's result.
        Dim vblnErrorFound                  As Boolean
        ' Set by any column that has a message to report, whether a truncation, a warning or an
        ' error. It is cleared before each column. When it is set, that column's vstrFilterOption
        ' is appended to rstrMsg.
        Dim vblnValueTooLarge               As Boolean
        ' True only on the first pass of the line loop. Both branches read the next line, so the
        ' header read before the loop is never applied as data.
        Dim vblnSkipPastHeadings            As Boolean
        Dim vblnEmployeeMatch               As Boolean
        ' True when column 1 found no existing employee, so the line creates a new record. Many
        ' columns fill a default for a blank value only when this is True. On an update, a blank
        ' usually leaves the stored value unchanged.
        Dim vblnInsertEmployeeSafe          As Boolean
        Dim vblnPreviousEmploymentSaved     As Boolean
        ' Decides whether a new PreviousEmployment row is inserted after the columns. Columns 34
        ' and 35 set it, and the update path recomputes it from what is already stored.
        Dim vblnIsP45DataThere              As Boolean
        Dim vblnStaffNoMatched              As Boolean
        Dim vblnBankSortCodeInvalid         As Boolean
        Dim vblnOK                          As Boolean
        ' Set when column 1 rejects the line for a company error. The failure is then counted
        ' there, and the failure branch after the columns does not count it a second time.
        Dim vblnCreateExtract               As Boolean
        ' Records that an existing pay history row with this line's start date was updated, which
        ' stops a new pay history row from also being inserted. It is reset at the end of each
        ' line.
        Dim vblnPayHistoryUpdated           As Boolean
        Dim vobjTaxDistricts                As clsTaxDistricts
        Dim vcolTitles                      As Collection
        ' Pay history start date. Column 28 sets it and column 49 may recompute it. The update
        ' path matches it against PayHistory.StartDate to pick the row to change.
        Dim vdtmEffectiveDate               As Date
        Dim vdtmStartPayDate                As Date
        ' Line copies of the P45 gross pay and tax. They are cleared at the top of each line, so
        ' the checks in columns 80, 84 and 86 only see the value column 34 gave on the same line.
        Dim vsngP45GrossPay                 As Double
        Dim vsngP45Tax                      As Double
        ' Pay values gathered from columns 25, 27 and 29 and written to pay history after all
        ' columns. They are reset at the end of each line, so a column the line leaves blank
        ' leaves 0.
        Dim vsngPayRate                     As Double
        Dim vsngCurSalary                   As Double
        Dim vsngStdHours                    As Double
        Dim vlngCount                       As Integer
        ' Number of data lines found in the first pass over the text.
        Dim vlngHeadCount                   As Integer
        ' Running tallies of employees inserted, rejected and updated during this call.
        Dim vlngNoEmployeeAdded             As Integer
        Dim vlngNoEmployeeFailed            As Integer
        Dim vlngNoEmployeesUpdated          As Integer
        ' Incremented in column 47 when a D, DL or L status is turned into Active because no leave
        ' date is held.
        Dim vlngLeaversWithEmptyLeaveDate   As Long
        Dim vlngDivision                    As Integer
        Dim vlngEmployeeNo                  As Integer
        Dim vlngLocation                    As Integer
        Dim vlngTitle                       As Integer
        ' Primary keys of the Mr and Mrs titles, found once before any line is read. Column 6 uses
        ' the Mrs key to replace the default Mr title for a new female employee. Both stay 0 if
        ' those titles are absent from the lookup.
        Dim vlngFKLUTitleMr                 As Integer
        Dim vlngFKLUTitleMrs                As Integer
        Dim vlngPKLUVPDBNames               As Integer
        Dim vNumec                          As Integer
        ' Caches the primary key of the tax district described as (None) once a search has found
        ' it. It is never reset between lines, so later lines and the previous-employment saves
        ' reuse the cached key instead of searching again.
        Dim vlngFKTaxDistrict               As Long
        ' Number of comma-separated fields on the current line. Columns 71 to 87 read their value
        ' only when the line has at least that many fields.
        Dim vlngLineCounter                 As Long
        Dim vlngReturnCount                 As Integer
        ' Company key of the current line, passed to ReturnEffectiveDate in columns 28 and 49.
        Dim vlngPKCompany                   As Long
        Dim vlngDepartment                  As Integer
        Dim vlngLUBankReturn                As Integer
        Dim vintReturn                      As Integer
        Dim vlngFKPayFrequency              As Integer
        Dim vlngLUPaymentMethod             As Integer
        Dim vlngLUPayrollStatusID           As Integer
        ' Position where the current field ends in vstrCSVLine. After each column the line is cut
        ' just past this point, so the next column starts at the following field.
        Dim vintComma                       As Integer
        ' Bank lookup key that column 43 resolved and saved for this line. It is reset to 0 there,
        ' and the last bank branch in that column only acts when it is non-zero.
        Dim lngLUBankID                     As Integer
        Dim vobjBankAccount                 As clsBankAccount
        Dim vobjLUTitle                     As clsLUTitle
        Dim vobjP46Declaration              As clsP46Declaration
        Dim vobjPayHistory                  As clsPayHistory
        Dim vobjTaxDistrict                 As clsTaxDistrict
        Dim vobjEmployeeGender              As clsEmployee
        Dim vstrLeft                        As String
        Dim vstrCSVLine                     As String
        Dim vstrHeading                     As String
        Dim vstrMiddlename1                 As String

        Dim vstrValue                       As String = ""
        ' Employee being built for the current line. Column 1 replaces it with a loaded or a newly
        ' prepared record, so until then it still refers to the previous line's object.
        Dim vobjEmployee                    As New clsEmployee
        Dim vobjEmployees                   As New clsEmployees
        ' Employees of the current company, loaded only when the company reference changes. Column
        ' 1 matches staff numbers against this collection.
        Dim vobjEmployeesForCompany         As New clsEmployeesForCompanys
        Dim vcolAllLUTitles                 As New clsLUTitles
        Dim vobjLUTitles                    As New clsLUTitles
        Dim vstrMsg                         As String = ""
        ' Column 71 value kept for the save step. The value C forces tax code BR on a
        ' non-cumulative basis for both inserts and updates. For a new employee, any non-empty
        ' value chooses which P46 declaration flag is set. It is cleared at the top of each line.
        Dim vstrDirectorCodeBar             As String = ""
        Dim vcolNICodes                     As New clsLUNICodes
        Dim vcolPaymentMethods              As New clsLUPaymentMethods
        Dim vcolPayrollStatus               As New clsLUPayrollStatuss
        Dim vcolPayFrequencys               As New clsLUPayFrequencys
        Dim vcolDepartments                 As New clsDepartments
        ' Bank accounts of the current company, loaded when the company changes and searched by
        ' ReturnBankAccount in column 43. The account inserts in column 43 replace it with the
        ' result of the latest-row select.
        Dim vobjBankAccounts                As New clsBankAccounts
        Dim vcolLUBanks                     As New clsLUBanks
        Dim vobjLUBanks                     As New clsLUBanks
        Dim vstrBankName                    As String = ""
        ' Bank details collected by columns 37 to 42 and applied together in column 43, which is
        ' why every bank write waits for that column.
        Dim vstrBankSortCode                As String = ""
        Dim vstrBranch                      As String = ""
        Dim vstrAccountNo                   As String = ""
        Dim vstrBankAccountName             As String = ""
        Dim vstrBSocRollNo                  As String = ""
        Dim vstrBOBS                        As String = ""
        Dim vobjBank                        As New clsLUBank
        Dim vobjSelectedBankAccounts        As New clsBankAccounts
        ' Pay frequency name set in column 49. It is not reset between lines.
        Dim vstrPayFrequency                As String = ""
        Dim vstrPayMethod                   As String = ""
        Dim vcolDivisions                   As New clsDivisions
        Dim vcolLocations                   As New clsLocations
        Dim vobjCompany                     As New clsCompany
        Dim vobjCompanys                    As New clsCompanys
        Dim vstrBankNull                    As String = ""
        Dim vstrBankCode                    As String = ""
        Dim vstrHelp                        As String = ""
        Dim vstrEmployeeas                  As String = ""
        ' Imported and stored staff numbers with their leading zeros stripped. Column 1 compares
        ' them to decide whether the imported number replaces the stored one.
        Dim vstrStaffNumberBeingImported    As String = ""
        Dim vstrStaffNumberSystem           As String = ""
        ' Holds Y or N from column 26, or stays empty when the column gave neither. The pay
        ' history update only changes Salaried for Y or N.
        Dim vstrSalaried                    As String = ""
        Dim vobjPayHistorys                 As New clsPayHistorys
        ' Company reference read from column 61 during the scan at the start of each line.
        Dim vstrTmpSign                     As String = ""
        ' Company reference of the previous line. The company and its cached collections are
        ' reloaded only when the current line's reference differs from this.
        Dim vstrPrevious                    As String = ""
        Dim vstrCommaStr                    As String = ""
        ' Label built during the scan from columns 1, 3 and 4, used in the message for a missing
        ' company reference. Example: a line starting E01,Mr,Smith,John builds E01 Smith, John.
        Dim vstrStaffNumber                 As String = ""
        Dim vstrForenames                   As String = ""
        Dim vobjP46Declarations             As New clsP46Declarations
        ' Message text appended to rstrMsg after any column that sets vblnValueTooLarge, and
        ' cleared after each append. Columns that set only vstrMsg add nothing through this path.
        Dim vstrFilterOption                As String = ""
        Dim vstrEmployeeAccurate            As String = ""
        Dim vstrEmployeeNoAccurate          As String = ""
        Dim vobjPreviousEmployment          As New clsPreviousEmployment
        Dim vobjPreviousEmployments         As New clsPreviousEmployments
        ' Set in column 56 when the employee already holds a new tax code and the import leaves
        ' that column blank. Column 58 then keeps the stored effective date instead of reading its
        ' own value.
        Dim vblnNewTaxCode                  As Boolean = False
        Dim vblnYearStartDate               As Boolean = False
        ' Previous-employment values from columns 78 to 86. They are applied when a
        ' PreviousEmployment row is written after the columns, and reset at the end of each line.
        Dim vstrTaxDis                      As String = ""
        Dim vdatRehiredate                  As Date = vdtmNullDate
        Dim vstrNewTaxCode2                 As String = ""
        Dim vblnChildB                      As Boolean = False
        Dim vStrRef                         As String = ""
        Dim vstrVATNo                       As String = ""
        Dim vblnMonth1                      As Boolean = False
        Dim vblnNOPAY                       As Boolean = False
        Dim vlngLastpayPeriod               As Long = 0
        Dim vblnStudentLoan                 As Boolean = False
        Dim vstrPayPeriodType               As String = "Monthly"

        ' Any run-time error, such as CDbl or CDate on text that cannot be converted, or Item(1)
        ' on an empty collection, jumps to PROC_ERR and is raised to the caller, ending the import
        ' at that line. Rows already written for earlier lines, or by earlier columns of this
        ' line, are not undone by this method.
        On Error GoTo PROC_ERR

        ' The connection is fetched once into the class field mcnnTorteTec and reused by later
        ' calls on the same instance.
        If mcnnTorteTec Is Nothing Then
            Call gobjRALTAVO.TorteTecReturnConnection(mcnnTorteTec)
        End If
        ' Default value returned to the caller. It becomes Insert after the first successful
        ' employee insert and is never set back to Update during the call.
        rstrUpdateType = "Update"

        Dim str As StringReader
        ' When True, each line's company reference is scanned first, and a missing or unknown
        ' company blocks the line.
        Dim vblnSkipPastHeadingsCheckEmp As Boolean = True
        ' Initialised to False here. Columns 5, 17, 19, 22, 26, 30, 31, 34, 35, 36, 43, 45, 46 and
        ' 47 each test it before their normal handling.
        Dim vblnVotedNotImporting As Boolean = False

        vcolTitles = New Collection

        vdtmStartPayDate = Today

        vblnOK = True

        vblnErrorFound = False

        '////////////////////////////////////////////////////////////
        'Load the lookup tables and find the Mr and Mrs titles
        '////////////////////////////////////////////////////////////
        SelectLUTitleRecords(vcolAllLUTitles)
        ' Walks every title once. If several titles share the text Mr or Mrs, the last one found
        ' supplies the key.
        For Each vobjLUTitle In vcolAllLUTitles.CollectionObj
            If vobjLUTitle.Title = "Mr" Then
                vlngFKLUTitleMr = vobjLUTitle.PKLUTitle
            ElseIf vobjLUTitle.Title = "Mrs" Then
                vlngFKLUTitleMrs = vobjLUTitle.PKLUTitle
            End If
        Next

        ' These lookup tables are loaded once per call and shared by every line. Only the bank
        ' table is reloaded later, in column 43, so that it reflects bank edits made by earlier
        ' lines.
        SelectLUNICodeRecords(vcolNICodes)
        SelectLUBankRecords(vcolLUBanks)
        SelectLUPaymentMethodRecords(vcolPaymentMethods)
        SelectLUPayrollStatusRecords(vcolPayrollStatus)
        SelectLUPayFrequencyRecords(vcolPayFrequencys)

        '////////////////////////////////////////////////////////////
        'Count the lines
        '////////////////////////////////////////////////////////////
        str = New StringReader(vstrEmployee)

        ' This first read consumes the header, so the counting loop below sees only data lines.
        vstrCSVLine = str.ReadLine 'Dummy Read for Header

        ' The loop counts one read too many, because the read that returns Nothing is counted
        ' before the test ends the loop. Example: a header and three data lines give four counted
        ' reads, and 4 - 1 = 3.
        While Not vstrCSVLine Is Nothing
            vstrCSVLine = str.ReadLine
            vlngHeadCount = vlngHeadCount + 1
        End While
        vlngHeadCount = vlngHeadCount - 1

        ' A fresh reader over the same text is created below, because the first reader has reached
        ' the end.
        str.Dispose()
        str.Close()
        str = Nothing

        '////////////////////////////////////////////////////////////
        'Get line by line and process
        '////////////////////////////////////////////////////////////
        str = New StringReader(vstrEmployee)
        ' The header is read and discarded. Each loop pass then starts by reading the next line,
        ' so the loop stops at the first Nothing and never processes a line twice.
        vstrCSVLine = str.ReadLine 'Dummy Read for Header

        With str

            vblnSkipPastHeadings = True

            ' An empty string left over after the previous line's columns also passes this test.
            ' The real end-of-text check is the Exit While after each ReadLine.
            While Not vstrCSVLine Is Nothing

                ' These P45 values and flags are cleared before the line is read, so nothing from
                ' the previous employee reaches the column checks.
                vsngP45GrossPay = 0

                vsngP45Tax = 0

                vblnIsP45DataThere = False

                vblnErrorFound = False

                vstrDirectorCodeBar = ""

                ' Both branches read exactly one line and leave the loop at the end of the text.
                ' vblnSkipPastHeadings only marks the first pass.
                If vblnSkipPastHeadings = True Then

                    vblnSkipPastHeadings = False

                    vstrCSVLine = str.ReadLine
                    If vstrCSVLine Is Nothing Then
                        Exit While
                    End If
                Else
                    vstrCSVLine = str.ReadLine
                    If vstrCSVLine Is Nothing Then
                        Exit While
                    End If
                End If

                If vblnSkipPastHeadingsCheckEmp = True Then

                    '/////////////////////////////////////////////////////////////////////////////////////////
                    'Read the company code and the employee's name from the line
                    '/////////////////////////////////////////////////////////////////////////////////////////
                    vstrValue = vstrCSVLine
                    vstrTmpSign = ""

                    ' Scan for the company: walks all 87 fields of a copy of the line with
                    ' GetNextStr and picks up column 61, the company reference, before any column
                    ' is applied. This lets the right company's data be loaded before column 1
                    ' matches the staff number.
                    For vlngCount = 1 To 87
                        vstrHeading = GetNextStr(vstrValue, ",")

                        ' An empty reference sets the error flag, and the test before the column
                        ' loop then skips every column. As a result nothing from the line is
                        ' applied and the employee is not saved.
                        If vlngCount = 61 Then
                            vstrTmpSign = vstrHeading

                            '//////////////////////////////////////
                            'check if company code is null
                            '//////////////////////////////////////
                            If vstrTmpSign = "" Then
                                vstrMsg = "*********** Employee " & vstrStaffNumber & " - Company Ref Number not provided"
                                vstrStaffNumber = ""
                                vblnErrorFound = True
                                vblnValueTooLarge = True
                                If vobjEmployee Is Nothing Then
                                    vstrEmployeeAccurate = ""
                                    vstrEmployeeNoAccurate = ""
                                End If
                            End If
                        ElseIf vlngCount = 1 Then
                            vstrStaffNumber = vstrHeading
                        ElseIf vlngCount = 3 Then
                            vstrStaffNumber = vstrStaffNumber & " " & vstrHeading
                        ElseIf vlngCount = 4 Then
                            vstrStaffNumber = vstrStaffNumber & ", " & vstrHeading
                            vstrForenames = vstrHeading
                        ElseIf vlngCount = 5 Then
                            vstrForenames = vstrForenames & " " & vstrHeading
                        End If
                    Next vlngCount

                    ' Data is reloaded only when the reference changes, so a file grouped by
                    ' company reuses the cached employees, bank accounts, departments, divisions
                    ' and locations across lines. If the search fails, vobjCompanys stays a new
                    ' empty collection and the count check below blocks the line. Repeats of the
                    ' same failing reference are blocked the same way, because they skip the
                    ' reload.
                    If vstrPrevious <> vstrTmpSign Then
                        vobjCompanys = New clsCompanys
                        If gobjRALTAVO.TorteTecSelectCompanyforClientCodeSearch(vobjCompanys, lngPKUser, clsQTACBL.TorteTecSearchField.qgSearchFieldClientCode, clsQTACBL.TorteTecSearchComparison.qgSearchComparisonEquals, vstrTmpSign) = True Then

                            ' The first company returned for the client code is used, and any
                            ' other match is ignored.
                            vobjCompany = vobjCompanys.Item(1)
                            vlngPKCompany = vobjCompany.PKCompany

                            vobjEmployeesForCompany = New clsEmployeesForCompanys

                            ' Loads all of the company's employees, sorted by staff name, for the
                            ' staff-number match in column 1.
                            vblnOK = gobjRALTAVO.TorteTecSelectEmployeesForCompany(vobjCompany.PKCompany, True, vobjEmployeesForCompany, 0, clsQTACBL.TorteTecSortEmployeeField.qgSortStaffName, True, clsQTACBL.TorteTecSearchField.qgSearchFieldNone, clsQTACBL.TorteTecSearchComparison.qgSearchComparisonNone, "", clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, -1, clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelNone, 0, False)

                            '////////////////////////////////////////////////////////////
                            'get all the Bank Account Records for that particular company
                            '////////////////////////////////////////////////////////////
                            SelectBankAccountforCompanyRecords(vobjBankAccounts, vobjCompany.PKCompany)
                            SelectDepartmentRecordsByCompany(vcolDepartments, vobjCompany.PKCompany)
                            SelectDivisionRecordsforCompany(vcolDivisions, vobjCompany.PKCompany)
                            SelectLocationRecordsforCompany(vcolLocations, vobjCompany.PKCompany)
                        End If
                    End If
                    vstrPrevious = vstrTmpSign

                End If

                '////////////////////////////////////////////////////////////
                'Count the columns on the line
                '////////////////////////////////////////////////////////////
                vlngLineCounter = 0
                ' Counts fields with GetNextStr. The first call takes field 1, the loop counts
                ' each further field until the copy is empty, and the final +1 adds field 1 back.
                ' If each call removes one field and its comma, the line a,b,c gives 3. This count
                ' splits on every comma, including commas inside quotes.
                vstrValue = vstrCSVLine

                vstrHeading = GetNextStr(vstrValue, ",")

                While Not vstrValue = ""
                    vstrHeading = GetNextStr(vstrValue, ",")

                    vlngLineCounter = vlngLineCounter + 1

                End While

                vlngLineCounter = vlngLineCounter + 1

                ' A reference that found no company blocks the line with the same message, whether
                ' the collection is missing or empty.
                If vblnSkipPastHeadingsCheckEmp = True Then
                    If vobjCompanys Is Nothing Then
                        vblnErrorFound = True
                        vblnValueTooLarge = True
                        vstrMsg = "Employee's Company Ref Number can not be found."
                    ElseIf vobjCompanys.Count = 0 Then
                        vblnErrorFound = True
                        vblnValueTooLarge = True
                        vstrMsg = "Employee's Company Ref Number can not be found."
                    End If
                End If

                ' An empty company reference skips every column, so nothing from the line is
                ' applied.
                If (Len(vstrTmpSign) = 0) And (vblnSkipPastHeadingsCheckEmp = True) Then
                Else

                    ' Main pass: columns are applied strictly in order from 1 to 87, and later
                    ' columns depend on earlier ones. Gender reads the title, the bank save reads
                    ' columns 37 to 42, payroll status reads the leave date, and the
                    ' previous-employment checks read the P45 gross pay. Once the line runs out of
                    ' fields, the remaining columns see an empty value.
                    For vlngCount = 1 To 87

                        ' Cleared for each column, so only this column's message is appended after
                        ' it.
                        vblnValueTooLarge = False

                        vstrValue = ""

                        vstrLeft = Left(vstrCSVLine, 1)

                        ' A field normally ends at the next comma. When the line begins with a
                        ' double quote and a comma exists, the field instead ends at the next
                        ' quote from position 2, and vintComma moves to the character after that
                        ' quote. Example: "Smith, J",Mr finds the closing quote at position 10,
                        ' yields Smith, J without quotes, and the line resumes at Mr.
                        vintComma = InStr(1, vstrCSVLine, ",")

                        If vintComma > 0 Then
                            vstrValue = Left(vstrCSVLine, vintComma - 1)
                        Else
                            vstrValue = vstrCSVLine
                        End If

                        If vstrLeft = Chr(34) Then
                            If vintComma <> 0 Then

                                vintComma = InStr(2, vstrCSVLine, Chr(34))

                                If vintComma > 0 Then
                                    vstrValue = Left(vstrCSVLine, vintComma)
                                    vintComma = vintComma + 1
                                End If
                            End If
                            ' Quotes are stripped from the whole value, so a quoted field with no
                            ' comma anywhere after it is still unquoted.
                            vstrValue = Replace(vstrValue, Chr(34), "")
                        End If

                        ' Column 1 resolves the employee before any field is applied. A match
                        ' loads the stored record for update; otherwise a new record is prepared
                        ' for insert.
                        If vlngCount = 1 Then
                            vstrValue = Trim(vstrValue)

                            vblnCreateExtract = False

                            ' An error from the company scan rejects the line here. The line is
                            ' counted as failed, vblnCreateExtract prevents a second count after
                            ' the columns, and Exit For skips all remaining columns.
                            If vblnErrorFound = True And vblnSkipPastHeadingsCheckEmp = True Then

                                vlngNoEmployeeFailed = vlngNoEmployeeFailed + 1
                                If vobjEmployee Is Nothing Then
                                    vstrEmployeeAccurate = ""
                                    vstrEmployeeNoAccurate = ""
                                Else
                                    vstrEmployeeAccurate = vobjEmployee.Surname & " " & vobjEmployee.Forenames
                                    vstrEmployeeNoAccurate = vobjEmployee.StaffNo
                                End If

                                vstrMsg = "*********** Employee " & vstrEmployeeNoAccurate & " " & vstrEmployeeAccurate & " - Company Ref Number not provided"
                                vblnCreateExtract = True
                                Exit For
                            End If

                            ' Matches the staff number against the company's employees. A positive
                            ' vlngEmployeeNo counts as a match even if the function itself
                            ' returned False.
                            vblnEmployeeMatch = IdentifyEmployeeRecordByStaffNo(vstrValue, vobjEmployeesForCompany, vlngEmployeeNo, vblnStaffNoMatched)

                            If vlngEmployeeNo > 0 Then
                                vblnEmployeeMatch = True
                            End If

                            If vblnEmployeeMatch = True Then

                                vblnInsertEmployeeSafe = False
                                vobjEmployees = New clsEmployees

                                ' The full employee row is loaded by primary key, so the columns
                                ' only overwrite what the line supplies.
                                If gobjRALTAVO.TorteTecSelectEntity("Employee", vlngEmployeeNo, vobjEmployees) = True Then
                                    vobjEmployee = vobjEmployees.Item(1)
                                End If
                            Else
                                ' New employee: date fields that the import never fills get the
                                ' sentinel. The company, the division, location and department for
                                ' an empty name, and the company's LUVPDBName key are all set
                                ' before any column is applied.
                                vobjEmployee = New clsEmployee
                                With vobjEmployee

                                    '///////////////////////////////////////////////////////
                                    'Set the none enterable default dates for employee
                                    '///////////////////////////////////////////////////////
                                    .PayDate = vdtmNullDate
                                    .LockedDate = vdtmNullDate
                                    .CreationDate = Today()
                                    .ModificationDate = vdtmNullDate
                                    .P45EnteredDate = vdtmNullDate
                                    .P453Received = vdtmNullDate
                                    .P46Received = vdtmNullDate
                                    .NewTaxCodeEffectiveDate = vdtmNullDate
                                    .SLoanStopDate = vdtmNullDate
                                    .EffectiveDateOfCurrentTaxCode = vdtmNullDate
                                    .P45EnteredDate = vdtmNullDate

                                    .WorkerPostponeDate = vdtmNullDate
                                    .JobholderOptOut = vdtmNullDate
                                    .OptInEnrolment = vdtmNullDate
                                    .EmpPostponementEndDate = vdtmNullDate
                                    .DateEmpLastOptedOut = vdtmNullDate
                                    .DateEmpCeasedContribs = vdtmNullDate
                                    .EJPostponementDate = vdtmNullDate

                                    .FKCompany = vobjCompany.PKCompany

                                    ' An empty name is passed, so the key each Identify routine
                                    ' returns for no name is assigned. Columns 44 to 46 may
                                    ' replace these keys later.
                                    IdentifyDivisionRecord("", vcolDivisions, vlngDivision, vobjCompany.PKCompany)
                                    .FKDivision = vlngDivision
                                    IdentifyLocationRecord("", vcolLocations, vlngLocation, vobjCompany.PKCompany)
                                    .FKLocation = vlngLocation
                                    IdentifyDepartmentRecord("", vcolDepartments, vlngDepartment, vobjCompany.PKCompany)
                                    .FKDepartment = vlngDepartment

                                    ' FKLUVPDBName is set only when the lookup for the company
                                    ' succeeds.
                                    If gobjRALTAVO.TorteTecSelectPrimaryKeyNone("LUVPDBName", vobjCompany.PKCompany, vlngPKLUVPDBNames) = True Then
                                        .FKLUVPDBName = vlngPKLUVPDBNames
                                    End If

                                    .QPayMode = True

                                End With

                                'Insert new Employee's record
                                vblnInsertEmployeeSafe = True

                            End If

                        End If

                        ' vobjEmployeeGender is just a second reference to vobjEmployee, used by
                        ' column 2, and is dropped again after each column.
                        vobjEmployeeGender = vobjEmployee

                        Select Case vlngCount

                            ' A staff number longer than 20 characters is cut to 20 with a warning
                            ' before it is compared and stored.
                            Case 1
                                '*******************************************************************
                                'Employee number
                                '*******************************************************************
                                If Len(vstrValue) > 20 Then
                                    vstrValue = Left(vstrValue, 20)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Staff number truncated to 20 characters."
                                    vstrFilterOption = vstrMsg
                                End If
                                ' The imported and stored numbers are compared with their leading
                                ' zeros stripped. Example: import 00123 against stored 123 gives
                                ' 123 on both sides, so the stored number is kept. Import 0124
                                ' gives 124, which differs, so 0124 replaces the stored number
                                ' exactly as imported.
                                If Len(vstrValue) > 0 Then

                                    '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
                                    'Removes Zeros infront of staff number if staff No on CSV file doesnt match that of the system
                                    '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
                                    vstrStaffNumberBeingImported = vstrValue
                                    vstrStaffNumberSystem = vobjEmployee.StaffNo

                                    ' The loop bound is fixed when the loop starts, so every
                                    ' leading zero is removed even as the string shrinks. A number
                                    ' of all zeros, such as 000, ends as an empty string.
                                    For vNumec = 1 To Len(vstrStaffNumberBeingImported)
                                        If Left(vstrStaffNumberBeingImported, 1) = "0" Then
                                            '///////////////////////////////////////////////////////////////////////////////////////////////////
                                            'as long as there are zeroes on the beginning of the staff No, cut all the zeroes no matter how many
                                            '///////////////////////////////////////////////////////////////////////////////////////////////////
                                            vstrStaffNumberBeingImported = Right(vstrStaffNumberBeingImported, Len(vstrStaffNumberBeingImported) - 1)
                                        Else
                                            Exit For
                                        End If
                                    Next vNumec

                                    For vNumec = 1 To Len(vstrStaffNumberSystem)
                                        If Left(vstrStaffNumberSystem, 1) = "0" Then
                                            vstrStaffNumberSystem = Right(vstrStaffNumberSystem, Len(vstrStaffNumberSystem) - 1)
                                        Else
                                            Exit For
                                        End If
                                    Next vNumec

                                    '//////////////////////////////////////////////////////////////////////////////////////////////////////
                                    'Next line compares staff number as imported and comparing with system staff number with zeroes removed
                                    '//////////////////////////////////////////////////////////////////////////////////////////////////////
                                    If vstrStaffNumberBeingImported = vstrStaffNumberSystem Then
                                    Else
                                        vobjEmployee.StaffNo = vstrValue
                                    End If
                                End If

                            Case 2
                                '*******************************************************************
                                'Title
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)
                                ' A blank title defaults to Mr only for a new employee. Dots are
                                ' removed, so Mr. and Dr. match the lookup titles Mr and Dr.
                                If (Trim(vstrValue) = "") And vblnInsertEmployeeSafe Then
                                    vstrValue = "Mr"
                                End If

                                vstrValue = Replace(vstrValue, ".", "")

                                If Len(Trim(vstrValue)) > 0 Then

                                    ' A title that is not in the lookup blocks the line with a
                                    ' warning.
                                    If IdentifyLUTitleRecord(vstrValue, vcolAllLUTitles, vlngTitle) = False Then
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Invalid title for employee"
                                        vstrFilterOption = vstrMsg
                                    End If
                                    vobjEmployeeGender.FKLUTitle = vlngTitle
                                End If

                            Case 3
                                '*******************************************************************
                                'Surname
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)
                                ' A blank surname on an update keeps the stored surname. On an
                                ' insert the blank is stored and then validated. A surname over 50
                                ' characters is cut with a warning before validation, and any
                                ' character outside the allowed list blocks the line.
                                If Len(vstrValue) > 50 Then

                                    vobjEmployee.Surname = Left(vstrValue, 50)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Surname truncated to 50 characters."
                                    '///////////////////////////////////////////////////////////////////////////////////////////////
                                    'only allows names with letters, hyphens and '
                                    '///////////////////////////////////////////////////////////////////////////////////////////////
                                    If gobjRALTAVO.ValidateName(Trim(vobjEmployee.Surname), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Surname contains an invalid character for staff number " & vobjEmployee.StaffNo
                                        vstrFilterOption = vstrMsg
                                    End If

                                ElseIf (Len(Trim(vstrValue)) > 0) Or vblnInsertEmployeeSafe Then
                                    vobjEmployee.Surname = vstrValue
                                    If gobjRALTAVO.ValidateName(Trim(vobjEmployee.Surname), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Surname contains an invalid character for staff number " & vobjEmployee.StaffNo
                                        vstrFilterOption = vstrMsg
                                    End If
                                End If

                            Case 4
                                '*******************************************************************
                                'Forenames
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)
                                ' Same rules as the surname: cut to 50 characters with a warning,
                                ' a blank keeps the stored forenames on an update, and an invalid
                                ' character blocks the line.
                                If Len(vstrValue) > 50 Then

                                    vobjEmployee.Forenames = Left(vstrValue, 50)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Forenames truncated to 50 characters."
                                    If gobjRALTAVO.ValidateName(Trim(vobjEmployee.Forenames), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Forenames contains an invalid character for staff number " & vobjEmployee.StaffNo
                                        vstrFilterOption = vstrMsg
                                    End If

                                ElseIf (Len(Trim(vstrValue)) > 0) Or vblnInsertEmployeeSafe Then
                                    vobjEmployee.Forenames = vstrValue
                                    If gobjRALTAVO.ValidateName(Trim(vobjEmployee.Forenames), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Forename contains an invalid character for staff number " & vobjEmployee.StaffNo
                                        vstrFilterOption = vstrMsg
                                    End If
                                End If

                            Case 5
                                '*******************************************************************
                                'Salutation
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)
                                ' Cut to 60 characters with a warning. A blank salutation leaves
                                ' the stored salutation unchanged.
                                If Len(vstrValue) > 60 Then
                                    vstrValue = Left(vstrValue, 60)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Salutation truncated to 60 characters."
                                    vstrFilterOption = vstrMsg
                                End If

                                ' In this branch the value is appended to the forenames and
                                ' validated, instead of being set as the salutation.
                                If vblnVotedNotImporting = True Then

                                    If (Len(Trim(vstrValue)) > 0 Or vblnInsertEmployeeSafe) Then
                                        vobjEmployee.Forenames = vobjEmployee.Forenames & " " & vstrValue
                                        If gobjRALTAVO.ValidateName(Trim(vstrValue), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") = False Then
                                            vblnErrorFound = True
                                            vblnValueTooLarge = True
                                            vstrMsg = "Forename contains an invalid character for staff number " & vobjEmployee.StaffNo
                                            vstrFilterOption = vstrMsg
                                        End If
                                    End If

                                ElseIf (Len(Trim(vstrValue)) > 0) Then
                                    vobjEmployee.Salutation = vstrValue
                                End If

                            Case 6
                                '*******************************************************************
                                'Gender
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)

                                ' A blank gender defaults to male only for a new employee.
                                ' Otherwise only a first character of M or F is read, and any
                                ' other value leaves Gender unchanged.
                                If (Trim(vstrValue) = "") And vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.Gender = TorteTecGender.qgGenderMale
                                ElseIf Left(vstrValue, 1) = "M" Then
                                    vobjEmployee.Gender = TorteTecGender.qgGenderMale
                                ElseIf Left(vstrValue, 1) = "F" Then
                                    vobjEmployee.Gender = TorteTecGender.qgGenderFemale
                                End If

                                vobjLUTitles = New clsLUTitles
                                ' The title key set by column 2, or the stored one on an update,
                                ' is loaded so the gender can be checked against it. This relies
                                ' on column 2 having been applied before this column.
                                If gobjRALTAVO.TorteTecSelectEntity("LUTitle", vobjEmployee.FKLUTitle, vobjLUTitles) = True Then

                                    ' A new female employee holding the Mr title, which the
                                    ' blank-title default gives, is switched to the Mrs key found
                                    ' at the start of the call.
                                    If vblnInsertEmployeeSafe = True And vobjEmployee.Gender = TorteTecGender.qgGenderFemale And vobjLUTitles.Item(1).Title = "Mr" Then
                                        vobjEmployee.FKLUTitle = vlngFKLUTitleMrs
                                    End If

                                    ' Female employees must hold one of the first list of titles,
                                    ' and all others one of the second list. Any other title
                                    ' blocks the line. Both checks read the title record loaded
                                    ' above.
                                    If vobjEmployee.Gender = TorteTecGender.qgGenderFemale Then
                                        If (vobjLUTitles.Item(1).Title <> "Mrs") And (vobjLUTitles.Item(1).Title <> "Miss") And (vobjLUTitles.Item(1).Title <> "Ms") And (vobjLUTitles.Item(1).Title <> "Dr") And (vobjLUTitles.Item(1).Title <> "Prof") And (vobjLUTitles.Item(1).Title <> "Rev") And (vobjLUTitles.Item(1).Title <> "Lady") And (vobjLUTitles.Item(1).Title <> "Duchess") And (vobjLUTitles.Item(1).Title <> "Princess") And (vobjLUTitles.Item(1).Title <> "Rt.Hon.") And (vobjLUTitles.Item(1).Title <> "Cllr") And (vobjLUTitles.Item(1).Title <> "Dame") And (vobjLUTitles.Item(1).Title <> "(None)") Then
                                            vblnErrorFound = True
                                            vblnValueTooLarge = True
                                            vstrMsg = "Title and Gender incompatible"
                                            vstrFilterOption = vstrMsg
                                        End If
                                    ElseIf (vobjLUTitles.Item(1).Title <> "Mr") And (vobjLUTitles.Item(1).Title <> "Dr") And (vobjLUTitles.Item(1).Title <> "Prof") And (vobjLUTitles.Item(1).Title <> "Sir") And (vobjLUTitles.Item(1).Title <> "Rev") And (vobjLUTitles.Item(1).Title <> "Lord") And (vobjLUTitles.Item(1).Title <> "Earl") And (vobjLUTitles.Item(1).Title <> "Duke") And (vobjLUTitles.Item(1).Title <> "Prince") And (vobjLUTitles.Item(1).Title <> "Rt.Hon.") And (vobjLUTitles.Item(1).Title <> "Cllr") And (vobjLUTitles.Item(1).Title <> "(None)") Then
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Title and Gender incompatible"
                                        vstrFilterOption = vstrMsg
                                    End If
                                End If

                            Case 7
                                '*******************************************************************
                                'Email Address
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)
                                ' An address over 255 characters is cut with a warning and is not
                                ' blocked. A shorter address must pass ValidateEmailAddress or the
                                ' line is blocked.
                                If Len(vstrValue) > 255 Then
                                    vobjEmployee.EmailAddress = Left(vstrValue, 255)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Email Address truncated to 255 characters."
                                    vstrFilterOption = vstrMsg
                                    If ValidateEmailAddress(vobjEmployee.EmailAddress) = True Then
                                        If Len(Trim(vobjEmployee.EmailAddress)) > 0 Then
                                            vobjEmployee.EmailAddress = vobjEmployee.EmailAddress
                                        End If
                                    End If
                                ElseIf ValidateEmailAddress(vstrValue) = True Then
                                    If Len(Trim(vstrValue)) > 0 Then
                                        vobjEmployee.EmailAddress = vstrValue
                                    End If
                                Else
                                    vblnErrorFound = True
                                    vblnValueTooLarge = True
                                    vstrMsg = "Email Address contains an invalid character for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                    vstrFilterOption = vstrMsg
                                End If

                            Case 8

                                vstrValue = Trim(vstrValue)
                                ' Address1 and the postcode keep their stored values when the
                                ' column is blank.
                                If Len(vstrValue) > 50 Then
                                    vobjEmployee.Address1 = Left(vstrValue, 50)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Address1 truncated to 50 characters."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(Trim(vstrValue)) > 0 Then
                                    vobjEmployee.Address1 = vstrValue
                                End If

                            Case 9

                                vstrValue = Trim(vstrValue)

                                ' Commas are removed from Address2, Address3, Address4 and the
                                ' postcode. These three address lines are always assigned, so a
                                ' blank clears them on an update.
                                vstrValue = vstrValue.Replace(",", "")

                                If Len(vstrValue) > 50 Then
                                    vobjEmployee.Address2 = Left(vstrValue, 50)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Address2 truncated to 50 characters."
                                    vstrFilterOption = vstrMsg
                                Else
                                    vobjEmployee.Address2 = vstrValue
                                End If

                            Case 10

                                vstrValue = Trim(vstrValue)

                                vstrValue = vstrValue.Replace(",", "")

                                If Len(vstrValue) > 50 Then
                                    vobjEmployee.Address3 = Left(vstrValue, 50)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Address3 truncated to 50 characters."
                                    vstrFilterOption = vstrMsg
                                Else
                                    vobjEmployee.Address3 = Trim(vstrValue)
                                End If

                            Case 11

                                vstrValue = Trim(vstrValue)

                                vstrValue = vstrValue.Replace(",", "")

                                If Len(vstrValue) > 50 Then
                                    vobjEmployee.Address4 = Left(vstrValue, 50)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Address4 truncated to 50 characters."
                                    vstrFilterOption = vstrMsg
                                Else
                                    vobjEmployee.Address4 = Trim(vstrValue)
                                End If

                            Case 12

                                vstrValue = Trim(vstrValue)

                                vstrValue = vstrValue.Replace(",", "")

                                If Len(vstrValue) > 9 Then
                                    vobjEmployee.Postcode = Left(vstrValue, 9)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Postcode truncated to 9 characters."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(Trim(vstrValue)) > 0 Then
                                    vobjEmployee.Postcode = vstrValue
                                End If

                            Case 13

                                vstrValue = Trim(vstrValue)
                                If Len(vstrValue) > 20 Then
                                    vobjEmployee.PhoneNumber = Left(vstrValue, 20)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Phone Number truncated to 20 characters."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(Trim(vstrValue)) > 0 Then
                                    vobjEmployee.PhoneNumber = vstrValue
                                End If

                            Case 14

                                vstrValue = Trim(vstrValue)
                                ' Matched without regard to case. A blank sets Single only for a
                                ' new employee, and any other text leaves the status unchanged
                                ' without an error.
                                If UCase(vstrValue) = UCase("Divorced") Then
                                    vobjEmployee.MaritalStatus = clsQTACBL.TorteTecMaritalStatus.qgMaritalStatusDivorced
                                ElseIf UCase(vstrValue) = UCase("Married") Then
                                    vobjEmployee.MaritalStatus = clsQTACBL.TorteTecMaritalStatus.qgMaritalStatusMarried
                                ElseIf UCase(vstrValue) = UCase("Single") Then
                                    vobjEmployee.MaritalStatus = clsQTACBL.TorteTecMaritalStatus.qgMaritalStatusSingle
                                ElseIf UCase(vstrValue) = UCase("Widowed") Then
                                    vobjEmployee.MaritalStatus = clsQTACBL.TorteTecMaritalStatus.qgMaritalStatusWidowed
                                ElseIf Trim(vstrValue) = "" And vblnInsertEmployeeSafe Then
                                    vobjEmployee.MaritalStatus = clsQTACBL.TorteTecMaritalStatus.qgMaritalStatusSingle
                                End If

                            Case 15
                                '*******************************************************************
                                'Date of Birth
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)
                                ' Any value IsDate accepts is stored. If the OADate span from that
                                ' date to now is under 5840, a warning is added but the date is
                                ' still kept. A blank or unparseable value gives DateNotDefined
                                ' with a warning, but only for a new employee; on an update the
                                ' stored date stays.
                                If IsDate(vstrValue) Then
                                    If Date.FromOADate(Now.ToOADate - CDate(vstrValue).ToOADate) < Date.FromOADate(5840) Then
                                        vblnValueTooLarge = True
                                        vstrMsg = "Date of Birth is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                        vstrFilterOption = vstrMsg
                                    End If
                                    vobjEmployee.DOB = CDate(vstrValue)

                                ElseIf vstrValue = "" And vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.DOB = DateNotDefined()
                                    vblnValueTooLarge = True
                                    vstrMsg = "Date of Birth null for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                    vstrFilterOption = vstrMsg
                                ElseIf vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.DOB = DateNotDefined()
                                    vblnValueTooLarge = True
                                    vstrMsg = "Date of Birth is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                    vstrFilterOption = vstrMsg
                                End If

                            Case 16
                                '*******************************************************************
                                'Join Date
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)
                                ' A join date earlier than the DOB set by column 15 only adds a
                                ' warning, and the line is still saved. An unparseable or blank
                                ' value gives DateNotDefined with a warning only for a new
                                ' employee.
                                If IsDate(vstrValue) Then
                                    vobjEmployee.JoinDate = CDate(vstrValue)
                                    If IsDate(vobjEmployee.DOB) Then
                                        If vobjEmployee.JoinDate < vobjEmployee.DOB Then
                                            vblnValueTooLarge = True
                                            vstrMsg = "Date of Birth must be before Date of Joining Company for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                            vstrFilterOption = vstrMsg
                                        End If
                                    End If

                                ElseIf vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.JoinDate = DateNotDefined()
                                    vblnValueTooLarge = True
                                    vstrMsg = "Date of Joining null for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                    vstrFilterOption = vstrMsg
                                End If

                            Case 17
                                '*******************************************************************
                                'Leave Date
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)
                                ' A parseable date is stored. A blank keeps the stored leave date
                                ' on an update and sets DateNotDefined on an insert. Unparseable
                                ' text also sets DateNotDefined, with a warning, on an insert.
                                ' Column 47 reads the result.
                                If (vblnVotedNotImporting) And (Trim(vstrValue) = Trim("/  /")) Then
                                    vobjEmployee.LeaveDate = DateNotDefined()

                                ElseIf IsDate(vstrValue) Then
                                    vobjEmployee.LeaveDate = CDate(vstrValue)

                                ElseIf vstrValue = "" And vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.LeaveDate = DateNotDefined()

                                ElseIf vstrValue = "" Then

                                ElseIf vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.LeaveDate = DateNotDefined()
                                    vblnValueTooLarge = True
                                    vstrMsg = "Leave Date is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                    vstrFilterOption = vstrMsg
                                End If

                            Case 18
                                '*******************************************************************
                                'Director
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)
                                ' Y or N, in either case, sets the flag. A blank gives False for a
                                ' new employee, and any other value leaves the flag unchanged.
                                If UCase(Trim(vstrValue)) = "N" Then
                                    vobjEmployee.Director = False
                                ElseIf UCase(Trim(vstrValue)) = "Y" Then
                                    vobjEmployee.Director = True
                                ElseIf vstrValue = "" And vblnInsertEmployeeSafe Then
                                    vobjEmployee.Director = False
                                End If

                            Case 19
                                '*******************************************************************
                                'Director Date
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)

                                ' The value 0 sets vblnExcludeForMinimumWage, which is tested only
                                ' in the second branch of the range check below.
                                If Not Len(vstrValue) = 0 Then
                                    If vstrValue = "0" Then
                                        vblnExcludeForMinimumWage = True
                                    End If
                                End If

                                ' An imported date is applied first, so the range test reads it.
                                If IsDate(vstrValue) Then vobjEmployee.DirectorDate = CDate(vstrValue)
                                ' Any director date outside the window bounded by the two fixed
                                ' dates here, whether just imported or already stored, becomes
                                ' DateNotDefined. A date inside the window stays as it was applied
                                ' on the line above.
                                If (CDate2Julian(vobjEmployee.DirectorDate) < CDate2Julian(New Date(2015, 4, 6))) Or (CDate2Julian(vobjEmployee.DirectorDate) > CDate2Julian("2016-04-05")) Then
                                    vobjEmployee.DirectorDate = DateNotDefined()
                                ElseIf (vblnVotedNotImporting) And (vblnExcludeForMinimumWage = False) Then
                                    vobjEmployee.DirectorDate = DateNotDefined()
                                ElseIf IsDate(vstrValue) Then
                                    vobjEmployee.DirectorDate = CDate(vstrValue)
                                ElseIf vstrValue = "" And vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.DirectorDate = DateNotDefined()
                                ElseIf vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.DirectorDate = DateNotDefined()
                                    vblnValueTooLarge = True
                                    vstrMsg = "Director date is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                    vstrFilterOption = vstrMsg
                                End If
                                vblnExcludeForMinimumWage = False

                            Case 20
                                '*******************************************************************
                                'Current Tax Code
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)

                                ' A code over 8 characters is cut with a warning and stored
                                ' without IsValidTaxCode. A blank keeps the stored code on both
                                ' inserts and updates, and a code that fails IsValidTaxCode blocks
                                ' the line.
                                If Len(vstrValue) > 8 Then
                                    vobjEmployee.CurTaxCode = Left(vstrValue, 8)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Current Tax Code truncated to 8 characters."
                                    vstrFilterOption = vstrMsg
                                Else
                                    If Trim(vstrValue) = "" And vblnInsertEmployeeSafe = True Then

                                    ElseIf Trim(vstrValue) = "" And vblnInsertEmployeeSafe = False Then

                                    ElseIf IsValidTaxCode(Trim(vstrValue)) Then
                                        vobjEmployee.CurTaxCode = vstrValue
                                    Else
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Tax code is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                        vstrFilterOption = vstrMsg
                                    End If
                                End If

                            Case 21

                                ' Y or N, in either case, sets the basis. A blank makes it
                                ' cumulative only for a new employee, and any other text leaves it
                                ' unchanged.
                                vstrValue = Trim(vstrValue)

                                'cumulative tax basis
                                If Trim(vstrValue) = "" And vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.CumulativeTaxBasis = True
                                ElseIf UCase(Trim(vstrValue)) = UCase("Y") Then
                                    vobjEmployee.CumulativeTaxBasis = True
                                ElseIf UCase(Trim(vstrValue)) = UCase("Y") Then
                                    vobjEmployee.CumulativeTaxBasis = True
                                ElseIf UCase(Trim(vstrValue)) = UCase("N") Then
                                    vobjEmployee.CumulativeTaxBasis = False
                                End If

                            Case 22
                                '/////////////////////////////////////////////////////////////////////////////////////////
                                'Tax basis
                                '/////////////////////////////////////////////////////////////////////////////////////////
                                vstrValue = Trim(vstrValue)

                                ' Codes 0, 1 and 3 map to Other, PriorEmployment and Emergency,
                                ' and a blank maps to Other. Any other number leaves
                                ' CalculationType unchanged. Non-numeric text reaches CDbl, which
                                ' raises, and the import ends through PROC_ERR.
                                If vblnVotedNotImporting = True Then
                                    vobjEmployee.CalculationType = TorteTecCalculationType.qgCalculateByOther
                                ElseIf (Trim(vstrValue) = "") And vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.CalculationType = TorteTecCalculationType.qgCalculateByOther
                                ElseIf vstrValue.Length = 0 Then
                                    vobjEmployee.CalculationType = TorteTecCalculationType.qgCalculateByOther
                                ElseIf CDbl(Trim(vstrValue)) = 0 Then
                                    vobjEmployee.CalculationType = TorteTecCalculationType.qgCalculateByOther
                                ElseIf CDbl(Trim(vstrValue)) = 1 Then
                                    vobjEmployee.CalculationType = TorteTecCalculationType.qgCalculateByPriorEmployment
                                ElseIf CDbl(Trim(vstrValue)) = 3 Then
                                    vobjEmployee.CalculationType = TorteTecCalculationType.qgCalculateByEmergency
                                End If

                            Case 23
                                '*******************************************************************
                                'NI Number
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)

                                ' A number failing IsValidNINumber is sorted by shape. A TN prefix
                                ' is dropped with only a warning. A 9-character value ending in A
                                ' to D is reported as a bad prefix. Other 8 or 9 character values
                                ' are reported as a bad last character, and anything else as
                                ' invalid. All cases except TN block the line. A valid number
                                ' starting with TN is also dropped with a warning.
                                If Len(vstrValue) > 0 Then
                                    vobjEmployee.NINumber = vstrValue

                                    If IsValidNINumber(vobjEmployee.NINumber) = False Then
                                        If Left(vobjEmployee.NINumber, 2) = "TN" Then
                                            vobjEmployee.NINumber = ""
                                            vstrMsg = "Temporary NI Number not added for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                            vstrFilterOption = vstrMsg
                                            vblnValueTooLarge = True
                                        ElseIf (Len(vobjEmployee.NINumber) = 9) And (vobjEmployee.NINumber.EndsWith("A") Or vobjEmployee.NINumber.EndsWith("B") Or vobjEmployee.NINumber.EndsWith("C") Or vobjEmployee.NINumber.EndsWith("D")) Then
                                            vstrMsg = "Invalid NI number prefix for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                            vstrFilterOption = vstrMsg
                                            vblnErrorFound = True
                                        ElseIf (Len(vobjEmployee.NINumber) = 8) Or (Len(vobjEmployee.NINumber) = 9) Then
                                            vstrMsg = "Last character on NI Number must be a space or a valid character not blank for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                            vstrFilterOption = vstrMsg
                                            vblnErrorFound = True
                                        Else
                                            vstrMsg = "Invalid NI Number for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                            vstrFilterOption = vstrMsg
                                            vblnErrorFound = True
                                        End If
                                        vblnValueTooLarge = True
                                    ElseIf Left(vobjEmployee.NINumber, 2) = "TN" Then
                                        vobjEmployee.NINumber = ""
                                        vstrMsg = "Temporary NI Number not added for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                        vstrFilterOption = vstrMsg
                                        vblnValueTooLarge = True
                                    End If
                                ElseIf vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.NINumber = ""
                                End If

                            Case 24
                                '*******************************************************************
                                'NI Code Letter
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)
                                ' A blank letter defaults to A for a new employee. The letter must
                                ' exist in the NI code lookup, or the line is blocked.
                                If Len(Trim(vstrValue)) = 0 And vblnInsertEmployeeSafe = True Then
                                    vstrValue = "A"
                                End If

                                If Len(Trim(vstrValue)) > 0 Then
                                    If IdentifyLUNICodeRecord(Trim(vstrValue), vcolNICodes, vintReturn) = True Then
                                        vobjEmployee.FKLUNICode = vintReturn
                                    Else
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Invalid NI Code Letter for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                        vstrFilterOption = vstrMsg
                                    End If
                                End If

                            Case 25
                                '*******************************************************************
                                'Pay rate
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)
                                ' Held in vsngPayRate until the save step. A blank gives 0, which
                                ' leaves an existing pay history rate unchanged. Non-numeric text
                                ' blocks only a new employee and is otherwise ignored.
                                If Len(vstrValue) > 0 Then
                                    If IsNumericNet(vstrValue) Then
                                        vsngPayRate = CDbl(vstrValue)
                                    ElseIf vblnInsertEmployeeSafe = True Then
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Pay rate is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                        vstrFilterOption = vstrMsg
                                    End If
                                Else
                                    vsngPayRate = 0
                                End If

                            Case 26
                                '*******************************************************************
                                'Salaried
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)

                                ' Only Y or N in either case change vstrSalaried. A blank gives Y
                                ' for a new employee, and anything else leaves the value empty,
                                ' which the pay history update treats as no change.
                                If (vblnVotedNotImporting = True) Then
                                    vstrSalaried = "Y"
                                ElseIf Trim(vstrValue) = "" And vblnInsertEmployeeSafe = True Then
                                    vstrSalaried = "Y"
                                ElseIf UCase(Trim(vstrValue)) = UCase("Y") Or UCase(Trim(vstrValue)) = "Y" Then
                                    vstrSalaried = "Y"
                                ElseIf UCase(Trim(vstrValue)) = UCase("N") Or UCase(Trim(vstrValue)) = "N" Then
                                    vstrSalaried = "N"
                                End If

                            Case 27
                                '/////////////////////////////////////////////////////////////////////////////////////////
                                'Salary
                                '/////////////////////////////////////////////////////////////////////////////////////////
                                vstrValue = Trim(vstrValue)
                                ' Held for the save step. A blank leaves the 0 set at the end of
                                ' the previous line, and non-numeric text blocks the line.
                                If Len(vstrValue) > 0 Then
                                    If IsNumericNet(vstrValue) Then
                                        vsngCurSalary = CDbl(vstrValue)
                                    Else
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Salary is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                        vstrFilterOption = vstrMsg
                                    End If
                                End If

                            Case 28
                                '/////////////////////////////////////////////////////////////////////////////////////////
                                'Pay date
                                '/////////////////////////////////////////////////////////////////////////////////////////
                                vstrValue = Trim(vstrValue)

                                ' Sets the pay history start date. When the column is blank, the
                                ' fixed date here is used if the employee has no last tax period;
                                ' otherwise ReturnEffectiveDate derives the date from the last
                                ' period, the frequency and the company. Column 49 may recompute
                                ' it once this line's frequency is read. Unparseable text blocks
                                ' the line.
                                If Len(vstrValue) > 0 Then
                                    If IsDate(vstrValue) Then
                                        vdtmEffectiveDate = CDate(vstrValue)
                                    Else
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Pay date is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                        vstrFilterOption = vstrMsg
                                    End If
                                ElseIf vobjEmployee.LastTaxWM = 0 Then
                                    vdtmEffectiveDate = New Date(2015, 4, 6)
                                    vblnYearStartDate = True
                                Else
                                    vblnYearStartDate = False
                                    vdtmEffectiveDate = ReturnEffectiveDate(vstrPayFrequency, vobjEmployee.LastTaxWM, vobjEmployee.FKLUPayFrequency, vlngPKCompany)
                                End If

                                If vdtmEffectiveDate = vdtmNullDate Then
                                    vblnYearStartDate = True
                                End If

                            Case 29
                                '*******************************************************************
                                'Standard Hours
                                '*******************************************************************
                                vstrValue = Trim(vstrValue)
                                ' Held for the save step, where on an update a value above 0 also
                                ' triggers the salaried rate recalculation. Non-numeric text
                                ' blocks the line.
                                If Len(vstrValue) > 0 Then
                                    If IsNumericNet(vstrValue) Then
                                        vsngStdHours = CDbl(vstrValue)
                                    Else
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Standard Hours is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                        vstrFilterOption = vstrMsg
                                    End If
                                End If

                            Case 30
                                'Current Tax Period WM
                                vstrValue = Trim(vstrValue)

                                ' A numeric value is stored as the current tax period and, for a
                                ' new employee, also as the starting pay period. A blank gives 0,
                                ' and other text blocks the line.
                                If vblnVotedNotImporting = True Then
                                    vobjEmployee.CurTaxPeriodWM = "0"
                                ElseIf IsNumericNet(vstrValue) Then
                                    vobjEmployee.CurTaxPeriodWM = vstrValue
                                    If vblnInsertEmployeeSafe Then
                                        vobjEmployee.StartPayWM = vstrValue
                                    End If
                                ElseIf Trim(vstrValue) = "" Then
                                    vobjEmployee.CurTaxPeriodWM = "0"
                                Else
                                    vblnErrorFound = True
                                    vblnValueTooLarge = True
                                    vstrMsg = "Current Tax Period WM is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                    vstrFilterOption = vstrMsg
                                End If

                            Case 31
                                'Holiday Hours
                                vstrValue = Trim(vstrValue)

                                ' N or Y in either case sets the flag. A blank gives False for a
                                ' new employee, and any other value leaves it unchanged.
                                If vblnVotedNotImporting = True Then
                                    vobjEmployee.HolidayHours = False
                                ElseIf Trim(vstrValue) = "" And vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.HolidayHours = False
                                ElseIf UCase(Trim(vstrValue)) = "N" Then
                                    vobjEmployee.HolidayHours = False
                                ElseIf UCase(Trim(vstrValue)) = "Y" Then
                                    vobjEmployee.HolidayHours = True
                                End If

                            Case 32
                                vstrValue = Trim(vstrValue)
                                ' Columns 32 and 33 store a numeric allowance or amount taken. A
                                ' blank keeps the stored figure, and non-numeric text blocks the
                                ' line.
                                If Len(vstrValue) > 0 Then
                                    If IsNumericNet(vstrValue) Then
                                        vobjEmployee.HolsAllowance = CDbl(vstrValue)
                                    Else
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Holiday Allowance is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                        vstrFilterOption = vstrMsg
                                    End If
                                End If

                            Case 33
                                vstrValue = Trim(vstrValue)
                                If Len(vstrValue) > 0 Then
                                    If IsNumericNet(vstrValue) Then
                                        vobjEmployee.HolsTaken = CDbl(vstrValue)
                                    Else
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Holiday Taken is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                        vstrFilterOption = vstrMsg
                                    End If
                                End If

                            Case 34
                                'P45 Gross Pay
                                vstrValue = Trim(vstrValue)
                                '//////////////////////////////////////////////////////////////////////////////////////////////////
                                'Issue 554 - an empty P45GP box must be able to pass through
                                '/////////////////////////////////////////////////////////////////////////////////////////////////
                                If vstrValue = "" Or vblnVotedNotImporting = True Then
                                ElseIf IsNumericNet(vstrValue) Then
                                    ' The amount goes to the employee and to vsngP45GrossPay,
                                    ' which the checks in columns 80, 84 and 86 read later in the
                                    ' same line.
                                    vobjEmployee.P45GP = CDbl(vstrValue)
                                    vsngP45GrossPay = vobjEmployee.P45GP

                                    ' For an existing employee, the first PreviousEmployment row
                                    ' is updated at once with the gross pay and a tax district. If
                                    ' none exists, vblnIsP45DataThere is set, although the update
                                    ' path after the columns recomputes that flag. For a new
                                    ' employee the flag is set when the amount is above 0.
                                    If vblnInsertEmployeeSafe = False Then
                                        vobjPreviousEmployments = New clsPreviousEmployments
                                        If gobjRALTAVO.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", vobjEmployee.PKEmployee, vobjPreviousEmployments, "") = True Then
                                            If vobjPreviousEmployments.Count = 0 Then
                                                vblnIsP45DataThere = True
                                            Else
                                                vobjPreviousEmployments.Item(1).FKEmployee = vobjEmployee.PKEmployee
                                                vobjPreviousEmployments.Item(1).P45GP = vsngP45GrossPay
                                                ' The cached (None) district key is used when
                                                ' already known. Otherwise the districts are
                                                ' searched for the one described as (None), and its
                                                ' key is cached in vlngFKTaxDistrict for later
                                                ' lines.
                                                If vlngFKTaxDistrict > 0 Then
                                                    vobjPreviousEmployments.Item(1).FKTaxDistrict = vlngFKTaxDistrict
                                                Else
                                                    vobjTaxDistricts = New clsTaxDistricts
                                                    ' Loop to find 'None' Tax District
                                                    If gobjRALTAVO.TorteTecSelectEntities("TaxDistrict", 2, vobjTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) = True Then
                                                        For Each vobjTaxDistrict In vobjTaxDistricts.CollectionObj
                                                            If vobjTaxDistrict.Description = "(None)" Then
                                                                vobjPreviousEmployments.Item(1).FKTaxDistrict = vobjTaxDistrict.PKTaxDistrict
                                                                vlngFKTaxDistrict = vobjTaxDistrict.PKTaxDistrict
                                                                Exit For
                                                            End If
                                                        Next
                                                    End If
                                                End If
                                            End If

                                            ' Writes the record back only when at least one row
                                            ' was found.
                                            If vobjPreviousEmployments.Count > 0 AndAlso gobjRALTAVO.TorteTecUpdateEntity("PreviousEmployment", vobjPreviousEmployments.Item(1)) = True Then
                                            End If
                                        Else
                                            vblnIsP45DataThere = True
                                        End If
                                    ElseIf vsngP45GrossPay > 0 Then
                                        vblnIsP45DataThere = True
                                    End If
                                Else
                                    vblnErrorFound = True
                                    vblnValueTooLarge = True
                                    vstrMsg = "P45 Gross Pay is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                    vstrFilterOption = vstrMsg
                                End If

                            Case 35
                                'P45 Tax
                                vstrValue = Trim(vstrValue)
                                If vstrValue = "" Or vblnVotedNotImporting = True Then
                                ElseIf IsNumericNet(vstrValue) Then
                                    ' Handles the tax figure the same way column 34 handles the
                                    ' gross pay, updating the first existing PreviousEmployment
                                    ' row separately from that column.
                                    vobjEmployee.P45Tax = CDbl(vstrValue)

                                    vsngP45Tax = vobjEmployee.P45Tax

                                    If vblnInsertEmployeeSafe = False Then

                                        vobjPreviousEmployments = New clsPreviousEmployments

                                        If gobjRALTAVO.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", vobjEmployee.PKEmployee, vobjPreviousEmployments, "") = True Then
                                            If vobjPreviousEmployments.Count = 0 Then
                                                vblnIsP45DataThere = True
                                            Else
                                                vobjPreviousEmployments.Item(1).FKEmployee = vobjEmployee.PKEmployee
                                                vobjPreviousEmployments.Item(1).P45Tax = vsngP45Tax

                                                If vlngFKTaxDistrict > 0 Then
                                                    vobjPreviousEmployments.Item(1).FKTaxDistrict = vlngFKTaxDistrict
                                                Else
                                                    vobjTaxDistricts = New clsTaxDistricts
                                                    If gobjRALTAVO.TorteTecSelectEntities("TaxDistrict", 2, vobjTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) = True Then
                                                        For Each vobjTaxDistrict In vobjTaxDistricts.CollectionObj
                                                            If vobjTaxDistrict.Description = "(None)" Then
                                                                vobjPreviousEmployments.Item(1).FKTaxDistrict = vobjTaxDistrict.PKTaxDistrict
                                                                vlngFKTaxDistrict = vobjTaxDistrict.PKTaxDistrict
                                                                Exit For
                                                            End If
                                                        Next
                                                    End If
                                                End If
                                            End If

                                            If vobjPreviousEmployments.Count > 0 AndAlso gobjRALTAVO.TorteTecUpdateEntity("PreviousEmployment", vobjPreviousEmployments.Item(1)) = True Then
                                            End If
                                        Else
                                            vblnIsP45DataThere = True
                                        End If

                                    ElseIf vsngP45Tax > 0 Then
                                        vblnIsP45DataThere = True
                                    End If
                                Else
                                    vblnErrorFound = True
                                    vblnValueTooLarge = True
                                    vstrMsg = "P45 Tax is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                    vstrFilterOption = vstrMsg
                                End If

                            Case 36
                                'IR PR Number
                                vstrValue = Trim(vstrValue)

                                If (vblnVotedNotImporting = True) Then
                                ElseIf Len(vstrValue) > 0 Then
                                    vobjEmployee.IRPRNumber = vstrValue
                                End If

                            Case 37
                                'Bank Name
                                vstrValue = Trim(vstrValue)

                                ' The bank name, sort code, branch, account number, account name
                                ' and roll number are only collected in these columns. Every bank
                                ' write happens in column 43.
                                If Len(vstrValue) > 30 Then
                                    vstrBankName = Left(vstrValue, 30)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Bank Name truncated to 30 characters."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(vstrValue) > 0 Then
                                    vstrBankName = vstrValue
                                Else
                                    vstrMsg = "Bank Name"
                                    vstrBankName = vstrValue
                                End If

                            ' A value that parses as a date but is not numeric once hyphens are
                            ' removed blocks the line. Otherwise hyphens are stripped and the
                            ' result is padded or cut to its last 6 characters. For example,
                            ' 12-34-5 gives 012345, 01-02-03 gives 010203, and a blank gives
                            ' 000000, which column 43 treats as no sort code.
                            Case 38
                                'Bank Sort Code
                                If IsDate(vstrValue) = True And Not IsNumericNet(Replace(Trim(vstrValue), "-", "")) Then
                                    vblnValueTooLarge = True
                                    vblnErrorFound = True
                                    vstrMsg = "Bank Sort code is in date format."
                                    vstrFilterOption = vstrMsg
                                Else
                                    vstrValue = Trim(vstrValue)

                                    vstrBankSortCode = vstrValue

                                    vstrBankSortCode = Replace(vstrBankSortCode, "-", "")

                                    vstrBankSortCode = Right("000000" & vstrBankSortCode, 6)
                                End If

                            Case 39
                                'Bank Branch
                                vstrValue = Trim(vstrValue)

                                ' A branch longer than 30 characters is cut with a warning, and a
                                ' blank is kept as blank so column 43 leaves the stored branch
                                ' alone.
                                If Len(vstrValue) > 30 Then
                                    vstrBranch = Left(vstrValue, 30)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Bank Branch truncated to 30 characters."
                                    vstrFilterOption = vstrMsg
                                Else
                                    vstrBranch = vstrValue
                                End If

                            Case 40

                                vstrValue = Trim(vstrValue)
                                'IF THE BANK ACCOUNT NUMBER IS OVER 8 CHARACTERS TAKE THE LAST 8,
                                'OTHERWISE ADD LEADING ZEROS, OTHERWISE KEEP SAME
                                If vstrValue.Length > 8 Then
                                    ' Examples: 123456789 keeps its last 8 digits, 23456789. 12345
                                    ' becomes 00012345. Values of 4 characters or fewer, including
                                    ' a blank, stay as they are.
                                    vstrValue = vstrValue.Substring(vstrValue.Length - 8)
                                ElseIf vstrValue.Length = 7 Then
                                    vstrValue = "0" & vstrValue
                                ElseIf vstrValue.Length = 6 Then
                                    vstrValue = "00" & vstrValue
                                ElseIf vstrValue.Length = 5 Then
                                    vstrValue = "000" & vstrValue
                                Else
                                    vstrValue = Trim(vstrValue)
                                End If

                                vstrAccountNo = vstrValue

                            Case 41

                                vstrValue = Trim(vstrValue)

                                ' Cut to 50 characters with a warning. Column 43 applies it only
                                ' when it is non-blank.
                                If Len(vstrValue) > 50 Then
                                    vstrBankAccountName = Left(vstrValue, 50)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Bank Account Name truncated to 50 characters."
                                    vstrFilterOption = vstrMsg
                                Else
                                    vstrBankAccountName = vstrValue
                                End If

                            Case 42

                                vstrValue = Trim(vstrValue)

                                ' Cut to 25 characters with a warning. Column 43 applies it only
                                ' when it is non-blank.
                                If Len(vstrValue) > 25 Then
                                    vstrBSocRollNo = Left(vstrValue, 25)
                                    vblnValueTooLarge = True
                                    vstrMsg = "BSoc Roll No truncated to 25 characters."
                                    vstrFilterOption = vstrMsg
                                Else
                                    vstrBSocRollNo = vstrValue
                                End If

                            Case 43
                                'Note BOBS - Not going to import if employee's pay is voided

                                vstrValue = Trim(vstrValue)

                                If vblnVotedNotImporting = True Then
                                ElseIf Len(vstrValue) > 25 Then
                                    vstrBOBS = Left(vstrValue, 25)
                                    vblnValueTooLarge = True
                                    vstrMsg = "BOBS Autopay No. truncated to 25 characters."
                                    vstrFilterOption = vstrMsg
                                Else
                                    vstrBOBS = vstrValue
                                End If

                                ' Column 43 is the last bank column, so the bank and account are
                                ' resolved and written here, once every bank field of the line is
                                ' known. Both bank keys are reset first so that only this line's
                                ' sort code can pick a bank.
                                vlngLUBankReturn = 0
                                lngLUBankID = 0
                                ' A sort code other than 000000 is looked up in a freshly loaded
                                ' bank table. The bank row found is marked modifiable, its name,
                                ' sort code and branch are overwritten by the non-empty imported
                                ' values, and it is saved.
                                If (Len(vstrBankSortCode) > 0) And (vstrBankSortCode <> "000000") Then

                                    If InStr(1, vstrBankSortCode, "-") > 0 Then
                                        vstrBankSortCode = Replace(vstrBankSortCode, "-", "", 1, -1)
                                    End If

                                    vcolLUBanks = New clsLUBanks
                                    SelectLUBankRecords(vcolLUBanks)

                                    ' After the padding in column 38 the sort code normally has 6
                                    ' characters. Any other length blocks the line.
                                    If Len(vstrBankSortCode) = 6 Then

                                        If ReturnBankCodeforVP(vstrBankSortCode, vcolLUBanks, vlngLUBankReturn, vblnBankSortCodeInvalid) = True Then

                                            ' When the sort code is reported invalid, a bank name
                                            ' or branch on the same line blocks it.
                                            If (vblnBankSortCodeInvalid = True) And ((Len(vstrBranch) > 0) Or (Len(vstrBankName) > 0)) Then
                                                vblnErrorFound = True
                                                vblnValueTooLarge = True
                                                vstrMsg = "Bank Sort code must be entered to update Bank Name or Branch for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                                vstrFilterOption = vstrMsg
                                            End If

                                            vobjLUBanks = New clsLUBanks

                                            If gobjRALTAVO.TorteTecSelectEntity("LUBank", vlngLUBankReturn, vobjLUBanks) = True Then

                                                vobjLUBanks.Item(1).Modifiable = True

                                                If Len(vstrBankName) > 0 Then
                                                    vobjLUBanks.Item(1).BankName = Left(vstrBankName, 30)
                                                End If

                                                If (Len(vstrBankSortCode) > 0) Then
                                                    vobjLUBanks.Item(1).BankSortCode = vstrBankSortCode
                                                End If

                                                If Len(vstrBranch) > 0 Then
                                                    vobjLUBanks.Item(1).BankBranch = Left(vstrBranch, 30)
                                                End If
                                                vblnOK = gobjRALTAVO.TorteTecUpdateEntity("LUBank", vobjLUBanks.Item(1))

                                                lngLUBankID = vlngLUBankReturn
                                            End If
                                        End If
                                    Else
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Bank Sort code must be 6 digits for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                        vstrFilterOption = vstrMsg
                                    End If
                                End If

                                ' -1 means no account has been chosen yet when ReturnBankAccount
                                ' is called.
                                vlngReturnCount = -1

                                ' Three cases follow. With an account number and a resolved bank,
                                ' an account is found or created and linked. If the employee has
                                ' no account, an empty one on bank key 1 is created and linked.
                                ' Otherwise, a resolved bank is moved onto the employee's existing
                                ' account.
                                If (vstrAccountNo <> "") And (vlngLUBankReturn <> 0) Then

                                    If Len(vstrAccountNo) < 16 Then

                                        ' The employee's current account, if it still loads, is
                                        ' the starting key for ReturnBankAccount. When that call
                                        ' returns True, its result replaces FKBankAccount.
                                        If vobjEmployee.FKBankAccount > 0 Then
                                            vobjSelectedBankAccounts = New clsBankAccounts

                                            If gobjRALTAVO.TorteTecSelectEntity("BankAccount", vobjEmployee.FKBankAccount, vobjSelectedBankAccounts) = True Then
                                                vlngReturnCount = vobjEmployee.FKBankAccount
                                            End If
                                        End If

                                        If ReturnBankAccount(vstrAccountNo, vobjBankAccounts, vlngReturnCount, vlngLUBankReturn, False) = True Then
                                            vobjEmployee.FKBankAccount = vlngReturnCount
                                        End If

                                        ' A positive key updates that account with the bank and
                                        ' with each non-empty imported field. Blank fields keep
                                        ' their stored values.
                                        If vlngReturnCount > 0 Then
                                            vobjSelectedBankAccounts = New clsBankAccounts

                                            If gobjRALTAVO.TorteTecSelectEntity("BankAccount", vlngReturnCount, vobjSelectedBankAccounts) = True Then
                                                vobjSelectedBankAccounts.Item(1).FKLUBank = vlngLUBankReturn

                                                If Len(vstrBankAccountName) > 0 Then
                                                    vobjSelectedBankAccounts.Item(1).BankAccountName = vstrBankAccountName
                                                End If

                                                If Len(vstrBSocRollNo) > 0 Then
                                                    vobjSelectedBankAccounts.Item(1).BSocRollNo = vstrBSocRollNo
                                                End If
                                                If Len(vstrBOBS) > 0 Then
                                                    vobjSelectedBankAccounts.Item(1).BOBSAutopayNo = vstrBOBS
                                                End If

                                                If Len(vstrAccountNo) > 0 Then
                                                    vobjSelectedBankAccounts.Item(1).BankAccountNo = vstrAccountNo
                                                End If

                                                vblnOK = gobjRALTAVO.TorteTecUpdateEntity("BankAccount", vobjSelectedBankAccounts.Item(1))
                                            End If
                                        Else

                                            ' With no account found, a new one is inserted and the
                                            ' newest BankAccount row is taken as the one just
                                            ' inserted, which gives its key. vobjBankAccounts then
                                            ' holds the result of that select instead of the
                                            ' company's accounts.
                                            vobjBankAccount = New clsBankAccount
                                            vobjBankAccount.FKLUBank = vlngLUBankReturn
                                            If Len(vstrBankAccountName) > 0 Then
                                                vobjBankAccount.BankAccountName = vstrBankAccountName
                                            End If

                                            If Len(vstrBSocRollNo) > 0 Then
                                                vobjBankAccount.BSocRollNo = vstrBSocRollNo
                                            End If
                                            If Len(vstrBOBS) > 0 Then
                                                vobjBankAccount.BOBSAutopayNo = vstrBOBS
                                            End If

                                            If Len(vstrAccountNo) > 0 Then
                                                vobjBankAccount.BankAccountNo = vstrAccountNo
                                            End If

                                            vblnOK = gobjRALTAVO.TorteTecInsertEntity("BankAccount", vobjBankAccount, -1)

                                            vobjBankAccounts = New clsBankAccounts
                                            vblnOK = gobjRALTAVO.TorteTecSelectEntityLatest("BankAccount", 0, vobjBankAccounts)

                                            vobjEmployee.FKBankAccount = vobjBankAccounts.Item(1).PKBankAccount

                                        End If
                                    Else
                                        vblnErrorFound = True
                                        vblnValueTooLarge = True
                                        vstrMsg = "Bank Account must not be more than 15 characters for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                        vstrFilterOption = vstrMsg
                                    End If

                                ElseIf (vobjEmployee.FKBankAccount = -1) Or (vobjEmployee.FKBankAccount = 0) Then

                                    ' An employee without an account gets an empty one on bank key
                                    ' 1. Its key is found the same way, from the newest
                                    ' BankAccount row.
                                    vobjBankAccount = New clsBankAccount

                                    vobjBankAccount.FKLUBank = 1

                                    vblnOK = gobjRALTAVO.TorteTecInsertEntity("BankAccount", vobjBankAccount, -1)

                                    vobjBankAccounts = New clsBankAccounts

                                    vblnOK = gobjRALTAVO.TorteTecSelectEntityLatest("BankAccount", 0, vobjBankAccounts)

                                    vobjEmployee.FKBankAccount = vobjBankAccounts.Item(1).PKBankAccount

                                ElseIf (Len(vstrBankSortCode) > 0) And (vstrBankSortCode <> "000000") And (lngLUBankID <> 0) Then
                                    ' Only the bank link of the existing account changes here, and
                                    ' the other account fields stay as stored.
                                    If vobjEmployee.FKBankAccount > 0 Then
                                        vobjSelectedBankAccounts = New clsBankAccounts

                                        If gobjRALTAVO.TorteTecSelectEntity("BankAccount", vobjEmployee.FKBankAccount, vobjSelectedBankAccounts) = True Then
                                            vobjSelectedBankAccounts.Item(1).FKLUBank = lngLUBankID

                                            vblnOK = gobjRALTAVO.TorteTecUpdateEntity("BankAccount", vobjSelectedBankAccounts.Item(1))
                                        End If
                                    End If
                                End If

                            Case 44
                                'Department
                                vstrValue = Trim(vstrValue)

                                ' A name over 40 characters is cut with a warning and then looked
                                ' up in the company's departments. A name the company does not
                                ' have leaves the department unchanged.
                                If Len(vstrValue) > 40 Then
                                    vstrValue = Left(vstrValue, 40)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Department truncated to 40 characters."
                                    vstrFilterOption = vstrMsg
                                End If
                                If Len(vstrValue) > 0 Then
                                    If ReturnFKDepartmentforVP(vstrValue, vcolDepartments, vobjCompany.PKCompany, vlngDepartment) = True Then
                                        vobjEmployee.FKDepartment = vlngDepartment
                                    End If
                                End If

                            Case 45
                                'Division
                                vstrValue = Trim(vstrValue)

                                ' The checks form one ElseIf chain, so a name over 40 characters
                                ' is cut and reported but not looked up. A shorter name is looked
                                ' up in the company's divisions, and an unknown name leaves the
                                ' division unchanged. Column 46 treats locations the same way.
                                If vblnVotedNotImporting = True Then
                                ElseIf Len(vstrValue) > 40 Then
                                    vstrValue = Left(vstrValue, 40)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Division truncated to 40 characters."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(vstrValue) = 0 Then
                                ElseIf ReturnFKDivisionforVP(vstrValue, vcolDivisions, vobjCompany.PKCompany, vlngDivision) = True Then
                                    vobjEmployee.FKDivision = vlngDivision
                                End If

                            Case 46
                                'Location
                                vstrValue = Trim(vstrValue)

                                If vblnVotedNotImporting = True Then
                                ElseIf Len(vstrValue) > 40 And Not Len(vstrValue) = 0 Then
                                    vstrValue = Left(vstrValue, 40)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Location truncated to 40 characters."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(vstrValue) = 0 Then
                                ElseIf ReturnFKLocationforVP(vstrValue, vcolLocations, vobjCompany.PKCompany, vlngLocation) = True Then
                                    vobjEmployee.FKLocation = vlngLocation
                                End If

                            Case 47
                                'Payroll Status
                                vstrValue = Trim(vstrValue)

                                ' Single-letter codes map to status descriptions, which are then
                                ' looked up by description. The leaver codes D, DL and L need a
                                ' leave date from column 17; if it is DateNotDefined the status
                                ' becomes Active with a warning. Example: L with a leave date
                                ' gives Left, and L without one gives Active.
                                If Trim(vstrValue) = "A" Or vblnVotedNotImporting = True Then
                                    vstrValue = "Active"
                                ElseIf Trim(vstrValue) = "" And vblnInsertEmployeeSafe = True Then
                                    vstrValue = "Active"
                                ElseIf Trim(vstrValue) = "H" Then
                                    vstrValue = "On-hold"
                                ElseIf Trim(vstrValue) = "T" Then
                                    vstrValue = "Trade Dispute"
                                ElseIf Trim(vstrValue) = "D" Then
                                    If vobjEmployee.LeaveDate = DateNotDefined() Then
                                        vstrValue = "Active"
                                        vblnValueTooLarge = True
                                        vstrMsg = " Added as Active since no leave date specified."
                                        vlngLeaversWithEmptyLeaveDate = vlngLeaversWithEmptyLeaveDate + 1
                                    Else
                                        vstrValue = "Deceased"
                                    End If
                                ElseIf Trim(vstrValue) = "DL" Then
                                    If vobjEmployee.LeaveDate = DateNotDefined() Then
                                        vstrValue = "Active"
                                        vblnValueTooLarge = True
                                        vstrMsg = " Added as Active since no leave date specified."
                                        vlngLeaversWithEmptyLeaveDate = vlngLeaversWithEmptyLeaveDate + 1
                                    Else
                                        vstrValue = "Due to Leave"
                                    End If
                                ElseIf Trim(vstrValue) = "L" Then
                                    If vobjEmployee.LeaveDate = DateNotDefined() Then
                                        vstrValue = "Active"
                                        vblnValueTooLarge = True
                                        vstrMsg = " Added as Active since no leave date specified."
                                        vlngLeaversWithEmptyLeaveDate = vlngLeaversWithEmptyLeaveDate + 1
                                    Else
                                        vstrValue = "Left"
                                    End If
                                End If

                                ' A blank status with a leave date held becomes Left. This only
                                ' happens on updates, since a blank on an insert was already
                                ' turned into Active above.
                                If vobjEmployee.LeaveDate <> DateNotDefined() And vstrValue.Length = 0 Then
                                    vstrValue = "Left"
                                End If

                                ' An unknown status blocks only a new employee. An update keeps
                                ' its stored status.
                                If IdentifyLUPayrollStatusRecord(vstrValue, vcolPayrollStatus, vlngLUPayrollStatusID) = True Then
                                    vobjEmployee.FKLUPayrollStatus = vlngLUPayrollStatusID
                                ElseIf vblnInsertEmployeeSafe = True Then
                                    vblnErrorFound = True
                                    vblnValueTooLarge = True
                                    vstrMsg = "Payroll Status is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                    vstrFilterOption = vstrMsg
                                End If

                            Case 48
                                'Payment Method
                                vstrValue = Trim(vstrValue)

                                ' A blank becomes 1 for a new employee. Numbers up to 10 go
                                ' through ReturnPayMethodFromEnum to a method name and then to its
                                ' lookup key. A new employee without a key of at least 1 is
                                ' blocked, while an update keeps its stored method.
                                If Len(Trim(vstrValue)) = 0 And vblnInsertEmployeeSafe = True Then
                                    vstrValue = "1"
                                End If

                                If IsNumericNet(vstrValue) Then
                                    If CDbl(vstrValue) <= 10 Then
                                        If ReturnPayMethodFromEnum(vstrPayMethod, vstrValue) = True Then
                                            If IdentifyLUPaymentMethodRecord(vstrPayMethod, vcolPaymentMethods, vlngLUPaymentMethod) = True Then
                                                vobjEmployee.FKLUPaymentMethod = vlngLUPaymentMethod
                                            End If
                                        End If
                                    End If
                                End If

                                If (vobjEmployee.FKLUPaymentMethod < 1) And vblnInsertEmployeeSafe = True Then
                                    vblnErrorFound = True
                                    vblnValueTooLarge = True
                                    vstrMsg = "Payment Method is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                    vstrFilterOption = vstrMsg
                                End If

                            Case 49
                                'Pay Frequency
                                vstrValue = Trim(vstrValue)

                                ' A blank becomes M for a new employee. ReturnPayFreqFromLetter
                                ' turns a letter into a frequency name, and when it fails the raw
                                ' value is tried as the name.
                                If Len(Trim(vstrValue)) = 0 And vblnInsertEmployeeSafe = True Then
                                    vstrValue = "M"
                                End If
                                If ReturnPayFreqFromLetter(vstrPayFrequency, Trim(vstrValue)) = False Then
                                    vstrPayFrequency = Trim(vstrValue)
                                End If

                                ' When adjustment is allowed and the employee has a last tax
                                ' period, the effective date from column 28 is recomputed using
                                ' this line's frequency.
                                If vstrPayFrequency.Length > 0 And vobjConfiguration.DoNotAdjustEffectiveDates = False Then
                                    If vobjEmployee.LastTaxWM > 0 Then
                                        vdtmEffectiveDate = ReturnEffectiveDate(vstrPayFrequency, vobjEmployee.LastTaxWM, vobjEmployee.FKLUPayFrequency, vlngPKCompany)
                                    End If
                                End If

                                ' The frequency key is written only to an employee that has none,
                                ' so an update never changes an existing frequency here.
                                ' vlngFKPayFrequency still goes to pay history either way.
                                If IdentifyLUPayFrequencyRecord(vstrPayFrequency, vcolPayFrequencys, vlngFKPayFrequency) = True Then
                                    If vobjEmployee.FKLUPayFrequency = 0 Then
                                        vobjEmployee.FKLUPayFrequency = vlngFKPayFrequency
                                    End If
                                End If

                                If (vlngFKPayFrequency < 1) And vblnInsertEmployeeSafe = True Then
                                    vblnErrorFound = True
                                    vblnValueTooLarge = True
                                    vstrMsg = "Pay Frequency is in an invalid format for Employee " & vobjEmployee.StaffNo & " " & vobjEmployee.Surname & ", " & vobjEmployee.Forenames
                                    vstrFilterOption = vstrMsg
                                End If

                            Case 50
                                'Payment Type
                                vstrValue = Trim(vstrValue)

                                ' N gives net, Y gives gross, and anything else, including a
                                ' blank, gives net. A blank therefore resets an existing employee
                                ' to net.
                                If UCase(Trim(vstrValue)) = "N" Then
                                    vobjEmployee.PaymentType = TorteTecPaymentTypes.qgPaymentTypeNet
                                ElseIf UCase(Trim(vstrValue)) = "Y" Then
                                    vobjEmployee.PaymentType = TorteTecPaymentTypes.qgPaymentTypeGross
                                Else
                                    vobjEmployee.PaymentType = TorteTecPaymentTypes.qgPaymentTypeNet
                                End If

                            Case 51
                                '************************************************************************************
                                'Issue 702
                                '************************************************************************************
                                vstrValue = Trim(vstrValue)
                                ' Each of columns 51 to 55 is applied only when the company has a
                                ' label for that flag. Then Y in either case sets the flag, and
                                ' any other value, including a blank, clears it.
                                If vobjCompany.UserDefinedLabel1 <> "" Then
                                    If UCase(Trim(vstrValue)) = "Y" Then
                                        vobjEmployee.UserDefinedFlag1 = True
                                    Else
                                        vobjEmployee.UserDefinedFlag1 = False
                                    End If
                                End If

                            Case 52

                                vstrValue = Trim(vstrValue)
                                If vobjCompany.UserDefinedLabel2 <> "" Then
                                    If UCase(Trim(vstrValue)) = "Y" Then
                                        vobjEmployee.UserDefinedFlag2 = True
                                    Else
                                        vobjEmployee.UserDefinedFlag2 = False
                                    End If
                                End If

                            Case 53

                                vstrValue = Trim(vstrValue)
                                If vobjCompany.UserDefinedLabel3 <> "" Then
                                    If UCase(Trim(vstrValue)) = "Y" Then
                                        vobjEmployee.UserDefinedFlag3 = True
                                    Else
                                        vobjEmployee.UserDefinedFlag3 = False
                                    End If
                                End If

                            Case 54

                                vstrValue = Trim(vstrValue)
                                If vobjCompany.UserDefinedLabel4 <> "" Then
                                    If UCase(Trim(vstrValue)) = "Y" Then
                                        vobjEmployee.UserDefinedFlag4 = True
                                    Else
                                        vobjEmployee.UserDefinedFlag4 = False
                                    End If
                                End If

                            Case 55

                                vstrValue = Trim(vstrValue)
                                If vobjCompany.UserDefinedLabel5 <> "" Then
                                    If UCase(Trim(vstrValue)) = "Y" Then
                                        vobjEmployee.UserDefinedFlag5 = True
                                    Else
                                        vobjEmployee.UserDefinedFlag5 = False
                                    End If
                                End If

                            Case 56
                                'New Tax Code
                                vstrValue = Trim(vstrValue)

                                vblnNewTaxCode = False
                                ' Nothing from this column is stored when the employee's
                                ' NewTaxCode is Nothing. If a code is already stored and the
                                ' column is blank, vblnNewTaxCode makes column 58 keep the stored
                                ' effective date. Otherwise a non-blank code is stored, cut to 8
                                ' characters with a warning when longer.
                                If Not (vobjEmployee.NewTaxCode Is Nothing) Then
                                    If vobjEmployee.NewTaxCode.Length > 0 And vstrValue.Length = 0 Then
                                        vblnNewTaxCode = True
                                    Else
                                        vstrMsg = "New Tax Code"
                                        '////////////////////////////////////////////////////////////////////
                                        'code that truncates the tax code if its over 8 characters
                                        '///////////////////////////////////////////////////////////////////
                                        If Len(vstrValue) > 8 And Not (Len(vstrValue) = 0) Then
                                            vobjEmployee.NewTaxCode = vstrValue.Substring(0, 8)
                                            vblnValueTooLarge = True
                                            vstrMsg = "New Tax Code truncated to 8 characters."
                                        ElseIf Len(vstrValue) > 0 Then
                                            vobjEmployee.NewTaxCode = vstrValue
                                        End If
                                    End If
                                End If

                            Case 57
                                'New Tax Code tax basis
                                vstrValue = Trim(vstrValue)

                                ' A blank gives False for a new employee. Y or N in either case
                                ' sets the basis, and other text leaves it unchanged.
                                If Trim(vstrValue) = "" And vblnInsertEmployeeSafe Then
                                    vobjEmployee.NewTaxCodeTaxBasis = False
                                ElseIf UCase(Trim(vstrValue)) = UCase("Y") Then
                                    vobjEmployee.NewTaxCodeTaxBasis = True
                                ElseIf UCase(Trim(vstrValue)) = UCase("N") Then
                                    vobjEmployee.NewTaxCodeTaxBasis = False
                                End If

                            Case 58
                                'New Tax Code effective date
                                vstrValue = Trim(vstrValue)

                                ' Applied only when column 56 did not keep an existing code and
                                ' the value is non-blank. CDate raises for text that is not a
                                ' date, which ends the import through PROC_ERR.
                                If vblnNewTaxCode = False Then
                                    If vstrValue.Length > 0 Then
                                        If vstrValue = "" Then
                                            vobjEmployee.NewTaxCodeEffectiveDate = vdtmNullDate
                                        Else
                                            vobjEmployee.NewTaxCodeEffectiveDate = CDate(vstrValue)
                                        End If
                                    End If
                                End If

                            Case 59
                                'Student Loan stop date
                                vstrValue = Trim(vstrValue)

                                ' The raw text is assigned, so its conversion is left to the
                                ' SLoanStopDate property. A blank keeps the stored date.
                                If vstrValue = "" Then
                                Else
                                    vobjEmployee.SLoanStopDate = vstrValue
                                End If

                            Case 60
                                'Email Password
                                vstrValue = Trim(vstrValue)
                                ' A password longer than 8 characters is cut to 8 with a warning,
                                ' and a blank keeps the stored one.
                                If Len(vstrValue) > 8 Then
                                    '/////////////////////////////////////////////////////////////////////////////////////////
                                    'issue #510
                                    '/////////////////////////////////////////////////////////////////////////////////////////
                                    vobjEmployee.EmailPassword = Left(vstrValue, 8)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Email Password truncated to 8 characters."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(vstrValue) > 0 Then
                                    vobjEmployee.EmailPassword = vstrValue
                                End If

                            ' Column 61 is the company reference, already used during the scan at
                            ' the start of the line.
                            Case 61

                            Case 62
                                'Student Loan
                                vstrValue = Trim(vstrValue)

                                ' Columns 62 and 63 read Y or N in either case. A blank gives
                                ' False for a new employee, and any other value leaves the flag
                                ' unchanged.
                                If Trim(vstrValue) = "" And vblnInsertEmployeeSafe Then
                                    vobjEmployee.StudentLoan = False
                                ElseIf UCase(Trim(vstrValue)) = "N" Then
                                    vobjEmployee.StudentLoan = False
                                ElseIf UCase(Trim(vstrValue)) = "Y" Then
                                    vobjEmployee.StudentLoan = True
                                End If

                            Case 63
                                'Subcontractor
                                vstrValue = Trim(vstrValue)

                                If Trim(vstrValue) = "" And vblnInsertEmployeeSafe = True Then
                                    vobjEmployee.Subcontractor = False
                                ElseIf UCase(Trim(vstrValue)) = "N" Then
                                    vobjEmployee.Subcontractor = False
                                ElseIf UCase(Trim(vstrValue)) = "Y" Then
                                    vobjEmployee.Subcontractor = True
                                End If

                            Case 64
                                'Business Type
                                vstrValue = Trim(vstrValue)
                                ' Codes 0 to 3 choose the type. Any other number falls back to
                                ' sole trader with a warning, and non-numeric text leaves the type
                                ' unchanged.
                                If IsNumericNet(vstrValue) Then
                                    If Trim(vstrValue) = "0" Then
                                        vobjEmployee.BusinessType = TorteTecBusinessTypes.qgBusinessTypeSoleTrader
                                    ElseIf Trim(vstrValue) = "1" Then
                                        vobjEmployee.BusinessType = TorteTecBusinessTypes.qgBusinessTypePartnership
                                    ElseIf Trim(vstrValue) = "2" Then
                                        vobjEmployee.BusinessType = TorteTecBusinessTypes.qgBusinessTypeCompany
                                    ElseIf Trim(vstrValue) = "3" Then
                                        vobjEmployee.BusinessType = TorteTecBusinessTypes.qgBusinessTypeLLP
                                    Else
                                        vobjEmployee.BusinessType = TorteTecBusinessTypes.qgBusinessTypeSoleTrader
                                        vstrMsg = "Added as a Sole Trader since Business Type invalid."
                                        vblnValueTooLarge = True
                                        vlngLeaversWithEmptyLeaveDate = vlngLeaversWithEmptyLeaveDate + 1
                                    End If
                                End If

                            Case 65
                                'SubContractor UTR
                                vstrValue = Trim(vstrValue)

                                ' A UTR must be 10 digits. A non-numeric or wrong-length value
                                ' only gives a warning and is not stored, so the line is still
                                ' saved with the stored UTR.
                                If Trim(vstrValue) = "" Then
                                ElseIf IsNumericNet(vstrValue) = False Then
                                    vblnValueTooLarge = True
                                    vstrMsg = "SubContractor UTR must be 10 numbers."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(vstrValue) <> 10 Then
                                    vblnValueTooLarge = True
                                    vstrMsg = "SubContractor UTR must be 10 numbers."
                                    vstrFilterOption = vstrMsg
                                Else
                                    vobjEmployee.SubContractorUTR = CDbl(vstrValue)
                                End If

                            Case 66
                                'Verification number
                                vstrValue = Trim(vstrValue)

                                ' A verification number must start with V and have 11 to 13
                                ' characters. Any other value gives a warning and is not stored,
                                ' and the line is still saved.
                                If Trim(vstrValue) = "" Then
                                ElseIf Left(Trim(vstrValue), 1) <> "V" Then
                                    vblnValueTooLarge = True
                                    vstrMsg = "Verification number should be 11-13 numbers and start with letter V."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(Trim(vstrValue)) < 11 Then
                                    vblnValueTooLarge = True
                                    vstrMsg = "Verification number should be 11-13 numbers and start with letter V."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(Trim(vstrValue)) > 13 Then
                                    vblnValueTooLarge = True
                                    vstrMsg = "Verification number should be 11-13 numbers and start with letter V."
                                    vstrFilterOption = vstrMsg
                                Else
                                    vobjEmployee.SubcontractorVerificationNumber = vstrValue
                                End If

                            Case 67
                                'Trading Name
                                vstrValue = Trim(vstrValue)

                                ' A name over 56 characters is cut with a warning, and a blank
                                ' keeps the stored trading name.
                                If Len(vstrValue) > 56 Then
                                    vobjEmployee.TradingName = Left(vstrValue, 56)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Trading Name truncated to 56 characters."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(vstrValue) > 0 Then
                                    vstrMsg = "Trading Name"
                                    vobjEmployee.TradingName = vstrValue
                                End If

                            Case 68
                                'Company Registration Number
                                vstrValue = Trim(vstrValue)

                                ' Accepted forms are 8 digits, or 2 letters followed by 6 digits.
                                ' An 8-character value in neither form is not stored, and because
                                ' no warning flag is set its message does not reach rstrMsg.
                                ' Longer values are cut to 8 without the format check. Shorter
                                ' non-blank values block the line.
                                If IsNumericNet(vstrValue) And Len(vstrValue) = 8 Then
                                    vobjEmployee.CompanyRegistrationNumber = Left(vstrValue, 8)
                                ElseIf Len(vstrValue) = 8 Then
                                    If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", UCase(vstrValue.Substring(0, 1))) > 0 And InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(UCase(vstrValue), 2, 1)) > 0 And IsNumericNet(Right(vstrValue, 6)) Then
                                        vobjEmployee.CompanyRegistrationNumber = Left(vstrValue, 8)
                                    Else
                                        vstrMsg = "Invalid characters. Company Registration must be in format of 'AA999999' or '99999999'."
                                    End If
                                ElseIf Len(vstrValue) > 8 Then
                                    vobjEmployee.CompanyRegistrationNumber = Left(vstrValue, 8)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Company Registration Number truncated to 8 characters."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(vstrValue) > 0 Then
                                    vstrMsg = "Invalid characters. Company Registration must be in format of 'AA999999' or '99999999'."
                                    vstrFilterOption = vstrMsg
                                    vblnErrorFound = True
                                End If

                            Case 69
                                'Partnership UTR
                                vstrValue = Trim(vstrValue)

                                ' Same rules as the subcontractor UTR: exactly 10 digits are
                                ' stored, and anything else non-blank gives a warning only.
                                If Trim(vstrValue) = "" Then
                                ElseIf IsNumericNet(vstrValue) = False Then
                                    vblnValueTooLarge = True
                                    vstrMsg = "Partnership UTR must be 10 numbers."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(vstrValue) <> 10 Then
                                    vblnValueTooLarge = True
                                    vstrMsg = "Partnership UTR must be 10 numbers."
                                    vstrFilterOption = vstrMsg
                                Else
                                    vobjEmployee.PartnershipUTR = CDbl(vstrValue)
                                End If

                            Case 70
                                'Partnership Name
                                vstrValue = Trim(vstrValue)

                                ' A name over 56 characters is cut with a warning, and a blank
                                ' keeps the stored partnership name.
                                If Len(vstrValue) > 56 And Not (Len(vstrValue) = 0) Then
                                    vobjEmployee.PartnershipName = Left(vstrValue, 56)
                                    vblnValueTooLarge = True
                                    vstrMsg = "Partneship Name truncated to 56 characters."
                                    vstrFilterOption = vstrMsg
                                ElseIf Len(vstrValue) > 0 Then
                                    vstrMsg = "Partneship Name"
                                    vobjEmployee.PartnershipName = vstrValue
                                End If

                            ' Columns 71 to 87 are read only when the line has enough fields, so
                            ' files with fewer columns still import. The P46 option is kept in
                            ' vstrDirectorCodeBar for the save step, and a value longer than one
                            ' character gives a warning.
                            Case 71
                                'P46 Option
                                If vlngLineCounter >= 71 Then
                                    vstrValue = Trim(vstrValue)
                                    vstrDirectorCodeBar = Trim(vstrValue)
                                    If Len(vstrValue) > 1 Then
                                        vblnValueTooLarge = True
                                        vstrMsg = "P46 Option in invalid format."
                                        vstrFilterOption = vstrMsg
                                    ElseIf Len(vstrValue) > 0 Then

                                        ' For an existing employee, the first P46 declaration is
                                        ' set at once. A, B and C select declarations 1 to 3, and
                                        ' 2 selects declaration 4. Any other single character
                                        ' saves the record without changing it.
                                        If vblnInsertEmployeeSafe = False Then
                                            vobjP46Declarations = New clsP46Declarations

                                            If gobjRALTAVO.TorteTecSelectEntityByFK("P46Declaration", "Employee", vobjEmployee.PKEmployee, vobjP46Declarations, "") = True Then

                                                If vstrValue = "A" Then
                                                    vobjP46Declarations.Item(1).Declaration1 = True
                                                    vobjP46Declarations.Item(1).Declaration2 = False
                                                    vobjP46Declarations.Item(1).Declaration3 = False
                                                    vobjP46Declarations.Item(1).Declaration4 = False
                                                ElseIf vstrValue = "B" Then
                                                    vobjP46Declarations.Item(1).Declaration1 = False
                                                    vobjP46Declarations.Item(1).Declaration2 = True
                                                    vobjP46Declarations.Item(1).Declaration3 = False
                                                    vobjP46Declarations.Item(1).Declaration4 = False
                                                ElseIf vstrValue = "C" Then
                                                    vobjP46Declarations.Item(1).Declaration1 = False
                                                    vobjP46Declarations.Item(1).Declaration2 = False
                                                    vobjP46Declarations.Item(1).Declaration3 = True
                                                    vobjP46Declarations.Item(1).Declaration4 = False
                                                ElseIf vstrValue = "2" Then
                                                    vobjP46Declarations.Item(1).Declaration1 = False
                                                    vobjP46Declarations.Item(1).Declaration2 = False
                                                    vobjP46Declarations.Item(1).Declaration3 = False
                                                    vobjP46Declarations.Item(1).Declaration4 = True
                                                End If

                                                gobjRALTAVO.TorteTecUpdateEntity("P46Declaration", vobjP46Declarations.Item(1))
                                            End If
                                        End If
                                    End If
                                End If

                            Case 72
                                'Passport No
                                If vlngLineCounter >= 72 Then
                                    vstrValue = Trim(vstrValue)

                                    ' Columns 72 and 73 cut values over 35 characters with a
                                    ' warning. Shorter values, including a blank, are always
                                    ' assigned.
                                    If Len(vstrValue) > 35 Then
                                        vobjEmployee.PassportNo = Left(vstrValue, 35)
                                        vblnValueTooLarge = True
                                        vstrMsg = "Passport No truncated to 35 characters."
                                        vstrFilterOption = vstrMsg
                                    Else
                                        vobjEmployee.PassportNo = vstrValue
                                    End If
                                End If

                            Case 73
                                'Foreign Country
                                If vlngLineCounter >= 73 Then
                                    vstrValue = Trim(vstrValue)

                                    If Len(vstrValue) > 35 Then
                                        vobjEmployee.ForeignCountry = Left(vstrValue, 35)
                                        vblnValueTooLarge = True
                                        vstrMsg = "Foreign Country truncated to 35 characters."
                                        vstrFilterOption = vstrMsg
                                    Else
                                        vobjEmployee.ForeignCountry = vstrValue
                                    End If
                                End If

                            Case 74
                                'Irregular Payment
                                If vlngLineCounter >= 74 Then
                                    vstrValue = Trim(vstrValue)

                                    ' Y or N in either case sets the flag. A blank gives False for
                                    ' a new employee, and other text leaves the flag unchanged.
                                    If Trim(vstrValue) = "" And vblnInsertEmployeeSafe Then
                                        vobjEmployee.IrregularPayment = False
                                    ElseIf UCase(Trim(vstrValue)) = UCase("Y") Or UCase(Trim(vstrValue)) = "Y" Then
                                        vobjEmployee.IrregularPayment = True
                                    ElseIf UCase(Trim(vstrValue)) = UCase("N") Or UCase(Trim(vstrValue)) = "N" Then
                                        vobjEmployee.IrregularPayment = False
                                    End If
                                End If

                            Case 75
                                'Normal Hours Worked
                                If vlngLineCounter >= 75 Then
                                    vstrValue = Trim(vstrValue)

                                    If vstrValue.Length > 0 Then

                                        ' A value longer than one character is replaced by C with
                                        ' a warning. A single character is stored as given, unless
                                        ' both it and the employee's current value are outside A
                                        ' to D, in which case the company's value is used. A blank
                                        ' keeps the stored value.
                                        If Len(vstrValue) > 1 Then
                                            vobjEmployee.NormalHoursWorked = "C"
                                            vblnValueTooLarge = True
                                            vstrMsg = "Normal Hours Worked set to 30 or more."
                                            vstrFilterOption = vstrMsg
                                        ElseIf vstrValue <> "A" And vstrValue <> "B" And vstrValue <> "C" And vstrValue <> "D" _
                                            And vobjEmployee.NormalHoursWorked <> "A" And vobjEmployee.NormalHoursWorked <> "B" And vobjEmployee.NormalHoursWorked <> "C" And vobjEmployee.NormalHoursWorked <> "D" Then
                                            vobjEmployee.NormalHoursWorked = vobjCompany.NormalHoursWorked
                                        Else
                                            vobjEmployee.NormalHoursWorked = vstrValue
                                        End If

                                    End If
                                ElseIf vblnInsertEmployeeSafe = True Then
                                    ' A line too short to have column 75 gives a new employee the
                                    ' company's value.
                                    vobjEmployee.NormalHoursWorked = vobjCompany.NormalHoursWorked
                                End If

                            Case 76
                                'Holiday credits accrued
                                If vlngLineCounter >= 76 Then
                                    ' Columns 76 and 77 check the text with IsNumeric and then
                                    ' assign the text itself to the property. Non-numeric text is
                                    ' ignored without a message.
                                    If IsNumeric(vstrValue) Then
                                        vobjEmployee.CFHolidayCreditsAccrued = vstrValue
                                    End If
                                End If

                            Case 77
                                'Holiday Pay percentage
                                If vlngLineCounter >= 77 Then
                                    If IsNumeric(vstrValue) Then
                                        vobjEmployee.HolidayGPPer = vstrValue
                                    End If
                                End If

                            Case 78
                                'Tax district of the previous employment
                                If vlngLineCounter >= 78 Then
                                    ' Formatted with FormatString and the 000 pattern, for
                                    ' matching against TaxDistrict codes when the previous
                                    ' employment is saved. A blank leaves the district to the
                                    ' cached or (None) key.
                                    If vstrValue.Length > 0 Then
                                        vstrTaxDis = FormatString(vstrValue, "000")
                                    Else
                                        vstrTaxDis = ""
                                    End If
                                End If

                            Case 79
                                'Date left the previous employment
                                If vlngLineCounter >= 79 Then
                                    ' A parseable date goes to vdatRehiredate for DateLeft. A
                                    ' blank keeps the sentinel, and other text gives a warning
                                    ' only.
                                    If Trim(vstrValue) = "" Then

                                    ElseIf IsDate(vstrValue) = True Then
                                        vdatRehiredate = CDate(vstrValue)
                                    Else
                                        vblnValueTooLarge = True
                                        vstrMsg = "Date Left in invalid format.."
                                        vstrFilterOption = vstrMsg
                                    End If
                                End If

                            Case 80
                                'Tax Code of the previous employment
                                If vlngLineCounter >= 80 Then
                                    ' This column, and the checks in columns 84 and 86, block the
                                    ' line when column 34 gave a positive P45 gross pay but the
                                    ' value here is missing.
                                    If vstrValue.Length > 0 Then
                                        vstrNewTaxCode2 = vstrValue
                                    ElseIf vsngP45GrossPay > 0 Then
                                        vblnValueTooLarge = True
                                        vstrMsg = "Tax Code not entered when P45GP figure is present."
                                        vstrFilterOption = vstrMsg
                                        vblnErrorFound = True
                                    End If
                                End If

                            Case 81
                                'cumulative tax basis of the previous employment
                                If vlngLineCounter >= 81 Then
                                    ' Y in either case gives a cumulative basis, and anything
                                    ' else, including a blank, gives a non-cumulative basis.
                                    ' Column 82 reads the student loan flag the same way.
                                    If UCase(Trim(vstrValue)) = "N" Then
                                        vblnChildB = False
                                    ElseIf UCase(Trim(vstrValue)) = "Y" Then
                                        vblnChildB = True
                                    Else
                                        vblnChildB = False
                                    End If
                                End If

                            Case 82
                                'is the student loan flagged
                                If vlngLineCounter >= 82 Then
                                    If UCase(Trim(vstrValue)) = "N" Then
                                        vblnStudentLoan = False
                                    ElseIf UCase(Trim(vstrValue)) = "Y" Then
                                        vblnStudentLoan = True
                                    Else
                                        vblnStudentLoan = False
                                    End If
                                End If

                            Case 83
                                'Tax Ref
                                If vlngLineCounter >= 83 Then
                                    ' The tax reference is kept as given, without trimming or
                                    ' checks.
                                    vStrRef = vstrValue
                                End If

                            Case 84
                                'Pay is weekly
                                If vlngLineCounter >= 84 Then
                                    ' Y marks the previous pay as weekly and N as monthly. Any
                                    ' other value, including a blank, blocks the line when a
                                    ' positive P45 gross pay is present.
                                    If UCase(Trim(vstrValue)) = "N" Then
                                        vblnMonth1 = False
                                        vstrPayPeriodType = "Monthly"
                                    ElseIf UCase(Trim(vstrValue)) = "Y" Then
                                        vblnMonth1 = True
                                        vstrPayPeriodType = "Weekly"
                                    ElseIf vsngP45GrossPay > 0 Then
                                        vblnValueTooLarge = True
                                        vstrMsg = "Weekly not entered when P45GP figure is present."
                                        vstrFilterOption = vstrMsg
                                        vblnErrorFound = True
                                    End If
                                End If

                            Case 85
                                'No pay until April
                                If vlngLineCounter >= 85 Then
                                    If UCase(Trim(vstrValue)) = "N" Then
                                        vblnNOPAY = False
                                    ElseIf UCase(Trim(vstrValue)) = "Y" Then
                                        vblnNOPAY = True
                                    Else
                                        vblnNOPAY = False
                                    End If
                                End If

                            Case 86
                                'Last pay period
                                If vlngLineCounter >= 86 Then
                                    ' IsNumeric accepts decimals, which CLng rounds, and only a
                                    ' value above 0 is kept. A missing or zero period blocks the
                                    ' line when a positive P45 gross pay is present.
                                    If (IsNumeric(vstrValue)) Then
                                        If (CLng(vstrValue) > 0) Then
                                            vlngLastpayPeriod = CLng(vstrValue)
                                        ElseIf vsngP45GrossPay > 0 Then
                                            vblnValueTooLarge = True
                                            vstrMsg = "Last Pay Period not entered when P45GP figure is present."
                                            vstrFilterOption = vstrMsg
                                            vblnErrorFound = True
                                        End If
                                    ElseIf vsngP45GrossPay > 0 Then
                                        vblnValueTooLarge = True
                                        vstrMsg = "Last Pay Period not entered when P45GP figure is present."
                                        vstrFilterOption = vstrMsg
                                        vblnErrorFound = True
                                    End If
                                End If

                            Case 87
                                'VAT no
                                If vlngLineCounter >= 87 Then
                                    ' The VAT number is stored as given, so a blank clears the
                                    ' stored number when the line has all 87 fields.
                                    vstrVATNo = vstrValue
                                    vobjEmployee.VATNumber = vstrVATNo
                                End If
                        End Select

                        ' Drops the second reference so it does not outlive this column.
                        vobjEmployeeGender = Nothing

                        ' Removes the consumed field and its comma. With no comma left the line is
                        ' emptied, so every remaining column reads a blank value.
                        If vintComma > 0 Then
                            vstrCSVLine = Mid(vstrCSVLine, vintComma + 1)
                        Else
                            vstrCSVLine = ""
                        End If

                        ' Appends this column's vstrFilterOption to rstrMsg. Left keeps only the
                        ' first 255 characters, so once the message is full any later warnings are
                        ' lost. Example: a 250-character rstrMsg plus a space and a 30-character
                        ' warning keeps just 4 characters of the warning.
                        If vblnValueTooLarge = True And vblnCreateExtract = False Then
                            If vobjEmployee Is Nothing Then
                                vstrEmployeeAccurate = ""
                                vstrEmployeeNoAccurate = ""
                            Else
                                vstrEmployeeAccurate = vobjEmployee.Surname & " " & vobjEmployee.Forenames
                                vstrEmployeeNoAccurate = vobjEmployee.StaffNo
                            End If

                            rstrMsg = Left(rstrMsg & " " & vstrFilterOption, 255)
                            vstrFilterOption = ""
                        End If
                    Next vlngCount
                End If

                ' Save step, reached when no column blocked the line. Bank, P46 and
                ' previous-employment rows may already have been written during the columns, even
                ' for a line that is then blocked.
                If vblnErrorFound = False Then
                    '////////////////////////////////////////////////////////
                    'Create a new employee record.
                    '////////////////////////////////////////////////////////
                    If vblnInsertEmployeeSafe = True Then

                        With vobjEmployee
                            'clear null dates for new records
                            .LongTermSicknessenddate = vdtmNullDate
                            ' Sick-pay settings are given fixed starting values, including 62
                            ' qualifying days and SSP allowed, which the import columns never
                            ' supply.
                            .StudentLoanStartDate = vdtmNullDate
                            .SSPStartDate = vdtmNullDate
                            .LastPIWDate = vdtmNullDate
                            .SSPQualifyingDays = 62
                            .SSPAllowed = True

                            .TUPE = vdtmNullDate

                            ' A new employee with no last pay or tax period gets LastPayStatus 0.
                            If vobjEmployee.LastPayWM = 0 And vobjEmployee.LastTaxWM = 0 Then
                                vobjEmployee.LastPayStatus = 0
                            End If

                            ' P46 option C forces tax code BR on a non-cumulative basis,
                            ' overriding the values from columns 20 and 21.
                            If vstrDirectorCodeBar = "C" Then
                                .CurTaxCode = "BR"
                                .CumulativeTaxBasis = False
                            End If

                            ' An IRPR number that is missing or empty after column 36 is replaced
                            ' by an 8-character value from GenerateRandomString.
                            If .IRPRNumber Is Nothing Then
                                .IRPRNumber = GenerateRandomString(8, True)
                            ElseIf .IRPRNumber.Length = 0 Then
                                .IRPRNumber = GenerateRandomString(8, True)
                            End If

                            .WorkerPostponeDate = vdtmNullDate
                            .JobholderOptOut = vdtmNullDate
                            .OptInEnrolment = vdtmNullDate
                            .EffectiveDateOfCurrentTaxCode = vdtmNullDate
                            .P45EnteredDate = vdtmNullDate
                            .EmpPostponementEndDate = vdtmNullDate
                            .DateEmpLastOptedOut = vdtmNullDate
                            .DateEmpCeasedContribs = vdtmNullDate
                            .EJPostponementDate = vdtmNullDate
                            .AssessAfterOptIn = vdtmNullDate
                        End With

                        ' The lower-case entity name is passed as given. A successful insert is
                        ' counted and switches rstrUpdateType to Insert for the rest of the call.
                        vblnOK = gobjRALTAVO.TorteTecInsertEntity("employee", vobjEmployee, -1)
                        If vblnOK = True Then
                            vlngNoEmployeeAdded = vlngNoEmployeeAdded + 1
                            rstrUpdateType = "Insert"
                        End If

                        vobjEmployees = New clsEmployees
                        ' The newest Employee row is taken as the one just inserted, which
                        ' supplies its key for the P46, pay history and previous-employment rows.
                        If vblnOK = True AndAlso gobjRALTAVO.TorteTecSelectEntityLatest("Employee", 0, vobjEmployees) = True Then
                            ' With a P46 option from column 71, a declaration is built here with
                            ' the matching flag and the employee's student loan setting. Without
                            ' one, InsertP46Declaration creates it for the company.
                            If Len(vstrDirectorCodeBar) > 0 Then
                                vobjP46Declaration = New clsP46Declaration
                                vobjP46Declaration.SLoan = vobjEmployee.StudentLoan
                                vobjP46Declaration.FKEmployee = vobjEmployees.Item(1).PKEmployee
                                If vstrDirectorCodeBar = "A" Then
                                    vobjP46Declaration.Declaration1 = True
                                    vobjP46Declaration.Declaration2 = False
                                    vobjP46Declaration.Declaration3 = False
                                    vobjP46Declaration.Declaration4 = False
                                ElseIf vstrDirectorCodeBar = "B" Then
                                    vobjP46Declaration.Declaration1 = False
                                    vobjP46Declaration.Declaration2 = True
                                    vobjP46Declaration.Declaration3 = False
                                    vobjP46Declaration.Declaration4 = False
                                ElseIf vstrDirectorCodeBar = "C" Then
                                    vobjP46Declaration.Declaration1 = False
                                    vobjP46Declaration.Declaration2 = False
                                    vobjP46Declaration.Declaration3 = True
                                    vobjP46Declaration.Declaration4 = False
                                ElseIf vstrDirectorCodeBar = "2" Then
                                    vobjP46Declaration.Declaration1 = False
                                    vobjP46Declaration.Declaration2 = False
                                    vobjP46Declaration.Declaration3 = False
                                    vobjP46Declaration.Declaration4 = True
                                End If
                                gobjRALTAVO.TorteTecInsertEntity("P46Declaration", vobjP46Declaration, -1)
                            Else
                                InsertP46Declaration(vobjEmployees.Item(1).PKEmployee, vobjCompany)
                            End If
                        End If

                        ' Pay history for the new employee uses the values held from columns 25 to
                        ' 29 and 49, and the calculation type of the newly read employee row.
                        If vblnOK = True Then InsertPayHistory(vsngCurSalary, vsngPayRate, vsngStdHours, vdtmEffectiveDate, vobjEmployees.Item(vobjEmployees.Count).PKEmployee, vstrSalaried, vobjEmployees.Item(vobjEmployees.Count).CalculationType, vlngFKPayFrequency)

                        ' A previous employment is inserted only when the P45 gross pay is above 0
                        ' and column 34 set vblnIsP45DataThere. For a new employee, that flag
                        ' follows from the same amount.
                        If vsngP45GrossPay > 0 And vblnIsP45DataThere And vblnOK Then
                            vobjPreviousEmployment = New clsPreviousEmployment
                            With vobjPreviousEmployment
                                .FKEmployee = vobjEmployees.Item(1).PKEmployee
                                .P45Tax = vsngP45Tax
                                .P11Tax = vsngP45Tax
                                .P45GP = vsngP45GrossPay
                                ' The cached (None) key is used only when the line has no tax
                                ' district code. Otherwise the districts are searched for the code
                                ' and the first match wins. The (None) key seen during the search
                                ' is the fallback when nothing matched.
                                If vlngFKTaxDistrict > 0 And vstrTaxDis.Length = 0 Then
                                    .FKTaxDistrict = vlngFKTaxDistrict
                                Else
                                    vobjTaxDistricts = New clsTaxDistricts
                                    If gobjRALTAVO.TorteTecSelectEntities("TaxDistrict", 2, vobjTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) = True Then
                                        For Each vobjTaxDistrict In vobjTaxDistricts.CollectionObj
                                            If vobjTaxDistrict.TaxDistrict = vstrTaxDis Then
                                                .FKTaxDistrict = vobjTaxDistrict.PKTaxDistrict
                                                Exit For
                                            End If
                                            If vobjTaxDistrict.Description = "(None)" Then
                                                vlngFKTaxDistrict = vobjTaxDistrict.PKTaxDistrict
                                            End If
                                        Next
                                    End If
                                    If .FKTaxDistrict < 1 Then
                                        .FKTaxDistrict = vlngFKTaxDistrict
                                    End If
                                End If
                                ' vdatRehiredate is a Date, so IsDate always accepts it, and
                                ' DateLeft gets either the column 79 date or the sentinel.
                                If IsDate(vdatRehiredate) Then
                                    .DateLeft = vdatRehiredate
                                End If
                                .TaxCode = vstrNewTaxCode2
                                .CumulativeTaxBasis = vblnChildB
                                .StudentLoan = vblnStudentLoan
                                .TaxRef = vStrRef
                                .Weekly = vblnMonth1
                                .NoPayUntilApril = vblnNOPAY
                                .LastPayPeriod = vlngLastpayPeriod
                            End With
                            vblnPreviousEmploymentSaved = gobjRALTAVO.TorteTecInsertEntity("PreviousEmployment", vobjPreviousEmployment, -1)
                        End If

                    Else

                        ' Update path: the employee row is saved first. Pay history and the P46
                        ' declaration are touched only if that save succeeds.
                        If vstrDirectorCodeBar = "C" Then
                            vobjEmployee.CurTaxCode = "BR"
                            vobjEmployee.CumulativeTaxBasis = False
                        End If

                        If gobjRALTAVO.TorteTecUpdateEntity("employee", vobjEmployee) = True Then

                            vlngNoEmployeesUpdated = vlngNoEmployeesUpdated + 1
                            vobjPayHistorys = New clsPayHistorys
                            If gobjRALTAVO.TorteTecSelectEntityByFK("PayHistory", "Employee", vobjEmployee.PKEmployee, vobjPayHistorys, "") = True Then
                                ' Looks for the pay history row whose start date equals this
                                ' line's effective date and changes only what the line supplied.
                                ' Salaried changes for Y or N, salary and rate change when above
                                ' 0, and the frequency is always written. A failed save stops the
                                ' search without marking the history as updated.
                                For Each vobjPayHistory In vobjPayHistorys.CollectionObj
                                    If vobjPayHistory.StartDate = vdtmEffectiveDate Then
                                        If vstrSalaried = "Y" Then
                                            vobjPayHistory.Salaried = True
                                        ElseIf vstrSalaried = "N" Then
                                            vobjPayHistory.Salaried = False
                                        End If
                                        If vsngCurSalary > 0 Then
                                            vobjPayHistory.Salary = vsngCurSalary
                                        End If
                                        vobjPayHistory.StartDate = vdtmEffectiveDate
                                        If vsngPayRate > 0 Then
                                            vobjPayHistory.PayRate = vsngPayRate
                                        End If
                                        vobjPayHistory.FKPayFrequency = vlngFKPayFrequency
                                        ' When standard hours are above 0, a salaried row's rate
                                        ' is recomputed from salary divided by hours, which
                                        ' replaces any imported rate. Example: a salary of 26000
                                        ' over 37.5 hours gives 693.33 recurring, which passes
                                        ' through FormatString and CDbl before it is stored.
                                        If vsngStdHours > 0 Then
                                            vobjPayHistory.StdHours = vsngStdHours
                                            If vobjPayHistory.Salaried Then
                                                vobjPayHistory.PayRate = CDbl(FormatString(CStr(vobjPayHistory.Salary / vobjPayHistory.StdHours), "################0.00"))
                                            End If
                                        End If
                                        If gobjRALTAVO.TorteTecUpdateEntity("PayHistory", vobjPayHistory) = False Then
                                            Exit For
                                        End If
                                        vblnPayHistoryUpdated = True
                                        Exit For
                                    End If
                                Next

                                vobjP46Declarations = New clsP46Declarations
                                ' InsertP46Declaration creates a declaration when the select for
                                ' this employee reports False.
                                If gobjRALTAVO.TorteTecSelectEntityByFK("P46Declaration", "Employee", vobjEmployee.PKEmployee, vobjP46Declarations, "") = False Then
                                    InsertP46Declaration(vobjEmployee.PKEmployee, vobjCompany)
                                End If

                                If vblnPayHistoryUpdated = False Then
                                    ' VB evaluates And before Or, so a new pay history row is
                                    ' inserted when the frequency differs from the employee's, or
                                    ' a salary was given, or both a rate and hours were given.
                                    ' Example: a rate of 10 with 0 hours, no salary and an
                                    ' unchanged frequency inserts nothing.
                                    If (vlngFKPayFrequency <> vobjEmployee.FKLUPayFrequency) Or ((vsngCurSalary <> 0) Or (vsngPayRate <> 0) And (vsngStdHours <> 0)) Then
                                        InsertPayHistory(vsngCurSalary, vsngPayRate, vsngStdHours, vdtmEffectiveDate, vobjEmployees.Item(vobjEmployees.Count).PKEmployee, vstrSalaried, vobjEmployees.Item(vobjEmployees.Count).CalculationType, vlngFKPayFrequency)
                                    End If
                                End If
                            End If
                        End If

                        ' For an existing employee with a positive P45 gross pay, the first stored
                        ' PreviousEmployment row is reused for an update; otherwise a new one is
                        ' prepared for insert. vblnIsP45DataThere is reused here to mean insert.
                        If vsngP45GrossPay > 0 Then
                            vobjPreviousEmployments = New clsPreviousEmployments
                            If gobjRALTAVO.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", vobjEmployee.PKEmployee, vobjPreviousEmployments, "") = True AndAlso vobjPreviousEmployments.Count > 0 Then
                                vobjPreviousEmployment = vobjPreviousEmployments.Item(1)
                                vblnIsP45DataThere = False
                            Else
                                vobjPreviousEmployment = New clsPreviousEmployment
                                vblnIsP45DataThere = True
                            End If
                        End If

                        If vsngP45GrossPay > 0 Then
                            With vobjPreviousEmployment
                                .FKEmployee = vobjEmployee.PKEmployee
                                .P45Tax = vsngP45Tax
                                .P11Tax = vsngP45Tax
                                .P45GP = vsngP45GrossPay
                                ' With a cached (None) key and no district code, only the district
                                ' of the loaded row is set. Otherwise every district is scanned
                                ' without stopping, so the last one matching the code wins, and a
                                ' (None) district seen during the scan is recorded as the
                                ' fallback.
                                If vlngFKTaxDistrict > 0 And vstrTaxDis.Length = 0 Then
                                    If vobjPreviousEmployments.Count > 0 And vstrTaxDis.Length = 0 Then
                                        vobjPreviousEmployments.Item(1).FKTaxDistrict = vlngFKTaxDistrict
                                    End If
                                Else
                                    vobjTaxDistricts = New clsTaxDistricts
                                    If gobjRALTAVO.TorteTecSelectEntities("TaxDistrict", 2, vobjTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) = True Then
                                        For Each vobjTaxDistrict In vobjTaxDistricts.CollectionObj
                                            If vobjTaxDistrict.TaxDistrict = vstrTaxDis Then
                                                .FKTaxDistrict = vobjTaxDistrict.PKTaxDistrict
                                            ElseIf vobjTaxDistrict.Description = "(None)" Then
                                                vlngFKTaxDistrict = vobjTaxDistrict.PKTaxDistrict
                                            End If
                                        Next
                                    End If
                                    If .FKTaxDistrict < 1 Then
                                        .FKTaxDistrict = vlngFKTaxDistrict
                                    End If
                                End If
                                If IsDate(vdatRehiredate) Then
                                    .DateLeft = vdatRehiredate
                                End If
                                .TaxCode = vstrNewTaxCode2
                                .CumulativeTaxBasis = vblnChildB
                                .StudentLoan = vblnStudentLoan
                                .TaxRef = vStrRef
                                .Weekly = vblnMonth1
                                .NoPayUntilApril = vblnNOPAY
                                .LastPayPeriod = vlngLastpayPeriod
                            End With
                            If vblnIsP45DataThere = False Then
                                vblnPreviousEmploymentSaved = gobjRALTAVO.TorteTecUpdateEntity("PreviousEmployment", vobjPreviousEmployment)
                            Else
                                vblnPreviousEmploymentSaved = gobjRALTAVO.TorteTecInsertEntity("PreviousEmployment", vobjPreviousEmployment, -1)
                            End If
                        End If
                    End If

                ElseIf vblnCreateExtract = False Then

                    ' A blocked line that column 1 did not already count is counted here. It is
                    ' described in rstrMsg by staff number, or by surname when the staff number is
                    ' blank or missing.
                    vlngNoEmployeeFailed = vlngNoEmployeeFailed + 1

                    If vobjEmployee Is Nothing Then
                        vstrEmployeeAccurate = ""
                        vstrEmployeeNoAccurate = ""
                        rstrMsg = rstrMsg & " Invalid Employee. " & vstrFilterOption

                    ElseIf vobjEmployee.StaffNo Is Nothing Then

                        vstrEmployeeAccurate = ""
                        vstrEmployeeNoAccurate = ""

                        If vobjEmployee.Surname Is Nothing Then
                            rstrMsg = rstrMsg & " Invalid Employee. " & vstrFilterOption
                        Else
                            rstrMsg = rstrMsg & " " & "Invalid Employee. Surname: " & vobjEmployee.Surname & ". " & vstrFilterOption
                        End If

                    Else
                        If Not vobjEmployee.StaffNo.Trim() = "" Then
                            rstrMsg = rstrMsg & " " & "Invalid Employee. Staff Number: " & vobjEmployee.StaffNo & ". " & vstrFilterOption
                        Else
                            rstrMsg = rstrMsg & " " & "Invalid Employee. Surname: " & vobjEmployee.Surname & ". " & vstrFilterOption
                        End If
                        vstrEmployeeAccurate = vobjEmployee.Surname & " " & vobjEmployee.Forenames
                        vstrEmployeeNoAccurate = vobjEmployee.StaffNo
                    End If

                    rstrMsg = Left(rstrMsg & " " & vstrFilterOption, 255)
                    vstrFilterOption = ""

                End If
                '/////////////////////////////////////////////////////////////////////////////////////////////////////////
                'resets variables that we dont want importer to carry from previous employee into the new Employee
                '/////////////////////////////////////////////////////////////////////////////////////////////////////////
                vstrValue = vstrCSVLine
                ' Pay and previous-employment values are cleared so the next line starts from
                ' zero. vlngFKTaxDistrict, vstrPayFrequency, vlngFKPayFrequency and the bank
                ' fields keep their values.
                vsngPayRate = 0
                vstrSalaried = ""
                vsngCurSalary = 0
                vdtmEffectiveDate = vdtmNullDate
                vsngStdHours = 0
                vblnPayHistoryUpdated = False
                vstrTaxDis = ""
                vdatRehiredate = vdtmNullDate
                vstrNewTaxCode2 = ""
                vblnChildB = False
                vblnStudentLoan = False
                vStrRef = ""
                vblnMonth1 = False
                vblnNOPAY = False
                vlngLastpayPeriod = 0
                ' Appends any message text still held in vstrFilterOption for the line, again
                ' capped at 255 characters.
                rstrMsg = Left(rstrMsg & " " & vstrFilterOption, 255)
            End While

        End With

        ' Only the last line's vblnErrorFound decides the result, because the flag is cleared for
        ' each line, and earlier failures appear only in rstrMsg. Text that is empty or holds only
        ' a header returns True.
        Return Not vblnErrorFound

PROC_ERR:
        ' Errors whose source is TALMEVIK1516 are relabelled with this method's name. Every
        ' error is then raised again to the caller.
        If UCase(Err.Source) = "TALMEVIK1516" Then
            Err.Source = "clsImportFromTempCompany.CSVEmployeeImportSimplicity"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

End Class
