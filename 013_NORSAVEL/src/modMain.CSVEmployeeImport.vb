' Reads a comma-separated staff file row by row and turns each data row into an insert or an
' update of an employee record. Alongside the employee it can also write the bank account, pay
' history, P46 declaration, previous-employment (P45) record and, for new starters, an
' auto-enrolment pension membership. Control runs through three nested loops: over the chosen
' companies, over the data rows of the file, and over the 108 column positions of a row, where a
' Select Case applies each column's text to the employee object held in lclsEmp. The column
' handlers set row flags such as lblnError, lblnCreate and lblnAnomaly, and the code after the
' column loop reads them to decide between saving the row and writing an anomaly record. The
' handlers depend on their order, because later columns read values that earlier ones wrote. At
' the end the totals go to the supplied label, the source file is copied to a time-stamped name
' and deleted, and a report starts when any row was counted invalid.
Option Strict Off
Option Explicit On
Imports System.IO
Imports VELRERIX
Imports EvlaLio
Imports GalneRen.Generic.Constants

Partial Module modMain

    ''' <summary>
    ''' Imports an employee file, one employee per row after a header row. An employee whose staff
    ''' number is not found for the company is created; one that is found is updated. With
    ''' vblnCompRef, column 61 of each row picks the company. Otherwise the current company is used,
    ''' or every company when the configuration searches all companies. vblnGalralia makes several
    ''' columns take fixed values or a different meaning. The result is the success flag of the last
    ''' business call. A missing file or a handled file-access error returns False.
    ''' </summary>
    Public Function CSVEmployeeImport(ByVal vstrFilePath As String, ByRef rprgEmployeeImport As ProgressBar, ByRef rlblInfo As Label, ByVal vblnCompRef As Boolean, ByVal vblnGalralia As Boolean, ByVal vblnP45CheckUsePreBudgetTaxRates As Boolean, Optional ByVal vblnPurgeAnomalies As Boolean = True) As Boolean
        Dim lblnDirectorZero As Boolean
        Dim lblnAnomaly As Boolean
        ' True when the column 1 step found no employee with the row's staff number in the loaded
        ' employee list. Later columns read it to choose between filling a create default for a
        ' blank field and leaving the stored value alone. After the column loop it also picks
        ' between the insert path and the update path.
        Dim lblnCreate As Boolean
        Dim lblnEmployeeCheck As Boolean
        Dim lblnBankCreated As Boolean
        ' Marks that an anomaly record for the current row has already been written by one of the
        ' company-reference checks. The invalid-row branch after the column loop reads it so that
        ' it neither writes a second record nor counts the row twice. It is cleared at the start
        ' of the column 1 step.
        Dim lblnAnomalyInserted As Boolean
        Dim lblnDateErrors As Boolean
        Dim lblnPayHistoryUpdated As Boolean
        Dim lblnFound As Boolean
        Dim lblnPreviousEmploymentSaved As Boolean
        Dim lblnInsertPreviousEmployment As Boolean
        Dim lblnSearchAllCompanies As Boolean
        Dim lblnFirstLine As Boolean

        Dim ldtmPayDate As Date
        Dim ldtmPRPStart As Date
        Dim ldtmPRPEnd As Date
        Dim ldtmPostponementDate As Date

        Dim ldblP11Tax As Double
        Dim ldblPayRate As Double
        Dim ldblSalary As Double
        Dim ldblStdHours As Double
        Dim ldblP45GP As Double
        Dim ldblP45Tax As Double

        Dim lintLineCount As Integer
        Dim lintEmployeesCreated As Integer
        Dim lintEmployeesInvalidCount As Integer
        Dim lintEmployeesUpdated As Integer
        ' Counts the rows where column 47 or column 64 replaced the file value with a default. The
        ' code here only increments it.
        Dim llngDefaultedCount As Long
        Dim lintPRPDefinition As Integer
        Dim lintFKDivision As Integer
        Dim lintFKEmployee As Integer
        Dim lintFKLocation As Integer
        Dim lintFKLUTitle As Integer
        Dim lintFKLUTitleMale As Integer
        ' Key of the title spelled exactly "Mrs", found during the per-company title scan. Column
        ' 6 uses it to switch a new female employee whose title is "Mr", including the "Mr" that
        ' column 2 fills in for a blank title.
        Dim lintFKLUTitleFemale As Integer
        Dim lintFKLUVPDBName As Integer
        ' Key of the tax district described "(None)". Once it has been found it is kept for the
        ' rest of the import, across rows and companies, so later previous-employment records
        ' reuse it without scanning the district list again.
        Dim llngFKTaxDistrict As Long
        Dim lintFKDepartment As Integer
        Dim lintLUBankID As Integer
        Dim lintFKNICode As Integer
        Dim lintNewFKNICode As Integer
        Dim lintFKLUPayFrequency As Integer
        Dim lintFKLUPaymentMethod As Integer
        Dim lintFKLUPayrollStatus As Integer
        Dim llngAEPensionFund As Long
        Dim llngPurgedCount As Long
        Dim lintPKLUBank As Integer
        Dim lintCompanyCount As Integer
        Dim lintColumn As Integer
        Dim lintCharIndex As Integer
        ' Number of comma-separated tokens counted in the current row. Columns 71 onwards test it
        ' so that a column missing from a shorter row is not applied as though the file had given
        ' a blank value.
        Dim llngColumnCount As Long
        Dim llngPayFrequency As Long
        Dim llngWeekMonthNo As Long
        Dim lintFKBankAccount As Integer
        Dim lintPos As Integer

        Dim lclsLUTitle As clsLUTitle
        Dim lclsP46Declaration As clsP46Declaration
        Dim lclsPayHist As clsPayHistory
        Dim lclsPensionFund As clsPensionFund
        Dim lclsTaxDistrict As clsTaxDistrict
        Dim lclsTaxDistricts As clsTaxDistricts
        Dim lclsNewBankAccount As clsBankAccount
        Dim lclsEmployeePension As clsEmployeePensionFund
        Dim lcolLuPensionTypes As clsLUPensionSchemeTypes
        Dim lclsPensionFunds As clsPensionFunds
        Dim lclsReportValues As clsReportValues
        Dim lobjPensionType As Object
        Dim lobjReader As StreamReader

        Dim lstrCompName As String
        Dim lstrFirstChar As String
        Dim lstrInputLine As String
        Dim lstrMessage As String
        Dim lstrToken As String

        Dim lstrText As String = ""
        Dim lclsEmp As clsEmployee = New clsEmployee()
        Dim lclsEmployees As clsEmployees = New clsEmployees()
        Dim lclsEmpFromCoys As clsEmployeesForCompanys = New clsEmployeesForCompanys()
        Dim lclsLUTitles As clsLUTitles = New clsLUTitles()
        Dim lclsLUTitlesForGender As clsLUTitles = New clsLUTitles()
        ' Latest anomaly message of the row. Column handlers overwrite it rather than add to it,
        ' and it is cleared only after it has been written to an anomaly record. When several
        ' columns of one row raise notes, only the last message set survives to be reported.
        Dim lstrAnomalyDetail As String = ""
        ' Holds the single-letter P46 option from column 71. After the row, "C" forces the BR tax
        ' code on a non-cumulative basis. For a new employee, a non-empty option builds the P46
        ' declaration from its value; otherwise a default declaration is inserted.
        Dim lstrP46 As String = ""

        'Declare clases for lookup collections
        Dim lclsLUNICodes As clsLUNICodes = New clsLUNICodes()
        Dim lclsLUPaymentMethods As clsLUPaymentMethods = New clsLUPaymentMethods()
        Dim lclsLUPayrollStatuss As clsLUPayrollStatuss = New clsLUPayrollStatuss()
        Dim lclsLUPayFrequencys As clsLUPayFrequencys = New clsLUPayFrequencys()
        Dim lclsDepartments As clsDepartments = New clsDepartments()
        Dim lclsBankAccounts As clsBankAccounts = New clsBankAccounts()
        Dim lclsLUBanks As clsLUBanks = New clsLUBanks()
        Dim lclsSelectedLUBanks As clsLUBanks = New clsLUBanks()
        Dim lstrBankName As String = ""
        Dim lstrBankSortCode As String = ""
        Dim lstrBankBranch As String = ""
        Dim lstrBankAccountNumber As String = ""
        Dim lstrBankAccountName As String = ""
        Dim lstrBSocRollNo As String = ""
        Dim lstrBOBSAutopayNo As String = ""
        Dim lobjLUBank As clsLUBank = New clsLUBank()
        Dim lclsBankAccount As clsBankAccounts = New clsBankAccounts()
        ' Pay frequency name that column 49 derives from a letter or takes as typed. It is not
        ' cleared between rows. Column 28, which runs before column 49, and the new-employee
        ' postponement step therefore read whatever the latest column 49 left in it.
        Dim lstrPayFrequency As String = ""
        Dim lstrPayMethod As String = ""
        Dim lclsDivs As clsDivisions = New clsDivisions()
        Dim lclsLocations As clsLocations = New clsLocations()
        Dim lclsEmployer As VELRERIX.clsCompany = New VELRERIX.clsCompany()
        Dim lclsCompanys As clsCompanys = New clsCompanys()
        Dim lstrFilePath As String = ""
        Dim lstrNewFileName As String = ""
        Dim lstrFolder As String = ""
        Dim lstrFileName As String = ""
        Dim lstrNewStaffNo As String = ""
        Dim lstrOldStaffNo As String = ""
        Dim lstrSalaried As String = ""
        Dim lclsPayHistorys As clsPayHistorys = New clsPayHistorys()
        Dim lstrClientRefNo As String = ""
        ' Company reference of the previous row. In company-reference mode, the company and its
        ' lookup lists are fetched again only when the reference changes. Example: references A,
        ' A, B on consecutive rows cause two company searches, not three.
        Dim lstrLastClientRefNo As String = ""
        ' Set only in company-reference mode, to the label text shown before the import. The final
        ' totals are appended to it, so in the other modes the totals replace the label text.
        Dim lstrInfoText As String = ""
        Dim lstrEmployeeData As String = ""
        Dim lstrForenames As String = ""
        Dim lclsP46Declarations As clsP46Declarations = New clsP46Declarations()
        Dim lstrErrorDetails As String = ""
        Dim lstrPeName As String = ""
        Dim lstrStaffNo As String = ""
        Dim lclsPreviousEMployment As clsPreviousEmployment = New clsPreviousEmployment()
        Dim lobjPreviousEmployments As clsPreviousEmployments = New clsPreviousEmployments()
        ' Set by column 56 when the file leaves the new tax code empty while a new tax code is
        ' already stored. Column 58 then leaves the stored effective date unchanged.
        Dim lblnNewTaxCodeBlank As Boolean = False
        Dim lblnPayDateDefaulted As Boolean = False
        Dim lstrTaxDistrict As String = ""
        Dim ldtmDateLeft As Date = #1/1/1800#
        Dim lstrP45TaxCode As String = ""
        Dim lblnP45Cumulative As Boolean = False
        Dim lstrP45TaxRef As String = ""
        Dim lblnP45Weekly As Boolean = False
        Dim lblnNoPayUntilApril As Boolean = False
        Dim llngLastPayPeriod As Long = 0
        Dim lblnP45StudentLoan As Boolean = False
        ' P45 pay frequency text, kept apart from lstrPayFrequency. Column 84 sets it to "Weekly"
        ' or "Monthly". Column 86 uses it to reject a monthly last pay period above 12, and
        ' P45Check receives it. It is reset to "Monthly" at the start of each row.
        Dim lstrPayfreq As String = "Monthly"
        Dim lclsAEGroups As clsAEGroups = New clsAEGroups()
        Dim lclsPaymentSources As clsPaymentSources = New clsPaymentSources()
        Dim lstrNIChangeMessage As String = ""
        Dim lclsPay As BRASAVEL.clsPay = New BRASAVEL.clsPay()
        Dim lclsCompany As BRASAVEL.clsCompany = New BRASAVEL.clsCompany()
        ' Trimmed column 12 text of the row. Column 73 reads it to tell whether the file gave a
        ' postcode before it clears the stored postcode for a foreign address.
        Dim lstrPostcode As String = ""
        ' Set only when a company is found through its reference in column 61, and then passed to
        ' GetPayReferencePeriod for new employees. In the other modes it stays 0.
        Dim lintPKCompany As Integer = 0

        ' From here on, any runtime error goes to ErrorHandler and ends the whole import. This
        ' includes the conversion errors that CDate, CDbl, CInt or CLng raise on bad column text.
        ' Rows already saved stay saved, and the error is raised again to the caller unless it is
        ' number 57.
        On Error GoTo ErrorHandler

        Dim lcolInvalidData As Collection = New Collection()
        Dim ldtmToday As Date = Today
        Dim lblnSuccess As Boolean = True
        ' Row-level flag that stops the row from being saved. Column handlers set it on hard
        ' failures, while truncations and similar notes set only lblnAnomaly. It is reset at the
        ' start of each row.
        Dim lblnError As Boolean = False

        ' The purge runs before the file check, so it happens even when the file turns out to be
        ' missing. Later calls overwrite its success value, so a failed purge does not stop the
        ' import.
        If vblnPurgeAnomalies Then
            lblnSuccess = gobjVELRERIX.TorteTecPurgeAnomalies(CInt(gobjGlobalData.CurrentUser.PKUser), llngPurgedCount)
        End If

        Cursor.Current = Cursors.WaitCursor

        ' Dir returns an empty string when no normal file matches the path. Leaving here without
        ' assigning the function result returns False, after the cursor has been put back.
        If Len(Dir(vstrFilePath, FileAttribute.Normal)) = 0 Then
            Cursor.Current = Cursors.Arrow
            lstrMessage = "Employee CSV file does not exist."
            modGeneric.DisplayWarningMessage(lstrMessage)
            Exit Function
        End If

        lblnSearchAllCompanies = gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee
        lclsCompanys = New clsCompanys()

        ' Builds the list of companies that the outer loop walks. In reference mode and in
        ' current-company mode it holds one entry copied from the current company; in reference
        ' mode the row loop replaces that company from column 61. In search-all mode every company
        ' that TorteTecSelectCompanies returns is processed in turn.
        If vblnCompRef Then
            lclsEmployer = lclsCompanys.Add("")
            lblnSuccess = gobjVELRERIX.CopyTableObjectValues("Company", gobjGlobalData.CurrentCompany, lclsEmployer)
            lintCompanyCount = 1
            lstrInfoText = rlblInfo.Text & vbCrLf
        Else
            If lblnSearchAllCompanies Then
                lblnSuccess = gobjVELRERIX.TorteTecSelectCompanies(lclsCompanys)
            Else
                lclsEmployer = lclsCompanys.Add("")
                lblnSuccess = gobjVELRERIX.CopyTableObjectValues("Company", gobjGlobalData.CurrentCompany, lclsEmployer)
            End If
        End If

        ' Opening and closing the file at once makes a file that cannot be opened fail before any
        ' company or row has been processed. The failure then goes straight to ErrorHandler.
        lobjReader = File.OpenText(vstrFilePath)
        lobjReader.Close()
        lobjReader.Dispose()
        lobjReader = Nothing

        ' The whole file is read and applied once for each company in the list. In search-all mode
        ' a row whose staff number is not in a company's employee list is created as a new
        ' employee of that company, and a row found in several companies updates each of them.
        For Each lclsEmployer In lclsCompanys.CollectionObj
            ' The title list is read again on each company pass. The inner loop keeps the keys of
            ' the titles spelled exactly "Mr" and "Mrs".
            modLookUps.SelectLUTitleRecords(lclsLUTitles)
            For Each lclsLUTitle In lclsLUTitles.CollectionObj
                If lclsLUTitle.Title = "Mr" Then
                    lintFKLUTitleMale = lclsLUTitle.PKLUTitle
                ElseIf lclsLUTitle.Title = "Mrs" Then
                    lintFKLUTitleFemale = lclsLUTitle.PKLUTitle
                End If
            Next

            ' These calls take no company key, so the same lookup lists are reloaded on every
            ' company pass. They feed the lookups for NI letters, banks, payment methods, payroll
            ' statuses and pay frequencies that the column handlers use.
            modLookUps.SelectLUNICodeRecords(lclsLUNICodes)
            modLookUps.SelectLUBankRecords(lclsLUBanks)
            modLookUps.SelectLUPaymentMethodRecords(lclsLUPaymentMethods)
            modLookUps.SelectLUPayrollStatusRecords(lclsLUPayrollStatuss)
            modLookUps.SelectLUPayFrequencyRecords(lclsLUPayFrequencys)
            modLookUps.SelectAEGroups(lclsAEGroups)
            modLookUps.SelectPaymentSources(lclsPaymentSources)

            ' Outside reference mode, this is where the company's employee list, bank accounts,
            ' departments, divisions and locations are loaded, once per company. In reference mode
            ' the same calls run inside the row loop whenever the reference changes. The employee
            ' list is what column 1 searches to choose between update and create.
            If Not vblnCompRef Then
                lclsEmpFromCoys = New clsEmployeesForCompanys()
                lblnSuccess = gobjVELRERIX.TorteTecSelectEmployeesForCompany(CInt(lclsEmployer.PKCompany), True, lclsEmpFromCoys, 0, 2, True, -1, -1, "", 0, -1, 0, -1, 0, -1, 0, 0, 0)
                modLookUps.SelectBankAccountforCompanyRecords(lclsBankAccounts, CInt(lclsEmployer.PKCompany))
                modLookUps.SelectDepartmentRecordsByCompany(lclsDepartments, CInt(lclsEmployer.PKCompany))
                modLookUps.SelectDivisionRecordsforCompany(lclsDivs, CInt(lclsEmployer.PKCompany))
                modLookUps.SelectLocationRecordsforCompany(lclsLocations, CInt(lclsEmployer.PKCompany))
            End If

            ' A first pass counts the lines, header included, to size the progress bar. The bar
            ' then advances by one for each row processed.
            lobjReader = File.OpenText(vstrFilePath)
            Do While Not lobjReader.EndOfStream
                lstrInputLine = lobjReader.ReadLine()
                lintLineCount = lintLineCount + 1
            Loop

            With rprgEmployeeImport
                .Minimum = 0
                .Maximum = lintLineCount
                .Value = 0
                .Visible = True
            End With

            lobjReader.Close()
            lobjReader.Dispose()
            lobjReader = Nothing

            ' This reader stays open for the rest of this company's pass and is closed after the
            ' row loop.
            lobjReader = File.OpenText(vstrFilePath)
            With lobjReader
                lblnFirstLine = True
                ' Per-row state is reset here: the P45 figures, the insert-previous-employment
                ' flag, the row error flag, the P46 option and the previous employment columns 78
                ' to 86. Pay rate, salary, pay date, hours and the salaried flag are reset at the
                ' end of the row instead.
                Do While Not lobjReader.EndOfStream
                    ldblP45GP = 0
                    ldblP45Tax = 0
                    lblnInsertPreviousEmployment = False
                    lblnError = False
                    lstrP46 = ""
                    lstrTaxDistrict = ""
                    ldtmDateLeft = #1/1/1800#
                    lstrP45TaxCode = ""
                    lblnP45Cumulative = False
                    lblnP45StudentLoan = False
                    lstrP45TaxRef = ""
                    lblnP45Weekly = False
                    lstrPayfreq = "Monthly"
                    lblnNoPayUntilApril = False
                    llngLastPayPeriod = 0

                    ' The first line read in a pass is the header and is discarded. The first data
                    ' line is read straight after it when the file has more lines.
                    If lblnFirstLine Then
                        lblnFirstLine = False
                        lstrInputLine = lobjReader.ReadLine()
                        If Not lobjReader.EndOfStream Then
                            lstrInputLine = lobjReader.ReadLine()
                        End If
                    Else
                        lstrInputLine = lobjReader.ReadLine()
                    End If

                    ' In reference mode the row is first split with GetNextStr to reach column 61,
                    ' because the company must be known before the column 1 step decides between
                    ' update and create. Columns 1, 3, 4 and 5 are also collected here to name the
                    ' employee in messages.
                    If vblnCompRef Then
                        lstrText = lstrInputLine
                        lstrClientRefNo = ""
                        For lintColumn = 1 To 108
                            lstrToken = modGeneric.GetNextStr(lstrText, ",")
                            If lintColumn = 61 Then
                                lstrClientRefNo = lstrToken
                                ' An empty reference is logged and counted at once under "Unknown
                                ' Company". The field loop below is then skipped for the row,
                                ' because it does not run when vblnCompRef is set and the reference
                                ' is empty.
                                If lstrClientRefNo = "" Then
                                    ' Column 61 comes after columns 1, 3 and 4, so
                                    ' lstrEmployeeData already holds the staff number, surname and
                                    ' forenames for this message. Example: a row starting
                                    ' "E1,Mr,Smith,John" gives "E1 Smith, John".
                                    lstrAnomalyDetail = "*********** Employee " & lstrEmployeeData & " - Company Ref Number not provided"
                                    lstrEmployeeData = ""
                                    lblnError = True
                                    lblnAnomaly = True
                                    If lclsEmp Is Nothing Then
                                        lstrPeName = ""
                                        lstrStaffNo = ""
                                    End If
                                    lblnSuccess = InsertReportPayAnomalyRecord(lstrPeName, lstrStaffNo, lstrAnomalyDetail, "Unknown Company", "", "")
                                    lintEmployeesInvalidCount += 1
                                    lstrAnomalyDetail = ""
                                    lblnAnomalyInserted = True
                                End If
                            ElseIf lintColumn = 1 Then
                                lstrEmployeeData = lstrToken
                            ElseIf lintColumn = 3 Then
                                lstrEmployeeData = lstrEmployeeData & " " & lstrToken
                            ElseIf lintColumn = 4 Then
                                lstrEmployeeData = lstrEmployeeData & ", " & lstrToken
                                lstrForenames = lstrToken
                            ElseIf lintColumn = 5 Then
                                lstrForenames = lstrForenames & " " & lstrToken
                            End If
                        Next

                        ' The search is repeated only when the reference differs from the previous
                        ' row's. lclsCompanys is replaced by a new empty collection before the
                        ' search, so a failed search leaves it empty. Later rows with the same
                        ' failed reference find it still empty, and the check below turns that
                        ' into a row error. A successful search takes the first match and reloads
                        ' the employee and lookup lists for that company.
                        If lstrLastClientRefNo <> lstrClientRefNo Then
                            lclsCompanys = New clsCompanys()
                            If gobjVELRERIX.TorteTecSelectCompanyforClientCodeSearch(lclsCompanys, CInt(gobjGlobalData.CurrentUser.PKUser), 8, 1, lstrClientRefNo) Then
                                lclsEmployer = lclsCompanys(1)
                                lintPKCompany = CInt(lclsEmployer.PKCompany)
                                lclsEmpFromCoys = New clsEmployeesForCompanys()
                                lblnSuccess = gobjVELRERIX.TorteTecSelectEmployeesForCompany(CInt(lclsEmployer.PKCompany), True, lclsEmpFromCoys, 0, 2, True, -1, -1, "", 0, -1, 0, -1, 0, -1, 0, 0, 0)
                                modLookUps.SelectBankAccountforCompanyRecords(lclsBankAccounts, CInt(lclsEmployer.PKCompany))
                                modLookUps.SelectDepartmentRecordsByCompany(lclsDepartments, CInt(lclsEmployer.PKCompany))
                                modLookUps.SelectDivisionRecordsforCompany(lclsDivs, CInt(lclsEmployer.PKCompany))
                                modLookUps.SelectLocationRecordsforCompany(lclsLocations, CInt(lclsEmployer.PKCompany))
                            End If
                        End If
                        lstrLastClientRefNo = lstrClientRefNo
                    End If

                    ' Counts the row's tokens for the column 71+ guards. One token is taken before
                    ' the loop and one is added after it. For three tokens "a,b,c", the loop adds
                    ' 2 and the final step gives 3.
                    lstrText = lstrInputLine
                    llngColumnCount = 0
                    lstrToken = modGeneric.GetNextStr(lstrText, ",")
                    Do While lstrText <> ""
                        lstrToken = modGeneric.GetNextStr(lstrText, ",")
                        llngColumnCount = llngColumnCount + 1
                    Loop
                    llngColumnCount = llngColumnCount + 1

                    ' A company that was not found becomes a row error here. The anomaly record
                    ' itself is written in the column 1 step, which logs it under "Unknown
                    ' Company" and leaves the column loop at once.
                    If vblnCompRef Then
                        If lclsCompanys Is Nothing Then
                            lblnError = True
                            lblnAnomaly = True
                            lstrAnomalyDetail = "Employee's Company Ref Number: " & lstrClientRefNo & " can not be found."
                        ElseIf lclsCompanys.Count = 0 Then
                            lblnError = True
                            lblnAnomaly = True
                            lstrAnomalyDetail = "Employee's Company Ref Number: " & lstrClientRefNo & " can not be found."
                        End If
                    End If

                    If Not (Len(lstrClientRefNo) = 0 And vblnCompRef) Then
                        For lintColumn = 1 To 108
                            ' lblnAnomaly is cleared for every column, so after the loop it
                            ' reflects only the last column handled. lblnError keeps any error
                            ' from anywhere in the row.
                            lblnAnomaly = False
                            lstrText = ""
                            ' The column handlers read lstrInputLine directly rather than the
                            ' GetNextStr tokens. Each pass takes the text up to the next comma,
                            ' and the line is shortened after the column. Once the line is used
                            ' up, the remaining columns see empty text.
                            lstrFirstChar = Left(lstrInputLine, 1)
                            lintPos = InStr(1, lstrInputLine, ",")
                            If lintPos > 0 Then
                                lstrText = Left(lstrInputLine, lintPos - 1)
                            Else
                                lstrText = lstrInputLine
                            End If

                            ' A field that starts with a quote runs to the next quote, so commas
                            ' inside it are kept. Example: for "Smith, J",42 the field becomes
                            ' Smith, J and lintPos moves to the comma after the closing quote,
                            ' leaving 42 for the next column. If no closing quote follows, lintPos
                            ' becomes 0 and the rest of the line is dropped after this column.
                            If lstrFirstChar = """" Then
                                If lintPos <> 0 Then
                                    lintPos = InStr(2, lstrInputLine, """")
                                    If lintPos > 0 Then
                                        lstrText = Left(lstrInputLine, lintPos)
                                        lintPos = lintPos + 1
                                    End If
                                End If
                                ' Every quote character is removed from the field. A doubled quote
                                ' inside a field therefore disappears rather than becoming a
                                ' single quote.
                                lstrText = Replace(lstrText, """", "")
                            End If

                            If lintColumn = 1 Then
                                lstrText = Trim(lstrText)
                                lblnAnomalyInserted = False
                                ' In reference mode, a row whose company could not be found is
                                ' logged under "Unknown Company" and counted invalid here. Exit
                                ' For then skips every other column. Because lblnAnomalyInserted
                                ' is set, the invalid-row branch after the loop does not log or
                                ' count the row again.
                                If lblnError And vblnCompRef Then
                                    lintEmployeesInvalidCount += 1
                                    If lclsEmp Is Nothing Then
                                        lstrPeName = ""
                                        lstrStaffNo = ""
                                    Else
                                        lstrPeName = lclsEmp.Surname & " " & lclsEmp.Forenames
                                        lstrStaffNo = lclsEmp.StaffNo
                                    End If
                                    lstrAnomalyDetail = "Employee " & lstrEmployeeData & " - Company Ref Number: " & lstrClientRefNo & " could not be found."
                                    lblnSuccess = InsertReportPayAnomalyRecord("", "", lstrAnomalyDetail, "Unknown Company", "", "")
                                    lstrAnomalyDetail = ""
                                    lblnAnomalyInserted = True
                                    Exit For
                                End If

                                ' The employee counts as found when the lookup reports a match or
                                ' when it sets a positive employee key.
                                lblnFound = modLookUps.IdentifyEmployeeRecordByStaffNo(lstrText, lclsEmpFromCoys, lintFKEmployee, lblnEmployeeCheck)
                                If lintFKEmployee > 0 Then
                                    lblnFound = True
                                End If

                                ' On a match the full employee record is read again by its key, so
                                ' the row starts from the stored values. Most column handlers then
                                ' change a field only when the file gives non-blank text for it.
                                If lblnFound Then
                                    lblnCreate = False
                                    lclsEmployees = New clsEmployees()
                                    If gobjVELRERIX.TorteTecSelectEntity("Employee", lintFKEmployee, lclsEmployees) Then
                                        lclsEmp = lclsEmployees(1)
                                    End If
                                Else
                                    ' A new employee starts with #1/1/1800# in its date fields,
                                    ' which this import uses as the not-set date. Its company
                                    ' comes from the current employer. The division, location and
                                    ' department are set from looking up an empty name for that
                                    ' company, and the VP database name key is set only when its
                                    ' lookup succeeds.
                                    lclsEmp = New clsEmployee()
                                    With lclsEmp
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
                                        .P45EnteredDate = #1/1/1800#
                                        .ApprenticeshipEndDate = #1/1/1800#
                                        .WorkerPostponeDate = #1/1/1800#
                                        .JobholderOptOut = #1/1/1800#
                                        .OptInEnrolment = #1/1/1800#
                                        .EmpPostponementEndDate = #1/1/1800#
                                        .DateEmpLastOptedOut = #1/1/1800#
                                        .DateEmpCeasedContribs = #1/1/1800#
                                        .EJPostponementDate = #1/1/1800#
                                        .ContractualEnrolment = #1/1/1800#
                                        .AESchemeJoinDate = #1/1/1800#
                                        .AEEmployeeEligibleDate = #1/1/1800#
                                        .CategorisationDate = #1/1/1800#
                                        .NoPostponement = False
                                        .EffectiveDateOfCurrentTaxCode = #1/1/1800#
                                        .P45EnteredDate = #1/1/1800#
                                        .AssessAfterOptIn = #1/1/1800#
                                        .ContractualEnrolment = #1/1/1800#
                                        .ApprenticeshipEndDate = #1/1/1800#
                                        .LongTermSicknessenddate = #1/1/1800#
                                        .StudentLoanStartDate = #1/1/1800#
                                        .SSPStartDate = #1/1/1800#
                                        .LastPIWDate = #1/1/1800#
                                        .SSPQualifyingDays = 62
                                        .SSPAllowed = True
                                        .TUPE = #1/1/1800#
                                        .FKCompany = lclsEmployer.PKCompany
                                        modLookUps.IdentifyDivisionRecord("", lclsDivs, lintFKDivision, CInt(lclsEmployer.PKCompany))
                                        .FKDivision = lintFKDivision
                                        modLookUps.IdentifyLocationRecord("", lclsLocations, lintFKLocation, CInt(lclsEmployer.PKCompany))
                                        .FKLocation = lintFKLocation
                                        modLookUps.IdentifyDepartmentRecord("", lclsDepartments, lintFKDepartment, CInt(lclsEmployer.PKCompany))
                                        .FKDepartment = lintFKDepartment
                                        If gobjVELRERIX.TorteTecSelectPrimaryKeyNone("LUVPDBName", CInt(lclsEmployer.PKCompany), lintFKLUVPDBName) Then
                                            .FKLUVPDBName = lintFKLUVPDBName
                                        End If
                                        If .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                            .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                        End If
                                        .QPayMode = True
                                    End With
                                    lblnCreate = True
                                End If
                            End If

                            ' A field that is exactly ";" skips the whole column, so the stored
                            ' value stays. Outside column 1 the text is compared before trimming,
                            ' so " ;" is handled as ordinary text.
                            If lstrText <> ";" Then
                                With lclsEmp
                                    Select Case lintColumn
                                        ' The staff number is cut to 20 characters with an anomaly
                                        ' note, not an error. The new value replaces the stored
                                        ' one only when the two differ after leading zeros are
                                        ' removed.
                                        Case 1
                                            If Len(lstrText) > 20 Then
                                                lstrText = Left(lstrText, 20)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Staff number truncated to 20 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            End If
                                            If Len(lstrText) > 0 Then
                                                lstrNewStaffNo = lstrText
                                                lstrOldStaffNo = .StaffNo
                                                ' Leading zeros are stripped from both copies only
                                                ' for the comparison. With stored "0042" and file
                                                ' "42", both give "42", so the stored "0042" is
                                                ' kept. With file "43", the staff number becomes
                                                ' "43".
                                                For lintCharIndex = 1 To Len(lstrNewStaffNo)
                                                    If Left(lstrNewStaffNo, 1) = "0" Then
                                                        lstrNewStaffNo = Right(lstrNewStaffNo, Len(lstrNewStaffNo) - 1)
                                                    Else
                                                        Exit For
                                                    End If
                                                Next
                                                For lintCharIndex = 1 To Len(lstrOldStaffNo)
                                                    If Left(lstrOldStaffNo, 1) = "0" Then
                                                        lstrOldStaffNo = Right(lstrOldStaffNo, Len(lstrOldStaffNo) - 1)
                                                    Else
                                                        Exit For
                                                    End If
                                                Next
                                                If lstrNewStaffNo <> lstrOldStaffNo Then
                                                    .StaffNo = lstrText
                                                    ' When the configuration's UseSystemDate is set, a
                                                    ' changed staff number also becomes the email
                                                    ' password. Column 60 can still overwrite it later
                                                    ' in the same row.
                                                    If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                                                        .EmailPassword = .StaffNo
                                                    End If
                                                End If
                                                ' With RenretroCouncil set, an empty IRPRNumber is
                                                ' filled from the staff number. A new employee that
                                                ' still has none gets a random 8-character value
                                                ' before insert.
                                                If .StaffNo <> "" And .IRPRNumber = "" And gobjGlobalData.CurrentConfiguration.RenretroCouncil Then
                                                    .IRPRNumber = .StaffNo
                                                End If
                                            End If

                                        ' A blank title on create becomes "Mr", and dots are
                                        ' removed before the lookup, so "Mrs." matches "Mrs". A
                                        ' blank title on update leaves the stored title. An
                                        ' unknown title is a row error.
                                        Case 2
                                            lstrText = Trim(lstrText)
                                            If Trim(lstrText) = "" And lblnCreate Then
                                                lstrText = "Mr"
                                            End If
                                            lstrText = Replace(lstrText, ".", "")
                                            If Len(Trim(lstrText)) > 0 Then
                                                If Not modLookUps.IdentifyLUTitleRecord(lstrText, lclsLUTitles, lintFKLUTitle) Then
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Invalid title for employee"
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                                .FKLUTitle = lintFKLUTitle
                                            End If

                                        ' Surnames over 50 characters are cut and noted, and the
                                        ' cut value is still checked against the letter,
                                        ' apostrophe and hyphen set passed to ValidateName. A
                                        ' blank surname on update keeps the stored one. On create,
                                        ' a blank is stored and validated as given.
                                        Case 3
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 50 Then
                                                .Surname = Left(lstrText, 50)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Surname truncated to 50 characters."
                                                If Not gobjVELRERIX.ValidateName(Trim(.Surname), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Surname contains an invalid character for staff number " & .StaffNo
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            ElseIf Len(Trim(lstrText)) > 0 Or lblnCreate Then
                                                .Surname = lstrText
                                                If Not gobjVELRERIX.ValidateName(Trim(.Surname), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Surname contains an invalid character for staff number " & .StaffNo
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        ' Same rules as the surname. After this column the label
                                        ' shows the staff number and name, and DoEvents lets the
                                        ' form repaint during a long import.
                                        Case 4
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 50 Then
                                                .Forenames = Left(lstrText, 50)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Forenames truncated to 50 characters."
                                                If Not gobjVELRERIX.ValidateName(Trim(.Forenames), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Forenames contains an invalid character for staff number " & .StaffNo
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            ElseIf Len(Trim(lstrText)) > 0 Or lblnCreate Then
                                                .Forenames = lstrText
                                                If Not gobjVELRERIX.ValidateName(Trim(.Forenames), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Forename contains an invalid character for staff number " & .StaffNo
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If
                                            rlblInfo.Text = vbCrLf & "Processing " & .StaffNo & " " & .Forenames & " " & .Surname
                                            Application.DoEvents()

                                        Case 5
                                            lstrText = Trim(lstrText)
                                            ' The 60-character cut happens before the vblnGalralia
                                            ' branch. In that mode up to 60 more characters are
                                            ' appended to the forenames, and the result is not cut
                                            ' back to 50.
                                            If Len(lstrText) > 60 Then
                                                lstrText = Left(lstrText, 60)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Salutation truncated to 60 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            End If
                                            ' With vblnGalralia, column 5 is added to the forenames
                                            ' instead of being a salutation, and only the added
                                            ' text is validated.
                                            If vblnGalralia Then
                                                If Len(Trim(lstrText)) > 0 Or lblnCreate Then
                                                    .Forenames = .Forenames & " " & lstrText
                                                    If Not gobjVELRERIX.ValidateName(Trim(lstrText), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
                                                        lblnError = True
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Forename contains an invalid character for staff number " & .StaffNo
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    End If
                                                End If
                                                rlblInfo.Text = vbCrLf & "Processing " & .StaffNo & " " & .Forenames & " " & .Surname
                                            Else
                                                If Len(Trim(lstrText)) > 0 Then
                                                    .Salutation = lstrText
                                                End If
                                            End If

                                        ' Gender is 0 for text starting with "M" and 1 for text
                                        ' starting with "F". A blank on create gives 0, and other
                                        ' text leaves the stored gender. The check below reads the
                                        ' title key set by column 2, so column 2 must come first.
                                        Case 6
                                            lstrText = Trim(lstrText)
                                            If Trim(lstrText) = "" And lblnCreate Then
                                                .Gender = 0
                                            ElseIf Left(lstrText, 1) = "M" Then
                                                .Gender = 0
                                            ElseIf Left(lstrText, 1) = "F" Then
                                                .Gender = 1
                                            End If
                                            ' Reloads the employee's current title and tests it
                                            ' against the gender. If the title cannot be read, no
                                            ' check is made.
                                            lclsLUTitlesForGender = New clsLUTitles()
                                            If gobjVELRERIX.TorteTecSelectEntity("LUTitle", CInt(.FKLUTitle), lclsLUTitlesForGender) Then
                                                ' Example: a new row with a blank title and "F" gets
                                                ' "Mr" from column 2, then this branch switches it
                                                ' to the "Mrs" key found in the title scan. On
                                                ' update, a female employee titled "Mr" is a row
                                                ' error instead.
                                                If lblnCreate And .Gender = 1 And lclsLUTitlesForGender(1).Title = "Mr" Then
                                                    .FKLUTitle = lintFKLUTitleFemale
                                                ElseIf .Gender = 1 Then
                                                    If lclsLUTitlesForGender(1).Title <> "Mrs" And lclsLUTitlesForGender(1).Title <> "Miss" And lclsLUTitlesForGender(1).Title <> "Ms" And lclsLUTitlesForGender(1).Title <> "Dr" And lclsLUTitlesForGender(1).Title <> "Prof" And lclsLUTitlesForGender(1).Title <> "Rev" And lclsLUTitlesForGender(1).Title <> "Lady" And lclsLUTitlesForGender(1).Title <> "Duchess" And lclsLUTitlesForGender(1).Title <> "Princess" And lclsLUTitlesForGender(1).Title <> "Rt.Hon." And lclsLUTitlesForGender(1).Title <> "Cllr" And lclsLUTitlesForGender(1).Title <> "Dame" And lclsLUTitlesForGender(1).Title <> "(None)" Then
                                                        lblnError = True
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Title and Gender incompatible"
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    End If
                                                Else
                                                    If lclsLUTitlesForGender(1).Title <> "Mr" And lclsLUTitlesForGender(1).Title <> "Dr" And lclsLUTitlesForGender(1).Title <> "Prof" And lclsLUTitlesForGender(1).Title <> "Sir" And lclsLUTitlesForGender(1).Title <> "Rev" And lclsLUTitlesForGender(1).Title <> "Lord" And lclsLUTitlesForGender(1).Title <> "Earl" And lclsLUTitlesForGender(1).Title <> "Duke" And lclsLUTitlesForGender(1).Title <> "Prince" And lclsLUTitlesForGender(1).Title <> "Rt.Hon." And lclsLUTitlesForGender(1).Title <> "Cllr" And lclsLUTitlesForGender(1).Title <> "(None)" Then
                                                        lblnError = True
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Title and Gender incompatible"
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    End If
                                                End If
                                            End If

                                        ' Addresses over 255 characters are cut and noted without
                                        ' being rejected. Text containing ";" is stored without
                                        ' validation. Any other text that fails
                                        ' ValidateEmailAddress is a row error.
                                        Case 7
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 255 Then
                                                .EmailAddress = Left(lstrText, 255)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Email Address truncated to 255 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                                If modGeneric.ValidateEmailAddress(.EmailAddress) Then
                                                    If Len(Trim(.EmailAddress)) > 0 Then
                                                        .EmailAddress = .EmailAddress
                                                    End If
                                                End If
                                            ElseIf lstrText.Contains(";") Then
                                                .EmailAddress = lstrText
                                            ElseIf modGeneric.ValidateEmailAddress(lstrText) Then
                                                If Len(Trim(lstrText)) > 0 Then
                                                    .EmailAddress = lstrText
                                                End If
                                            Else
                                                lblnError = True
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Email Address contains an invalid character for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                lstrErrorDetails = lstrAnomalyDetail
                                            End If

                                        ' A blank Address1 keeps the stored line. Blank Address2,
                                        ' Address3 and Address4 overwrite the stored lines with
                                        ' empty text.
                                        Case 8
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 50 Then
                                                .Address1 = Left(lstrText, 50)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Address1 truncated to 50 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            ElseIf Len(Trim(lstrText)) > 0 Then
                                                .Address1 = lstrText
                                            End If

                                        Case 9
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 50 Then
                                                .Address2 = Left(lstrText, 50)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Address2 truncated to 50 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            Else
                                                .Address2 = lstrText
                                            End If

                                        Case 10
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 50 Then
                                                .Address3 = Left(lstrText, 50)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Address3 truncated to 50 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            Else
                                                .Address3 = Trim(lstrText)
                                            End If

                                        Case 11
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 50 Then
                                                .Address4 = Left(lstrText, 50)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Address4 truncated to 50 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            Else
                                                .Address4 = Trim(lstrText)
                                            End If

                                        ' Postcodes over 9 characters are cut and noted. A blank
                                        ' postcode keeps the stored one here, although column 73
                                        ' can still clear it.
                                        Case 12
                                            lstrText = Trim(lstrText)
                                            lstrPostcode = lstrText
                                            If Len(lstrText) > 9 Then
                                                .Postcode = Left(lstrText, 9)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Postcode truncated to 9 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            ElseIf Len(Trim(lstrText)) > 0 Then
                                                .Postcode = lstrText
                                            End If

                                        Case 13
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 20 Then
                                                .PhoneNumber = Left(lstrText, 20)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Phone Number truncated to 20 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            ElseIf Len(Trim(lstrText)) > 0 Then
                                                .PhoneNumber = lstrText
                                            End If

                                        ' The match ignores case and maps Single to 0, Married to
                                        ' 1, Widowed to 2 and Divorced to 3. A blank on create
                                        ' gives 0, and any other text leaves the stored status.
                                        Case 14
                                            lstrText = Trim(lstrText)
                                            If UCase(lstrText) = UCase("Divorced") Then
                                                .MaritalStatus = 3
                                            ElseIf UCase(lstrText) = UCase("Married") Then
                                                .MaritalStatus = 1
                                            ElseIf UCase(lstrText) = UCase("Single") Then
                                                .MaritalStatus = 0
                                            ElseIf UCase(lstrText) = UCase("Widowed") Then
                                                .MaritalStatus = 2
                                            ElseIf Trim(lstrText) = "" And lblnCreate Then
                                                .MaritalStatus = 0
                                            End If

                                        ' A valid date is always stored. It is only noted, not
                                        ' rejected, when it is too recent. Blank or unreadable
                                        ' text on create stores the not-defined date with a note,
                                        ' while on update it leaves the stored date.
                                        Case 15
                                            lstrText = Trim(lstrText)
                                            If IsDate(lstrText) Then
                                                ' The test subtracts OLE date values, so it is true
                                                ' when now minus the date is less than 5840 days.
                                                ' The note uses the invalid-format wording even
                                                ' though the date parsed.
                                                If DateTime.FromOADate(Now.ToOADate() - CDate(lstrText).ToOADate()) < DateTime.FromOADate(5840) Then
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Date of Birth is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                                .DOB = CDate(lstrText)
                                            ElseIf lstrText = "" And lblnCreate Then
                                                .DOB = modGeneric.DateNotDefined()
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Date of Birth null for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                lstrErrorDetails = lstrAnomalyDetail
                                            ElseIf lblnCreate Then
                                                .DOB = modGeneric.DateNotDefined()
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Date of Birth is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                lstrErrorDetails = lstrAnomalyDetail
                                            End If

                                        ' A join date before the date of birth is noted, but both
                                        ' dates are kept. On update, blank or unreadable text
                                        ' leaves the stored join date.
                                        Case 16
                                            lstrText = Trim(lstrText)
                                            If IsDate(lstrText) Then
                                                .JoinDate = CDate(lstrText)
                                                If IsDate(.DOB) Then
                                                    If .JoinDate < .DOB Then
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Date of Birth must be before Date of Joining Company for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    End If
                                                End If
                                            ElseIf lblnCreate Then
                                                .JoinDate = modGeneric.DateNotDefined()
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Date of Joining null for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                lstrErrorDetails = lstrAnomalyDetail
                                            End If

                                        Case 17
                                            lstrText = Trim(lstrText)
                                            ' In vblnGalralia mode the text "/  /" stands for no
                                            ' leave date.
                                            If vblnGalralia And Trim(lstrText) = Trim("/  /") Then
                                                .LeaveDate = modGeneric.DateNotDefined()
                                            ElseIf IsDate(lstrText) Then
                                                If .LeaveDate = modGeneric.DateNotDefined() Then
                                                    .FPSSubmitted = False
                                                End If
                                                .LeaveDate = CDate(lstrText)
                                                ' The tax year passed in is the first four
                                                ' characters of the tax-year box on the main form.
                                                ' lblnDateErrors decides whether the failure is a
                                                ' row error or only a note, and an earlier error is
                                                ' not cleared.
                                                If Not ValidateLeavingDate(.LeaveDate, lstrAnomalyDetail, lblnDateErrors, Left(My.Forms.frmMDI.cboTaxYear.Text, 4)) Then
                                                    If Not lblnError Then
                                                        lblnError = lblnDateErrors
                                                    End If
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = lstrAnomalyDetail & " for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            ElseIf lstrText = "" And lblnCreate Then
                                                .LeaveDate = modGeneric.DateNotDefined()
                                            ElseIf lstrText = "" Then
                                                Application.DoEvents()
                                            ElseIf lblnCreate Then
                                                .LeaveDate = modGeneric.DateNotDefined()
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Leave Date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                lstrErrorDetails = lstrAnomalyDetail
                                            End If

                                        ' Only YES and NO, in any case, change the flag. A blank
                                        ' on create gives False.
                                        Case 18
                                            lstrText = Trim(lstrText)
                                            If UCase(Trim(lstrText)) = "NO" Then
                                                .Director = False
                                            ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                .Director = True
                                            ElseIf lstrText = "" And lblnCreate Then
                                                .Director = False
                                            End If

                                        ' A column text of "0" is remembered, so that in vblnGalralia
                                        ' mode the date is not cleared outright. The flag is
                                        ' cleared after this column.
                                        Case 19
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 0 Then
                                                If lstrText = "0" Then
                                                    lblnDirectorZero = True
                                                End If
                                            End If
                                            ' An imported date is applied first, so the range test
                                            ' reads it, or else the stored director date. A date
                                            ' outside 6 April 2017 to 5 April 2018 is cleared.
                                            If IsDate(lstrText) Then .DirectorDate = CDate(lstrText)
                                            If modGeneric.CDate2Julian(.DirectorDate) < modGeneric.CDate2Julian(New Date(2017, 4, 6)) Or modGeneric.CDate2Julian(.DirectorDate) > modGeneric.CDate2Julian(CDate("2018-04-05")) Then
                                                .DirectorDate = modGeneric.DateNotDefined()
                                            ElseIf vblnGalralia And Not lblnDirectorZero Then
                                                .DirectorDate = modGeneric.DateNotDefined()
                                            ElseIf IsDate(lstrText) Then
                                                .DirectorDate = CDate(lstrText)
                                            ElseIf lstrText = "" And lblnCreate Then
                                                .DirectorDate = modGeneric.DateNotDefined()
                                            ElseIf lblnCreate Then
                                                .DirectorDate = modGeneric.DateNotDefined()
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Director date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                lstrErrorDetails = lstrAnomalyDetail
                                            End If
                                            lblnDirectorZero = False

                                        ' Codes over 8 characters are cut and stored without the
                                        ' IsValidTaxCode check. A blank on create takes GetTaxCode
                                        ' for the current tax year, and a blank on update leaves
                                        ' the stored code.
                                        Case 20
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 8 Then
                                                .CurTaxCode = Left(lstrText, 8)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Current Tax Code truncated to 8 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            ElseIf Trim(lstrText) = "" And lblnCreate Then
                                                .CurTaxCode = GetTaxCode(gobjGlobalData.TaxYear)
                                            Else
                                                If Trim(lstrText) = "" And Not lblnCreate Then
                                                    Exit Select
                                                End If
                                                If modGeneric.IsValidTaxCode(Trim(lstrText)) Then
                                                    .CurTaxCode = lstrText
                                                Else
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Tax code is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        ' YES and Y give True, and NO gives False. "N" and other
                                        ' text leave the stored basis unchanged.
                                        Case 21
                                            lstrText = Trim(lstrText)
                                            If Trim(lstrText) = "" And lblnCreate Then
                                                .CumulativeTaxBasis = True
                                            ElseIf UCase(Trim(lstrText)) = UCase("YES") Then
                                                .CumulativeTaxBasis = True
                                            ElseIf UCase(Trim(lstrText)) = UCase("Y") Then
                                                .CumulativeTaxBasis = True
                                            ElseIf UCase(Trim(lstrText)) = UCase("NO") Then
                                                .CumulativeTaxBasis = False
                                            End If

                                        ' Input 0, 1 and 3 map to stored 0, 1 and 2; other numbers
                                        ' keep the stored value. vblnGalralia always gives 0. Text
                                        ' that is not numeric makes CDbl raise, which ends the
                                        ' import through ErrorHandler.
                                        Case 22
                                            lstrText = Trim(lstrText)
                                            If vblnGalralia Then
                                                .CalculationType = 0
                                            ElseIf Trim(lstrText) = "" And lblnCreate Then
                                                .CalculationType = 0
                                            ElseIf lstrText.Length = 0 Then
                                                .CalculationType = 0
                                            ElseIf CDbl(Trim(lstrText)) = 0 Then
                                                .CalculationType = 0
                                            ElseIf CDbl(Trim(lstrText)) = 1 Then
                                                .CalculationType = 1
                                            ElseIf CDbl(Trim(lstrText)) = 3 Then
                                                .CalculationType = 2
                                            End If

                                        ' A number that fails IsValidNINumber is a row error,
                                        ' except that a "TN" prefix is dropped with a note. A
                                        ' blank on create stores an empty number, and a blank on
                                        ' update keeps the stored one.
                                        Case 23
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 0 Then
                                                .NINumber = lstrText
                                                If Not modGeneric.IsValidNINumber(.NINumber) Then
                                                    If Left(.NINumber, 2) = "TN" Then
                                                        .NINumber = ""
                                                        lstrAnomalyDetail = "Temporary NI Number not added for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                        lblnAnomaly = True
                                                    ElseIf Len(.NINumber) = 9 And (.NINumber.EndsWith("A") Or .NINumber.EndsWith("B") Or .NINumber.EndsWith("C") Or .NINumber.EndsWith("D")) Then
                                                        lstrAnomalyDetail = "Invalid NI number prefix for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                        lblnError = True
                                                    ElseIf Len(.NINumber) = 8 Or Len(.NINumber) = 9 Then
                                                        lstrAnomalyDetail = "Last character on NI Number must be a space or a valid character not blank for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                        lblnError = True
                                                    Else
                                                        lstrAnomalyDetail = "Invalid NI Number for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                        lblnError = True
                                                    End If
                                                    lblnAnomaly = True
                                                ElseIf Left(.NINumber, 2) = "TN" Then
                                                    .NINumber = ""
                                                    lstrAnomalyDetail = "Temporary NI Number not added for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                    lblnAnomaly = True
                                                End If
                                            ElseIf lblnCreate Then
                                                .NINumber = ""
                                            End If

                                        ' A blank code on create becomes "A". An unknown letter is
                                        ' a row error. On update, a blank leaves the stored code.
                                        Case 24
                                            lstrText = Trim(lstrText)
                                            If Len(Trim(lstrText)) = 0 And lblnCreate Then
                                                lstrText = "A"
                                            End If
                                            If Len(Trim(lstrText)) > 0 Then
                                                If modLookUps.IdentifyLUNICodeRecord(Trim(lstrText), lclsLUNICodes, lintFKNICode) Then
                                                    .FKLUNICode = lintFKNICode
                                                    If IsDate(.DOB) Then
                                                        lintNewFKNICode = lintFKNICode
                                                        lstrNIChangeMessage = ""
                                                        ' When ChangeAgeRelatedNICodes succeeds, the code is
                                                        ' swapped for the age-related one from the date of
                                                        ' birth. Its message goes into lstrAnomalyDetail
                                                        ' with the flag cleared, so the message is reported
                                                        ' after the row rather than as a column anomaly.
                                                        If ChangeAgeRelatedNICodes(lstrText, lintNewFKNICode, .DOB, 0, "", lstrNIChangeMessage, #1/1/1800#, False, #1/1/1800#) Then
                                                            .FKLUNICode = lintNewFKNICode
                                                            lblnAnomaly = False
                                                            lstrAnomalyDetail = lstrNIChangeMessage
                                                        End If
                                                    End If
                                                Else
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Invalid NI Code Letter for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        ' The rate is kept in ldblPayRate for the pay history
                                        ' written after the row. Non-numeric text is an error on
                                        ' create and ignored on update, and a blank gives 0.
                                        Case 25
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 0 Then
                                                If modGeneric.IsNumericNet(lstrText) Then
                                                    ldblPayRate = CDbl(lstrText)
                                                ElseIf lblnCreate Then
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Pay rate is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            Else
                                                ldblPayRate = 0
                                            End If

                                        Case 26
                                            lstrText = Trim(lstrText)
                                            ' vblnGalralia, or a blank on create, means salaried. NO
                                            ' or N means not salaried. Any other text leaves
                                            ' lstrSalaried empty, so the pay history keeps its own
                                            ' flag.
                                            If vblnGalralia Then
                                                lstrSalaried = "YES"
                                            ElseIf Trim(lstrText) = "" And lblnCreate Then
                                                lstrSalaried = "YES"
                                            ElseIf UCase(Trim(lstrText)) = UCase("Yes") Or UCase(Trim(lstrText)) = "Y" Then
                                                lstrSalaried = "YES"
                                            ElseIf UCase(Trim(lstrText)) = UCase("NO") Or UCase(Trim(lstrText)) = "N" Then
                                                lstrSalaried = "NO"
                                            End If

                                        ' Kept in ldblSalary for the pay history. Non-numeric text
                                        ' is a row error on create and on update alike.
                                        Case 27
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 0 Then
                                                If modGeneric.IsNumericNet(lstrText) Then
                                                    ldblSalary = CDbl(lstrText)
                                                Else
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Salary is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        ' For a blank pay date with no last tax period, the date
                                        ' defaults to 6 April 2017 under any culture and is
                                        ' marked as defaulted. Otherwise it is derived from the
                                        ' last tax period and lstrPayFrequency. lstrPayFrequency
                                        ' is set only in column 49, so here it still holds the
                                        ' previous row's value, or is empty on the first row.
                                        Case 28
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 0 Then
                                                If IsDate(lstrText) Then
                                                    ldtmPayDate = CDate(lstrText)
                                                Else
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Pay date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            ElseIf .LastTaxWM = 0 Then
                                                ldtmPayDate = New Date(2017, 4, 6)
                                                lblnPayDateDefaulted = True
                                            Else
                                                lblnPayDateDefaulted = False
                                                ldtmPayDate = ReturnEffectiveDate(lstrPayFrequency, CInt(.LastTaxWM), lclsEmp.FKLUPayFrequency)
                                            End If
                                            ' The #1/1/1800# value is the end-of-row reset. A pay
                                            ' date that failed to parse, or a ReturnEffectiveDate
                                            ' result equal to it, is therefore also marked as
                                            ' defaulted.
                                            If ldtmPayDate = #1/1/1800# Then
                                                lblnPayDateDefaulted = True
                                            End If

                                        ' Kept in ldblStdHours for the pay history. On update it
                                        ' also recomputes a salaried rate.
                                        Case 29
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 0 Then
                                                If modGeneric.IsNumericNet(lstrText) Then
                                                    ldblStdHours = CDbl(lstrText)
                                                Else
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Standard Hours is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        ' For a new employee the current tax period also becomes
                                        ' StartPayWM. vblnGalralia forces 0.
                                        Case 30
                                            lstrText = Trim(lstrText)
                                            If vblnGalralia Then
                                                .CurTaxPeriodWM = CInt("0")
                                            ElseIf modGeneric.IsNumericNet(lstrText) Then
                                                .CurTaxPeriodWM = CInt(lstrText)
                                                If lblnCreate Then
                                                    .StartPayWM = CInt(lstrText)
                                                End If
                                            ElseIf Trim(lstrText) = "" Then
                                                .CurTaxPeriodWM = CInt("0")
                                            Else
                                                lblnError = True
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Current Tax Period WM is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                lstrErrorDetails = lstrAnomalyDetail
                                            End If

                                        ' vblnGalralia or a blank on create gives False. Otherwise
                                        ' only YES and NO change the flag.
                                        Case 31
                                            lstrText = Trim(lstrText)
                                            If vblnGalralia Then
                                                .HolidayHours = False
                                            ElseIf Trim(lstrText) = "" And lblnCreate Then
                                                .HolidayHours = False
                                            ElseIf UCase(Trim(lstrText)) = "NO" Then
                                                .HolidayHours = False
                                            ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                .HolidayHours = True
                                            End If

                                        ' Non-numeric allowance or taken figures are row errors.
                                        ' Blank figures leave the stored values.
                                        Case 32
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 0 Then
                                                If modGeneric.IsNumericNet(lstrText) Then
                                                    .HolsAllowance = CDbl(lstrText)
                                                Else
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Holiday Allowance is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        Case 33
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 0 Then
                                                If modGeneric.IsNumericNet(lstrText) Then
                                                    .HolsTaken = CDbl(lstrText)
                                                Else
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Holiday Taken is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        ' For an existing employee, this value is written at once
                                        ' to the first stored previous employment, before the rest
                                        ' of the row is checked, so a later error in the row does
                                        ' not undo the write. If none is stored, one is inserted
                                        ' after the row. For a new employee, a positive value asks
                                        ' for an insert. vblnGalralia ignores the column.
                                        Case 34
                                            lstrText = Trim(lstrText)
                                            If lstrText <> "" And Not vblnGalralia Then
                                                If modGeneric.IsNumericNet(lstrText) Then
                                                    .P45GP = CDbl(lstrText)
                                                    ldblP45GP = .P45GP
                                                    If Not lblnCreate Then
                                                        If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", CInt(lclsEmp.PKEmployee), lobjPreviousEmployments, "") Then
                                                            If lobjPreviousEmployments.Count = 0 Then
                                                                lblnInsertPreviousEmployment = True
                                                            Else
                                                                lobjPreviousEmployments(1).FKEmployee = CInt(lclsEmp.PKEmployee)
                                                                lobjPreviousEmployments(1).P45GP = ldblP45GP
                                                                ' The first time, the district list is scanned for
                                                                ' "(None)" and its key is cached in
                                                                ' llngFKTaxDistrict. Later rows reuse the cached
                                                                ' key.
                                                                If llngFKTaxDistrict > 0 Then
                                                                    lobjPreviousEmployments(1).FKTaxDistrict = CInt(llngFKTaxDistrict)
                                                                Else
                                                                    lclsTaxDistricts = New clsTaxDistricts()
                                                                    If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", 2, lclsTaxDistricts, Nothing, 0) Then
                                                                        For Each lclsTaxDistrict In lclsTaxDistricts.CollectionObj
                                                                            If lclsTaxDistrict.Description = "(None)" Then
                                                                                lobjPreviousEmployments(1).FKTaxDistrict = lclsTaxDistrict.PKTaxDistrict
                                                                                llngFKTaxDistrict = lclsTaxDistrict.PKTaxDistrict
                                                                                Exit For
                                                                            End If
                                                                        Next
                                                                    End If
                                                                End If
                                                            End If
                                                            If lobjPreviousEmployments.Count > 0 Then gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", lobjPreviousEmployments(1))
                                                        Else
                                                            lblnInsertPreviousEmployment = True
                                                        End If
                                                    ElseIf ldblP45GP > 0 Then
                                                        lblnInsertPreviousEmployment = True
                                                    End If
                                                Else
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "P45 Gross Pay is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        ' Mirrors column 34 for the P45 tax figure. Both columns
                                        ' write to the first stored previous employment, so a row
                                        ' with both figures saves that record twice. For a new
                                        ' employee, the insert after the row also needs a positive
                                        ' gross pay figure.
                                        Case 35
                                            lstrText = Trim(lstrText)
                                            If lstrText <> "" And Not vblnGalralia Then
                                                If modGeneric.IsNumericNet(lstrText) Then
                                                    .P45Tax = CDbl(lstrText)
                                                    ldblP45Tax = .P45Tax
                                                    If Not lblnCreate Then
                                                        lobjPreviousEmployments = New clsPreviousEmployments()
                                                        If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", CInt(lclsEmp.PKEmployee), lobjPreviousEmployments, "") Then
                                                            If lobjPreviousEmployments.Count = 0 Then
                                                                lblnInsertPreviousEmployment = True
                                                            Else
                                                                lobjPreviousEmployments(1).FKEmployee = CInt(lclsEmp.PKEmployee)
                                                                lobjPreviousEmployments(1).P45Tax = ldblP45Tax
                                                                If llngFKTaxDistrict > 0 Then
                                                                    lobjPreviousEmployments(1).FKTaxDistrict = CInt(llngFKTaxDistrict)
                                                                Else
                                                                    lclsTaxDistricts = New clsTaxDistricts()
                                                                    If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", 2, lclsTaxDistricts, Nothing, 0) Then
                                                                        For Each lclsTaxDistrict In lclsTaxDistricts.CollectionObj
                                                                            If lclsTaxDistrict.Description = "(None)" Then
                                                                                lobjPreviousEmployments(1).FKTaxDistrict = lclsTaxDistrict.PKTaxDistrict
                                                                                llngFKTaxDistrict = lclsTaxDistrict.PKTaxDistrict
                                                                                Exit For
                                                                            End If
                                                                        Next
                                                                    End If
                                                                End If
                                                            End If
                                                            If lobjPreviousEmployments.Count > 0 Then gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", lobjPreviousEmployments(1))
                                                        Else
                                                            lblnInsertPreviousEmployment = True
                                                        End If
                                                    ElseIf ldblP45Tax > 0 Then
                                                        lblnInsertPreviousEmployment = True
                                                    End If
                                                Else
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "P45 Tax is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        ' A non-blank value replaces the IRPR number, including
                                        ' one that column 1 filled from the staff number. A blank
                                        ' leaves it as it is.
                                        Case 36
                                            lstrText = Trim(lstrText)
                                            If Not vblnGalralia Then
                                                If Len(lstrText) > 0 Then
                                                    .IRPRNumber = lstrText
                                                End If
                                            End If

                                        ' The bank name, branch, account name and roll number are
                                        ' only gathered in columns 37 to 42. Column 43 applies
                                        ' them.
                                        Case 37
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 30 Then
                                                lstrBankName = Left(lstrText, 30)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Bank Name truncated to 30 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            Else
                                                lstrBankName = lstrText
                                            End If

                                        ' Sort code text that IsDate accepts, and that is not
                                        ' numeric once dashes are removed, is an error.
                                        ' Otherwise dashes are removed and the last 6 characters
                                        ' are kept after left-padding with zeros. "12-34-56" gives
                                        ' "123456", "12345" gives "012345", and a blank gives
                                        ' "000000", which column 43 treats as no sort code.
                                        Case 38
                                            If IsDate(lstrText) And Not modGeneric.IsNumericNet(Replace(Trim(lstrText), "-", "")) Then
                                                lblnAnomaly = True
                                                lblnError = True
                                                lstrAnomalyDetail = "Bank Sort code is in date format."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            Else
                                                lstrText = Trim(lstrText)
                                                lstrBankSortCode = lstrText
                                                lstrBankSortCode = Replace(lstrBankSortCode, "-", "")
                                                lstrBankSortCode = Right("000000" & lstrBankSortCode, 6)
                                            End If

                                        Case 39
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 30 Then
                                                lstrBankBranch = Left(lstrText, 30)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Bank Branch truncated to 30 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            Else
                                                lstrBankBranch = lstrText
                                            End If

                                        ' Account numbers longer than 8 keep their last 8
                                        ' characters, and those of 5 to 7 are left-padded with
                                        ' zeros to 8. Example: "1234567" becomes "01234567",
                                        ' "123456789" becomes "23456789", and "1234" stays as it
                                        ' is.
                                        Case 40
                                            lstrText = Trim(lstrText)
                                            If lstrText.Length > 8 Then
                                                lstrText = lstrText.Substring(lstrText.Length - 8)
                                            ElseIf lstrText.Length = 7 Then
                                                lstrText = "0" & lstrText
                                            ElseIf lstrText.Length = 6 Then
                                                lstrText = "00" & lstrText
                                            ElseIf lstrText.Length = 5 Then
                                                lstrText = "000" & lstrText
                                            Else
                                                lstrText = Trim(lstrText)
                                            End If
                                            lstrBankAccountNumber = lstrText

                                        Case 41
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 50 Then
                                                lstrBankAccountName = Left(lstrText, 50)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Bank Account Name truncated to 50 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            Else
                                                lstrBankAccountName = lstrText
                                            End If

                                        Case 42
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 25 Then
                                                lstrBSocRollNo = Left(lstrText, 25)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "BSoc Roll No truncated to 25 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            Else
                                                lstrBSocRollNo = lstrText
                                            End If

                                        ' This column also applies the bank details gathered from
                                        ' columns 37 to 42, so those columns must come before it.
                                        ' The bank variables are not part of the reset at the
                                        ' start of the row, so a column that does not assign them
                                        ' leaves the previous row's value.
                                        Case 43
                                            lstrText = Trim(lstrText)
                                            If Not vblnGalralia Then
                                                If Len(lstrText) > 25 Then
                                                    lstrBOBSAutopayNo = Left(lstrText, 25)
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "BOBS Autopay No. truncated to 25 characters."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                Else
                                                    lstrBOBSAutopayNo = lstrText
                                                End If
                                            End If

                                            lintLUBankID = 0
                                            lintPKLUBank = 0
                                            ' A real sort code, meaning not blank or "000000",
                                            ' must have exactly 6 characters; otherwise it is a
                                            ' row error. The bank list is reloaded first so that
                                            ' banks created by earlier rows are found.
                                            If Len(lstrBankSortCode) > 0 And lstrBankSortCode <> "000000" Then
                                                If InStr(1, lstrBankSortCode, "-") > 0 Then
                                                    lstrBankSortCode = Replace(lstrBankSortCode, "-", "")
                                                End If
                                                lclsLUBanks = New clsLUBanks()
                                                modLookUps.SelectLUBankRecords(lclsLUBanks)
                                                If Len(lstrBankSortCode) = 6 Then
                                                    ' ReturnBankCodeforVP gives the bank key for the
                                                    ' sort code and reports whether it created the bank.
                                                    ' A newly created bank combined with a name or
                                                    ' branch in the file is a row error.
                                                    If modCalnevoPayroll.ReturnBankCodeforVP(lstrBankSortCode, lclsLUBanks, lintLUBankID, lblnBankCreated) Then
                                                        If lblnBankCreated And (Len(lstrBankBranch) > 0 Or Len(lstrBankName) > 0) Then
                                                            lblnError = True
                                                            lblnAnomaly = True
                                                            lstrAnomalyDetail = "Bank Sort code must be entered to update Bank Name or Branch for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                            lstrErrorDetails = lstrAnomalyDetail
                                                        End If
                                                        lclsSelectedLUBanks = New clsLUBanks()
                                                        ' The bank row is marked Modifiable and updated with
                                                        ' any non-blank name, sort code and branch from the
                                                        ' file. lintPKLUBank records that a bank was
                                                        ' resolved.
                                                        If gobjVELRERIX.TorteTecSelectEntity("LUBank", lintLUBankID, lclsSelectedLUBanks) Then
                                                            lclsSelectedLUBanks(1).Modifiable = True
                                                            If Len(lstrBankName) > 0 Then
                                                                lclsSelectedLUBanks(1).BankName = Left(lstrBankName, 30)
                                                            End If
                                                            If Len(lstrBankSortCode) > 0 Then
                                                                lclsSelectedLUBanks(1).BankSortCode = lstrBankSortCode
                                                            End If
                                                            If Len(lstrBankBranch) > 0 Then
                                                                lclsSelectedLUBanks(1).BankBranch = Left(lstrBankBranch, 30)
                                                            End If
                                                            lblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("LUBank", lclsSelectedLUBanks(1))
                                                            lintPKLUBank = lintLUBankID
                                                        End If
                                                    End If
                                                Else
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Bank Sort code must be 6 digits for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                            ' With both an account number and a resolved bank, the
                                            ' account is looked up by number through
                                            ' ReturnBankAccount. A found account is updated, and a
                                            ' missing one is inserted and read back with
                                            ' TorteTecSelectEntityLatest to take its key. Numbers
                                            ' of 16 characters or more are a row error.
                                            lintFKBankAccount = -1
                                            If lstrBankAccountNumber <> "" And lintLUBankID <> 0 Then
                                                If Len(lstrBankAccountNumber) < 16 Then
                                                    If lclsEmp.FKBankAccount > 0 Then
                                                        lclsBankAccount = New clsBankAccounts()
                                                        If gobjVELRERIX.TorteTecSelectEntity("BankAccount", CInt(lclsEmp.FKBankAccount), lclsBankAccount) Then
                                                            lintFKBankAccount = CInt(lclsEmp.FKBankAccount)
                                                        End If
                                                    End If
                                                    If ReturnBankAccount(lstrBankAccountNumber, lclsBankAccounts, lintFKBankAccount, lintLUBankID, False) Then
                                                        .FKBankAccount = lintFKBankAccount
                                                    End If
                                                    If lintFKBankAccount > 0 Then
                                                        lclsBankAccount = New clsBankAccounts()
                                                        If gobjVELRERIX.TorteTecSelectEntity("BankAccount", lintFKBankAccount, lclsBankAccount) Then
                                                            lclsBankAccount(1).FKLUBank = lintLUBankID
                                                            If Len(lstrBankAccountName) > 0 Then
                                                                lclsBankAccount(1).BankAccountName = lstrBankAccountName
                                                            End If
                                                            If Len(lstrBSocRollNo) > 0 Then
                                                                lclsBankAccount(1).BSocRollNo = lstrBSocRollNo
                                                            End If
                                                            If Len(lstrBOBSAutopayNo) > 0 Then
                                                                lclsBankAccount(1).BOBSAutopayNo = lstrBOBSAutopayNo
                                                            End If
                                                            If Len(lstrBankAccountNumber) > 0 Then
                                                                lclsBankAccount(1).BankAccountNo = lstrBankAccountNumber
                                                            End If
                                                            lblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", lclsBankAccount(1))
                                                        End If
                                                    Else
                                                        lclsNewBankAccount = New clsBankAccount()
                                                        lclsNewBankAccount.FKLUBank = lintLUBankID
                                                        If Len(lstrBankAccountName) > 0 Then
                                                            lclsNewBankAccount.BankAccountName = lstrBankAccountName
                                                        End If
                                                        If Len(lstrBSocRollNo) > 0 Then
                                                            lclsNewBankAccount.BSocRollNo = lstrBSocRollNo
                                                        End If
                                                        If Len(lstrBOBSAutopayNo) > 0 Then
                                                            lclsNewBankAccount.BOBSAutopayNo = lstrBOBSAutopayNo
                                                        End If
                                                        If Len(lstrBankAccountNumber) > 0 Then
                                                            lclsNewBankAccount.BankAccountNo = lstrBankAccountNumber
                                                        End If
                                                        lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("BankAccount", lclsNewBankAccount, -1)
                                                        lclsBankAccounts = New clsBankAccounts()
                                                        lblnSuccess = gobjVELRERIX.TorteTecSelectEntityLatest("BankAccount", 0, lclsBankAccounts)
                                                        .FKBankAccount = lclsBankAccounts(1).PKBankAccount
                                                    End If
                                                Else
                                                    lblnError = True
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Bank Account must not be more than 15 characters for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            ' With no usable number or bank, an employee without
                                            ' an account gets a new empty one with FKLUBank 1,
                                            ' again read back as the latest row for its key.
                                            ElseIf .FKBankAccount = -1 Or .FKBankAccount = 0 Then
                                                lclsNewBankAccount = New clsBankAccount()
                                                lclsNewBankAccount.FKLUBank = 1
                                                lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("BankAccount", lclsNewBankAccount, -1)
                                                lclsBankAccounts = New clsBankAccounts()
                                                lblnSuccess = gobjVELRERIX.TorteTecSelectEntityLatest("BankAccount", 0, lclsBankAccounts)
                                                .FKBankAccount = lclsBankAccounts(1).PKBankAccount
                                            ElseIf Len(lstrBankSortCode) > 0 And lstrBankSortCode <> "000000" And lintPKLUBank <> 0 Then
                                                If lclsEmp.FKBankAccount > 0 Then
                                                    lclsBankAccount = New clsBankAccounts()
                                                    If gobjVELRERIX.TorteTecSelectEntity("BankAccount", CInt(lclsEmp.FKBankAccount), lclsBankAccount) Then
                                                        lclsBankAccount(1).FKLUBank = lintPKLUBank
                                                        lblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", lclsBankAccount(1))
                                                    End If
                                                End If
                                            ElseIf lclsEmp.FKBankAccount > 0 Then
                                                If gobjVELRERIX.TorteTecSelectEntity("BankAccount", CInt(lclsEmp.FKBankAccount), lclsBankAccount) Then
                                                    If lclsLUBanks.Count > 0 Then
                                                        If lstrBankAccountNumber.Trim().Length > 0 Then
                                                            lclsBankAccount(1).BankAccountNo = lstrBankAccountNumber
                                                        End If
                                                        If lstrBankAccountName.Trim().Length > 0 Then
                                                            lclsBankAccount(1).BankAccountName = lstrBankAccountName
                                                        End If
                                                        If lstrBSocRollNo.Trim().Length > 0 Then
                                                            lclsBankAccount(1).BSocRollNo = lstrBSocRollNo
                                                        End If
                                                        If lstrBOBSAutopayNo.Trim().Length > 0 Then
                                                            lclsBankAccount(1).BOBSAutopayNo = lstrBOBSAutopayNo
                                                        End If
                                                        lblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", lclsBankAccount(1))
                                                    End If
                                                End If
                                            End If

                                        ' The name is cut to 40 characters and noted, then the cut
                                        ' name is still passed to ReturnFKDepartmentforVP. A blank
                                        ' keeps the stored department.
                                        Case 44
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 40 Then
                                                lstrText = Left(lstrText, 40)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Department truncated to 40 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            End If
                                            If Len(lstrText) > 0 Then
                                                If modCalnevoPayroll.ReturnFKDepartmentforVP(lstrText, lclsDepartments, CInt(lclsEmployer.PKCompany), lintFKDepartment) Then
                                                    .FKDepartment = lintFKDepartment
                                                End If
                                            End If

                                        ' Division and location names over 40 characters are only
                                        ' flagged. A blank keeps the stored value. vblnGalralia
                                        ' ignores both columns.
                                        Case 45
                                            lstrText = Trim(lstrText)
                                            If Not vblnGalralia Then
                                                If Len(lstrText) > 40 Then
                                                    lstrText = Left(lstrText, 40)
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Division truncated to 40 characters."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                Else
                                                    If Len(lstrText) = 0 Then
                                                        Exit Select
                                                    End If
                                                    If modCalnevoPayroll.ReturnFKDivisionforVP(lstrText, lclsDivs, CInt(lclsEmployer.PKCompany), lintFKDivision) Then
                                                        .FKDivision = lintFKDivision
                                                    End If
                                                End If
                                            End If

                                        Case 46
                                            lstrText = Trim(lstrText)
                                            If Not vblnGalralia Then
                                                If Len(lstrText) > 40 And Len(lstrText) <> 0 Then
                                                    lstrText = Left(lstrText, 40)
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Location truncated to 40 characters."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                Else
                                                    If Len(lstrText) = 0 Then
                                                        Exit Select
                                                    End If
                                                    If modCalnevoPayroll.ReturnFKLocationforVP(lstrText, lclsLocations, CInt(lclsEmployer.PKCompany), lintFKLocation) Then
                                                        .FKLocation = lintFKLocation
                                                    End If
                                                End If
                                            End If

                                        ' The status letters are A Active, H On-hold, T Trade
                                        ' Dispute, D Deceased, DL Due to Leave and L Left. D, DL
                                        ' and L need a leave date from column 17 or already
                                        ' stored; without one the employee is set Active, flagged
                                        ' and counted as defaulted. A blank on create gives
                                        ' Active. On update, a blank with a leave date gives Left.
                                        ' vblnGalralia always gives Active. Other text goes to the
                                        ' lookup as a full status name.
                                        Case 47
                                            lstrText = Trim(lstrText)
                                            If Trim(lstrText) = "A" Or vblnGalralia Then
                                                lstrText = "Active"
                                            ElseIf Trim(lstrText) = "" And lblnCreate Then
                                                lstrText = "Active"
                                            ElseIf Trim(lstrText) = "H" Then
                                                lstrText = "On-hold"
                                            ElseIf Trim(lstrText) = "T" Then
                                                lstrText = "Trade Dispute"
                                            ElseIf Trim(lstrText) = "D" Then
                                                If .LeaveDate = modGeneric.DateNotDefined() Then
                                                    lstrText = "Active"
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = " Added as Active since no leave date specified."
                                                    llngDefaultedCount += 1
                                                Else
                                                    lstrText = "Deceased"
                                                End If
                                            ElseIf Trim(lstrText) = "DL" Then
                                                If .LeaveDate = modGeneric.DateNotDefined() Then
                                                    lstrText = "Active"
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = " Added as Active since no leave date specified."
                                                    llngDefaultedCount += 1
                                                Else
                                                    lstrText = "Due to Leave"
                                                End If
                                            ElseIf Trim(lstrText) = "L" Then
                                                If .LeaveDate = modGeneric.DateNotDefined() Then
                                                    lstrText = "Active"
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = " Added as Active since no leave date specified."
                                                    llngDefaultedCount += 1
                                                Else
                                                    lstrText = "Left"
                                                End If
                                            End If
                                            If .LeaveDate <> modGeneric.DateNotDefined() And lstrText.Length = 0 Then
                                                lstrText = "Left"
                                            End If
                                            ' An unmatched status is a row error only on create.
                                            ' On update the stored status is kept without a note.
                                            If modLookUps.IdentifyLUPayrollStatusRecord(lstrText, lclsLUPayrollStatuss, lintFKLUPayrollStatus) Then
                                                .FKLUPayrollStatus = lintFKLUPayrollStatus
                                            ElseIf lblnCreate Then
                                                lblnError = True
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Payroll Status is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                lstrErrorDetails = lstrAnomalyDetail
                                            End If

                                        ' A blank on create becomes 1. A number up to 10 is turned
                                        ' into a method name by ReturnPayMethodFromEnum and then
                                        ' looked up. On create, no method key after this is a row
                                        ' error; on update the stored method stays.
                                        Case 48
                                            lstrText = Trim(lstrText)
                                            If Len(Trim(lstrText)) = 0 And lblnCreate Then
                                                lstrText = CStr(1)
                                            End If
                                            If modGeneric.IsNumericNet(lstrText) Then
                                                If CDbl(lstrText) <= 10 Then
                                                    If modLookUps.ReturnPayMethodFromEnum(lstrPayMethod, CInt(lstrText)) Then
                                                        If modLookUps.IdentifyLUPaymentMethodRecord(lstrPayMethod, lclsLUPaymentMethods, lintFKLUPaymentMethod) Then
                                                            .FKLUPaymentMethod = lintFKLUPaymentMethod
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            If .FKLUPaymentMethod < 1 And lblnCreate Then
                                                lblnError = True
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Payment Method is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                lstrErrorDetails = lstrAnomalyDetail
                                            End If

                                        ' A blank on create becomes "M". Text that
                                        ' ReturnPayFreqFromLetter does not know is used as a
                                        ' frequency name as it stands.
                                        Case 49
                                            lstrText = Trim(lstrText)
                                            If Len(Trim(lstrText)) = 0 And lblnCreate Then
                                                lstrText = "M"
                                            End If
                                            If Not modLookUps.ReturnPayFreqFromLetter(lstrPayFrequency, Trim(lstrText)) Then
                                                lstrPayFrequency = Trim(lstrText)
                                            End If
                                            ' Unless DoNotAdjustEffectiveDates is set, an employee
                                            ' with a positive LastTaxWM gets the pay date
                                            ' recomputed from the frequency. This replaces any
                                            ' date that column 28 took from the file.
                                            If lstrPayFrequency.Length > 0 And Not gobjGlobalData.CurrentConfiguration.DoNotAdjustEffectiveDates Then
                                                If .LastTaxWM > 0 Then
                                                    ldtmPayDate = ReturnEffectiveDate(lstrPayFrequency, CInt(.LastTaxWM), lclsEmp.FKLUPayFrequency)
                                                End If
                                            End If
                                            ' The lookup result always goes to
                                            ' lintFKLUPayFrequency for the pay history, but the
                                            ' employee's own frequency is set only when none is
                                            ' stored. On update, a different frequency in the file
                                            ' therefore shows up only through a new pay history
                                            ' row.
                                            If modLookUps.IdentifyLUPayFrequencyRecord(lstrPayFrequency, lclsLUPayFrequencys, lintFKLUPayFrequency) Then
                                                If .FKLUPayFrequency = 0 Then
                                                    .FKLUPayFrequency = lintFKLUPayFrequency
                                                End If
                                            End If
                                            If lintFKLUPayFrequency < 1 And lblnCreate Then
                                                lblnError = True
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Pay Frequency is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                lstrErrorDetails = lstrAnomalyDetail
                                            End If

                                        ' YES gives 1, and every other text, blank included, gives
                                        ' 0, so this column overwrites the stored value on update.
                                        Case 50
                                            lstrText = Trim(lstrText)
                                            If UCase(Trim(lstrText)) = "NO" Then
                                                .PaymentType = 0
                                            ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                .PaymentType = 1
                                            Else
                                                .PaymentType = 0
                                            End If

                                        ' Columns 51 to 55 follow the same rule. A flag is written
                                        ' only when the company has a label for it, and then any
                                        ' text other than YES, blank included, clears the flag.
                                        Case 51
                                            lstrText = Trim(lstrText)
                                            If lclsEmployer.UserDefinedLabel1 <> "" Then
                                                If UCase(Trim(lstrText)) = "YES" Then
                                                    .UserDefinedFlag1 = True
                                                Else
                                                    .UserDefinedFlag1 = False
                                                End If
                                            End If

                                        Case 52
                                            lstrText = Trim(lstrText)
                                            If lclsEmployer.UserDefinedLabel2 <> "" Then
                                                If UCase(Trim(lstrText)) = "YES" Then
                                                    .UserDefinedFlag2 = True
                                                Else
                                                    .UserDefinedFlag2 = False
                                                End If
                                            End If

                                        Case 53
                                            lstrText = Trim(lstrText)
                                            If lclsEmployer.UserDefinedLabel3 <> "" Then
                                                If UCase(Trim(lstrText)) = "YES" Then
                                                    .UserDefinedFlag3 = True
                                                Else
                                                    .UserDefinedFlag3 = False
                                                End If
                                            End If

                                        Case 54
                                            lstrText = Trim(lstrText)
                                            If lclsEmployer.UserDefinedLabel4 <> "" Then
                                                If UCase(Trim(lstrText)) = "YES" Then
                                                    .UserDefinedFlag4 = True
                                                Else
                                                    .UserDefinedFlag4 = False
                                                End If
                                            End If

                                        Case 55
                                            lstrText = Trim(lstrText)
                                            If lclsEmployer.UserDefinedLabel5 <> "" Then
                                                If UCase(Trim(lstrText)) = "YES" Then
                                                    .UserDefinedFlag5 = True
                                                Else
                                                    .UserDefinedFlag5 = False
                                                End If
                                            End If

                                        ' Nothing is read when the stored NewTaxCode is Nothing.
                                        ' Codes over 8 characters are cut with a note, and no tax
                                        ' code validation is made here.
                                        Case 56
                                            lstrText = Trim(lstrText)
                                            lblnNewTaxCodeBlank = False
                                            If .NewTaxCode IsNot Nothing Then
                                                If .NewTaxCode.Length > 0 And lstrText.Length = 0 Then
                                                    lblnNewTaxCodeBlank = True
                                                Else
                                                    If lstrText.Length = 0 Then
                                                        Exit Select
                                                    End If
                                                    If Len(lstrText) > 8 And Len(lstrText) <> 0 Then
                                                        .NewTaxCode = modGeneric.LeftString(lstrText, 8)
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "New Tax Code truncated to 8 characters."
                                                    ElseIf Len(lstrText) > 0 Then
                                                        .NewTaxCode = lstrText
                                                    End If
                                                End If
                                            End If

                                        Case 57
                                            lstrText = Trim(lstrText)
                                            If Trim(lstrText) = "" And lblnCreate Then
                                                .NewTaxCodeTaxBasis = False
                                            ElseIf UCase(Trim(lstrText)) = UCase("YES") Then
                                                .NewTaxCodeTaxBasis = True
                                            ElseIf UCase(Trim(lstrText)) = UCase("NO") Then
                                                .NewTaxCodeTaxBasis = False
                                            End If

                                        ' CDate raises on text that is not a date, which ends the
                                        ' import through ErrorHandler. Column 59 behaves the same
                                        ' way.
                                        Case 58
                                            lstrText = Trim(lstrText)
                                            If Not lblnNewTaxCodeBlank And lstrText.Length > 0 Then
                                                If lstrText = "" Then
                                                    .NewTaxCodeEffectiveDate = #1/1/1800#
                                                Else
                                                    .NewTaxCodeEffectiveDate = CDate(lstrText)
                                                End If
                                            End If

                                        Case 59
                                            lstrText = Trim(lstrText)
                                            If lstrText <> "" Then
                                                .SLoanStopDate = CDate(lstrText)
                                            End If

                                        ' A value here overwrites the password that column 1 may
                                        ' have set from the staff number.
                                        Case 60
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 40 Then
                                                .EmailPassword = Left(lstrText, 40)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Email Password truncated to 40 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            ElseIf Len(lstrText) > 0 Then
                                                .EmailPassword = lstrText
                                            End If

                                        ' Column 61 holds the company reference, which is read
                                        ' before the column loop in company-reference mode and
                                        ' ignored here.
                                        Case 61

                                        Case 62
                                            lstrText = Trim(lstrText)
                                            If Trim(lstrText) = "" And lblnCreate Then
                                                .StudentLoan = False
                                            ElseIf UCase(Trim(lstrText)) = "NO" Then
                                                .StudentLoan = False
                                            ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                .StudentLoan = True
                                            End If

                                        Case 63
                                            lstrText = Trim(lstrText)
                                            If Trim(lstrText) = "" And lblnCreate Then
                                                .Subcontractor = False
                                            ElseIf UCase(Trim(lstrText)) = "NO" Then
                                                .Subcontractor = False
                                            ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                .Subcontractor = True
                                            End If

                                        ' Only numeric text is read. "0" to "3" are stored as they
                                        ' are, and any other number becomes 0 with a note and a
                                        ' defaulted count. Non-numeric text leaves the stored
                                        ' value.
                                        Case 64
                                            lstrText = Trim(lstrText)
                                            If modGeneric.IsNumericNet(lstrText) Then
                                                If Trim(lstrText) = "0" Then
                                                    .BusinessType = 0
                                                ElseIf Trim(lstrText) = "1" Then
                                                    .BusinessType = 1
                                                ElseIf Trim(lstrText) = "2" Then
                                                    .BusinessType = 2
                                                ElseIf Trim(lstrText) = "3" Then
                                                    .BusinessType = 3
                                                Else
                                                    .BusinessType = 0
                                                    lstrAnomalyDetail = "Added as a Sole Trader since Business Type invalid."
                                                    lblnAnomaly = True
                                                    llngDefaultedCount += 1
                                                End If
                                            End If

                                        ' Anything other than exactly 10 numeric characters is
                                        ' noted, not rejected, and the stored UTR is kept. Column
                                        ' 69 follows the same rule for the partnership UTR.
                                        Case 65
                                            lstrText = Trim(lstrText)
                                            If Trim(lstrText) <> "" Then
                                                If Not modGeneric.IsNumericNet(lstrText) Then
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "SubContractor UTR must be 10 numbers."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                ElseIf Len(lstrText) <> 10 Then
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "SubContractor UTR must be 10 numbers."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                Else
                                                    .SubContractorUTR = CDbl(lstrText)
                                                End If
                                            End If

                                        ' The value must start with "V" and be 11 to 13 characters
                                        ' long. The remaining characters are not checked, and a
                                        ' failure is only a note.
                                        Case 66
                                            lstrText = Trim(lstrText)
                                            If Trim(lstrText) <> "" Then
                                                If Left(Trim(lstrText), 1) <> "V" Then
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Verification number should be 11-13 numbers and start with letter V."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                ElseIf Len(Trim(lstrText)) < 11 Then
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Verification number should be 11-13 numbers and start with letter V."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                ElseIf Len(Trim(lstrText)) > 13 Then
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Verification number should be 11-13 numbers and start with letter V."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                Else
                                                    .SubcontractorVerificationNumber = lstrText
                                                End If
                                            End If

                                        Case 67
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 56 Then
                                                .TradingName = Left(lstrText, 56)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Trading Name truncated to 56 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            ElseIf Len(lstrText) > 0 Then
                                                .TradingName = lstrText
                                            End If

                                        ' Eight numeric characters, or two letters followed by six
                                        ' numeric characters, are accepted. Example: "AB123456"
                                        ' and "12345678" pass, while "1A234567" gets only a
                                        ' message without a flag. Longer text is cut to 8 without
                                        ' the format check, and shorter non-blank text is a row
                                        ' error.
                                        Case 68
                                            lstrText = Trim(lstrText)
                                            If modGeneric.IsNumericNet(lstrText) And Len(lstrText) = 8 Then
                                                .CompanyRegistrationNumber = Left(lstrText, 8)
                                            ElseIf Len(lstrText) = 8 Then
                                                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", modGeneric.LeftString(UCase(lstrText), 1)) > 0 And InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(UCase(lstrText), 2, 1)) > 0 And modGeneric.IsNumericNet(modGeneric.RightString(lstrText, 6)) Then
                                                    .CompanyRegistrationNumber = Left(lstrText, 8)
                                                Else
                                                    lstrAnomalyDetail = "Invalid characters. Company Registration must be in format of 'AA999999' or '99999999'."
                                                End If
                                            ElseIf Len(lstrText) > 8 Then
                                                .CompanyRegistrationNumber = Left(lstrText, 8)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Company Registration Number truncated to 8 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            ElseIf Len(lstrText) > 0 Then
                                                lstrAnomalyDetail = "Invalid characters. Company Registration must be in format of 'AA999999' or '99999999'."
                                                lstrErrorDetails = lstrAnomalyDetail
                                                lblnError = True
                                            End If

                                        Case 69
                                            lstrText = Trim(lstrText)
                                            If Trim(lstrText) <> "" Then
                                                If Not modGeneric.IsNumericNet(lstrText) Then
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Partnership UTR must be 10 numbers."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                ElseIf Len(lstrText) <> 10 Then
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Partnership UTR must be 10 numbers."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                Else
                                                    .PartnershipUTR = CDbl(lstrText)
                                                End If
                                            End If

                                        Case 70
                                            lstrText = Trim(lstrText)
                                            If Len(lstrText) > 56 And Len(lstrText) <> 0 Then
                                                .PartnershipName = Left(lstrText, 56)
                                                lblnAnomaly = True
                                                lstrAnomalyDetail = "Partneship Name truncated to 56 characters."
                                                lstrErrorDetails = lstrAnomalyDetail
                                            ElseIf Len(lstrText) > 0 Then
                                                lstrAnomalyDetail = "Partneship Name"
                                                .PartnershipName = lstrText
                                            End If

                                        ' The P46 option is read only when the row has at least 71
                                        ' tokens. More than one character is a note. For an
                                        ' existing employee a single letter updates the first
                                        ' stored P46 declaration at once, before the row is
                                        ' checked.
                                        Case 71
                                            If llngColumnCount >= 71 Then
                                                lstrText = Trim(lstrText)
                                                lstrP46 = Trim(lstrText)
                                                If Len(lstrText) > 1 Then
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "P46 Option in invalid format."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                ElseIf Len(lstrText) > 0 And Not lblnCreate Then
                                                    lclsP46Declarations = New clsP46Declarations()
                                                    If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", CInt(lclsEmp.PKEmployee), lclsP46Declarations, "") Then
                                                        SetP46DecalarationByValue(lclsP46Declarations(1), lstrText)
                                                        gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", lclsP46Declarations(1))
                                                    End If
                                                End If
                                            End If

                                        Case 72
                                            If llngColumnCount >= 72 Then
                                                lstrText = Trim(lstrText)
                                                If Len(lstrText) > 35 Then
                                                    .PassportNo = Left(lstrText, 35)
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Passport No truncated to 35 characters."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                Else
                                                    .PassportNo = lstrText
                                                End If
                                            End If

                                        ' A foreign country with no postcode in column 12 clears
                                        ' the stored postcode.
                                        Case 73
                                            If llngColumnCount >= 73 Then
                                                lstrText = Trim(lstrText)
                                                If Len(lstrText) > 35 Then
                                                    .ForeignCountry = Left(lstrText, 35)
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Foreign Country truncated to 35 characters."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                Else
                                                    .ForeignCountry = lstrText
                                                End If
                                                If lstrText.Length > 0 And lstrPostcode.Length = 0 Then
                                                    .Postcode = ""
                                                End If
                                            End If

                                        Case 74
                                            If llngColumnCount >= 74 Then
                                                lstrText = Trim(lstrText)
                                                If Trim(lstrText) = "" And lblnCreate Then
                                                    .IrregularPayment = False
                                                ElseIf UCase(Trim(lstrText)) = UCase("Yes") Or UCase(Trim(lstrText)) = "Y" Then
                                                    .IrregularPayment = True
                                                ElseIf UCase(Trim(lstrText)) = UCase("NO") Or UCase(Trim(lstrText)) = "N" Then
                                                    .IrregularPayment = False
                                                End If
                                            End If

                                        ' More than one character sets "C" with an anomaly. A
                                        ' letter outside A to D is replaced by the company default
                                        ' only when the stored value is also outside A to D;
                                        ' otherwise the stored value stays. When
                                        ' the column is missing, new employees get the company
                                        ' default.
                                        Case 75
                                            If llngColumnCount >= 75 Then
                                                lstrText = Trim(lstrText)
                                                If lstrText.Length > 0 Then
                                                    If Len(lstrText) > 1 Then
                                                        .NormalHoursWorked = "C"
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Normal Hours Worked set to 30 or more."
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    ElseIf lstrText <> "A" And lstrText <> "B" And lstrText <> "C" And lstrText <> "D" And .NormalHoursWorked <> "A" And .NormalHoursWorked <> "B" And .NormalHoursWorked <> "C" And .NormalHoursWorked <> "D" Then
                                                        .NormalHoursWorked = lclsEmployer.NormalHoursWorked
                                                    ElseIf lstrText = "A" Or lstrText = "B" Or lstrText = "C" Or lstrText = "D" Then
                                                        .NormalHoursWorked = lstrText
                                                    End If
                                                End If
                                            ElseIf lblnCreate Then
                                                .NormalHoursWorked = lclsEmployer.NormalHoursWorked
                                            End If

                                        ' Columns 76 and 77 test the untrimmed text with
                                        ' IsNumeric. Non-numeric or blank text leaves the stored
                                        ' value.
                                        Case 76
                                            If llngColumnCount >= 76 Then
                                                If IsNumeric(lstrText) Then
                                                    .CFHolidayCreditsAccrued = CDbl(lstrText)
                                                End If
                                            End If

                                        Case 77
                                            If llngColumnCount >= 77 Then
                                                If IsNumeric(lstrText) Then
                                                    .HolidayGPPer = CDbl(lstrText)
                                                End If
                                            End If

                                        ' The district text is passed through FormatString with a
                                        ' "000" pattern. After the row it is matched against the
                                        ' TaxDistrict codes of the previous-employment record.
                                        Case 78
                                            If llngColumnCount >= 78 Then
                                                If lstrText.Length > 0 Then
                                                    lstrTaxDistrict = modGeneric.FormatString(lstrText, "000")
                                                Else
                                                    lstrTaxDistrict = ""
                                                End If
                                            End If

                                        Case 79
                                            If llngColumnCount >= 79 Then
                                                If Trim(lstrText) <> "" Then
                                                    If IsDate(lstrText) Then
                                                        ldtmDateLeft = CDate(lstrText)
                                                    Else
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Date Left in invalid format.."
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    End If
                                                End If
                                            End If

                                        ' A blank P45 tax code is a row error when column 34 gave
                                        ' a positive gross pay figure.
                                        Case 80
                                            If llngColumnCount >= 80 Then
                                                If lstrText.Length > 0 Then
                                                    lstrP45TaxCode = lstrText
                                                ElseIf ldblP45GP > 0 Then
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Tax Code not entered when P45GP figure is present."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                    lblnError = True
                                                End If
                                            End If

                                        Case 81
                                            If llngColumnCount >= 81 Then
                                                If UCase(Trim(lstrText)) = "NO" Then
                                                    lblnP45Cumulative = False
                                                ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                    lblnP45Cumulative = True
                                                Else
                                                    lblnP45Cumulative = False
                                                End If
                                            End If

                                        Case 82
                                            If llngColumnCount >= 82 Then
                                                If UCase(Trim(lstrText)) = "NO" Then
                                                    lblnP45StudentLoan = False
                                                ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                    lblnP45StudentLoan = True
                                                Else
                                                    lblnP45StudentLoan = False
                                                End If
                                            End If

                                        Case 83
                                            If llngColumnCount >= 83 Then
                                                lstrP45TaxRef = lstrText
                                            End If

                                        ' Besides the Weekly flag, this sets lstrPayfreq. A blank
                                        ' or other text with positive P45 gross pay is a row
                                        ' error.
                                        Case 84
                                            If llngColumnCount >= 84 Then
                                                If UCase(Trim(lstrText)) = "NO" Then
                                                    lblnP45Weekly = False
                                                    lstrPayfreq = "Monthly"
                                                ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                    lblnP45Weekly = True
                                                    lstrPayfreq = "Weekly"
                                                ElseIf ldblP45GP > 0 Then
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Weekly not entered when P45GP figure is present."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                    lblnError = True
                                                End If
                                            End If

                                        Case 85
                                            If llngColumnCount >= 85 Then
                                                If UCase(Trim(lstrText)) = "NO" Then
                                                    lblnNoPayUntilApril = False
                                                ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                    lblnNoPayUntilApril = True
                                                Else
                                                    lblnNoPayUntilApril = False
                                                End If
                                            End If

                                        ' Example: weekly "NO" with a last period of 14 is a row
                                        ' error, while "YES" with 14 is accepted. A missing or
                                        ' non-positive period is an error only when P45 gross pay
                                        ' is positive.
                                        Case 86
                                            If llngColumnCount >= 86 Then
                                                If IsNumeric(lstrText) Then
                                                    If CLng(lstrText) > 0 Then
                                                        llngLastPayPeriod = CLng(lstrText)
                                                        If lstrPayfreq = "Monthly" And llngLastPayPeriod > 12 Then
                                                            lblnAnomaly = True
                                                            lstrAnomalyDetail = "The employees P45 last pay month is greater than 12. Should the employee P45 pay frequency be weekly?"
                                                            lstrErrorDetails = lstrAnomalyDetail
                                                            lblnError = True
                                                        End If
                                                    ElseIf ldblP45GP > 0 Then
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Last Pay Period not entered when P45GP figure is present."
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                        lblnError = True
                                                    End If
                                                ElseIf ldblP45GP > 0 Then
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Last Pay Period not entered when P45GP figure is present."
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                    lblnError = True
                                                End If
                                            End If

                                        ' Columns 87 and 88 are read past without any effect.
                                        Case 87

                                        Case 88

                                        Case 89
                                            If llngColumnCount >= 89 Then
                                                lstrText = Trim(lstrText)
                                                If lstrText <> "" Then
                                                    If IsDate(lstrText) Then
                                                        .OptInEnrolment = CDate(lstrText)
                                                    Else
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Opt In Enrolment is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    End If
                                                End If
                                            End If

                                        Case 90
                                            If llngColumnCount >= 90 Then
                                                lstrText = Trim(lstrText)
                                                If lstrText <> "" Then
                                                    If IsDate(lstrText) Then
                                                        .JobholderOptOut = CDate(lstrText)
                                                    Else
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Job holder Opt Out is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    End If
                                                End If
                                            End If

                                        Case 91
                                            If llngColumnCount >= 91 Then
                                                lstrText = Trim(lstrText)
                                                If lstrText <> "" Then
                                                    If IsDate(lstrText) Then
                                                        .ContractualEnrolment = CDate(lstrText)
                                                    Else
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Contractual Enrolment is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    End If
                                                End If
                                            End If

                                        ' CDate raises on text that is not a date, ending the
                                        ' import through ErrorHandler. A valid date is stored as
                                        ' text.
                                        Case 92
                                            If llngColumnCount >= 92 Then
                                                lstrText = Trim(lstrText)
                                                If lstrText <> "" Then
                                                    .OptoutRef = CStr(CDate(lstrText))
                                                End If
                                            End If

                                        ' A blank or "NO" leaves the date alone. A date later than
                                        ' the default column value also clears NoPostponement,
                                        ' which column 101 can set again.
                                        Case 93
                                            If llngColumnCount >= 93 Then
                                                lstrText = Trim(lstrText)
                                                If Not (lstrText = "" Or lstrText = "NO") Then
                                                    If IsDate(lstrText) Then
                                                        .WorkerPostponeDate = CDate(lstrText)
                                                        If .WorkerPostponeDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                                                            .NoPostponement = False
                                                        End If
                                                    Else
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Worker Postponement Date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    End If
                                                End If
                                            End If

                                        Case 94
                                            If llngColumnCount >= 94 Then
                                                lstrText = Trim(lstrText)
                                                If lstrText <> "" Then
                                                    If IsDate(lstrText) Then
                                                        .EJPostponementDate = CDate(lstrText)
                                                    Else
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "EJ Postponement Date is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    End If
                                                End If
                                            End If

                                        Case 95
                                            If llngColumnCount >= 95 Then
                                                lstrText = Trim(lstrText)
                                                If UCase(Trim(lstrText)) = "NO" Then
                                                    .ExludedFromAE = False
                                                ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                    .ExludedFromAE = True
                                                ElseIf lstrText = "" And lblnCreate Then
                                                    .ExludedFromAE = False
                                                End If
                                            End If

                                        ' NotSet gives 0, EntitledWorker 1, NonEligibleJobholder
                                        ' 2, EligibleJobholder 3, DOBMissing 4 and Worker 5,
                                        ' ignoring case. Other text leaves the stored category.
                                        Case 96
                                            If llngColumnCount >= 96 Then
                                                lstrText = Trim(lstrText)
                                                If Trim(lstrText) = "" And lblnCreate Then
                                                    .AECategory = 0
                                                Else
                                                    Select Case UCase(lstrText)
                                                        Case UCase("NotSet")
                                                            .AECategory = 0
                                                        Case UCase("EntitledWorker")
                                                            .AECategory = 1
                                                        Case UCase("EligibleJobholder")
                                                            .AECategory = 3
                                                        Case UCase("NonEligibleJobholder")
                                                            .AECategory = 2
                                                        Case UCase("Worker")
                                                            .AECategory = 5
                                                        Case UCase("DOBMissing")
                                                            .AECategory = 4
                                                    End Select
                                                End If
                                            End If

                                        Case 97
                                            If llngColumnCount >= 97 Then
                                                lstrText = Trim(lstrText)
                                                If UCase(Trim(lstrText)) = "NO" Then
                                                    .ActiveAEPension = False
                                                ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                    .ActiveAEPension = True
                                                ElseIf lstrText = "" And lblnCreate Then
                                                    .ActiveAEPension = False
                                                End If
                                            End If

                                        Case 98
                                            If llngColumnCount >= 98 Then
                                                lstrText = Trim(lstrText)
                                                If UCase(Trim(lstrText)) = "NO" Then
                                                    .AlreadyInQualifyingScheme = False
                                                ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                    .AlreadyInQualifyingScheme = True
                                                ElseIf lstrText = "" And lblnCreate Then
                                                    .AlreadyInQualifyingScheme = False
                                                End If
                                            End If

                                        Case 99
                                            If llngColumnCount >= 99 Then
                                                lstrText = Trim(lstrText)
                                                If lstrText <> "" Then
                                                    If IsDate(lstrText) Then
                                                        .DateEmpLastOptedOut = CDate(lstrText)
                                                    Else
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Date Emp Last Opted Out is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    End If
                                                End If
                                            End If

                                        ' A blank on create gives plan type 1. Numeric text is
                                        ' stored through CLng without a range check.
                                        Case 100
                                            If llngColumnCount >= 100 Then
                                                lstrText = Trim(lstrText)
                                                If Trim(lstrText) = "" And lblnCreate Then
                                                    .enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1
                                                ElseIf IsNumeric(lstrText) Then
                                                    .enmStudentLoanPlanType = CLng(lstrText)
                                                End If
                                            End If

                                        ' Runs after column 93, so YES or NO here overrides the
                                        ' NoPostponement value that column 93 left.
                                        Case 101
                                            If llngColumnCount >= 101 Then
                                                lstrText = Trim(lstrText)
                                                If UCase(Trim(lstrText)) = "NO" Then
                                                    .NoPostponement = False
                                                ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                    .NoPostponement = True
                                                End If
                                            End If

                                        ' Unlike most date columns, a blank in columns 102 to 105
                                        ' resets the stored date to #1/1/1800#. Unreadable text is
                                        ' only noted.
                                        Case 102
                                            If llngColumnCount >= 102 And lstrText <> ";" Then
                                                lstrText = Trim(lstrText)
                                                If lstrText = "" Then
                                                    .BFAlreadyPayingIntoAEScheme = #1/1/1800#
                                                ElseIf IsDate(lstrText) Then
                                                    .BFAlreadyPayingIntoAEScheme = CDate(lstrText)
                                                Else
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Enrolment Date BF is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        Case 103
                                            If llngColumnCount >= 103 And lstrText <> ";" Then
                                                lstrText = Trim(lstrText)
                                                If lstrText = "" Then
                                                    .EmpPostponementEndDate = #1/1/1800#
                                                ElseIf IsDate(lstrText) Then
                                                    .EmpPostponementEndDate = CDate(lstrText)
                                                Else
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Postponenment Date BF is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        ' Writes the same DateEmpLastOptedOut as column 99 but
                                        ' runs later. When the row reaches this column, its value
                                        ' or its blank reset replaces column 99's date.
                                        Case 104
                                            If llngColumnCount >= 104 And lstrText <> ";" Then
                                                lstrText = Trim(lstrText)
                                                If lstrText = "" Then
                                                    .DateEmpLastOptedOut = #1/1/1800#
                                                ElseIf IsDate(lstrText) Then
                                                    .DateEmpLastOptedOut = CDate(lstrText)
                                                Else
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Last Opt Out Date BF is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        Case 105
                                            If llngColumnCount >= 105 And lstrText <> ";" Then
                                                lstrText = Trim(lstrText)
                                                If lstrText = "" Then
                                                    .DateEmpCeasedContribs = #1/1/1800#
                                                ElseIf IsDate(lstrText) Then
                                                    .DateEmpCeasedContribs = CDate(lstrText)
                                                Else
                                                    lblnAnomaly = True
                                                    lstrAnomalyDetail = "Pension End Date BF is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                    lstrErrorDetails = lstrAnomalyDetail
                                                End If
                                            End If

                                        Case 106
                                            If llngColumnCount >= 106 And lstrText <> ";" Then
                                                lstrText = Trim(lstrText)
                                                If UCase(Trim(lstrText)) = "NO" Then
                                                    .ApplyDirectorNIRules = False
                                                ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                    .ApplyDirectorNIRules = True
                                                ElseIf lstrText = "" And lblnCreate Then
                                                    .ApplyDirectorNIRules = False
                                                End If
                                            End If

                                        ' Non-numeric text is a row error, and a blank leaves the
                                        ' stored total.
                                        Case 107
                                            If llngColumnCount >= 107 And lstrText <> ";" Then
                                                lstrText = Trim(lstrText)
                                                If Len(lstrText) > 0 Then
                                                    If modGeneric.IsNumericNet(lstrText) Then
                                                        .TaxableBenefitsYTD = CDbl(lstrText)
                                                    Else
                                                        lblnError = True
                                                        lblnAnomaly = True
                                                        lstrAnomalyDetail = "Taxable benefits YTD is in an invalid format for Employee " & .StaffNo & " " & .Surname & ", " & .Forenames
                                                        lstrErrorDetails = lstrAnomalyDetail
                                                    End If
                                                End If
                                            End If

                                        Case 108
                                            If llngColumnCount >= 108 And lstrText <> ";" Then
                                                lstrText = Trim(lstrText)
                                                If UCase(Trim(lstrText)) = "NO" Then
                                                    .OldPayrollIDUnknown = False
                                                ElseIf UCase(Trim(lstrText)) = "YES" Then
                                                    .OldPayrollIDUnknown = True
                                                ElseIf lstrText = "" And lblnCreate Then
                                                    .OldPayrollIDUnknown = False
                                                End If
                                            End If
                                    End Select

                                    ' Every handled column moves a Sent portal status to
                                    ' SendAndUpdate, so any imported change is queued for sending
                                    ' again.
                                    If .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                        .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                    End If
                                End With
                            End If

                            ' Drops the consumed field and its comma. lintPos can point at the
                            ' comma after a closing quote, so Mid starts just after it.
                            If lintPos > 0 Then
                                lstrInputLine = Mid(lstrInputLine, lintPos + 1)
                            Else
                                lstrInputLine = ""
                            End If

                            If lblnAnomaly And Not lblnAnomalyInserted Then
                                If lclsEmp Is Nothing Then
                                    lstrPeName = ""
                                    lstrStaffNo = ""
                                Else
                                    lstrPeName = lclsEmp.Surname & " " & lclsEmp.Forenames
                                    lstrStaffNo = lclsEmp.StaffNo
                                End If
                            End If
                        Next
                    End If

                    ' Only rows without an error are saved. CheckandUpdateBFAEDateFields runs
                    ' first and receives lstrAnomalyDetail.
                    If Not lblnError Then
                        CheckandUpdateBFAEDateFields(lclsEmp, lstrAnomalyDetail)
                        ' Any message still in lstrAnomalyDetail, such as a truncation note or the
                        ' NI code change message, is written here as an anomaly record and counted
                        ' in the invalid total, while the employee is still saved. lblnAnomaly at
                        ' this point holds only the last column's flag.
                        If lstrAnomalyDetail.Trim().Length > 0 And Not lblnError And Not lblnAnomaly Then
                            If lclsEmp Is Nothing Then
                                lstrPeName = ""
                                lstrStaffNo = ""
                            Else
                                lstrPeName = lclsEmp.Surname & " " & lclsEmp.Forenames
                                lstrStaffNo = lclsEmp.StaffNo
                            End If
                            lstrErrorDetails = lstrAnomalyDetail
                            lblnSuccess = InsertReportPayAnomalyRecord(lstrPeName, lstrStaffNo, lstrAnomalyDetail, lclsEmployer.CompanyName, lclsEmployer.ClientNumber, "")
                            lintEmployeesInvalidCount += 1
                            lstrAnomalyDetail = ""
                        End If

                        ' A subcontractor's tax code is replaced by "CT" unless it already starts
                        ' with "CT", and the NI letter is set to "X" when that letter exists.
                        If lclsEmp.Subcontractor Then
                            If Not lclsEmp.CurTaxCode.StartsWith("CT") Then
                                lclsEmp.CurTaxCode = "CT"
                            End If
                            If modLookUps.IdentifyLUNICodeRecord(Trim("X"), lclsLUNICodes, lintFKNICode) Then
                                lclsEmp.FKLUNICode = lintFKNICode
                            End If
                        End If

                        If lblnCreate Then
                            With lclsEmp
                                ' A new employee with no last pay or tax period gets a last pay
                                ' status of 0.
                                If lclsEmp.LastPayWM = 0 And lclsEmp.LastTaxWM = 0 Then
                                    lclsEmp.LastPayStatus = 0
                                End If
                                If lstrP46 = "C" Then
                                    .CurTaxCode = "BR"
                                    .CumulativeTaxBasis = False
                                End If
                                ' An IRPR number still empty after columns 1 and 36 gets a random
                                ' 8-character value.
                                If .IRPRNumber Is Nothing Then
                                    .IRPRNumber = modGeneric.GenerateRandomString(8, True)
                                ElseIf .IRPRNumber.Length = 0 Then
                                    .IRPRNumber = modGeneric.GenerateRandomString(8, True)
                                End If
                            End With

                            ' Only a successful insert counts as created, and only then is
                            ' the rest of the new employee's data saved.
                            If gobjVELRERIX.TorteTecInsertEntity("employee", lclsEmp, -1) Then
                                lintEmployeesCreated += 1

                            ' The new employee's key is taken by reading the latest employee row
                            ' back. The P46 declaration, pension membership and pay history below
                            ' all use that row.
                            lclsEmployees = New clsEmployees()
                            If gobjVELRERIX.TorteTecSelectEntityLatest("Employee", 0, lclsEmployees) Then
                                If Len(lstrP46) > 0 Then
                                    lclsP46Declaration = New clsP46Declaration()
                                    lclsP46Declaration.SLoan = lclsEmp.StudentLoan
                                    lclsP46Declaration.FKEmployee = CInt(lclsEmployees(1).PKEmployee)
                                    SetP46DecalarationByValue(lclsP46Declaration, lstrP46)
                                    gobjVELRERIX.TorteTecInsertEntity("P46Declaration", lclsP46Declaration, -1)
                                Else
                                    InsertP46Declaration(CInt(lclsEmployees(1).PKEmployee))
                                End If
                            End If

                            ' ReturnAEPension gives the fund matching the company's AE scheme
                            ' type. A membership is added only when the company allows worker
                            ' assessment and has a duty start date.
                            ReturnAEPension(llngAEPensionFund, lclsEmployer.FKAEPensionSchemeType)
                            lclsPensionFunds = New clsPensionFunds()
                            If gobjVELRERIX.TorteTecSelectCompanyPensionFunds(CInt(lclsEmployer.PKCompany), lclsPensionFunds) Then
                                For Each lclsPensionFund In lclsPensionFunds.CollectionObj
                                    If lclsEmployer.AllowTalmevikToAssessWorkers And lclsEmployer.DutyStart <> #1/1/1800# Then
                                        If lclsPensionFund.PKPensionFund = llngAEPensionFund Then
                                            lclsEmployeePension = New clsEmployeePensionFund()
                                            lclsEmployeePension.FKPensionFund = lclsPensionFund.PKPensionFund
                                            ' Employee and employer percentages are set only when
                                            ' positive. Each is passed through FormatString with a
                                            ' two-decimal pattern and converted back with CDbl.
                                            If lclsPensionFund.EePercentage > 0 Then
                                                lclsEmployeePension.EmployeePercentage = True
                                                lclsEmployeePension.EePercent = CDbl(modGeneric.FormatString(CStr(lclsPensionFund.EePercentage), "################0.00"))
                                            End If
                                            If lclsPensionFund.ErPercentage > 0 Then
                                                lclsEmployeePension.EmployerPercentage = True
                                                lclsEmployeePension.ErPercent = CDbl(modGeneric.FormatString(CStr(lclsPensionFund.ErPercentage), "################0.00"))
                                            End If
                                            If lclsPensionFund.SalaryExchange Then
                                                lclsEmployeePension.SalaryExchange = True
                                            Else
                                                lclsEmployeePension.SalaryExchange = False
                                            End If
                                            ' A salary exchange fund gets a zero employer NIC
                                            ' reinvestment; otherwise the fund's reinvestment
                                            ' figure is copied.
                                            If lclsPensionFund.SalaryExchange Then
                                                lclsEmployeePension.ErNICReinvestment = CDbl("0.00")
                                            Else
                                                lclsEmployeePension.ErNICReinvestment = lclsPensionFund.ErNICReinvestment
                                            End If
                                            lclsEmployeePension.FKAEGroup = lclsPensionFund.FKAEGroup
                                            lclsEmployeePension.FKPaymentSource = lclsPensionFund.FKPaymentSource
                                            lclsEmployeePension.FKEmployee = lclsEmployees(1).PKEmployee
                                            lclsEmployeePension.AEPension = True
                                            lclsEmployeePension.MainPension = False

                                            ' The membership's scheme type is the one described
                                            ' exactly "Statutory AE Pension". If none matches, it
                                            ' stays unset.
                                            lcolLuPensionTypes = New clsLUPensionSchemeTypes()
                                            If gobjVELRERIX.TorteTecSelectEntities("LUPensionSchemeType", 2, lcolLuPensionTypes, Nothing, 0) Then
                                                For Each lobjPensionType In lcolLuPensionTypes.CollectionObj
                                                    If lobjPensionType.Description = "Statutory AE Pension" Then
                                                        lclsEmployeePension.FKLUPensionSchemeType = lobjPensionType.PKLUPensionSchemeType
                                                        Exit For
                                                    End If
                                                Next
                                            End If

                                            ' A date before 1901 is normalised to #1/1/1800#
                                            ' before the employee is saved again.
                                            If lclsEmp.ApprenticeshipEndDate < #1/1/1901# Then
                                                lclsEmp.ApprenticeshipEndDate = #1/1/1800#
                                            End If
                                            If lclsEmp.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                                lclsEmp.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                            End If
                                            lblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("employee", lclsEmp)
                                            lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("employeepensionfund", lclsEmployeePension, -1)

                                            ' When the file gave no worker postponement date, one
                                            ' is worked out. If none results, the employee is
                                            ' marked as having no postponement.
                                            If Not (lclsEmp.WorkerPostponeDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE) Then
                                                llngPayFrequency = ReturnPayFrequency(CInt(lclsEmployees(1).PKEmployee), "")
                                                llngWeekMonthNo = lclsEmployees(1).CurTaxPeriodWM
                                                ' A zero current tax period is taken from the pay
                                                ' date: as a tax month for Monthly, Quarterly and
                                                ' Annual, and as a tax week otherwise.
                                                If llngWeekMonthNo = 0 Then
                                                    Select Case lstrPayFrequency
                                                        Case "Monthly", "Quarterly", "Annual"
                                                            llngWeekMonthNo = modGeneric.ReturnTaxMonthNoFromDate(ldtmPayDate, CInt(lclsEmployer.PKCompany))
                                                        Case Else
                                                            llngWeekMonthNo = modGeneric.ReturnTaxWeekNoFromDate(ldtmPayDate, CInt(lclsEmployer.PKCompany))
                                                    End Select
                                                End If
                                                ' The company's PRP alignment gives the definition
                                                ' that GetPayReferencePeriod uses to find the pay
                                                ' reference period around the pay date.
                                                ' ReturnPostponementDate then works from that
                                                ' period's start.
                                                lclsCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(lintPRPDefinition, lclsEmployer.PRPalignedToTaxperiod)
                                                lclsPay.GetPayReferencePeriod(ldtmPayDate, ldtmPRPStart, ldtmPRPEnd, lintFKLUPayFrequency, CInt(llngWeekMonthNo), CInt(lclsEmp.PKEmployee), lintPRPDefinition, lintPKCompany)
                                                ReturnPostponementDate(llngPayFrequency, ldtmPRPStart, ldtmPostponementDate, modEnums.qgPostponementType.qgNewEmployee, llngWeekMonthNo, lintFKLUPayFrequency, lclsEmployer.PRPalignedToTaxperiod, lclsEmployer.enmPayPeriodPRPType, lclsEmployees(1).PKEmployee, lclsEmployees(1).JoinDate, lclsEmployees(1).FKLUPayFrequency)
                                                If Not (ldtmPostponementDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE) Then
                                                    lclsEmployees(1).NoPostponement = True
                                                Else
                                                    lclsEmployees(1).WorkerPostponeDate = ldtmPostponementDate
                                                End If
                                                If lclsEmployees(1).enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                                    lclsEmployees(1).enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                                End If
                                                gobjVELRERIX.TorteTecUpdateEntity("employee", lclsEmployees(1))
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                            ' Every saved new employee gets a pay history from the row's salary,
                            ' rate, hours, salaried flag, pay date and the frequency key from
                            ' column 49.
                            InsertPayHistory(ldblSalary, ldblPayRate, ldblStdHours, ldtmPayDate, CInt(lclsEmployees(lclsEmployees.Count).PKEmployee), lstrSalaried, CInt(lclsEmployees(lclsEmployees.Count).CalculationType), lintFKLUPayFrequency)

                            ' A previous-employment record is inserted for a new employee only
                            ' when column 34 gave a positive gross pay figure and an insert was
                            ' asked for.
                            If ldblP45GP > 0 And lblnInsertPreviousEmployment Then
                                lclsPreviousEMployment = New clsPreviousEmployment()
                                With lclsPreviousEMployment
                                    .FKEmployee = CInt(lclsEmployees(1).PKEmployee)
                                    .P45Tax = ldblP45Tax
                                    .P11Tax = ldblP45Tax
                                    .P45GP = ldblP45GP
                                    ' The cached "(None)" district is used when column 78 is
                                    ' blank. Otherwise the list is scanned for the code, and
                                    ' "(None)" is remembered on the way as the fallback.
                                    If llngFKTaxDistrict > 0 And lstrTaxDistrict.Length = 0 Then
                                        .FKTaxDistrict = CInt(llngFKTaxDistrict)
                                    Else
                                        lclsTaxDistricts = New clsTaxDistricts()
                                        If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", 2, lclsTaxDistricts, Nothing, 0) Then
                                            For Each lclsTaxDistrict In lclsTaxDistricts.CollectionObj
                                                If lclsTaxDistrict.TaxDistrict = lstrTaxDistrict Then
                                                    .FKTaxDistrict = lclsTaxDistrict.PKTaxDistrict
                                                    Exit For
                                                End If
                                                If lclsTaxDistrict.Description = "(None)" Then
                                                    llngFKTaxDistrict = lclsTaxDistrict.PKTaxDistrict
                                                End If
                                            Next
                                        End If
                                        If .FKTaxDistrict < 1 Then
                                            .FKTaxDistrict = CInt(llngFKTaxDistrict)
                                        End If
                                    End If
                                    ' ldtmDateLeft is a Date, so IsDate passes. DateLeft receives
                                    ' either column 79's date or the #1/1/1800# reset value.
                                    If IsDate(ldtmDateLeft) Then
                                        .DateLeft = ldtmDateLeft
                                    End If
                                    .TaxCode = lstrP45TaxCode
                                    .CumulativeTaxBasis = lblnP45Cumulative
                                    .StudentLoan = lblnP45StudentLoan
                                    .TaxRef = lstrP45TaxRef
                                    .Weekly = lblnP45Weekly
                                    .NoPayUntilApril = lblnNoPayUntilApril
                                    .LastPayPeriod = CInt(llngLastPayPeriod)
                                    ' P11Tax starts as the P45 tax. It is replaced when P45Check,
                                    ' using the P45 frequency and tax rates chosen by
                                    ' vblnP45CheckUsePreBudgetTaxRates, computes a different
                                    ' figure.
                                    P45Check(ldblP11Tax, vblnP45CheckUsePreBudgetTaxRates, .TaxCode, lstrPayfreq, .P45GP, .LastPayPeriod, lclsEmployer.PKCompany)
                                    If ldblP11Tax <> .P45Tax Then
                                        .P11Tax = ldblP11Tax
                                    End If
                                End With
                                lblnPreviousEmploymentSaved = gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", lclsPreviousEMployment, -1)
                            End If
                            End If
                        Else
                            ' On update, the employee is counted as updated only when its save
                            ' succeeds. Pay history and P46 handling follow only in that case.
                            If lstrP46 = "C" Then
                                lclsEmp.CurTaxCode = "BR"
                                lclsEmp.CumulativeTaxBasis = False
                            End If
                            If lclsEmp.ApprenticeshipEndDate < #1/1/1901# Then
                                lclsEmp.ApprenticeshipEndDate = #1/1/1800#
                            End If
                            If lclsEmp.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                lclsEmp.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                            End If

                            If gobjVELRERIX.TorteTecUpdateEntity("employee", lclsEmp) Then
                                lintEmployeesUpdated += 1
                                lclsPayHistorys = New clsPayHistorys()
                                If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", CInt(lclsEmp.PKEmployee), lclsPayHistorys, "") Then
                                    For Each lclsPayHist In lclsPayHistorys.CollectionObj
                                        ' Only the first pay history starting on the row's pay
                                        ' date is updated. Zero salary, rate and hours keep the
                                        ' stored figures.
                                        If lclsPayHist.StartDate = ldtmPayDate Then
                                            If lstrSalaried = "YES" Then
                                                lclsPayHist.Salaried = True
                                            ElseIf lstrSalaried = "NO" Then
                                                lclsPayHist.Salaried = False
                                            End If
                                            If ldblSalary > 0 Then
                                                lclsPayHist.Salary = ldblSalary
                                            End If
                                            lclsPayHist.StartDate = ldtmPayDate
                                            If ldblPayRate > 0 Then
                                                lclsPayHist.PayRate = ldblPayRate
                                            End If
                                            lclsPayHist.FKPayFrequency = lintFKLUPayFrequency
                                            If ldblStdHours > 0 Then
                                                lclsPayHist.StdHours = ldblStdHours
                                                ' Example: a salaried record with salary 26000 and
                                                ' 40 standard hours gets a pay rate of 650.00.
                                                If lclsPayHist.Salaried Then
                                                    lclsPayHist.PayRate = CDbl(modGeneric.FormatString(CStr(lclsPayHist.Salary / lclsPayHist.StdHours), "################0.00"))
                                                End If
                                            End If
                                            If gobjVELRERIX.TorteTecUpdateEntity("PayHistory", lclsPayHist) Then
                                                lblnPayHistoryUpdated = True
                                            End If
                                            Exit For
                                        End If
                                    Next

                                    ' A P46 declaration is inserted only when none can be read for
                                    ' the employee.
                                    lclsP46Declarations = New clsP46Declarations()
                                    If Not gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", CInt(lclsEmp.PKEmployee), lclsP46Declarations, "") Then
                                        InsertP46Declaration(CInt(lclsEmp.PKEmployee))
                                    End If

                                    ' With no pay history on that date, a new one is inserted when
                                    ' the file's frequency differs from the employee's or a salary
                                    ' or rate was given.
                                    If Not lblnPayHistoryUpdated Then
                                        If lintFKLUPayFrequency <> lclsEmp.FKLUPayFrequency Or (ldblSalary <> 0 Or ldblPayRate <> 0) Then
                                            InsertPayHistory(ldblSalary, ldblPayRate, ldblStdHours, ldtmPayDate, CInt(lclsEmployees(lclsEmployees.Count).PKEmployee), lstrSalaried, CInt(lclsEmployees(lclsEmployees.Count).CalculationType), lintFKLUPayFrequency)
                                        End If
                                    End If
                                End If
                            End If

                            ' A positive P45 gross pay updates the first stored previous
                            ' employment, or inserts a new one when none exists.
                            If ldblP45GP > 0 Then
                                lobjPreviousEmployments = New clsPreviousEmployments()
                                If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", CInt(lclsEmp.PKEmployee), lobjPreviousEmployments, "") AndAlso lobjPreviousEmployments.Count > 0 Then
                                    lclsPreviousEMployment = lobjPreviousEmployments(1)
                                    lblnInsertPreviousEmployment = False
                                Else
                                    lclsPreviousEMployment = New clsPreviousEmployment()
                                    lblnInsertPreviousEmployment = True
                                End If
                            End If

                            If ldblP45GP > 0 Then
                                With lclsPreviousEMployment
                                    .FKEmployee = CInt(lclsEmp.PKEmployee)
                                    .P45Tax = ldblP45Tax
                                    .P11Tax = ldblP45Tax
                                    .P45GP = ldblP45GP
                                    ' Unlike the create path, the district scan does not stop at a
                                    ' match, and a blank district with a cached "(None)" key
                                    ' writes it only to an already stored record.
                                    If llngFKTaxDistrict > 0 And lstrTaxDistrict.Length = 0 Then
                                        If lobjPreviousEmployments.Count > 0 And lstrTaxDistrict.Length = 0 Then
                                            lobjPreviousEmployments(1).FKTaxDistrict = CInt(llngFKTaxDistrict)
                                        End If
                                    Else
                                        lclsTaxDistricts = New clsTaxDistricts()
                                        If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", 2, lclsTaxDistricts, Nothing, 0) Then
                                            For Each lclsTaxDistrict In lclsTaxDistricts.CollectionObj
                                                If lclsTaxDistrict.TaxDistrict = lstrTaxDistrict Then
                                                    .FKTaxDistrict = lclsTaxDistrict.PKTaxDistrict
                                                ElseIf lclsTaxDistrict.Description = "(None)" Then
                                                    llngFKTaxDistrict = lclsTaxDistrict.PKTaxDistrict
                                                End If
                                            Next
                                        End If
                                        If .FKTaxDistrict < 1 Then
                                            .FKTaxDistrict = CInt(llngFKTaxDistrict)
                                        End If
                                    End If
                                    If IsDate(ldtmDateLeft) Then
                                        .DateLeft = ldtmDateLeft
                                    End If
                                    .TaxCode = lstrP45TaxCode
                                    .CumulativeTaxBasis = lblnP45Cumulative
                                    .StudentLoan = lblnP45StudentLoan
                                    .TaxRef = lstrP45TaxRef
                                    .Weekly = lblnP45Weekly
                                    .NoPayUntilApril = lblnNoPayUntilApril
                                    .LastPayPeriod = CInt(llngLastPayPeriod)
                                    P45Check(ldblP11Tax, vblnP45CheckUsePreBudgetTaxRates, .TaxCode, lstrPayfreq, .P45GP, .LastPayPeriod, lclsEmployer.PKCompany)
                                    If ldblP11Tax <> .P45Tax Then
                                        .P11Tax = ldblP11Tax
                                    End If
                                End With
                                If Not lblnInsertPreviousEmployment Then
                                    lblnPreviousEmploymentSaved = gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", lclsPreviousEMployment)
                                Else
                                    lblnPreviousEmploymentSaved = gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", lclsPreviousEMployment, -1)
                                End If
                            End If
                        End If
                    Else
                        ' An invalid row is counted and logged with its staff number, or its
                        ' surname when no staff number is set, unless a company-reference check
                        ' already logged it.
                        If Not lblnAnomalyInserted Then
                            lintEmployeesInvalidCount += 1
                            If lclsEmp Is Nothing Then
                                lstrPeName = ""
                                lstrStaffNo = ""
                                lstrMessage = "Invalid Employee. " & lstrErrorDetails
                            ElseIf lclsEmp.StaffNo Is Nothing Then
                                lstrPeName = ""
                                lstrStaffNo = ""
                                If lclsEmp.Surname Is Nothing Then
                                    lstrMessage = "Invalid Employee. " & lstrErrorDetails
                                Else
                                    lstrMessage = "Invalid Employee. Surname: " & lclsEmp.Surname & ". " & lstrErrorDetails
                                End If
                            Else
                                If lclsEmp.StaffNo.Trim() <> "" Then
                                    lstrMessage = "Invalid Employee. Staff Number: " & lclsEmp.StaffNo & ". " & lstrErrorDetails
                                Else
                                    lstrMessage = "Invalid Employee. Surname: " & lclsEmp.Surname & ". " & lstrErrorDetails
                                End If
                                lstrPeName = lclsEmp.Surname & " " & lclsEmp.Forenames
                                lstrStaffNo = lclsEmp.StaffNo
                            End If
                            lblnSuccess = InsertReportPayAnomalyRecord(lstrPeName, lstrStaffNo, lstrMessage, lclsEmployer.CompanyName, lclsEmployer.ClientNumber, "")
                            lstrAnomalyDetail = ""
                        End If
                    End If

                    ' Pay rate, salary, salaried flag, pay date and hours are cleared here so that
                    ' the next row's pay history does not inherit them.
                    rprgEmployeeImport.Value = rprgEmployeeImport.Value + 1
                    lstrText = lstrInputLine
                    ldblPayRate = 0
                    lstrSalaried = ""
                    ldblSalary = 0
                    ldtmPayDate = #1/1/1800#
                    ldblStdHours = 0
                    lblnPayHistoryUpdated = False
                Loop
            End With
            ' The reader is closed after each company pass. The next company reopens the file.
            lobjReader.Close()
        Next

        ' Outside reference mode this text replaces the label, and inside it, it is appended to
        ' the text shown before the import.
        rlblInfo.Text = lstrInfoText & CStr(lintEmployeesCreated) & " Employees Created. " & vbCrLf & CStr(lintEmployeesUpdated) & " Employees Updated. " & vbCrLf & CStr(lintEmployeesInvalidCount) & " Employees in Invalid format."

        ' The last company in the list gives the company name used for the renamed file.
        If lclsCompanys.Count > 0 Then
            lclsEmployer = lclsCompanys(lclsCompanys.Count)
        End If

        lobjReader.Close()
        lobjReader.Dispose()
        lobjReader = Nothing

        ' The file is copied to a time-stamped name in its own folder and the original is deleted.
        ' Reference mode, current-company mode and search-all mode each use their own name
        ' pattern, and only the company name is passed through RemoveIllegalFileNameCharacters in
        ' current-company mode.
        If File.Exists(vstrFilePath) Then
            lstrFilePath = vstrFilePath
            lstrFileName = modGeneric.GetFileNameFromFileSpec(lstrFilePath)
            lintPos = InStr(1, lstrFilePath, lstrFileName)
            lstrFolder = Left(lstrFilePath, lintPos - 1)
            If vblnCompRef Then
                lstrNewFileName = " Employee Imported " & modGeneric.FormatString(CStr(Now), "dd-mm-yyyy mm-hh") & ".csv"
                modGeneric.RemoveIllegalFileNameCharacters(lstrNewFileName)
                lstrNewFileName = lstrFolder & lstrNewFileName
                File.Copy(lstrFilePath, lstrNewFileName, True)
                File.Delete(lstrFilePath)
            ElseIf Not lblnSearchAllCompanies Then
                lstrCompName = lclsEmployer.CompanyName
                modGeneric.RemoveIllegalFileNameCharacters(lstrCompName)
                lstrNewFileName = lstrFolder & lstrCompName & " Employee Update " & modGeneric.FormatString(CStr(Now), "dd-mm-yyyy mm-hh") & ".csv"
                File.Copy(lstrFilePath, lstrNewFileName, True)
                File.Delete(lstrFilePath)
            Else
                lstrNewFileName = lstrFolder & "Employee Update " & modGeneric.FormatString(CStr(Now), "dd-mm-yyyy mm-hh") & ".csv"
                File.Copy(lstrFilePath, lstrNewFileName, True)
                File.Delete(lstrFilePath)
            End If
        End If

        ' A report is started only when at least one row was counted invalid.
        If lintEmployeesInvalidCount > 0 Then
            lclsReportValues = New clsReportValues()
            lclsReportValues.EmployeeUpdate = True
            lclsReportValues.ReportId = 50
            modReports.InitReport(lclsReportValues, Nothing)
            lclsReportValues = Nothing
        End If

        rprgEmployeeImport.Visible = False
        Cursor.Current = Cursors.Arrow

        CSVEmployeeImport = lblnSuccess
        Exit Function

' The reader is closed before the error is handled, so the file is not left open.
ErrorHandler:
        If lobjReader IsNot Nothing Then lobjReader.Close()
        With Err()
            ' Error number 57 shows the write-access warning and returns False without raising.
            If Err.Number = 57 Then
                modGeneric.DisplayWarningMessage("Cannot rename the file since write access not permitted to " & vstrFilePath)
                Exit Function
            End If
            ' A source of "NORSAVEL" is replaced by this method's name before the error is raised
            ' again to the caller.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.CSVEmployeeImport"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
