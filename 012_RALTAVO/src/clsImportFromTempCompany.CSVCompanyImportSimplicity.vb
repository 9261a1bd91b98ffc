' Imports company records from CSV text: each line after the first is split into up to 39
' comma-separated fields, which are applied to a company object seeded from the default-company
' settings. Field 22, the client number, picks the path. A match among the loaded companies merges
' the imported values onto the stored record with audit entries and ends in an update. Otherwise a
' new company is inserted with its contact, ledger, user links, pay-period calendars and
' department, division and location rows. The section and tax-district lookup lists are refreshed
' after every row. Field errors reject rows and set rstrError, and runtime errors are raised
' again.
Option Strict Off
Option Explicit On
Imports TALMEVIK1617DAEOY.clsQTACBL

Imports ADODB
Imports RALTAVO.clsCompany
Imports RALTAVO.clsCompanyWeeks
Imports RALTAVO.clsGeneralLedger
Imports RALTAVO.clsLUTitles
Imports RALTAVO.clsAudits
Imports RALTAVO.clsSections
Imports RALTAVO.clsCompanyTwoWeek
Imports RALTAVO.clsTaxDistricts
Imports RALTAVO.clsUsers

Partial Public Class clsImportFromTempCompany

    ''' <summary>
    ''' vstrCompany holds the whole CSV text, header line included. rstrError receives the message
    ''' of the last field that failed validation. The result is True only when the last assignment
    ''' to blnOK was True and no field error occurred anywhere in the file. Runtime errors are
    ''' raised to the caller rather than returned as False.
    ''' </summary>
    Public Function CSVCompanyImportSimplicity(ByVal vstrCompany As String, ByVal vstrEmployee As String, ByRef rstrUpdateType As String, ByRef rstrError As String) As Boolean

        ' The company being built or merged for the current row. After a client-number match it is
        ' replaced by the stored record, so every later field on that row writes straight onto the
        ' stored company.
        Dim objCurrentCompany As clsCompany

        Dim objCompanys As clsCompanys
        ' After a client-number match this holds a copy of the values imported so far, and the
        ' merge step compares the stored record against it field by field.
        Dim objCompany As clsCompany
        Dim objCompanysTarget As clsCompanys
        Dim objBankAccounts As clsBankAccounts
        Dim objBankAccount As clsBankAccount

        Dim objGeneralLedger As clsGeneralLedger
        Dim objLUBanks As clsLUBanks
        Dim objLUBank As clsLUBank
        Dim objContact As clsContact
        Dim objLUTitles As clsLUTitles

        Dim objSections As clsSections
        Dim objDefaultCompanys As clsDefaultCompanys
        Dim objDefaultCompany As clsDefaultCompany
        Dim objUserCompany As clsUserCompany
        Dim objEOYTotal As clsEOYTotal
        Dim objCompanyMonths As clsCompanyMonths
        Dim objCompanyMonth As clsCompanyMonth

        Dim objCompanyWeek As clsCompanyWeek
        Dim objCompanyWeeks As clsCompanyWeeks
        Dim objCompanyTwoWeek As clsCompanyTwoWeek
        Dim objCompanyTwoWeekLast As clsCompanyTwoWeek
        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyFourWeek As clsCompanyFourWeek
        Dim objCompanyFourWeekLast As clsCompanyFourWeek
        Dim objCompanyFourWeeks As clsCompanyFourWeeks
        Dim objPeriodWeeks As clsPeriodWeeks

        Dim objAudits As clsAudits
        Dim objTaxDistricts As clsTaxDistricts
        Dim objTaxDistrict As clsTaxDistrict
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objPayFreq As clsLUPayFrequency
        Dim objReports As clsReports
        Dim objReport As clsReport
        Dim objUsers As clsUsers
        Dim objCompanyLink As clsCompanyLink
        Dim objDepartment As clsDepartment
        Dim objDivision As clsDivision
        Dim objLocation As clsLocation
        Dim objCompanyExtension As clsCompanyExtension

        Dim blnOK As Boolean
        ' Set by any failing field and never cleared, so one bad field anywhere in the file makes
        ' the function return False.
        Dim blnColumnError As Boolean
        ' Reset at the start of each row. A fatal error keeps the row from being inserted or
        ' updated at all, whereas blnError alone only blocks the update of an existing company.
        Dim blnFatalError As Boolean
        Dim blnError As Boolean
        Dim blnErrorWS As Boolean
        ' Decided only at field 22. For fields 1 to 21 it still holds the previous row's value,
        ' and the bank and section handling after field 22 depends on it.
        Dim blnNewCompany As Boolean
        Dim blnFirstAdded As Boolean
        Dim blnBankSortNotFound As Boolean
        ' Set to True below and not changed again in this method, so an unmatched client number
        ' leads to the new-company path.
        Dim blnExcludeNewCompany As Boolean
        Dim blnAddDepartments As Boolean
        Dim blnCompleted As Boolean

        Dim datPayDate As Date
        Dim datMonthStartDate As Date
        Dim datMonthEndDate As Date

        Dim intFile As Integer
        Dim intEmpRecs As Integer
        Dim intLUPayFrequency As Integer
        ' Caches the key of the report found by name at field 1. Once a match has been found,
        ' later rows reuse the key instead of scanning the report table again.
        Dim intReportNo As Integer
        Dim intRecCompanyAdded As Integer
        Dim intRecCompanyUpdated As Integer
        Dim intRecCompanyRejected As Integer
        Dim intLoop As Integer
        Dim intLoop2 As Integer
        Dim intMonthNumber As Integer
        Dim intWeekNumber As Integer
        Dim intTaxDistrictRef As Integer
        Dim intLuBankRef As Integer
        Dim intBankAccountNo As Integer
        Dim intSection As Integer
        Dim intPKCompany As Integer
        Dim intCurrentCompanyRef As Long
        Dim intCharPos As Integer
        Dim intAccessLevel As Integer
        Dim intUserID As Integer

        Dim strLine As String

        Dim strErrorLine As String
        Dim strPayFrequency As String = ""
        Dim strCalculationType As String
        Dim strNICMethod As String
        Dim strSectionName As String
        Dim strCompanyRef As String
        Dim strValue As String = ""
        Dim strBankAccountNo As String = ""
        Dim strBankSortCode As String = ""
        Dim strBankBranch As String = ""
        Dim strBankName As String = ""
        Dim strBankAccountName As String = ""
        Dim strBSOCRollNo As String = ""
        Dim strBACSAutopayNo As String = ""
        Dim strMonthPayDate As String
        Dim strTaxDistrictReference As String
        Dim strNotes As String
        Dim strFieldContents As String = ""

        Dim datCurrentDate As Date
        Dim intPayslipNumber As Long

        Dim lngBankAccountNo As Integer
        ' Reset to 0 for each row. On a client-number match it takes the stored company's
        ' bank-account key, and field 22 then updates that account instead of resolving one from
        ' the account number.
        Dim lngBankAccountRef As Long
        Dim strTaxDistricts As String = ""

        ' Any runtime error from here on jumps to the handler at the end, which raises it again.
        ' This includes CInt on a non-numeric field. The rows not yet processed are then
        ' abandoned.
        On Error GoTo vbtErrorHandler

        ' Changed to "Insert" when a row takes the new-company path and never set back. A single
        ' new company therefore marks the whole call as an insert.
        rstrUpdateType = "Update"
        'Open the DB connection

        If mcnnTorteTec Is Nothing Then
            ' The shared connection is fetched only when mcnnTorteTec is Nothing.
            gobjRALTAVO.TorteTecReturnConnection(mcnnTorteTec)

        End If

        datCurrentDate = Today

        'Create new instances of objects
        objCurrentCompany = New clsCompany
        objCompany = New clsCompany
        objDefaultCompany = New clsDefaultCompany
        objUserCompany = New clsUserCompany

        objCompanyWeek = New clsCompanyWeek
        objCompanyTwoWeek = New clsCompanyTwoWeek
        objCompanyFourWeek = New clsCompanyFourWeek

        blnOK = True 'Set error indicator to no error

        'EXCLUDE EMPLOYEEE OR NOT IF IDENTIFIED 
        blnExcludeNewCompany = True
        objCompanys = New clsCompanys
        ' Every existing company is loaded once here, and IdentifyCompanyRecordByClientNumber
        ' searches this list at field 22. The list is not reloaded anywhere in this method.
        blnOK = gobjRALTAVO.TorteTecSelectCompanies(objCompanys)
        'SELECT LTYPE FILES

        objSections = New clsSections
        ' These lists back the per-row Identify... lookups for sections, tax districts, pay
        ' frequencies, banks and bank accounts. Sections and tax districts are reloaded after
        ' every row; banks are reloaded at field 22.
        SelectSectionRecords(objSections)


        objTaxDistricts = New clsTaxDistricts
        SelectTaxDistrictRecords(objTaxDistricts)


        objLUPayFrequencys = New clsLUPayFrequencys
        SelectLUPayFrequencyRecords(objLUPayFrequencys)


        objLUBanks = New clsLUBanks
        SelectLUBankRecords(objLUBanks)


        objBankAccounts = New clsBankAccounts
        SelectBankAccountRecords(objBankAccounts)

        ' intBankAccountNo is filled here from the loaded bank accounts. It is the bank-account
        ' key given to every freshly built company at field 1 until field 22 replaces it.
        IdentifyBlankBankAccountRecord(objBankAccounts, intBankAccountNo)

        'Create a new instance of the Audit Collection Class.
        objAudits = New clsAudits

        Dim strReader As New System.IO.StringReader(vstrCompany)

        ' This first pass only counts lines. The first ReadLine takes the header and each loop
        ' pass reads one more line, so for a text of N lines the loop runs N times and the
        ' subtraction leaves N - 1, the number of data rows.
        strLine = strReader.ReadLine

        Do Until strLine Is Nothing
            strLine = strReader.ReadLine
            intEmpRecs += 1
        Loop

        intEmpRecs = intEmpRecs - 1

        strReader.Dispose()
        strReader.Close()
        strReader = Nothing

        ' A second reader is needed because the first pass consumed the text. The header line read
        ' next is stepped over by the first ReadLine inside the row loop.
        strReader = New System.IO.StringReader(vstrCompany)

        strLine = strReader.ReadLine

        With strReader
            blnFirstAdded = True
            ' The loop test only sees Nothing straight after a ReadLine. The field loop shortens
            ' strLine to "" rather than Nothing, so in practice the row loop ends through the Exit
            ' Do checks that follow each read.
            Do Until strLine Is Nothing
                blnFatalError = False
                lngBankAccountRef = 0
                ' Both branches read the next line, so data starts at the second line of
                ' vstrCompany. A blank line is not Nothing and is parsed as a row of empty fields.
                ' Such a row gets the missing-name error at field 1 and is then rejected as fatal
                ' at field 22.
                If blnFirstAdded Then
                    blnFirstAdded = False
                    strLine = strReader.ReadLine
                    If strLine Is Nothing Then
                        Exit Do
                    End If
                Else
                    strLine = strReader.ReadLine
                    If strLine Is Nothing Then
                        Exit Do
                    End If
                End If
                ' intFile is the 1-based field position, and fields 1 to 39 are always walked in
                ' order. Once strLine is used up, every remaining field is read as an empty
                ' string.
                intFile = 1
                Do
                    blnErrorWS = False
                    blnError = False
                    strFieldContents = ""
                    ' Only a field whose first character is a double quote is treated as quoted.
                    ' Quotes inside an unquoted field are kept until the field is trimmed.
                    strErrorLine = Left(strLine, 1)
                    intCharPos = InStr(1, strLine, ",", CompareMethod.Binary)
                    If intCharPos > 0 Then
                        strFieldContents = Left(strLine, intCharPos - 1)
                    Else
                        strFieldContents = strLine
                    End If
                    ' For a quoted field, the field runs to the next quote after position 1, and
                    ' intCharPos is moved onto the character after it, which is taken to be the
                    ' separating comma. Example: for "1, High St",Town the first comma is at 3 and
                    ' the closing quote at 12. The field becomes 1, High St, intCharPos becomes
                    ' 13, and the rest of the line becomes Town.
                    If strErrorLine = """" Then
                        If intCharPos <> 0 Then
                            intCharPos = InStr(2, strLine, """", CompareMethod.Binary)
                            If intCharPos > 0 Then
                                strFieldContents = Left(strLine, intCharPos)
                                intCharPos = intCharPos + 1
                            End If
                        End If
                        strFieldContents = Replace(strFieldContents, """", "")
                    End If
                    strFieldContents = Trim(strFieldContents)

                    'All fields named within this case statement are inserted to variable.
                    If intFile = 1 Then

                        ' Field 1 starts a new row, so the defaults are fetched here. The first
                        ' lookup uses the DefaultCompany row linked to the section key in
                        ' mlngPKLUTaxYear. If neither lookup succeeds, objDefaultCompany keeps
                        ' what it held before, which on the first row is the empty instance
                        ' created above.
                        objDefaultCompanys = New clsDefaultCompanys

                        If gobjRALTAVO.TorteTecSelectEntityByFK("DefaultCompany", "Section", mlngPKLUTaxYear, objDefaultCompanys, "") Then
                            objDefaultCompany = objDefaultCompanys.Item(1)

                        Else
                            objSections.Clear()
                            SelectSectionRecords(objSections)
                            ' The fallback looks up the "(None)" section from a freshly reloaded
                            ' section list and uses its key for the second DefaultCompany lookup.
                            IdentifySectionRecord("(None)", objSections, intSection)
                            If gobjRALTAVO.TorteTecSelectEntityByFK("DefaultCompany", "Section", intSection, objDefaultCompanys, "") Then
                                objDefaultCompany = objDefaultCompanys.Item(1)
                            End If
                        End If


                        If Not objDefaultCompany Is Nothing Then
                            ' A default with no payslip report gets the report whose name is
                            ' "Payslip QC01". The key is written into the default object and
                            ' copied to the company below. If no report matches, intReportNo stays
                            ' 0 and the scan is repeated on the next row.
                            If objDefaultCompany.FKPayslipReport < 1 Then
                                If intReportNo = 0 Then
                                    ' ensure the report is updated
                                    strNotes = "Payslip QC01"
                                    objReports = New clsReports
                                    If gobjRALTAVO.TorteTecSelectEntities("Report", clsQTACBL.TorteTecFieldSelectionEnum.qgNotOrderedOrGrouped, objReports, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then
                                        For Each objReport In objReports.CollectionObj
                                            If strNotes = objReport.ReportName Then
                                                intReportNo = objReport.PKReport
                                                Exit For
                                            End If
                                        Next
                                        objDefaultCompany.FKPayslipReport = intReportNo
                                    End If
                                Else
                                    objDefaultCompany.FKPayslipReport = intReportNo
                                End If
                            End If
                        End If

                        ' The contact is inserted only when a new company is saved, and
                        ' the first title in the lookup table is used for it.
                        objContact = New clsContact


                        ' A fresh company object for each row, so no value carries over from the
                        ' previous row. Every value comes from the default company except the bank
                        ' account key, the "(None)" section and the fixed flags and dates set
                        ' below.
                        objCurrentCompany = New clsCompany

                        With objCurrentCompany
                            .FKBankAccount = intBankAccountNo
                            .FKLUPayFrequency = objDefaultCompany.FKLUPayFrequency
                            .FKLUBACSFileFormat = objDefaultCompany.FKLUBACSFileFormat
                            ' The contact has not been inserted yet, so this is only the key a new
                            ' clsContact starts with. The real key is written just before the
                            ' company is inserted.
                            .FKContact = objContact.PKContact
                            .FKPayslipReport = objDefaultCompany.FKPayslipReport
                            .FKTaxDistrict = objDefaultCompany.FKTaxDistrict
                            strSectionName = "(None)"
                            IdentifySectionRecord(strSectionName, objSections, intSection)
                            .FKSection = intSection
                            .DisplayForenames = objDefaultCompany.DisplayForenames
                            .StaffNoLength = objDefaultCompany.StaffNoLength
                            .NICMethod = objDefaultCompany.NICMethod
                            .SchemeType = objDefaultCompany.SchemeType
                            .SERelief = objDefaultCompany.SERelief
                            .ShowBACSHeader = objDefaultCompany.ShowBACSHeader
                            .CHAPSAdviceIndicator = objDefaultCompany.CHAPSAdviceIndicator
                            .PayifNoHours = objDefaultCompany.PayifNoHours
                            .CalculationType = objDefaultCompany.CalculationType

                            .Rounding = objDefaultCompany.Rounding
                            .PayPeriodsAccepted = True
                            .EmpAllowSubmissionDate = #1/1/1800#
                            .ThreeYearAnniversary = #1/1/1800#
                            .DBPasingEnd = #1/1/1800#
                            .DutyStart = #1/1/1800#
                            .RTIEnabled = True

                        End With
                    End If
                    ' This runs before the Select Case below handles field 22. By the time the
                    ' bank details are processed, the row is already marked new or existing, and
                    ' objCurrentCompany may already be the stored record.
                    If intFile = 22 Then

                        blnAddDepartments = False
                        ' A blank client number is fatal. The anomaly record is written and Exit
                        ' Do leaves the field loop, so fields 22 to 39 are never applied. Because
                        ' strFieldContents is empty here, the message names no reference.
                        If strFieldContents = "" Then
                            blnNewCompany = False
                            blnError = True
                            blnErrorWS = True
                            blnFatalError = True
                            intRecCompanyRejected += 1
                            If objCompany Is Nothing Then
                                blnOK = InsertReportPayAnomalyRecord("", "", "Company Reference: " & strFieldContents & " does not exist.Company not created", "", "", "")
                            Else
                                blnOK = InsertReportPayAnomalyRecord("", "", "Company Reference: " & strFieldContents & " does not exist.Company " & objCompany.CompanyName, objCompany.CompanyName, "", "")
                            End If
                            Exit Do
                        End If

                        'Look to see if client number already exists
                        If IdentifyCompanyRecordByClientNumber(strFieldContents, objCompanys, intPKCompany) Then

                            blnNewCompany = False
                            objCompanysTarget = New clsCompanys
                            ' The stored record is fetched by key. CopyTableObjectValues first
                            ' saves the values parsed from fields 1 to 21 into objCompany, and
                            ' only then is objCurrentCompany switched to the stored record.
                            If gobjRALTAVO.TorteTecSelectEntity("Company", intPKCompany, objCompanysTarget) Then

                                objCompany = New clsCompany
                                blnOK = gobjRALTAVO.CopyTableObjectValues("Company", objCurrentCompany, objCompany)


                                ' From here on objCurrentCompany is the stored record. The With
                                ' target further down is re-evaluated on every field pass, so
                                ' fields 22 to 39 write straight onto it.
                                objCurrentCompany = objCompanysTarget.Item(1)


                                With objCurrentCompany

                                    ' Text fields replace the stored value only when the import
                                    ' supplied something, so an empty imported value leaves the
                                    ' stored one as it was. An audit entry is added only when the
                                    ' two values differ.
                                    If Len(objCompany.CompanyName) > 0 Then

                                        If Not .CompanyName = objCompany.CompanyName Then
                                            AddAudit(objAudits, intPKCompany, "Company Name " & .CompanyName & " Changed.", objCompany.CompanyName)
                                        End If

                                        .CompanyName = objCompany.CompanyName

                                    End If
                                    If Len(objCompany.Address1) > 0 Then

                                        If Not .Address1 = objCompany.Address1 Then
                                            AddAudit(objAudits, intPKCompany, "Address 1 Changed.", objCompany.Address1)
                                        End If

                                        .Address1 = objCompany.Address1

                                    End If
                                    If Len(objCompany.Address2) > 0 Then

                                        If Not .Address2 = objCompany.Address2 Then
                                            AddAudit(objAudits, intPKCompany, "Address 2 Changed.", objCompany.Address2)
                                        End If

                                        .Address2 = objCompany.Address2

                                    End If
                                    ' VB evaluates And before Or, so Address 3 is also overwritten
                                    ' when both Address 1 and Address 2 were supplied, even if the
                                    ' imported Address 3 is empty. For example, an import of "1
                                    ' High St", "Town" and an empty third line clears the stored
                                    ' third line.
                                    If Len(objCompany.Address3) > 0 Or Len(objCompany.Address1) > 0 And Len(objCompany.Address2) > 0 Then

                                        If Not .Address3 = objCompany.Address3 Then
                                            AddAudit(objAudits, intPKCompany, "Address 3 Changed.", objCompany.Address3)
                                        End If
                                        .Address3 = objCompany.Address3

                                    End If
                                    ' The same precedence applies as for Address 3: supplying both
                                    ' Address 1 and Address 2 is enough to overwrite Address 4,
                                    ' empty or not.
                                    If Len(objCompany.Address4) > 0 Or Len(objCompany.Address1) > 0 And Len(objCompany.Address2) > 0 Then

                                        If Not .Address4 = objCompany.Address4 Then
                                            AddAudit(objAudits, intPKCompany, "Address 4 Changed.", objCompany.Address4)
                                        End If
                                        .Address4 = objCompany.Address4

                                    End If
                                    If Len(objCompany.Postcode) > 0 Then

                                        If Not .Postcode = objCompany.Postcode Then
                                            AddAudit(objAudits, intPKCompany, "Postcode Changed.", objCompany.Postcode)
                                        End If
                                        .Postcode = objCompany.Postcode

                                    End If
                                    If Len(objCompany.Country) > 0 Then

                                        If Not .Country = objCompany.Country Then
                                            AddAudit(objAudits, intPKCompany, "Country Changed.", objCompany.Country)
                                        End If

                                        .Country = objCompany.Country

                                    End If
                                    If Len(objCompany.PhoneNumber) > 0 Then

                                        If Not .PhoneNumber = objCompany.PhoneNumber Then
                                            AddAudit(objAudits, intPKCompany, "PhoneNumber Changed.", objCompany.PhoneNumber)
                                        End If
                                        .PhoneNumber = objCompany.PhoneNumber

                                    End If

                                    If Len(objCompany.TaxRef) > 0 Then

                                        If Not .TaxRef = objCompany.TaxRef Then
                                            AddAudit(objAudits, intPKCompany, "TaxRef Changed.", objCompany.TaxRef)
                                        End If
                                        .TaxRef = objCompany.TaxRef

                                    End If


                                    ' Only keys greater than 1 replace the stored tax district.
                                    ' The district name for the audit comes from the loaded list.
                                    ' If no entry matches, the audit text is the padded district
                                    ' number left in strTaxDistricts by field 9 of this row.
                                    If objCompany.FKTaxDistrict > 1 Then
                                        If Not .FKTaxDistrict = objCompany.FKTaxDistrict Then
                                            For Each objTaxDistrict In objTaxDistricts.CollectionObj
                                                If objTaxDistrict.PKTaxDistrict = objCompany.FKTaxDistrict Then
                                                    strTaxDistricts = objTaxDistrict.TaxDistrict
                                                End If
                                            Next
                                            AddAudit(objAudits, intPKCompany, "TaxDistrict Changed.", strTaxDistricts)
                                        End If
                                        .FKTaxDistrict = objCompany.FKTaxDistrict
                                    End If


                                    ' NIC method and calculation type are replaced whether or not
                                    ' they changed, unlike the text fields. A blank import column
                                    ' has already been filled from the default company at fields
                                    ' 12 and 13. The audit records the numeric value.
                                    If Not .NICMethod = objCompany.NICMethod Then
                                        If objCompany.NICMethod = 0 Then
                                            strNICMethod = "Exact"

                                        Else
                                            strNICMethod = "Table"
                                        End If
                                        AddAudit(objAudits, intPKCompany, "NICMethod Changed.", objCompany.NICMethod)
                                    End If
                                    .NICMethod = objCompany.NICMethod

                                    If Not .CalculationType = objCompany.CalculationType Then

                                        If objCompany.CalculationType = 0 Then
                                            strCalculationType = "Gross to Net"

                                        Else
                                            strCalculationType = "Net to Gross"
                                        End If
                                        AddAudit(objAudits, intPKCompany, "Calculation Type Changed.", objCompany.CalculationType)

                                    End If
                                    .CalculationType = objCompany.CalculationType

                                    ' The stored bank-account key is kept before the imported key
                                    ' replaces it. Field 22 below uses lngBankAccountRef to update
                                    ' the company's existing account.
                                    lngBankAccountRef = .FKBankAccount
                                    .FKBankAccount = objCompany.FKBankAccount
                                    If Not .FKBankAccount = objCompany.FKBankAccount AndAlso objBankAccounts.Count > 0 Then

                                        AddAudit(objAudits, intPKCompany, "BankAccount Changed.", objBankAccounts.Item(1).BankAccountNo)

                                    End If

                                    ' The pay-frequency name for the audit comes from the loaded
                                    ' lookup list. If nothing matches, the audit text is whatever
                                    ' strPayFrequency held before, initially an empty string.
                                    If Not .FKLUPayFrequency = objCompany.FKLUPayFrequency Then

                                        For Each objPayFreq In objLUPayFrequencys.CollectionObj
                                            If objPayFreq.PKLUPayFrequency = objCompany.FKLUPayFrequency Then
                                                strPayFrequency = objPayFreq.PayFrequency
                                            End If
                                        Next

                                        AddAudit(objAudits, intPKCompany, "PayFrequency Changed.", strPayFrequency)

                                    End If
                                    .FKLUPayFrequency = objCompany.FKLUPayFrequency
                                End With


                            End If
                        ElseIf blnExcludeNewCompany = True Then
                            blnNewCompany = True 'Company should be created but no employees
                        Else
                            blnNewCompany = False

                            ' This branch only sets the error flags, the counter and strValue.
                            ' rstrError and blnColumnError are set by the common error step after
                            ' the Select Case.
                            blnError = True
                            blnErrorWS = True
                            intRecCompanyRejected = intRecCompanyRejected + 1

                            If objCompany Is Nothing Then
                                strValue = "Client number: " & strFieldContents & " does not exist.Company not created"
                            Else
                                strValue = "Client number: " & strFieldContents & " does not exist.Company " & objCompany.CompanyName & " not created"
                            End If

                        End If
                    End If

                    ' Field positions are fixed. Field 1 is the name, 2 to 7 address and country,
                    ' 8 phone, 9 to 11 tax district, 12 and 13 NIC and calculation methods, 14 to
                    ' 20 bank details, 21 pay frequency and 22 client number. Field 23 is the
                    ' section, and 24 to 39 are contact, tax office, labels and reference numbers.
                    With objCurrentCompany

                        Select Case intFile
                            Case 1
                                ' A missing name is not fatal. A new company is still inserted,
                                ' but an existing company is not updated, because blnError blocks
                                ' the update.
                                If strFieldContents = "" Then
                                    blnError = True
                                    strValue = "Company name is missing from company.csv"
                                Else
                                    .CompanyName = strFieldContents
                                End If

                            Case 2
                                If Trim(strFieldContents) <> "" Then
                                    ' Commas can reach this point only inside a quoted field. They
                                    ' are removed so the stored address line holds none; for
                                    ' example, "1, High St" becomes "1 High St".
                                    strFieldContents = strFieldContents.Replace(",", "")
                                    .Address1 = strFieldContents
                                End If
                            Case 3
                                If (Trim(strFieldContents) <> "") Then
                                    strFieldContents = strFieldContents.Replace(",", "")
                                    .Address2 = strFieldContents
                                End If
                            Case 4
                                If (Trim(strFieldContents) <> "") Then
                                    strFieldContents = strFieldContents.Replace(",", "")
                                    .Address3 = strFieldContents
                                End If
                            Case 5
                                If (Trim(strFieldContents) <> "") Then
                                    strFieldContents = strFieldContents.Replace(",", "")
                                    .Address4 = strFieldContents
                                End If
                            Case 6
                                If (Trim(strFieldContents) <> "") Then
                                    strFieldContents = strFieldContents.Replace(",", "")
                                    .Postcode = strFieldContents
                                End If
                            Case 7
                                ' Unlike the address lines, the country is assigned even when the
                                ' field is empty.
                                strFieldContents = strFieldContents.Replace(",", "")
                                .Country = strFieldContents
                            Case 8
                                ' A phone number longer than 20 characters is a non-fatal error,
                                ' and the company keeps its previous phone number.
                                If Len(strFieldContents) > 20 Then
                                    blnError = True
                                    strValue = "Phone number is too long."
                                Else
                                    .PhoneNumber = strFieldContents
                                End If
                            Case 9
                                ' Field 9 is kept only in strTaxDistricts for use at field 11.
                                ' One- and two-character values are left-padded with zeros to
                                ' three, so "7" becomes "007" and "42" becomes "042". Longer
                                ' values pass unchanged.
                                strTaxDistricts = strFieldContents
                                If strTaxDistricts.Length = 1 Then
                                    strTaxDistricts = "00" & (strTaxDistricts)
                                Else
                                    If strTaxDistricts.Length = 2 Then
                                        strTaxDistricts = "0" & (strTaxDistricts)
                                    End If
                                End If

                            Case 10
                                .TaxRef = strFieldContents
                            Case 11
                                ' Comparing a String with Nothing is the same as comparing it with
                                ' "". An empty field therefore skips both the truncation and the
                                ' lookup, and the company keeps the default tax district.
                                If strFieldContents = Nothing Then
                                    'Not mandatory field
                                Else
                                    If strFieldContents.Length > 12 Then
                                        strTaxDistrictReference = strFieldContents.Substring(0, 12)
                                    Else
                                        strTaxDistrictReference = strFieldContents
                                    End If
                                End If

                                If Not strFieldContents = Nothing Then

                                    ' The lookup receives the padded district number from field 9
                                    ' and the reference cut to at most 12 characters. The key it
                                    ' returns becomes the company's tax district.
                                    IdentifyTaxDistrictRecord(strTaxDistricts, objTaxDistricts, intTaxDistrictRef, strTaxDistrictReference)
                                    objCurrentCompany.FKTaxDistrict = intTaxDistrictRef

                                End If

                            Case 12
                                If (Trim(strFieldContents) = "") Then
                                    .NICMethod = objDefaultCompany.NICMethod
                                Else
                                    ' A non-numeric value makes CInt raise an error. That ends the
                                    ' whole import through the error handler rather than rejecting
                                    ' just this row.
                                    .NICMethod = CInt(strFieldContents)
                                End If

                            Case 13
                                If (Trim(strFieldContents) = "") Then
                                    .CalculationType = objDefaultCompany.CalculationType
                                Else
                                    .CalculationType = CInt(strFieldContents)
                                End If

                            Case 14
                                ' Fields 14 to 20 are only held in locals here. They are applied
                                ' at field 22, once the row is known to be new or existing.
                                strBankName = strFieldContents
                            Case 15
                                strBankSortCode = strFieldContents
                            Case 16
                                strBankBranch = strFieldContents
                            Case 17
                                strFieldContents = Trim(strFieldContents)
                                ' The account number is normalised to eight characters. Longer
                                ' values keep their last eight characters, so "123456789" becomes
                                ' "23456789". Values of five to seven characters are left-padded
                                ' with zeros, so "12345" becomes "00012345". Anything shorter is
                                ' left as it is.
                                If strFieldContents.Length > 8 Then
                                    strFieldContents = strFieldContents.Substring(strFieldContents.Length - 8)
                                Else
                                    If strFieldContents.Length = 7 Then
                                        strFieldContents = "0" & strFieldContents
                                    Else
                                        If strFieldContents.Length = 6 Then
                                            strFieldContents = "00" & strFieldContents
                                        Else
                                            If strFieldContents.Length = 5 Then
                                                strFieldContents = "000" & strFieldContents
                                            Else
                                                strFieldContents = Trim(strFieldContents)
                                            End If
                                        End If
                                    End If
                                End If
                                strBankAccountNo = strFieldContents
                            Case 18
                                strBankAccountName = strFieldContents
                            Case 19
                                strBSOCRollNo = strFieldContents
                            Case 20
                                strBACSAutopayNo = strFieldContents
                            Case 21
                                ' A blank pay frequency takes the default company's value.
                                ' Otherwise the text is resolved to a key through the loaded
                                ' lookup list.
                                If (Trim(strFieldContents) = "") Then
                                    .FKLUPayFrequency = objDefaultCompany.FKLUPayFrequency
                                Else
                                    Call IdentifyLUPayFrequencyRecord(strFieldContents, objLUPayFrequencys, intLUPayFrequency)
                                    .FKLUPayFrequency = intLUPayFrequency
                                End If

                            Case 22
                                If strFieldContents = "" Then
                                Else
                                    .ClientNumber = strFieldContents

                                End If
                                ' The bank list is reloaded for every row, so a bank inserted for
                                ' an earlier row is found by its sort code.
                                objLUBanks = New clsLUBanks
                                SelectLUBankRecords(objLUBanks)

                                ' -1 means no bank was resolved. Every later branch tests for it
                                ' before linking a bank to an account.
                                intLuBankRef = -1

                                ' A sort code must be six numeric characters. A known code sets
                                ' intLuBankRef. An unknown code is inserted as a new bank using
                                ' the name and branch from fields 14 and 16, and the insert
                                ' returns the new key in intLuBankRef.
                                If strBankSortCode <> "" And IsNumeric(strBankSortCode) And Len(strBankSortCode) = 6 Then
                                    If Not IdentifyLuBankRecord(strBankSortCode, objLUBanks, intLuBankRef, blnBankSortNotFound) Then
                                        objLUBank = New clsLUBank

                                        objLUBank.BankSortCode = strBankSortCode
                                        objLUBank.BankName = strBankName
                                        objLUBank.BankBranch = strBankBranch
                                        blnOK = gobjRALTAVO.TorteTecInsertEntity("LUBank", objLUBank, intLuBankRef)
                                    End If

                                Else
                                    ' A non-empty sort code that fails the check is a non-fatal
                                    ' error. An empty sort code is allowed and leaves intLuBankRef
                                    ' at -1.
                                    If strBankSortCode <> "" Then
                                        blnError = True
                                        strValue = "Bank sort code should be 6 numbers."
                                    End If
                                End If

                                ' When an account number is given, an existing company reuses the
                                ' account key it already had. Otherwise ReturnBankAccountforVP
                                ' resolves a key from the number, the account list and the bank
                                ' key.
                                If Len(strBankAccountNo) > 0 Then
                                    If lngBankAccountRef > 0 Then
                                        lngBankAccountNo = lngBankAccountRef
                                    Else
                                        Call ReturnBankAccountforVP(strBankAccountNo, objBankAccounts, lngBankAccountNo, intLuBankRef, True)
                                    End If


                                    ' The account is updated only when a sort code was given, the
                                    ' bank was resolved and an account key was found; otherwise
                                    ' the row gets a non-fatal error. The number itself is written
                                    ' only when it is exactly eight characters long, so a value
                                    ' shorter than five characters is not stored.
                                    If Not strBankSortCode = "" And Not intLuBankRef = -1 And lngBankAccountNo > 0 Then
                                        ' objBankAccounts is replaced by a collection holding only
                                        ' this account. That narrower collection is what later
                                        ' rows pass to ReturnBankAccountforVP.
                                        objBankAccounts = New clsBankAccounts

                                        blnOK = gobjRALTAVO.TorteTecSelectEntity("BankAccount", lngBankAccountNo, objBankAccounts)

                                        If objBankAccounts.Count > 0 Then
                                            objBankAccount = objBankAccounts.Item(1)

                                            If Len(strBankAccountNo) = 8 And Not strBankAccountNo = "" Then
                                                objBankAccount.BankAccountNo = strBankAccountNo
                                            End If

                                            objBankAccount.BankAccountName = strBankAccountName
                                            objBankAccount.BOBSAutopayNo = strBACSAutopayNo
                                            objBankAccount.BSocRollNo = strBSOCRollNo

                                            If intLuBankRef <> -1 Then
                                                objBankAccount.FKLUBank = intLuBankRef
                                            End If
                                            blnOK = gobjRALTAVO.TorteTecUpdateEntity("BankAccount", objBankAccount)

                                            objBankAccount = Nothing
                                            .FKBankAccount = lngBankAccountNo

                                        End If

                                    Else
                                        blnError = True
                                        strValue = "Bank Sort code required."
                                    End If
                                Else
                                    ' Without an account number, the bank is looked up again if
                                    ' still unresolved. A new company gets a fresh account with
                                    ' the name, roll and autopay numbers. Its key is read back as
                                    ' the latest BankAccount row, which relies on no other insert
                                    ' into that table happening in between.
                                    If intLuBankRef = -1 Then
                                        IdentifyLuBankRecord(strBankSortCode, objLUBanks, intLuBankRef, blnBankSortNotFound)
                                    End If
                                    If blnNewCompany Then
                                        objBankAccount = New clsBankAccount

                                        objBankAccount.BankAccountName = strBankAccountName
                                        objBankAccount.BOBSAutopayNo = strBACSAutopayNo
                                        objBankAccount.BSocRollNo = strBSOCRollNo

                                        If intLuBankRef <> -1 Then
                                            objBankAccount.FKLUBank = intLuBankRef
                                        End If

                                        blnOK = gobjRALTAVO.TorteTecInsertEntity("BankAccount", objBankAccount, -1)
                                        objBankAccount = Nothing

                                        objBankAccounts = New clsBankAccounts

                                        If gobjRALTAVO.TorteTecSelectEntityLatest("BankAccount", clsQTACBL.TorteTecFieldSelectionEnum.qgOrdered, objBankAccounts) Then

                                            .FKBankAccount = objBankAccounts.Item(1).PKBankAccount

                                        End If

                                    Else

                                        ' An existing company updates the account it already
                                        ' pointed to, found through lngBankAccountRef. The number
                                        ' is replaced only by an eight-character value.
                                        If gobjRALTAVO.TorteTecSelectEntity("BankAccount", lngBankAccountRef, objBankAccounts) Then

                                            If objBankAccounts.Count > 0 Then

                                                objBankAccount = objBankAccounts.Item(1)

                                                If Len(strBankAccountNo) = 8 And Not strBankAccountNo = "" Then
                                                    objBankAccount.BankAccountNo = strBankAccountNo
                                                End If

                                                objBankAccount.BankAccountName = strBankAccountName
                                                objBankAccount.BOBSAutopayNo = strBACSAutopayNo
                                                objBankAccount.BSocRollNo = strBSOCRollNo

                                                If intLuBankRef <> -1 Then

                                                    objBankAccount.FKLUBank = intLuBankRef

                                                End If
                                                blnOK = gobjRALTAVO.TorteTecUpdateEntity("BankAccount", objBankAccount)
                                                .FKBankAccount = lngBankAccountRef
                                                objBankAccount = Nothing

                                            End If

                                        End If
                                    End If
                                End If
                            Case 23

                                ' Only the first six characters of the section name are used for
                                ' the lookup. An empty field keeps the "(None)" section of a new
                                ' company, or the stored section of an existing one.
                                strSectionName = Left(strFieldContents, 6)

                                If strSectionName <> "" Then

                                    Call IdentifySectionRecord(strSectionName, objSections, intSection)

                                    ' A section change is audited only for existing companies. A
                                    ' new company gets its creation audit instead.
                                    If Not .FKSection = intSection Then

                                        If Not blnNewCompany Then

                                            AddAudit(objAudits, intPKCompany, "Section Changed", strSectionName)

                                        End If

                                    End If

                                    .FKSection = intSection

                                    ' The section list is reloaded directly here, so the next
                                    ' lookup sees the current section table.
                                    objSections = New clsSections

                                    gobjRALTAVO.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.qgNotOrderedOrGrouped, objSections, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)

                                End If

                            Case 24
                                'New fields

                                If (Trim(strFieldContents) <> "") Then
                                    .EmailAddress = strFieldContents
                                End If

                            Case 25
                                ' An Account Office Reference longer than 13 characters is fatal
                                ' without further checks. Shorter values must also pass
                                ' ValidateAccountOfficeRef, or the row is rejected as fatal.
                                If (Trim(strFieldContents) <> "") Then
                                    If strFieldContents.Length > 13 Then
                                        blnError = True : blnFatalError = True
                                        strValue = "Account Office Ref should be 13 Characters."
                                    Else
                                        If gobjRALTAVO.ValidateAccountOfficeRef(strFieldContents) Then
                                            .AccountOfficeRef = strFieldContents
                                        Else
                                            blnError = True : blnFatalError = True
                                            strValue = "Account Office Reference is in an invalid format."
                                        End If
                                    End If

                                End If

                            Case 26
                                ' The single-letter codes S and C are expanded to the full office
                                ' names, and the full names are kept as given. Any other non-blank
                                ' value falls back to the default company's office. A blank field
                                ' leaves the current value.
                                If (Trim(strFieldContents) <> "") Then
                                    'PARSE NAME FROM CODE
                                    If strFieldContents = "S" Or strFieldContents = "Shipley" Or
                                          strFieldContents = "C" Or strFieldContents = "Cumbernauld" Then
                                        If strFieldContents = "S" Then
                                            .AccountOffice = "Shipley"
                                        ElseIf strFieldContents = "C" Then
                                            .AccountOffice = "Cumbernauld"
                                        Else
                                            .AccountOffice = strFieldContents
                                        End If
                                    Else
                                        .AccountOffice = objDefaultCompany.AccountOffice
                                    End If
                                End If

                            Case 27
                                If (Trim(strFieldContents) <> "") Then
                                    .EmailPassword = strFieldContents
                                End If

                            Case 28
                                If (Trim(strFieldContents) <> "") Then
                                    .UserDefinedLabel1 = strFieldContents
                                End If
                            Case 29
                                If (Trim(strFieldContents) <> "") Then
                                    .UserDefinedLabel2 = strFieldContents
                                End If
                            Case 30
                                If (Trim(strFieldContents) <> "") Then
                                    .UserDefinedLabel3 = strFieldContents
                                End If
                            Case 31
                                If (Trim(strFieldContents) <> "") Then
                                    .UserDefinedLabel4 = strFieldContents
                                End If
                            Case 32
                                If (Trim(strFieldContents) <> "") Then
                                    .UserDefinedLabel5 = strFieldContents
                                End If


                            Case 33 'ECON
                                If (Trim(strFieldContents) <> "") Then
                                    If strFieldContents.Length > 7 Then
                                        blnError = True : blnFatalError = True
                                        strValue = "ECON should be 7 Characters."
                                    Else
                                        .ECON = strFieldContents
                                    End If
                                End If

                            Case 34 'ECON Suffix
                                If (Trim(strFieldContents) <> "") Then
                                    If strFieldContents.Length <> 1 Then
                                        blnError = True : blnFatalError = True
                                        strValue = "ECON Suffix should be 1 Character."
                                    Else

                                        .ECONSuffix = strFieldContents

                                    End If
                                End If

                            Case 35 'Payslip Type
                                If (Trim(strFieldContents) <> "") Then
                                    ' A value of exactly "0" leaves the payslip report chosen at
                                    ' field 1. Other numeric values are compared as numbers under
                                    ' Option Strict Off, so "00" still matches Case 0 and maps to
                                    ' report number 15.
                                    If Trim(strFieldContents) = "0" Then
                                        'Do Nothing
                                    Else
                                        If IsNumeric(strFieldContents) Then

                                            ' Each accepted code maps to a report number; for
                                            ' example, "8" maps to 107. Codes 0 and 7 share 15,
                                            ' and codes 20 and 21 share 184. Codes absent from the
                                            ' list, such as 6 or 18, are fatal.
                                            Select Case strFieldContents
                                                Case 0
                                                    intPayslipNumber = 15
                                                Case 1
                                                    intPayslipNumber = 38
                                                Case 3
                                                    intPayslipNumber = 39
                                                Case 4
                                                    intPayslipNumber = 83
                                                Case 5
                                                    intPayslipNumber = 92
                                                Case 2
                                                    intPayslipNumber = 35
                                                Case 7
                                                    intPayslipNumber = 15
                                                Case 8
                                                    intPayslipNumber = 107
                                                Case 13
                                                    intPayslipNumber = 120
                                                Case 12
                                                    intPayslipNumber = 114
                                                Case 9
                                                    intPayslipNumber = 123
                                                Case 10
                                                    intPayslipNumber = 134
                                                Case 11
                                                    intPayslipNumber = 135
                                                Case 14
                                                    intPayslipNumber = 139
                                                Case 15
                                                    intPayslipNumber = 149
                                                Case 16
                                                    intPayslipNumber = 159
                                                Case 17
                                                    intPayslipNumber = 167
                                                Case 19
                                                    intPayslipNumber = 171
                                                Case 20
                                                    intPayslipNumber = 184
                                                Case 21
                                                    intPayslipNumber = 184
                                                Case 22
                                                    intPayslipNumber = 185
                                                Case 23
                                                    intPayslipNumber = 207

                                                Case Else
                                                    intPayslipNumber = 0
                                                    blnError = True : blnFatalError = True
                                                    strValue = "Invalid Payslip type."

                                            End Select

                                            objReports = New clsReports
                                            ' The report is looked up by its ReportNumber and
                                            ' accepted only if it is flagged as a payslip report.
                                            ' When no report is found, nothing is set and no error
                                            ' is raised. After an invalid code the lookup still
                                            ' runs with number 0.
                                            If gobjRALTAVO.TorteTecSelectEntityBylng("Report", "ReportNumber", intPayslipNumber, objReports) Then
                                                If objReports.Item(1).PayslipReport = True Then
                                                    .FKPayslipReport = objReports.Item(1).PKReport
                                                Else
                                                    blnError = True : blnFatalError = True
                                                    strValue = "Invalid Payslip type."
                                                End If
                                            End If

                                        Else
                                            blnError = True
                                            blnFatalError = True
                                            strValue = "Payslip Type is not numeric."
                                        End If
                                    End If
                                End If

                            Case 36 'COTAXUTR
                                If (Trim(strFieldContents) <> "") Then
                                    ' COTAXUTR and SAUTR below accept at most 10 characters.
                                    ' Anything longer is fatal and the value is not stored.
                                    If strFieldContents.Length > 10 Then
                                        blnError = True : blnFatalError = True
                                        strValue = "COTAXUTR should be 10 Characters."
                                    Else
                                        .COTAXUTR = strFieldContents
                                    End If
                                End If
                            Case 37 'SAUTR
                                If (Trim(strFieldContents) <> "") Then
                                    If strFieldContents.Length > 10 Then
                                        blnError = True : blnFatalError = True
                                        strValue = "SAUTR should be 10 Characters."
                                    Else
                                        .SAUTR = strFieldContents
                                    End If
                                End If

                            Case 38
                                If (Trim(strFieldContents) <> "") Then
                                    .SenderId = strFieldContents
                                End If

                            Case 39
                                If (Trim(strFieldContents) <> "") Then
                                    .AuthenicationValue = strFieldContents
                                End If
                        End Select
                    End With


                    ' intCharPos points at the comma that ends this field, or for a quoted field
                    ' at the character after the closing quote. The rest of the line starts one
                    ' place later. With no comma left, the line is exhausted.
                    If intCharPos > 0 Then
                        strLine = Mid(strLine, intCharPos + 1)
                    Else
                        strLine = ""
                    End If
                    ' Every failing field adds one to the rejection counter, so a row with two bad
                    ' fields counts twice. rstrError keeps only the latest message. blnColumnError
                    ' makes the final result False however later calls set blnOK.
                    If blnError Then
                        intRecCompanyRejected += 1
                        If IsNothing(objCurrentCompany.CompanyName) Then
                            strCompanyRef = ""
                        Else
                            strCompanyRef = objCurrentCompany.CompanyName
                        End If


                        rstrError = strValue
                        blnOK = False
                        blnColumnError = True
                    End If

                    intFile = intFile + 1

                    ' Exactly 39 fields are read, and anything after the 39th comma is ignored.
                    If intFile > 39 Then
                        Exit Do

                    End If
                Loop While True

                ' Non-fatal errors still let a new company be inserted but stop an existing
                ' company from being updated. A fatal error skips both and only counts the row as
                ' rejected.
                If Not blnFatalError Then

                    If blnNewCompany Then
                        rstrUpdateType = "Insert"

                        If blnExcludeNewCompany Then

                            objLUTitles = New clsLUTitles
                            SelectLUTitleRecords(objLUTitles)
                            ' The contact is created with the first title in the lookup list, so
                            ' that list must hold at least one entry. Its key then replaces the
                            ' unsaved contact key copied at field 1.
                            InsertContactRecord(objContact, objLUTitles.Item(1).PKLUTitle)
                            objCurrentCompany.FKContact = objContact.PKContact
                            ' The new key comes back in intCurrentCompanyRef. Everything below,
                            ' through the creation audit, runs only if this insert succeeded.
                            If gobjRALTAVO.TorteTecInsertEntity("company", objCurrentCompany, intCurrentCompanyRef) Then
                                intRecCompanyAdded = intRecCompanyAdded + 1
                                NewCompanyCreated = True

                                objCurrentCompany.PKCompany = intCurrentCompanyRef
                                ' The general-ledger code layout is set after the insert and saved
                                ' with a second update. The event part gets position 0 and length
                                ' 16. The company, department, division and location parts get -1
                                ' for both length and position.
                                objCurrentCompany.GLCodeEventLength = 16
                                objCurrentCompany.GLCodeCompanyLength = -1
                                objCurrentCompany.GLCodeCompanyPosition = -1
                                objCurrentCompany.GLCodeDepartmentLength = -1
                                objCurrentCompany.GLCodeDepartmentPosition = -1
                                objCurrentCompany.GLCodeDivisionLength = -1
                                objCurrentCompany.GLCodeDivisionPosition = -1
                                objCurrentCompany.GLCodeEventPosition = 0
                                objCurrentCompany.GLCodeLocationLength = -1
                                objCurrentCompany.GLCodeLocationPosition = -1

                                gobjRALTAVO.TorteTecUpdateEntity("company", objCurrentCompany)

                                'Add a Company Link record
                                objCompanyLink = New clsCompanyLink
                                ' The link row points the new company at itself: both keys are its
                                ' own PKCompany.
                                objCompanyLink.FKCompany = CInt(objCurrentCompany.PKCompany)

                                'The company row is inserted here so the trigger sets appropriate setting from default
                                objCompanyLink.FKCompanyLinkedTo = CInt(objCurrentCompany.PKCompany)

                                blnOK = gobjRALTAVO.TorteTecInsertEntity("CompanyLink", objCompanyLink, -1)

                                objGeneralLedger = New clsGeneralLedger
                                objGeneralLedger.FKCompany = CInt(objCurrentCompany.PKCompany)
                                objGeneralLedger.GLDescription = ""
                                blnOK = gobjRALTAVO.TorteTecInsertEntity("GeneralLedger", objGeneralLedger, -1)


                                'EOY Entries
                                objEOYTotal = New clsEOYTotal
                                ' One EOYTotal row is inserted per month, 1 to 12. The same object
                                ' is reused, with only the month number changed before each
                                ' insert.
                                For intLoop2 = 1 To 12
                                    objEOYTotal.FKCompany = objCurrentCompany.PKCompany
                                    objEOYTotal.MonthNumber = intLoop2
                                    blnOK = gobjRALTAVO.TorteTecInsertEntity("EOYTotal", objEOYTotal, -1)
                                Next

                                objUsers = New clsUsers
                                If gobjRALTAVO.TorteTecSelectEntities("User", clsQTACBL.TorteTecFieldSelectionEnum.qgNotOrderedOrGrouped, objUsers, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then

                                    ' Every user gets a link to the new company with access level
                                    ' 1. SelectSourceUserRecord builds the link into
                                    ' objUserCompany, which is reused and inserted once per user.
                                    For intLoop = 1 To objUsers.Count

                                        intAccessLevel = 1

                                        intUserID = objUsers.Item(intLoop).PKUser

                                        Call SelectSourceUserRecord(0, CInt(objCurrentCompany.PKCompany), intAccessLevel, intUserID, objUserCompany)

                                        Call InsertUserCompanyRecord(objUserCompany)

                                    Next 'User
                                End If 'Companyusers

                                'This table will handle updates for a company to all users based linked to a company
                                Call AddUserCompanyForSVR(objCurrentCompany.PKCompany)

                                objCompanyMonths = New clsCompanyMonths

                                'Insert 12 records for current monthly pay dates.

                                For intMonthNumber = 1 To 12



                                    ' The year comes from the first four characters of
                                    ' mstrCurrentTaxYears. CalcDatesForMonth returns each month's
                                    ' start, end and pay dates. FKCompany stays 0 until the rows
                                    ' are inserted below.
                                    Call CalcDatesForMonth(CInt(Left(mstrCurrentTaxYears, 4)), intMonthNumber, datMonthStartDate, datMonthEndDate, datPayDate)

                                    objCompanyMonth = objCompanyMonths.Add("")

                                    With objCompanyMonth
                                        .FKCompany = 0
                                        .MonthNumber = intMonthNumber
                                        .MonthStartDate = datMonthStartDate
                                        .MonthEndDate = datMonthEndDate
                                        .PayDate = datPayDate
                                    End With

                                Next

                                'Use the current tax year if the periodweek table is populated for 2016 insert the template dates
                                objPeriodWeeks = New clsPeriodWeeks
                                ' The 53 weekly rows copy their dates from objPeriodWeeks by week
                                ' number, so that list must hold at least 53 entries. The two- and
                                ' four-weekly rows below read from it as well.
                                SelectTargetPeriodWeekRecordsForCurrentTaxYear(objPeriodWeeks)
                                'Insert 53 records for current weekly pay dates.
                                objCompanyWeeks = New clsCompanyWeeks

                                For intWeekNumber = 1 To 53


                                    objCompanyWeek = objCompanyWeeks.Add("")


                                    With objCompanyWeek
                                        .FKCompany = 0
                                        .WeekNumber = intWeekNumber
                                        .WeekStartDate = objPeriodWeeks.Item(intWeekNumber).WeekStartDate
                                        .WeekEndDate = objPeriodWeeks.Item(intWeekNumber).WeekEndDate
                                        .PayDate = objPeriodWeeks.Item(intWeekNumber).PayDate

                                    End With
                                Next


                                'Insert 27 records for current two weekly pay dates.
                                objCompanyTwoWeeks = New clsCompanyTwoWeeks
                                ' Fortnights take the dates of every second week, from 2 to 52,
                                ' which gives 26 rows. After the loop, objCompanyTwoWeek is the
                                ' week-52 row.
                                For intWeekNumber = 2 To 52 Step 2

                                    objCompanyTwoWeek = objCompanyTwoWeeks.Add("")

                                    With objCompanyTwoWeek
                                        .FKCompany = 0
                                        .WeekNumber = intWeekNumber
                                        .WeekStartDate = objPeriodWeeks.Item(intWeekNumber).WeekStartDate
                                        .WeekEndDate = objPeriodWeeks.Item(intWeekNumber).WeekEndDate
                                        .PayDate = objPeriodWeeks.Item(intWeekNumber).PayDate

                                    End With
                                Next

                                'Only 52 fortnights in 2017/2018 Tax Year not 53 weeks
                                '6th April could be added in previous tax year
                                objCompanyTwoWeekLast = objCompanyTwoWeeks.Add("")
                                ' The extra fortnight is numbered 54 and starts the day after week
                                ' 52 ends. Its end and pay dates are built as text: "05", the
                                ' separator, "04", the separator, then the last four characters of
                                ' week 52's pay date. This reads as day 05 of month 04 only under
                                ' a day-first date format that ends in a four-digit year.
                                With objCompanyTwoWeekLast
                                    .WeekNumber = objCompanyTwoWeek.WeekNumber + 2
                                    .WeekStartDate = DateAdd(DateInterval.Day, 1, objCompanyTwoWeek.WeekEndDate)
                                    strMonthPayDate = Right(objCompanyTwoWeek.PayDate, 4)
                                    .WeekEndDate = "05" & DateSeparator() & "04" & DateSeparator() & strMonthPayDate
                                    .PayDate = "05" & DateSeparator() & "04" & DateSeparator() & strMonthPayDate
                                End With


                                'Insert records for current four weekly pay dates.
                                objCompanyFourWeeks = New clsCompanyFourWeeks
                                ' Step 4 from 4 to 54 stops at 52, because 56 is past the limit.
                                ' That gives 13 four-week rows, and the last one added is week 52.
                                For intWeekNumber = 4 To 54 Step 4


                                    objCompanyFourWeek = objCompanyFourWeeks.Add("")

                                    With objCompanyFourWeek
                                        .FKCompany = 0
                                        .WeekNumber = intWeekNumber
                                        .WeekStartDate = objPeriodWeeks.Item(intWeekNumber).WeekStartDate
                                        .WeekEndDate = objPeriodWeeks.Item(intWeekNumber).WeekEndDate
                                        .PayDate = objPeriodWeeks.Item(intWeekNumber).PayDate
                                    End With

                                Next

                                'Only 13 four weekly dates in 2017/2018 Tax Year
                                '6th April could be added in previous tax year
                                objCompanyFourWeekLast = objCompanyFourWeeks.Add("")

                                ' The extra four-week period is numbered 56 and starts the day
                                ' after week 52 ends. It ends on the same built day-05, month-04
                                ' text date as the fortnight above.
                                With objCompanyFourWeekLast
                                    .WeekNumber = objCompanyFourWeek.WeekNumber + 4
                                    .WeekStartDate = DateAdd(DateInterval.Day, 1, objCompanyFourWeek.WeekEndDate)
                                    strMonthPayDate = Right(objCompanyFourWeek.PayDate, 4)
                                    .WeekEndDate = "05" & DateSeparator() & "04" & DateSeparator() & strMonthPayDate
                                    .PayDate = "05" & DateSeparator() & "04" & DateSeparator() & strMonthPayDate

                                End With

                                'Add the monthly, 2 weekly,4-weekly and weekly pay intervals to the DB
                                For Each objCompanyMonth In objCompanyMonths.CollectionObj

                                    'Add a company month record

                                    objCompanyMonth.FKCompany = CInt(objCurrentCompany.PKCompany)

                                    ' Each collected month, week, fortnight and four-week row
                                    ' receives the new company's key just before it is inserted
                                    ' through its own Insert... call.
                                    Call InsertCompanyMonthRecord(objCompanyMonth)

                                Next

                                For Each objCompanyWeek In objCompanyWeeks.CollectionObj

                                    'Add a company week record

                                    objCompanyWeek.FKCompany = CInt(objCurrentCompany.PKCompany)

                                    Call InsertCompanyWeekRecord(objCompanyWeek)

                                Next

                                For Each objCompanyTwoWeek In objCompanyTwoWeeks.CollectionObj

                                    'Add a company two week record

                                    objCompanyTwoWeek.FKCompany = CInt(objCurrentCompany.PKCompany)

                                    Call InsertCompanyTwoWeekRecord(objCompanyTwoWeek)


                                Next

                                For Each objCompanyFourWeek In objCompanyFourWeeks.CollectionObj

                                    'Add a company four week record

                                    objCompanyFourWeek.FKCompany = CInt(objCurrentCompany.PKCompany)

                                    Call InsertCompanyFourWeekRecord(objCompanyFourWeek)


                                Next



                            ' One Department, Division, Location and CompanyExtension row is
                            ' inserted, each carrying only the company key. Despite the
                            ' indentation, these inserts are inside the successful-insert branch.
                            objDepartment = New clsDepartment
                            objDivision = New clsDivision
                            objLocation = New clsLocation
                            objCompanyExtension = New clsCompanyExtension

                            objDepartment.FKCompany = objCurrentCompany.PKCompany

                            blnOK = gobjRALTAVO.TorteTecInsertEntity("Department", objDepartment, -1)

                            objDivision.FKCompany = objCurrentCompany.PKCompany
                            blnOK = gobjRALTAVO.TorteTecInsertEntity("Division", objDivision, -1)

                            objLocation.FKCompany = CInt(objCurrentCompany.PKCompany)

                            blnOK = gobjRALTAVO.TorteTecInsertEntity("Location", objLocation, -1)

                            objCompanyExtension.FKCompany = objCurrentCompany.PKCompany
                            blnOK = gobjRALTAVO.TorteTecInsertEntity("CompanyExtension", objCompanyExtension, -1)

                            AddAudit(objAudits, CInt(objCurrentCompany.PKCompany), "***** " & objCurrentCompany.CompanyName & " " & objCurrentCompany.ClientNumber, "***COMPANY CREATED***")

                            End If

                        Else

                            If IsNothing(objCurrentCompany.CompanyName) Then
                                strCompanyRef = ""
                            Else
                                strCompanyRef = objCurrentCompany.CompanyName

                            End If
                            intRecCompanyRejected += 1
                            blnOK = False

                        End If
                    ElseIf Not blnError Then

                        ' An existing company is saved with one update of the merged record, and
                        ' mobjCompany is left pointing at the last company updated. The audit
                        ' value is the trimmed contents of the last field parsed on the row.
                        If gobjRALTAVO.TorteTecUpdateEntity("company", objCurrentCompany) Then

                            intRecCompanyUpdated = intRecCompanyUpdated + 1

                            Call AddAudit(objAudits, intPKCompany, "Company " & objCurrentCompany.CompanyName & " " & objCurrentCompany.ClientNumber & " updated ", Trim(strFieldContents))

                            mobjCompany = objCurrentCompany

                        End If
                    End If
                ElseIf Not blnAddDepartments Then
                    intRecCompanyRejected = intRecCompanyRejected + 1

                End If

                ' Sections and tax districts are reloaded from the database after every row, so
                ' the next row's lookups use the current tables rather than the lists loaded at
                ' the start.
                objSections.Clear()
                SelectSectionRecords(objSections)
                objTaxDistricts.Clear()
                SelectTaxDistrictRecords(objTaxDistricts)
            Loop

        End With

        strReader.Dispose()
        strReader.Close()
        strReader = Nothing
        blnCompleted = True
        ' blnOK reflects the last call that assigned it, so a later success can replace an earlier
        ' failure. blnColumnError, once set, forces False regardless.
        Return blnOK And Not blnColumnError


' Control reaches this label only through On Error. No value is returned from here: the error is
' raised again with its original number and description.
vbtErrorHandler:

        ' Errors whose source is TALMEVIK1516 are relabelled with this method's name before
        ' being raised again.
        If UCase(Err.Source) = "TALMEVIK1516" Then
            Err.Source = "clsImportFromTempCompany.CSVCompanyImportSimplicity"
        End If

        'For all errors - raise the error again so it can be processed in Menu.Initialise.

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Class
