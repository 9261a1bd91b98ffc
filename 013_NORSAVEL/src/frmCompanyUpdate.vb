' Imports companies from a comma-separated file into the payroll database, then runs the employee
' import. CSVCompanyImport loads lookup lists once and counts the file's lines for the progress
' bar. It then skips the header and splits each later line into 63 positional columns, using a
' small parser that keeps commas inside double quotes. Columns 1 to 21 fill a template built from
' the current section's default company. Column 22, the client number, either selects the stored
' company, merges the template into it and lets later columns write to it, or marks the line for
' insertion. New companies get their contact, bank account, ledger, user links and pay period
' rows; problems become anomaly records, audits are written after the last line, and the file is
' kept under a timestamped name.
Imports VELRERIX

Partial Friend Class frmCompanyUpdate
    Inherits Form

    ''' <summary>
    ''' Reads the CSV twice: once to count lines for the progress bar and once to import. Each data
    ''' line is mapped column by column onto a company record, which is then inserted with its
    ''' supporting rows or saved over the matching stored company. The Boolean returned is whatever
    ''' the most recent insert, update, select or anomaly call left in blnUpdatedOk. The
    ''' missing-file exit returns False.
    ''' </summary>
    Private Function CSVCompanyImport(ByVal vstrFilePath As String) As Boolean
        Dim blnNoCompanyFound As Boolean
        Dim blnNewStaff As Boolean
        Dim blnProcessCSV As Boolean
        ' Despite their names, lngStaffInsertions and lngStaffUpdates count companies created and
        ' companies updated; both feed the summary text shown in lblInfo.
        Dim lngStaffInsertions As Integer
        ' intCounter caches the key of the report named Payslip QC01 once it is found, so later
        ' lines reuse it without querying reports again. It stays 0 until a match is found.
        Dim intCounter As Integer
        Dim intCharacterCount As Integer
        ' Starts True so that the first read of the import pass discards the header line.
        Dim blnStaleRecord As Boolean
        Dim blnAnomaly As Boolean
        Dim blnDoNotImport As Boolean
        Dim blnJustInsertedSome As Boolean
        Dim strMessage As String
        Dim intCount As Integer
        Dim intCommaPosn As Integer
        Dim strLineOfText As String
        Dim strLineRead As String
        Dim strMessageText As String
        Dim strMessage2 As String
        Dim objStreamReader As System.IO.StreamReader
        ' Used only as the total line count, header included, which becomes the progress bar
        ' maximum.
        Dim lngNotCreatedCounter As Integer
        ' Raised once for each anomaly record written and for each skipped line. One line with
        ' several bad columns therefore adds more than one to the invalid-format total.
        Dim lngPostCount As Integer
        Dim objAEGroups As clsAEGroups
        Dim blnAEGroupFound As Boolean
        Dim objPaymentSources As clsPaymentSources
        Dim objReportValues As clsReportValues
        Dim lngBankAccountID As Integer
        Dim lngStaffUpdates As Integer
        Dim strBacsFilePath As String
        Dim strBacsPath As String = ""
        Dim strEmployeeBankSortCode As String
        Dim strLinkSortCode As String
        Dim strLinkAccountNo As String = ""
        Dim strLineStaffNo As String
        Dim strSurname As String
        Dim strCompName As String
        Dim strFilePath As String
        Dim strNewFilePath As String
        Dim strYear As String
        Dim strMessage3 As String
        Dim objCompany As New clsCompany
        Dim objNewCompany As New clsCompany
        Dim blnRecordFound As Boolean
        Dim blnUpdatedOk As Boolean
        Dim lngCompanyFoundNumber As Integer 'this is the id of the company
        Dim objCompanys As clsCompanys
        Dim objCompanies As clsCompanys
        Dim objDefaultCompanys As clsDefaultCompanys
        Dim objSectionDefaultCompanys As clsDefaultCompanys
        Dim objDefaultCompany As New clsDefaultCompany
        Dim objUserCompany As New clsUserCompany
        Dim dtmToday As Date = Today
        Dim strMessage4 As String = ""
        Dim strCompanyTaxRef As String = ""
        Dim strTellOfChanges As String
        Dim strTypeToUse As String
        Dim strBonus As String
        Dim strTaxtext As String
        Dim objAudits As clsAudits
        Dim objBankAccounts As clsBankAccounts
        Dim objBankAccount As clsBankAccount
        Dim objCompanyMonths As clsCompanyMonths
        Dim objCompanyMonth As clsCompanyMonth
        Dim objCompanyWeeks As clsCompanyWeeks
        Dim objCompanyWeek As New clsCompanyWeek
        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyTwoWeek As New clsCompanyTwoWeek
        Dim objLastTwoWeek As clsCompanyTwoWeek
        Dim objCompanyFourWeeks As clsCompanyFourWeeks
        Dim objCompanyFourWeek As New clsCompanyFourWeek
        Dim objLastFourWeek As clsCompanyFourWeek
        Dim objLUTitles As clsLUTitles
        Dim objFBIRegistrations As clsFBIRegistrations
        Dim objLUBanks As clsLUBanks
        Dim objLUBank As clsLUBank
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objLUPayFrequency As clsLUPayFrequency
        Dim objContact As clsContact
        Dim objPeriodWeeks As clsPeriodWeeks
        Dim objSections As clsSections
        Dim objTaxDistrict As clsTaxDistrict
        Dim objTaxDistricts As clsTaxDistricts
        Dim objReports As clsReports
        Dim objReport As clsReport
        Dim objUsers As clsUsers
        Dim intSectionCounter As Integer
        Dim lngCounter As Integer
        Dim lngTaxDistrictCounter As Integer
        Dim lngPayFrequencyCounter As Integer
        Dim lngValue As Integer
        ' Reset to 0 at column 22 of every line. For an existing company it receives that
        ' company's stored bank account key just before the merge, and the Case 22 branch uses it
        ' to choose which bank account to update.
        Dim lngCount As Long
        Dim lngAEGroupId As Long
        Dim lngPaymentSourceId As Long
        Dim lngStaffId As Long
        Dim lngPayslipReportNumber As Long
        Dim intEOYCounter As Integer
        Dim intUserCounter As Integer
        Dim intDefaultUserId As Integer
        Dim intUserCount As Integer
        Dim intMonthCounter As Integer
        Dim intWeekCounter As Integer
        Dim intAuditCounter As Integer
        Dim dtmMonthStartDate As Date
        Dim dtmMonthEndDate As Date
        Dim dtmChequeDate As Date

        Dim objPensionFunds As New clsPensionFunds
        Dim objPensionFund As New clsPensionFund
        objAEGroups = New clsAEGroups
        objPaymentSources = New clsPaymentSources

        ' From here on, any run-time error jumps to PROC_ERR and is raised again to the caller,
        ' ending the whole import. This includes a failed CInt in columns 12 or 13.
        On Error GoTo PROC_ERR

        blnUpdatedOk = True
        'initialise variables
        strEmployeeBankSortCode = ""
        strLinkSortCode = ""
        strLineStaffNo = ""
        strSurname = ""
        strBacsFilePath = ""
        strMessage3 = ""
        strLineRead = ""
        ' When the create-new-companies box is ticked, an unknown client number creates a company.
        ' When it is not ticked, such lines only produce an anomaly record.
        blnNoCompanyFound = chkCreateNewCompanies.CheckState = CheckState.Checked
        Cursor.Current = Cursors.WaitCursor
        ' A missing file returns False without raising. CSV text from CSVCompanyImportSimplicity has no
        ' file.
        If mstrCompanyCSV Is Nothing AndAlso Len(Dir(lblDestination.Text)) = 0 Then
            Cursor.Current = Cursors.WaitCursor
            strMessageText = "File does not exist."
            DisplayWarningMessage(strMessageText)
            Exit Function
        End If
        'select companies
        objCompanys = New clsCompanys
        ' All stored companies are loaded once, and client numbers from the file are matched
        ' against this list. Companies inserted later in this run are not added to it.
        blnUpdatedOk = gobjVELRERIX.TorteTecSelectCompanies(objCompanys)
        'Select Section list
        objSections = New clsSections
        SelectSectionRecords(objSections)
        'select taxdistricts
        objTaxDistricts = New clsTaxDistricts
        SelectTaxDistrictRecords(objTaxDistricts)
        'select payfrequencys 
        objLUPayFrequencys = New clsLUPayFrequencys
        SelectLUPayFrequencyRecords(objLUPayFrequencys)
        'select jluBanks 
        objLUBanks = New clsLUBanks
        SelectLUBankRecords(objLUBanks)
        'Select the Bank Accounts
        objBankAccounts = New clsBankAccounts
        SelectBankAccountRecords(objBankAccounts)
        'Identilfy The Blank Bank Account
        Call IdentifyBlankBankAccountRecord(objBankAccounts, lngBankAccountID)
        'Select AEGroups in an array 

        SelectAEGroups(objAEGroups)

        'Select PaymentSources in an array
        SelectPaymentSources(objPaymentSources)

        ' Audit entries are collected here in memory. They are written to the database only after
        ' every line has been processed.
        objAudits = New clsAudits
        'do a file line read count on the file 
        objStreamReader = OpenCompanyCSV(vstrFilePath)

        ' First pass: every line, header included, is counted. The reader is then disposed and a
        ' fresh one opened, so the import pass starts again from the top of the file.
        Do While objStreamReader.EndOfStream() = False

            strLineOfText = objStreamReader.ReadLine
            lngNotCreatedCounter = lngNotCreatedCounter + 1
        Loop
        objStreamReader.Dispose()
        objStreamReader.Close()
        objStreamReader = Nothing

        With prgEmployeeImport
            .Minimum = 0
            .Maximum = lngNotCreatedCounter
            .Value = 0
            .Visible = True
        End With
        ' Second pass over the same file, this time importing.
        objStreamReader = OpenCompanyCSV(vstrFilePath)
        With objStreamReader
            blnStaleRecord = True
            Do While Not .EndOfStream
                blnProcessCSV = False
                ' On the first iteration two lines are read, so the header row is discarded. A
                ' file holding only a header ends the loop without importing anything.
                If blnStaleRecord Then
                    blnStaleRecord = False
                    strLineOfText = .ReadLine
                    If .EndOfStream = False Then
                        strLineOfText = .ReadLine
                    Else
                        Exit Do
                    End If
                Else
                    strLineOfText = .ReadLine
                End If

                ' the following lines must be included in any algorithm that reads  csv files.
                intCount = 1
                ' Each pass of this loop consumes one column from the front of strLineOfText,
                ' handles it by its position intCount, then cuts it away. The loop runs 63 times
                ' unless column 22 ends it early. A short line therefore yields empty strings for
                ' its missing trailing columns.
                Do

                    ' Both flags are reset for every column, so an anomaly flagged on one column
                    ' does not carry over to the next.
                    blnAnomaly = False
                    blnDoNotImport = False

                    'Now we Have to look for the next comma
                    strLineRead = ""
                    ' The first character is kept so that a field opening with a double quote can
                    ' be read up to its closing quote rather than its first comma.
                    strTaxtext = LeftString(strLineOfText, 1)
                    ' An unquoted field is the text before the first comma, taken as the first
                    ' intCommaPosn - 1 characters, or the whole remainder when no comma is left.
                    intCommaPosn = InStr(1, strLineOfText, ",")
                    If intCommaPosn > 0 Then
                        strLineRead = LeftString(strLineOfText, intCommaPosn - 1)
                        'Check for quotation marks
                    Else
                        strLineRead = strLineOfText

                    End If
                    ' A quoted field keeps its embedded commas. For "Oak, Elm",Hull the first
                    ' comma is at 5 and the closing quote is found at 10, searching from 2 past
                    ' the opening quote. The field becomes "Oak, Elm" with its quotes then
                    ' removed. intCommaPosn moves to 11, the comma after the quote, so the next
                    ' column starts at Hull. A quoted last field with no comma left is taken whole
                    ' and only has its quotes stripped.
                    If strTaxtext = Chr(34) Then
                        If intCommaPosn = 0 Then
                        Else
                            intCommaPosn = InStr(2, strLineOfText, Chr(34))
                            If intCommaPosn > 0 Then
                                strLineRead = LeftString(strLineOfText, intCommaPosn)
                                intCommaPosn = intCommaPosn + 1
                            End If
                        End If
                        strLineRead = Replace(strLineRead, Chr(34), "")
                    End If
                    strLineRead = Trim(strLineRead)
                    ' Column 1 starts a new line, so a fresh template company is built from the
                    ' default company before any column value is stored.
                    If intCount = 1 Then
                        'first time we need to get a section - as this is the one we will use
                        objDefaultCompanys = New clsDefaultCompanys
                        ' The default company is looked up for the current user's section. If none
                        ' is found, the section named (None) is resolved and its default company
                        ' is used instead. If neither query succeeds, objDefaultCompany keeps its
                        ' previous value: the last line's, or the empty object created at
                        ' declaration on the first line.
                        If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", gobjGlobalData.CurrentUser.FKCurrentSection, objDefaultCompanys, "") Then
                            objDefaultCompany = objDefaultCompanys.Item(1)
                        Else
                            objSections.Clear()
                            SelectSectionRecords(objSections)
                            Call IdentifySectionRecord("(None)", objSections, intSectionCounter)
                            If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", intSectionCounter, objDefaultCompanys, "") Then
                                objDefaultCompany = objDefaultCompanys.Item(1)
                            End If
                        End If
                        ' the only important thing we need to set at this stage (I think is the payslip report!
                        If objDefaultCompany IsNot Nothing Then
                            'If a value has not been selected in setPreference we will now need to choose one the first time.
                            If objDefaultCompany.FKPayslipReport < 1 Then
                                ' The report named Payslip QC01 is searched once, and its key is
                                ' kept in intCounter so later lines with an unset payslip report
                                ' reuse it. If no report has that name, intCounter stays 0 and the
                                ' search is repeated on the next line.
                                If intCounter = 0 Then
                                    strMessage = "Payslip QC01"
                                    objReports = New clsReports
                                    If gobjVELRERIX.TorteTecSelectEntities("Report", clsQTACBL.TorteTecFieldSelectionEnum.gintAllEmployers, objReports, Nothing, clsQTACBL.TorteTecSortOrderEnum.gintNone) Then
                                        For Each objReport In objReports.CollectionObj
                                            If strMessage = objReport.ReportName Then
                                                intCounter = objReport.PKReport
                                                Exit For
                                            End If
                                        Next
                                        objDefaultCompany.FKPayslipReport = intCounter
                                    End If
                                Else
                                    objDefaultCompany.FKPayslipReport = intCounter
                                End If
                            End If
                        End If

                        ' The contact is inserted only when a new company is saved.
                        objContact = New clsContact
                        ' The template takes the default company's settings, the blank bank
                        ' account and the (None) section. Columns 1 to 21 then overwrite its
                        ' fields before column 22 decides between inserting a company and updating
                        ' one.
                        objCompany = New clsCompany
                        With objCompany
                            .FKBankAccount = lngBankAccountID
                            .FKLUPayFrequency = objDefaultCompany.FKLUPayFrequency
                            .FKLUBACSFileFormat = objDefaultCompany.FKLUBACSFileFormat
                            ' The contact is new and not yet saved, so this key is replaced after
                            ' InsertContactRecord when the company is inserted.
                            .FKContact = objContact.PKContact
                            .FKPayslipReport = objDefaultCompany.FKPayslipReport
                            .FKTaxDistrict = objDefaultCompany.FKTaxDistrict
                            strTellOfChanges = "(None)"
                            ' (None) is resolved here so the template always carries a section
                            ' key. Column 23 may replace it.
                            Call IdentifySectionRecord(strTellOfChanges, objSections, intSectionCounter)
                            .FKSection = intSectionCounter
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
                            ' The same fixed early date literal is written to the four date fields
                            ' of every template. Column 38 may later replace DutyStart.
                            .EmpAllowSubmissionDate = #1/1/1800#
                            .ThreeYearAnniversary = #1/1/1800#
                            .DBPasingEnd = #1/1/1800#
                            .DutyStart = #1/1/1800#
                            .RTIEnabled = True
                            ' A row already marked Sent is moved to SendAndUpdate; any other
                            ' status is left untouched.
                            If .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                            End If
                            .RTIOnboarded = True
                            objFBIRegistrations = New clsFBIRegistrations
                            ' Sender details come from the first FBIRegistration record. If that
                            ' query fails, the template keeps the SenderId and AuthenicationValue
                            ' of a newly created company object.
                            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.gintAllEmployers, objFBIRegistrations, Nothing, clsQTACBL.TorteTecSortOrderEnum.gintNone) Then
                                .SenderId = objFBIRegistrations(1).SenderId
                                .AuthenicationValue = objFBIRegistrations(1).AuthenicationValue
                            End If
                        End With

                    End If

                    ' Column 22 holds the client number and is the pivot of each line. It is
                    ' handled here, before the Select Case below, so columns 1 to 21 are already
                    ' on the template when the company is looked up. The Case 22 branch then works
                    ' on whichever record this block leaves in objCompany.
                    If intCount = 22 Then
                        blnAEGroupFound = False
                        lngCount = 0
                        ' An empty client number abandons the line. Exit Do leaves the column loop
                        ' at once, so the remaining columns are never read. blnProcessCSV then
                        ' makes the save step skip the line.
                        If strLineRead = "" Then
                            blnNewStaff = False
                            blnDoNotImport = True
                            blnAnomaly = True
                            blnProcessCSV = True
                            blnJustInsertedSome = True
                            lngPostCount = lngPostCount + 1

                            If objNewCompany Is Nothing Then
                                blnUpdatedOk = InsertReportPayAnomalyRecord("", "", "Company reference is missing.Company not created", strLineRead, "", "")
                            Else
                                blnUpdatedOk = InsertReportPayAnomalyRecord("", "", "Company Reference does not exist.Company " & objNewCompany.CompanyName, objNewCompany.CompanyName, "", "")
                            End If
                            Exit Do
                        End If

                        'Get the Company we want from the CSV file.
                        If IdentifyCompanyRecordByClientNumber(strLineRead, objCompanys, lngCompanyFoundNumber) Then
                            'Get the Pension Funds 
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PensionFund", "Company", lngCompanyFoundNumber, objPensionFunds, "") Then
                            End If
                            'We have found an existing company.
                            blnNewStaff = False
                            objCompanies = New clsCompanys
                            If gobjVELRERIX.TorteTecSelectEntity("Company", lngCompanyFoundNumber, objCompanies) Then
                                ' The template built from columns 1 to 21 is passed to
                                ' CopyTableObjectValues with objNewCompany as the target, and
                                ' objCompany is then pointed at the stored record. From here the
                                ' merge compares objNewCompany's fields with the stored ones, and
                                ' columns 23 onward write straight to the stored record.
                                objNewCompany = New clsCompany
                                blnUpdatedOk = gobjVELRERIX.CopyTableObjectValues("Company", objCompany, objNewCompany)
                                objCompany = objCompanies.Item(1) ' This is the company we have to update.
                                'OKAY then we get interested in what has changed!
                                With objCompany
                                    ' Text fields follow one rule. A non-empty value from the file
                                    ' replaces the stored one, and when it differs an audit entry
                                    ' records the change. An empty value leaves the stored field
                                    ' alone.
                                    If Len(objNewCompany.CompanyName) > 0 Then
                                        If .CompanyName <> objNewCompany.CompanyName Then
                                            Call AddAudit(objAudits, lngCompanyFoundNumber, "Company Name " & .CompanyName & " Changed.", objNewCompany.CompanyName)
                                        End If

                                        .CompanyName = objNewCompany.CompanyName
                                    End If

                                    If Len(objNewCompany.Address1) > 0 Then
                                        If .Address1 <> objNewCompany.Address1 Then
                                            Call AddAudit(objAudits, lngCompanyFoundNumber, "Address 1 Changed.", objNewCompany.Address1)
                                        End If

                                        .Address1 = objNewCompany.Address1
                                    End If

                                    If Len(objNewCompany.Address2) > 0 Then
                                        If .Address2 <> objNewCompany.Address2 Then
                                            Call AddAudit(objAudits, lngCompanyFoundNumber, "Address 2 Changed.", objNewCompany.Address2)
                                        End If
                                        .Address2 = objNewCompany.Address2
                                    End If

                                    ' And binds tighter than Or, so Address3 is replaced when the
                                    ' file gives Address3, or gives both Address1 and Address2.
                                    ' With Address1 and Address2 filled and Address3 blank, the
                                    ' stored Address3 is overwritten with the blank, and audited
                                    ' if it held text.
                                    If Len(objNewCompany.Address3) > 0 Or Len(objNewCompany.Address1) > 0 And Len(objNewCompany.Address2) > 0 Then
                                        If .Address3 <> objNewCompany.Address3 Then
                                            Call AddAudit(objAudits, lngCompanyFoundNumber, "Address 3 Changed.", objNewCompany.Address3)
                                        End If
                                        .Address3 = objNewCompany.Address3
                                    End If

                                    ' Same rule as Address3: Address4 is also replaced, even by a
                                    ' blank, whenever Address1 and Address2 are both present.
                                    If Len(objNewCompany.Address4) > 0 Or Len(objNewCompany.Address1) > 0 And Len(objNewCompany.Address2) > 0 Then
                                        If .Address4 <> objNewCompany.Address4 Then
                                            Call AddAudit(objAudits, lngCompanyFoundNumber, "Address 4 Changed.", objNewCompany.Address4)
                                        End If
                                        .Address4 = objNewCompany.Address4
                                    End If

                                    If Len(objNewCompany.Postcode) > 0 Then
                                        If .Postcode <> objNewCompany.Postcode Then
                                            Call AddAudit(objAudits, lngCompanyFoundNumber, "Postcode Changed.", objNewCompany.Postcode)
                                        End If
                                        .Postcode = objNewCompany.Postcode
                                    End If

                                    If Len(objNewCompany.Country) > 0 Then
                                        If .Country <> objNewCompany.Country Then
                                            Call AddAudit(objAudits, lngCompanyFoundNumber, "Country Changed.", objNewCompany.Country)
                                        End If
                                        .Country = objNewCompany.Country
                                    End If

                                    If Len(objNewCompany.PhoneNumber) > 0 Then
                                        If .PhoneNumber <> objNewCompany.PhoneNumber Then
                                            Call AddAudit(objAudits, lngCompanyFoundNumber, "PhoneNumber Changed.", objNewCompany.PhoneNumber)
                                        End If
                                        .PhoneNumber = objNewCompany.PhoneNumber
                                    End If

                                    If Len(objNewCompany.TaxRef) > 0 Then
                                        If .TaxRef <> objNewCompany.TaxRef Then
                                            Call AddAudit(objAudits, lngCompanyFoundNumber, "TaxRef Changed.", objNewCompany.TaxRef)
                                        End If
                                        .TaxRef = objNewCompany.TaxRef
                                    End If

                                    ' Template tax district keys of 1 or less are not merged. A
                                    ' changed district is audited under its name, found by
                                    ' scanning the loaded tax districts. If no key matches,
                                    ' strCompanyTaxRef still holds the three-character code read
                                    ' from column 9, and that code goes into the audit.
                                    If objNewCompany.FKTaxDistrict > 1 Then
                                        If .FKTaxDistrict <> objNewCompany.FKTaxDistrict Then
                                            For Each objTaxDistrict In objTaxDistricts.CollectionObj
                                                If objTaxDistrict.PKTaxDistrict = objNewCompany.FKTaxDistrict Then
                                                    strCompanyTaxRef = objTaxDistrict.TaxDistrict
                                                End If
                                            Next
                                            Call AddAudit(objAudits, lngCompanyFoundNumber, "TaxDistrict Changed.", strCompanyTaxRef)
                                        End If
                                        .FKTaxDistrict = objNewCompany.FKTaxDistrict
                                    End If

                                    ' NICMethod and CalculationType are always replaced with the
                                    ' template's values. These come from columns 12 and 13 or,
                                    ' when those are blank, from the default company. The audit
                                    ' records the numeric value.
                                    If .NICMethod <> objNewCompany.NICMethod Then
                                        If objNewCompany.NICMethod = 0 Then
                                            strTypeToUse = "Exact"
                                        Else
                                            strTypeToUse = "Table"
                                        End If
                                        Call AddAudit(objAudits, lngCompanyFoundNumber, "NICMethod Changed.", objNewCompany.NICMethod)
                                    End If
                                    .NICMethod = objNewCompany.NICMethod


                                    If .CalculationType <> objNewCompany.CalculationType Then
                                        If objNewCompany.CalculationType = 0 Then
                                            strBonus = "Gross to Net"
                                        Else
                                            strBonus = "Net to Gross"
                                        End If
                                        Call AddAudit(objAudits, lngCompanyFoundNumber, "Calculation Type Changed.", objNewCompany.CalculationType)
                                    End If
                                    .CalculationType = objNewCompany.CalculationType

                                    ' The stored company's bank account key is kept in lngCount
                                    ' before FKBankAccount is taken from the template. This lets
                                    ' column 22 update the existing bank account rather than
                                    ' create one.
                                    lngCount = .FKBankAccount

                                    .FKBankAccount = objNewCompany.FKBankAccount
                                    If .FKBankAccount <> objNewCompany.FKBankAccount Then
                                        If objBankAccounts.Count > 0 Then
                                            Call AddAudit(objAudits, lngCompanyFoundNumber, "BankAccount Changed.", objBankAccounts.Item(1).BankAccountNo)
                                        End If
                                    End If

                                    ' Pay frequency is always taken from the template, either
                                    ' column 21 or the default. A change is audited with the
                                    ' frequency's name, looked up in the loaded list.
                                    If .FKLUPayFrequency <> objNewCompany.FKLUPayFrequency Then
                                        For Each objLUPayFrequency In objLUPayFrequencys.CollectionObj
                                            If objLUPayFrequency.PKLUPayFrequency = objNewCompany.FKLUPayFrequency Then
                                                strMessage4 = objLUPayFrequency.PayFrequency
                                            End If
                                        Next
                                        Call AddAudit(objAudits, lngCompanyFoundNumber, "PayFrequency Changed.", strMessage4)
                                    End If
                                    .FKLUPayFrequency = objNewCompany.FKLUPayFrequency
                                    ' This company is already in the system you are not inserting a new Company
                                    If .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                        .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                    End If

                                End With
                            End If
                        Else
                            ' For an unknown client number the tick box decides. If it is ticked,
                            ' the line is marked new so the save step inserts it. If not, a
                            ' not-created message is placed in strMessage3, and the anomaly block
                            ' after the Select Case writes it out for this column.
                            If blnNoCompanyFound = True Then
                                blnNewStaff = True
                            Else
                                blnNewStaff = False
                                blnDoNotImport = True
                                blnAnomaly = True
                                lngPostCount = lngPostCount + 1
                                If objNewCompany Is Nothing Then
                                    strMessage3 = "Client number: " & strLineRead & " does not exist.Company not created"
                                Else
                                    strMessage3 = "Client number: " & strLineRead & " does not exist." & "Company " & objNewCompany.CompanyName & " not created"
                                End If
                            End If
                        End If
                    End If
                    ' Columns are stored by position. Before column 22 these writes go to the
                    ' template. After it they go to the stored record for an existing company, or
                    ' stay on the template for a new one.
                    With objCompany
                        Select Case intCount
                            Case 1
                                ' Overlong text columns are cut to 50 characters and still saved;
                                ' they only add an anomaly record. Only the checks that also set
                                ' blnProcessCSV stop a line being saved.
                                If strLineRead = "" Then
                                    blnDoNotImport = True
                                    strMessage3 = "Company name is missing from company.csv"
                                Else
                                    If Trim(strLineRead).Length > 50 Then
                                        blnDoNotImport = True
                                        strMessage3 = "Company name is greater than " & 50 & " characters. The company name has been truncated to " & 50 & " characters."
                                        .CompanyName = Strings.Left(strLineRead, 50)
                                    Else
                                        .CompanyName = strLineRead
                                    End If
                                End If
                            Case 2
                                If Trim(strLineRead) <> "" Then
                                    If Trim(strLineRead).Length > 50 Then
                                        blnDoNotImport = True
                                        strMessage3 = "Address 1 is greater than " & 50 & " characters. The address has been truncated to " & 50 & " characters."
                                        .Address1 = Strings.Left(strLineRead, 50)
                                    Else
                                        .Address1 = strLineRead
                                    End If
                                End If
                            Case 3
                                If Trim(strLineRead) <> "" Then
                                    If Trim(strLineRead).Length > 50 Then
                                        blnDoNotImport = True
                                        strMessage3 = "Address 2 is greater than " & 50 & " characters. The address has been truncated to " & 50 & " characters."
                                        .Address2 = Strings.Left(strLineRead, 50)
                                    Else
                                        .Address2 = strLineRead
                                    End If
                                End If
                            Case 4
                                If Trim(strLineRead) <> "" Then
                                    If Trim(strLineRead).Length > 50 Then
                                        blnDoNotImport = True
                                        .Address3 = Strings.Left(strLineRead, 50)
                                        strMessage3 = "Address 3 is greater than " & 50 & " characters. The address has been truncated to " & 50 & " characters."
                                    Else
                                        .Address3 = strLineRead
                                    End If
                                End If
                            Case 5
                                If Trim(strLineRead) <> "" Then
                                    If Trim(strLineRead).Length > 50 Then
                                        blnDoNotImport = True
                                        .Address4 = Strings.Left(strLineRead, 50)
                                        strMessage3 = "Address 4 is greater than " & 50 & " characters. The address has been truncated to " & 50 & " characters."
                                    Else
                                        .Address4 = strLineRead
                                    End If
                                End If
                            Case 6
                                If Trim(strLineRead) <> "" Then
                                    .Postcode = strLineRead
                                End If
                            Case 7
                                .Country = strLineRead
                            Case 8
                                ' A phone number over 20 characters is not stored. The line is
                                ' still saved, and the field keeps its previous value.
                                If Len(strLineRead) > 20 Then
                                    blnDoNotImport = True
                                    strMessage3 = "Phone number is too long."
                                Else
                                    .PhoneNumber = strLineRead

                                End If
                            Case 9
                                ' Column 9 is a tax district code, kept in strCompanyTaxRef for
                                ' column 11. Short codes are left-padded with zeros, so 7 becomes
                                ' 007 and 42 becomes 042. A code longer than 3 characters is cut
                                ' to its first 3 and logged.
                                strCompanyTaxRef = strLineRead
                                If Trim(strLineRead).Length > 3 Then
                                    blnDoNotImport = True
                                    strCompanyTaxRef = Strings.Left(Trim(strLineRead), 3)
                                    strMessage3 = "Tax District is greater than " & 3 & " characters. The Tax district has been truncated to " & 3 & " characters."
                                Else
                                    strCompanyTaxRef = Strings.Right("000" & strCompanyTaxRef, 3)
                                End If
                            Case 10
                                ' TaxRef is cleared first and set only when no check failed. To
                                ' pass, the reference must be at most 10 characters, pass
                                ' CharacterSetG and contain no spaces. An invalid value leaves the
                                ' template empty, and the merge ignores an empty TaxRef, so a
                                ' stored reference survives.
                                .TaxRef = ""
                                If Len(strLineRead) > 10 Then
                                    strMessage3 = "Tax District Reference is greater than 10 characters"
                                    blnDoNotImport = True
                                Else
                                    If Not CharacterSetG(strLineRead) Then
                                        strMessage3 = "Tax District Reference contains invalid characters."
                                        blnDoNotImport = True
                                    End If
                                    ' The field was trimmed earlier, so this loop only catches
                                    ' inner spaces. Each space found rewrites the same message.
                                    For intCharacterCount = 1 To Len(strLineRead)
                                        If Mid(strLineRead, intCharacterCount, 1) = " " Then
                                            strMessage3 = "Tax District Reference has a space in it and is not valid"
                                            blnDoNotImport = True
                                        End If
                                    Next
                                End If
                                If Not blnDoNotImport Then
                                    .TaxRef = strLineRead
                                End If

                            Case 11
                                strMessage2 = strLineRead
                                ' Column 11 is resolved together with the code kept from column 9,
                                ' so both columns must be present in that order. The resolved key
                                ' lands in the template's FKTaxDistrict for the merge.
                                Call IdentifyTaxDistrictRecord(strCompanyTaxRef, objTaxDistricts, lngTaxDistrictCounter, strMessage2)
                                objCompany.FKTaxDistrict = lngTaxDistrictCounter
                                'The LU TaxDistrict for new companies will hopefully not be needed here.
                            Case 12
                                ' A blank NIC method falls back to the default company. Any other
                                ' text goes through CInt, so a non-numeric value raises an error
                                ' that sends control to PROC_ERR. Column 13 behaves the same way.
                                If Trim(strLineRead) = "" Then
                                    .NICMethod = objDefaultCompany.NICMethod
                                Else
                                    .NICMethod = CInt(strLineRead)
                                End If

                            Case 13
                                If Trim(strLineRead) = "" Then
                                    .CalculationType = objDefaultCompany.CalculationType
                                Else
                                    .CalculationType = CInt(strLineRead)
                                End If

                            Case 14
                                ' Columns 14 to 16 are only held here. At column 22 they become
                                ' the name, sort code and branch of a new bank lookup row when the
                                ' sort code is unknown.
                                strLinkSortCode = strLineRead
                            Case 15
                                strEmployeeBankSortCode = strLineRead
                            Case 16
                                strLinkAccountNo = strLineRead
                            Case 17
                                ' The account number is trimmed and brought to 8 characters.
                                ' Longer values keep their last 8, so 123456789 becomes 23456789.
                                ' Lengths 5 to 7 are left-padded with zeros, so 12345 becomes
                                ' 00012345. Anything shorter is left as it is and is later not
                                ' written to the bank account.
                                strLineRead = Trim(strLineRead)
                                If strLineRead.Length > 8 Then
                                    strLineRead = strLineRead.Substring(strLineRead.Length - 8)

                                Else
                                    If strLineRead.Length = 7 Then
                                        strLineRead = "0" & strLineRead
                                    Else
                                        If strLineRead.Length = 6 Then
                                            strLineRead = "00" & strLineRead
                                        Else
                                            If strLineRead.Length = 5 Then
                                                strLineRead = "000" & strLineRead
                                            Else
                                                strLineRead = Trim(strLineRead)
                                            End If
                                        End If
                                    End If

                                End If
                                strLineStaffNo = strLineRead
                            Case 18
                                ' Columns 18 to 20 feed the bank account: column 18 its name,
                                ' column 19 BSocRollNo and column 20 BOBSAutopayNo.
                                strSurname = strLineRead
                            Case 19
                                strBacsFilePath = strLineRead
                            Case 20
                                strBacsPath = strLineRead
                            Case 21
                                If Trim(strLineRead) = "" Then
                                    ' A blank pay frequency takes the default company's value.
                                    ' Otherwise IdentifyLUPayFrequencyRecord resolves the text to
                                    ' a key.
                                    .FKLUPayFrequency = objDefaultCompany.FKLUPayFrequency
                                Else
                                    Call IdentifyLUPayFrequencyRecord(strLineRead, objLUPayFrequencys, lngPayFrequencyCounter)
                                    .FKLUPayFrequency = lngPayFrequencyCounter
                                End If
                            Case 22
                                If strLineRead = "" Then
                                Else
                                    ' The client number is written only when present; an empty one
                                    ' has already ended the line in the block above.
                                    .ClientNumber = strLineRead
                                End If

                                ' Bank lookups are reloaded on every line, so a bank inserted for
                                ' an earlier line is found.
                                objLUBanks = New clsLUBanks
                                SelectLUBankRecords(objLUBanks)
                                lngValue = -1
                                ' A five-digit numeric sort code gets a leading zero, so 12345
                                ' becomes 012345. The code must then be six digits. If it is not
                                ' in the bank lookup, a new row is inserted from columns 14 and 16
                                ' and its key comes back in lngValue. lngValue stays -1 when no
                                ' bank is resolved.
                                If IsNumericNet(strEmployeeBankSortCode) Then
                                    If Len(strEmployeeBankSortCode) = 5 Then
                                        strEmployeeBankSortCode = "0" & strEmployeeBankSortCode
                                    End If

                                End If
                                If strEmployeeBankSortCode <> "" And IsNumericNet(strEmployeeBankSortCode) And Len(strEmployeeBankSortCode) = 6 Then
                                    If Not IdentifyLuBankRecord(strEmployeeBankSortCode, objLUBanks, lngValue, blnRecordFound) Then
                                        'insert the luBank!
                                        objLUBank = New clsLUBank
                                        objLUBank.BankSortCode = strEmployeeBankSortCode
                                        objLUBank.BankName = strLinkSortCode
                                        objLUBank.BankBranch = strLinkAccountNo
                                        blnUpdatedOk = (gobjVELRERIX.TorteTecInsertEntity("LUBank", objLUBank, lngValue))
                                    End If
                                Else
                                    ' A non-blank sort code that is not six digits only logs an
                                    ' anomaly. A blank one passes here but fails the check below
                                    ' whenever an account number was given.
                                    If strEmployeeBankSortCode <> "" Then
                                        blnDoNotImport = True
                                        strMessage3 = "Bank sort code should be 6 numbers."
                                    End If
                                End If
                                'back Account:
                                If Len(strLineStaffNo) > 0 Then
                                    'identify bankAccountrecord returns for us a pointer
                                    If lngCount > 0 Then
                                        lngCounter = lngCount
                                    Else

                                        If ReturnBankAccountforVP(strLineStaffNo, objBankAccounts, lngCounter, lngValue, True) Then

                                        End If
                                    End If
                                    If strEmployeeBankSortCode <> "" And lngValue <> -1 And lngCounter > 0 Then
                                        ' The account is reread by key, updated from columns 17 to
                                        ' 20 and linked to the company. The account number is
                                        ' written only when it is exactly 8 characters, and the
                                        ' bank link only when a bank was resolved.
                                        objBankAccounts = New clsBankAccounts
                                        blnUpdatedOk = gobjVELRERIX.TorteTecSelectEntity("BankAccount", lngCounter, objBankAccounts)
                                        If objBankAccounts.Count > 0 Then
                                            objBankAccount = objBankAccounts.Item(1)
                                            If Len(strLineStaffNo) = 8 And strLineStaffNo <> "" Then
                                                objBankAccount.BankAccountNo = strLineStaffNo
                                            End If
                                            objBankAccount.BankAccountName = strSurname
                                            objBankAccount.BOBSAutopayNo = strBacsPath
                                            objBankAccount.BSocRollNo = strBacsFilePath

                                            If lngValue <> -1 Then
                                                objBankAccount.FKLUBank = lngValue
                                            End If
                                            blnUpdatedOk = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", objBankAccount)
                                            objBankAccount = Nothing
                                            .FKBankAccount = lngCounter
                                        End If
                                    Else
                                        blnDoNotImport = True
                                        strMessage3 = "Bank Sort code required."
                                    End If
                                Else
                                    ' Without an account number, a bank is still looked up by sort
                                    ' code. A new company gets a freshly inserted bank account. An
                                    ' existing company has the account held in lngCount updated
                                    ' instead.
                                    If lngValue = -1 Then
                                        If IdentifyLuBankRecord(strEmployeeBankSortCode, objLUBanks, lngValue, blnRecordFound) Then
                                        End If
                                    End If
                                    If blnNewStaff Then
                                        objBankAccount = New clsBankAccount
                                        objBankAccount.BankAccountName = strSurname
                                        objBankAccount.BOBSAutopayNo = strBacsPath
                                        objBankAccount.BSocRollNo = strBacsFilePath
                                        If lngValue <> -1 Then
                                            objBankAccount.FKLUBank = lngValue
                                        End If

                                        blnUpdatedOk = gobjVELRERIX.TorteTecInsertEntity("BankAccount", objBankAccount, -1)
                                        objBankAccount = Nothing
                                        objBankAccounts = New clsBankAccounts
                                        ' The new account's key is not taken from the insert call
                                        ' but read back as the most recent BankAccount row.
                                        If gobjVELRERIX.TorteTecSelectEntityLatest("BankAccount", clsQTACBL.TorteTecFieldSelectionEnum.gintNone, objBankAccounts) Then
                                            .FKBankAccount = objBankAccounts.Item(1).PKBankAccount
                                        End If

                                    Else
                                        If gobjVELRERIX.TorteTecSelectEntity("BankAccount", lngCount, objBankAccounts) Then
                                            If objBankAccounts.Count > 0 Then
                                                objBankAccount = objBankAccounts.Item(1)
                                                If Len(strLineStaffNo) = 8 And strLineStaffNo <> "" Then
                                                    objBankAccount.BankAccountNo = strLineStaffNo
                                                End If
                                                objBankAccount.BankAccountName = strSurname
                                                objBankAccount.BOBSAutopayNo = strBacsPath
                                                objBankAccount.BSocRollNo = strBacsFilePath
                                                If lngValue <> -1 Then
                                                    objBankAccount.FKLUBank = lngValue
                                                End If
                                                blnUpdatedOk = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", objBankAccount)
                                                .FKBankAccount = lngCount
                                                objBankAccount = Nothing
                                            End If
                                        End If
                                    End If
                                End If


                            Case 23
                                ' Only the first 6 characters of the section text are used. A
                                ' blank falls back to the default company's section. A change on
                                ' an existing company is audited.
                                strTellOfChanges = LeftString(strLineRead, 6)
                                If strTellOfChanges = "" Then
                                    .FKSection = objDefaultCompany.FKSection
                                Else

                                    Call IdentifySectionRecord(strTellOfChanges, objSections, intSectionCounter)
                                    If .FKSection <> intSectionCounter And blnNewStaff = False Then
                                        Call AddAudit(objAudits, lngCompanyFoundNumber, "Section Changed", strTellOfChanges)
                                    End If


                                    .FKSection = intSectionCounter
                                    ''Now default in extra stuff
                                    objSections = New clsSections
                                    If gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.gintAllEmployers, objSections, Nothing, clsQTACBL.TorteTecSortOrderEnum.gintNone) Then
                                        If intSectionCounter <> objDefaultCompany.FKSection Then
                                            objSectionDefaultCompanys = New clsDefaultCompanys
                                            If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", intSectionCounter, objSectionDefaultCompanys, "") Then
                                                objDefaultCompany = objSectionDefaultCompanys.Item(1)
                                                .FKLUBACSFileFormat = objDefaultCompany.FKLUBACSFileFormat
                                                .FKPayslipReport = objDefaultCompany.FKPayslipReport
                                                .DisplayForenames = objDefaultCompany.DisplayForenames
                                                .StaffNoLength = objDefaultCompany.StaffNoLength
                                                .SchemeType = objDefaultCompany.SchemeType
                                                .SERelief = objDefaultCompany.SERelief
                                                .ShowBACSHeader = objDefaultCompany.ShowBACSHeader
                                                .CHAPSAdviceIndicator = objDefaultCompany.CHAPSAdviceIndicator
                                            End If
                                        End If
                                    End If

                                End If
                            Case 24
                                If Trim(strLineRead) <> "" Then
                                    .EmailAddress = strLineRead
                                End If

                            Case 25
                                If Trim(strLineRead) <> "" Then
                                    ' An account office reference over 13 characters, or one
                                    ' failing ValidateAccountOfficeRef, stops the line being
                                    ' saved. A blank leaves the field unchanged.
                                    If strLineRead.Length > 13 Then
                                        blnDoNotImport = True
                                        blnProcessCSV = True
                                        strMessage3 = "Account Office Ref should be 13 Characters."
                                    Else
                                        If gobjVELRERIX.ValidateAccountOfficeRef(strLineRead) Then
                                            .AccountOfficeRef = strLineRead
                                        Else
                                            blnDoNotImport = True
                                            blnProcessCSV = True
                                            strMessage3 = "Account Office Reference is in an invalid format."
                                        End If

                                    End If
                                End If

                            Case 26
                                If Trim(strLineRead) <> "" Then
                                    ' S and C are expanded to Shipley and Cumbernauld, and those
                                    ' full names are kept as given. Any other non-blank text falls
                                    ' back to the default company's office.
                                    If strLineRead <> "S" And strLineRead <> "Shipley" And strLineRead <> "C" And strLineRead <> "Cumbernauld" Then
                                        .AccountOffice = objDefaultCompany.AccountOffice
                                    Else
                                        If strLineRead = "S" Then
                                            .AccountOffice = "Shipley"
                                        Else
                                            If strLineRead = "C" Then
                                                .AccountOffice = "Cumbernauld"
                                            Else
                                                .AccountOffice = strLineRead
                                            End If
                                        End If
                                    End If
                                End If

                            Case 27
                                If Trim(strLineRead) <> "" Then
                                    .EmailPassword = strLineRead
                                End If

                            Case 28
                                If Trim(strLineRead) <> "" Then
                                    .UserDefinedLabel1 = strLineRead
                                End If

                            Case 29
                                If Trim(strLineRead) <> "" Then
                                    .UserDefinedLabel2 = strLineRead
                                End If

                            Case 30
                                If Trim(strLineRead) <> "" Then
                                    .UserDefinedLabel3 = strLineRead
                                End If

                            Case 31
                                If Trim(strLineRead) <> "" Then
                                    .UserDefinedLabel4 = strLineRead
                                End If

                            Case 32
                                If Trim(strLineRead) <> "" Then
                                    .UserDefinedLabel5 = strLineRead
                                End If

                            Case 33
                                If Trim(strLineRead) <> "" Then
                                    ' ECON and the two UTR columns accept any text up to their
                                    ' limit. Only overlong values, or a suffix not exactly one
                                    ' character long, stop the line being saved.
                                    If strLineRead.Length > 7 Then
                                        blnDoNotImport = True
                                        blnProcessCSV = True
                                        strMessage3 = "ECON should be 7 Characters."
                                    Else
                                        .ECON = strLineRead
                                    End If
                                End If

                            Case 34
                                If Trim(strLineRead) <> "" Then
                                    If strLineRead.Length <> 1 Then
                                        blnDoNotImport = True
                                        blnProcessCSV = True
                                        strMessage3 = "ECON Suffix should be 1 Character."
                                    Else
                                        .ECONSuffix = strLineRead
                                    End If
                                End If

                            Case 35
                                If Trim(strLineRead) <> "" Then
                                    ' A payslip type of 0 is skipped, leaving the current payslip
                                    ' report. Other numeric types map to a report number through
                                    ' the table below; unlisted values fall back to the default
                                    ' company's FKPayslipReport. The report with that number is
                                    ' used only if flagged as a payslip report; otherwise the line
                                    ' is not saved. If no report has the number, nothing changes.
                                    If Trim(strLineRead) = "0" Then Exit Select
                                    If IsNumeric(strLineRead) Then
                                        Select Case strLineRead
                                            Case 0
                                                lngPayslipReportNumber = 15
                                            Case 1
                                                lngPayslipReportNumber = 38
                                            Case 3
                                                lngPayslipReportNumber = 39
                                            Case 4
                                                lngPayslipReportNumber = 83
                                            Case 5
                                                lngPayslipReportNumber = 92
                                            Case 2
                                                lngPayslipReportNumber = 35
                                            Case 7
                                                lngPayslipReportNumber = 15
                                            Case 8
                                                lngPayslipReportNumber = 107
                                            Case 13
                                                lngPayslipReportNumber = 120
                                            Case 12
                                                lngPayslipReportNumber = 114
                                            Case 9
                                                lngPayslipReportNumber = 123
                                            Case 10
                                                lngPayslipReportNumber = 134
                                            Case 11
                                                lngPayslipReportNumber = 135
                                            Case 14
                                                lngPayslipReportNumber = 139
                                            Case 15
                                                lngPayslipReportNumber = 149
                                            Case 16
                                                lngPayslipReportNumber = 159
                                            Case 17
                                                lngPayslipReportNumber = 167
                                            Case 19
                                                lngPayslipReportNumber = 171
                                            Case 20
                                                lngPayslipReportNumber = 184
                                            Case 21
                                                lngPayslipReportNumber = 184
                                            Case 22
                                                lngPayslipReportNumber = 185
                                            Case 23
                                                lngPayslipReportNumber = 207
                                            Case Else
                                                lngPayslipReportNumber = objDefaultCompany.FKPayslipReport
                                        End Select
                                        objReports = New clsReports
                                        If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", lngPayslipReportNumber, objReports) Then
                                            If objReports.Item(1).PayslipReport Then
                                                .FKPayslipReport = objReports.Item(1).PKReport
                                            Else
                                                blnDoNotImport = True
                                                blnProcessCSV = True
                                                strMessage3 = "Invalid Payslip type."
                                            End If
                                        End If
                                    Else
                                        blnDoNotImport = True
                                        blnProcessCSV = True
                                        strMessage3 = "Payslip Type is not numeric."
                                    End If

                                End If

                            Case 36
                                If Trim(strLineRead) <> "" Then
                                    If strLineRead.Length > 10 Then
                                        blnDoNotImport = True
                                        blnProcessCSV = True
                                        strMessage3 = "COTAXUTR should be 10 Characters."
                                    Else
                                        .COTAXUTR = strLineRead
                                    End If
                                End If

                            Case 37
                                If Trim(strLineRead) <> "" Then
                                    If strLineRead.Length > 10 Then
                                        blnDoNotImport = True
                                        blnProcessCSV = True
                                        strMessage3 = "SAUTR should be 10 Characters."
                                    Else
                                        .SAUTR = strLineRead
                                    End If
                                End If

                            Case 38
                                ' For the staging date, a blank leaves DutyStart as it was, and
                                ' anything IsDate accepts is stored. Other text logs an anomaly,
                                ' but the line is still saved. Column 49 follows the same rule for
                                ' DelayAssessmentDate.
                                strLineRead = Trim(strLineRead)
                                If Trim(strLineRead) = "" Then
                                    'do nothing
                                Else
                                    If IsDate(strLineRead) Then
                                        .DutyStart = strLineRead
                                    Else
                                        blnDoNotImport = True
                                        strMessage3 = "Staging date is in an invalid format"
                                    End If
                                End If
                            Case 39
                                strLineRead = Trim(strLineRead)
                                ' Pension fund names are matched only for existing companies,
                                ' against the funds loaded when the client number was found. If
                                ' several funds share the name, the last one matched wins.
                                If blnNewStaff Then
                                    'forget about it period
                                Else
                                    If objPensionFunds.Count > 0 Then
                                        For Each objPensionFund In objPensionFunds.CollectionObj
                                            If objPensionFund.PensionFundName = strLineRead Then
                                                .FKAEPensionSchemeType = objPensionFund.PKPensionFund
                                            End If
                                        Next
                                    End If
                                End If

                            Case 40
                                If Trim(strLineRead) <> "" Then
                                    ' Yes/no columns compare after trimming and upper-casing. Y or
                                    ' YES gives True, any other non-blank text gives False, and a
                                    ' blank leaves the flag unchanged. Columns 43, 48, 50, 55, 57
                                    ' and 62 follow the same rule.
                                    If UCase(Trim(strLineRead)) = "NO" Or UCase(Trim(strLineRead)) = "N" Then
                                        .AllowTalmevikToAssessWorkers = False
                                    Else
                                        If UCase(Trim(strLineRead)) = "YES" Or UCase(Trim(strLineRead)) = "Y" Then
                                            .AllowTalmevikToAssessWorkers = True
                                        Else
                                            .AllowTalmevikToAssessWorkers = False
                                        End If
                                    End If
                                End If

                            Case 41
                                strLineRead = Trim(strLineRead)
                                ' AE group names longer than 40 characters are cut and logged.
                                ' Shorter names are looked up, with the key returned in
                                ' lngAEGroupId. Column 42 does the same for payment sources into
                                ' lngPaymentSourceId.
                                If Len(strLineRead) > 40 And Not Len(strLineRead) = 0 Then
                                    strLineRead = strLineRead.Substring(0, 40)
                                    blnDoNotImport = True
                                    strMessage3 = "AE Group truncated to 40 characters."
                                Else
                                    If Len(strLineRead) = 0 Then Exit Select
                                    If IdentifyAEGroupRecord(strLineRead, objAEGroups, lngAEGroupId) Then
                                    End If
                                End If

                            Case 42
                                strLineRead = Trim(strLineRead)
                                If Len(strLineRead) > 40 And Not Len(strLineRead) = 0 Then
                                    strLineRead = strLineRead.Substring(0, 40)
                                    blnDoNotImport = True
                                    strMessage3 = "Payment Source truncated to 40 characters."
                                Else
                                    If Len(strLineRead) = 0 Then Exit Select
                                    If IdentifyPaymentSourceRecord(strLineRead, objPaymentSources, lngPaymentSourceId) Then
                                    End If
                                End If

                            Case 43
                                If Trim(strLineRead) <> "" Then
                                    If UCase(Trim(strLineRead)) = "NO" Or UCase(Trim(strLineRead)) = "N" Then
                                        .PostponeAssessonStaging = False
                                    Else
                                        If UCase(Trim(strLineRead)) = "YES" Or UCase(Trim(strLineRead)) = "Y" Then
                                            .PostponeAssessonStaging = True
                                        Else
                                            .PostponeAssessonStaging = False
                                        End If
                                    End If
                                End If
                            Case 44
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        ' Postponement columns accept only numeric text, converted
                                        ' by ConvertPayPeriodtoPostponementIndex for the named
                                        ' frequency. Non-numeric text is ignored without an
                                        ' anomaly. Columns 45 to 47, 51 to 54 and 58 to 61 work
                                        ' the same way, each with its own frequency.
                                        .WeeklyPostponement = ConvertPayPeriodtoPostponementIndex(strLineRead, "Weekly")
                                    End If
                                End If
                            Case 45
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        .TwoWeeklyPostponement = ConvertPayPeriodtoPostponementIndex(strLineRead, "2-weekly")
                                    End If
                                End If

                            Case 46
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        .FourWeeklyPostponement = ConvertPayPeriodtoPostponementIndex(strLineRead, "4-weekly")
                                    End If
                                End If

                            Case 47
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        .MonthlyPostponement = ConvertPayPeriodtoPostponementIndex(strLineRead, "Monthly")
                                    End If
                                End If

                            Case 48
                                If Trim(strLineRead) <> "" Then
                                    If UCase(Trim(strLineRead)) = "NO" Or UCase(Trim(strLineRead)) = "N" Then
                                        .DefineOwnPostponementOnStaging = False
                                    Else
                                        If UCase(Trim(strLineRead)) = "YES" Or UCase(Trim(strLineRead)) = "Y" Then
                                            .DefineOwnPostponementOnStaging = True
                                        Else
                                            .DefineOwnPostponementOnStaging = False
                                        End If
                                    End If
                                End If

                            Case 49
                                strLineRead = Trim(strLineRead)
                                If Trim(strLineRead) = "" Then
                                    'do nothing
                                Else
                                    If IsDate(strLineRead) Then
                                        .DelayAssessmentDate = strLineRead
                                    Else
                                        blnDoNotImport = True
                                        strMessage3 = "Delay Assessment Date is in an invalid format"
                                    End If
                                End If

                            Case 50
                                If Trim(strLineRead) <> "" Then
                                    If UCase(Trim(strLineRead)) = "NO" Or UCase(Trim(strLineRead)) = "N" Then
                                        .PostponeNewEmployees = False
                                    Else
                                        If UCase(Trim(strLineRead)) = "YES" Or UCase(Trim(strLineRead)) = "Y" Then
                                            .PostponeNewEmployees = True
                                        Else
                                            .PostponeNewEmployees = False
                                        End If
                                    End If
                                End If
                            Case 51
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        .WeeklyPostponementNewEmp = ConvertPayPeriodtoPostponementIndex(strLineRead, "Weekly")
                                    End If
                                End If
                            Case 52
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        .TwoWeeklyPostponementNewEmp = ConvertPayPeriodtoPostponementIndex(strLineRead, "2-weekly")
                                    End If
                                End If

                            Case 53
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        .FourWeeklyPostponementNewEmp = ConvertPayPeriodtoPostponementIndex(strLineRead, "4-weekly")
                                    End If
                                End If

                            Case 54
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        .MonthlyPostponementNewEmp = ConvertPayPeriodtoPostponementIndex(strLineRead, "Monthly")
                                    End If
                                End If
                            Case 55
                                If Trim(strLineRead) <> "" Then
                                    If UCase(Trim(strLineRead)) = "NO" Or UCase(Trim(strLineRead)) = "N" Then
                                        .WholeMonthPostponementOnNewEmp = False
                                    Else
                                        If UCase(Trim(strLineRead)) = "YES" Or UCase(Trim(strLineRead)) = "Y" Then
                                            .WholeMonthPostponementOnNewEmp = True
                                        Else
                                            .WholeMonthPostponementOnNewEmp = False
                                        End If
                                    End If
                                End If
                            Case 56
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        ' Here and in column 63 the numeric text is assigned as it
                                        ' stands, without the index conversion used by the
                                        ' per-frequency columns.
                                        .PostponeAllNewEmps = strLineRead
                                    End If
                                End If

                            Case 57
                                If Trim(strLineRead) <> "" Then
                                    If UCase(Trim(strLineRead)) = "NO" Or UCase(Trim(strLineRead)) = "N" Then
                                        .EnableEJPostponement = False
                                    Else
                                        If UCase(Trim(strLineRead)) = "YES" Or UCase(Trim(strLineRead)) = "Y" Then
                                            .EnableEJPostponement = True
                                        Else
                                            .EnableEJPostponement = False
                                        End If
                                    End If
                                End If
                            Case 58
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        .WeeklyPostponementEJ = ConvertPayPeriodtoPostponementIndex(strLineRead, "Weekly")
                                    End If
                                End If
                            Case 59
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        .TwoWeeklyPostponementEJ = ConvertPayPeriodtoPostponementIndex(strLineRead, "2-weekly")
                                    End If
                                End If

                            Case 60
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        .FourWeeklyPostponementEJ = ConvertPayPeriodtoPostponementIndex(strLineRead, "4-weekly")
                                    End If
                                End If

                            Case 61
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        .MonthlyPostponementEJ = ConvertPayPeriodtoPostponementIndex(strLineRead, "Monthly")
                                    End If
                                End If

                            Case 62
                                If Trim(strLineRead) <> "" Then
                                    If UCase(Trim(strLineRead)) = "NO" Or UCase(Trim(strLineRead)) = "N" Then
                                        .WholeMonthPostponementOnEJ = False
                                    Else
                                        If UCase(Trim(strLineRead)) = "YES" Or UCase(Trim(strLineRead)) = "Y" Then
                                            .WholeMonthPostponementOnEJ = True
                                        Else
                                            .WholeMonthPostponementOnEJ = False
                                        End If
                                    End If
                                End If
                            Case 63
                                If Trim(strLineRead) <> "" Then
                                    If IsNumeric(strLineRead) Then
                                        .PostponeAllEJs = strLineRead
                                    End If
                                End If


                        End Select
                    End With

                    ' The consumed field and its trailing comma are cut off. For a quoted field,
                    ' intCommaPosn points at the comma after the closing quote, so that comma is
                    ' dropped as well.
                    If intCommaPosn > 0 Then
                        strLineOfText = Mid(strLineOfText, intCommaPosn + 1)
                    Else
                        strLineOfText = ""
                    End If
                    ' Each flagged column writes its own anomaly record with strMessage3 and the
                    ' current company name. One line can therefore add several records and raise
                    ' lngPostCount more than once.
                    If blnDoNotImport = True Then
                        lngPostCount = lngPostCount + 1
                        If IsNothing(objCompany.CompanyName) Then
                            strCompName = ""
                        Else
                            strCompName = objCompany.CompanyName

                        End If

                        blnUpdatedOk = InsertReportPayAnomalyRecord("", "", strMessage3, strCompName, "", "")

                    End If
                    intCount = intCount + 1


                Loop Until intCount > 63
                ' After all columns, lines flagged by blnProcessCSV are skipped. A new company is
                ' inserted only when creating companies is allowed. An existing company is saved
                ' only if the final column did not set blnDoNotImport, since that flag is reset
                ' for every column.
                If blnProcessCSV = False Then
                    If blnNewStaff Then

                        ' in above code we are looking to see if the company exists, if it exists, fine, if it does not and we have elected only to update
                        ' then we don't add it.
                        If blnNoCompanyFound Then
                            ' A contact is inserted with the first title in the lookup. Its key
                            ' replaces the unsaved contact key set on the template at column 1.
                            objLUTitles = New clsLUTitles
                            SelectLUTitleRecords(objLUTitles)
                            Call InsertContactRecord(objContact, objLUTitles.Item(1).PKLUTitle)
                            objCompany.FKContact = objContact.PKContact
                            ' The insert returns the new company key in lngStaffId. Every
                            ' dependent row below needs that key, so they are created only when
                            ' this insert succeeds.
                            If gobjVELRERIX.TorteTecInsertEntity("company", objCompany, lngStaffId) Then
                                lngStaffInsertions = lngStaffInsertions + 1
                                NewCompanyCreated = True
                                ' The general-ledger code layout is set and saved with a second
                                ' update. The event code has length 16 at position 0. The company,
                                ' department, division and location segments get -1 for both
                                ' length and position.
                                With objCompany
                                    .PKCompany = lngStaffId
                                    .GLCodeEventLength = 16
                                    .GLCodeCompanyLength = -1
                                    .GLCodeCompanyPosition = -1
                                    .GLCodeDepartmentLength = -1
                                    .GLCodeDepartmentPosition = -1
                                    .GLCodeDivisionLength = -1
                                    .GLCodeDivisionPosition = -1
                                    .GLCodeEventPosition = 0
                                    .GLCodeLocationLength = -1
                                    .GLCodeLocationPosition = -1
                                End With
                                If gobjVELRERIX.TorteTecUpdateEntity("company", objCompany) Then
                                End If

                                ' The company is linked to itself. A blank general ledger, a
                                ' (None) AE group and a (None) payment source are also created for
                                ' it.
                                Dim objCompanyLink As New clsCompanyLink
                                objCompanyLink.FKCompany = objCompany.PKCompany
                                objCompanyLink.FKCompanyLinkedTo = objCompany.PKCompany
                                blnUpdatedOk = gobjVELRERIX.TorteTecInsertEntity("CompanyLink", objCompanyLink, -1)

                                'Add General Ledger 
                                Dim objGeneralLedger As New clsGeneralLedger
                                objGeneralLedger.FKCompany = objCompany.PKCompany
                                objGeneralLedger.GLDescription = ""
                                blnUpdatedOk = gobjVELRERIX.TorteTecInsertEntity("GeneralLedger", objGeneralLedger, -1)

                                'Add AEGroup
                                Dim objAEGroup As New clsAEGroup
                                With objAEGroup
                                    .FKCompany = objCompany.PKCompany
                                    .AEGroup = "(None)"
                                    blnUpdatedOk = gobjVELRERIX.TorteTecInsertEntity("AEGroup", objAEGroup, -1)
                                End With

                                'Add PaymentSource
                                Dim objPaymentSource As New clsPaymentSource
                                With objPaymentSource
                                    .FKCompany = objCompany.PKCompany
                                    .PaymentSource = "(None)"
                                    blnUpdatedOk = gobjVELRERIX.TorteTecInsertEntity("PaymentSource", objPaymentSource, -1)
                                End With

                                'Add End Of year table for the new company
                                Dim objEOYTotal = New clsEOYTotal
                                For intEOYCounter = 1 To 12
                                    objEOYTotal.FKCompany = objCompany.PKCompany
                                    objEOYTotal.MonthNumber = intEOYCounter
                                    blnUpdatedOk = gobjVELRERIX.TorteTecInsertEntity("EOYTotal", objEOYTotal, -1)
                                Next

                                'Select all the users and link them to the new company for the use of SVR - they will not have access to it unless 
                                'they are linked via the change company form
                                objUsers = New clsUsers
                                If gobjVELRERIX.TorteTecSelectEntities("User", clsQTACBL.TorteTecFieldSelectionEnum.gintAllEmployers, objUsers, Nothing, clsQTACBL.TorteTecSortOrderEnum.gintNone) Then
                                    For intUserCounter = 1 To objUsers.Count
                                        intDefaultUserId = 1 '1 is the default userid on the usercompanies table
                                        ' intUserCount holds each user's key.
                                        ' SelectSourceUserRecord fills objUserCompany from that
                                        ' key, the new company and default user 1, and the result
                                        ' is then inserted.
                                        intUserCount = CInt(objUsers(intUserCounter).PKUser)
                                        SelectSourceUserRecord(0, objCompany.PKCompany, intDefaultUserId, intUserCount, objUserCompany)
                                        InsertUserCompanyRecord(objUserCompany)
                                    Next
                                End If

                                'Link all the users to the SVR user
                                AddUserCompanyForSVR(objCompany.PKCompany)

                                'Add Pay dates table ie from 6th April xxxx to 5 April xxxx+1
                                objCompanyMonths = New clsCompanyMonths()
                                ' Twelve pay months are built from the tax year, whose first four
                                ' characters are parsed as the year. CalcDatesForMonth returns
                                ' each month's start, end and pay dates. FKCompany is set to 0 now
                                ' and filled in when the records are inserted below.
                                For intMonthCounter = 1 To 12
                                    CalcDatesForMonth(CInt(LeftString(gobjGlobalData.TaxYear, 4)), intMonthCounter, dtmMonthStartDate, dtmMonthEndDate, dtmChequeDate)
                                    objCompanyMonth = objCompanyMonths.Add("")
                                    With objCompanyMonth
                                        .FKCompany = 0
                                        .MonthNumber = intMonthCounter
                                        .MonthStartDate = dtmMonthStartDate
                                        .MonthEndDate = dtmMonthEndDate
                                        .PayDate = dtmChequeDate
                                    End With
                                Next

                                'Add the weekly, two weekly and four weekly records

                                'select the period weeks of the current tax year
                                objPeriodWeeks = New clsPeriodWeeks
                                ' Weekly, two-weekly and four-weekly periods copy their dates from
                                ' the current tax year's period weeks, indexed by week number, so
                                ' objPeriodWeeks must hold at least 53 entries.
                                SelectTargetPeriodWeekRecordsForCurrentTaxYear(objPeriodWeeks)

                                'Add 53 weeks
                                objCompanyWeeks = New clsCompanyWeeks()
                                For intWeekCounter = 1 To 53
                                    objCompanyWeek = objCompanyWeeks.Add("")
                                    With objCompanyWeek
                                        .FKCompany = 0
                                        .WeekNumber = intWeekCounter
                                        .WeekStartDate = objPeriodWeeks.Item(intWeekCounter).WeekStartDate
                                        .WeekEndDate = objPeriodWeeks.Item(intWeekCounter).WeekEndDate
                                        .PayDate = objPeriodWeeks.Item(intWeekCounter).PayDate
                                    End With
                                Next

                                'Add the two weekly periods
                                objCompanyTwoWeeks = New clsCompanyTwoWeeks()
                                ' Two-weekly periods take every second week from 2 to 52, giving
                                ' 26 records.
                                For intWeekCounter = 2 To 52 Step 2
                                    objCompanyTwoWeek = objCompanyTwoWeeks.Add("")
                                    With objCompanyTwoWeek
                                        .FKCompany = 0
                                        .WeekNumber = intWeekCounter
                                        .WeekStartDate = objPeriodWeeks.Item(intWeekCounter).WeekStartDate
                                        .WeekEndDate = objPeriodWeeks.Item(intWeekCounter).WeekEndDate
                                        .PayDate = objPeriodWeeks.Item(intWeekCounter).PayDate
                                    End With
                                Next

                                'And Add the last one
                                objLastTwoWeek = objCompanyTwoWeeks.Add("")
                                With objLastTwoWeek
                                    .WeekNumber = objCompanyTwoWeek.WeekNumber + 2
                                    .WeekStartDate = DateAdd(DateInterval.Day, 1, objCompanyTwoWeek.WeekEndDate)
                                    strYear = RightString(FormatString(objCompanyTwoWeek.PayDate, "dd/mm/yyyy"), 4)
                                    .WeekEndDate = "05" & DateSeparator() & "04" & DateSeparator() & strYear
                                    .PayDate = "05" & DateSeparator() & "04" & DateSeparator() & strYear
                                End With

                                'and the 4-weekly periods 
                                objCompanyFourWeeks = New clsCompanyFourWeeks
                                ' Four-weekly periods take weeks 4, 8 and so on. The next step,
                                ' 56, exceeds the limit of 54, so the last is week 52, giving 13
                                ' records.
                                For intWeekCounter = 4 To 54 Step 4
                                    objCompanyFourWeek = objCompanyFourWeeks.Add("")
                                    With objCompanyFourWeek
                                        .FKCompany = 0
                                        .WeekNumber = intWeekCounter
                                        .WeekStartDate = objPeriodWeeks.Item(intWeekCounter).WeekStartDate
                                        .WeekEndDate = objPeriodWeeks.Item(intWeekCounter).WeekEndDate
                                        .PayDate = objPeriodWeeks.Item(intWeekCounter).PayDate
                                    End With
                                Next

                                'Add the last one
                                objLastFourWeek = objCompanyFourWeeks.Add("")
                                With objLastFourWeek
                                    .WeekNumber = objCompanyFourWeek.WeekNumber + 4
                                    .WeekStartDate = DateAdd(DateInterval.Day, 1, objCompanyFourWeek.WeekEndDate)
                                    strYear = RightString(FormatString(objCompanyFourWeek.PayDate, "dd/mm/yyyy"), 4)
                                    .WeekEndDate = "05" & DateSeparator() & "04" & DateSeparator() & strYear
                                    .PayDate = "05" & DateSeparator() & "04" & DateSeparator() & strYear
                                End With

                                ' Only now, with every period built, is the new company key
                                ' written into each record and the record inserted.
                                For Each objCompanyMonth In objCompanyMonths.CollectionObj
                                    objCompanyMonth.FKCompany = objCompany.PKCompany
                                    InsertCompanyMonthRecord(objCompanyMonth)
                                Next

                                'Add 53 weeks
                                For Each objCompanyWeek In objCompanyWeeks.CollectionObj
                                    objCompanyWeek.FKCompany = objCompany.PKCompany
                                    InsertCompanyWeekRecord(objCompanyWeek)
                                Next

                                'Add the two weekly periods
                                For Each objCompanyTwoWeek In objCompanyTwoWeeks.CollectionObj
                                    objCompanyTwoWeek.FKCompany = objCompany.PKCompany
                                    InsertCompanyTwoWeekRecord(objCompanyTwoWeek)
                                Next

                                'and add the 4-weekly periods 
                                For Each objCompanyFourWeek In objCompanyFourWeeks.CollectionObj
                                    objCompanyFourWeek.FKCompany = objCompany.PKCompany
                                    InsertCompanyFourWeekRecord(objCompanyFourWeek)
                                Next

                            ' A blank department, division and location are also created for the
                            ' new company.
                            Dim objDepartment As New clsDepartment
                            Dim objDivision As New clsDivision
                            Dim objLocation As New clsLocation
                            objDepartment.FKCompany = objCompany.PKCompany
                            blnUpdatedOk = gobjVELRERIX.TorteTecInsertEntity("Department", objDepartment, -1)

                            objDivision.FKCompany = objCompany.PKCompany
                            blnUpdatedOk = gobjVELRERIX.TorteTecInsertEntity("Division", objDivision, -1)

                            objLocation.FKCompany = objCompany.PKCompany
                            blnUpdatedOk = gobjVELRERIX.TorteTecInsertEntity("Location", objLocation, -1)

                            ' The creation audit goes into the in-memory list under the new key
                            ' and is written after all lines.
                            Call AddAudit(objAudits, objCompany.PKCompany, "***** " & objCompany.CompanyName & " " & objCompany.ClientNumber, "***COMPANY CREATED***")

                            End If
                        Else
                            If IsNothing(objCompany.CompanyName) Then
                                strCompName = ""
                            Else
                                strCompName = objCompany.CompanyName
                            End If

                            lngPostCount = lngPostCount + 1
                            blnUpdatedOk = InsertReportPayAnomalyRecord("", "", "Company with a Client number of " & objCompany.ClientNumber & " does not exist.", strCompName, "", "")

                        End If
                    Else
                        If blnDoNotImport = False Then
                            ' An existing company is saved over its stored row. The audit note
                            ' carries the trimmed text of the last column read. The saved company
                            ' becomes gobjGlobalData.CurrentCompany, so after the loop that global
                            ' holds the last company updated.
                            If gobjVELRERIX.TorteTecUpdateEntity("company", objCompany) Then
                                lngStaffUpdates = lngStaffUpdates + 1
                                Call AddAudit(objAudits, lngCompanyFoundNumber, "Company " & objCompany.CompanyName & " " & objCompany.ClientNumber & " updated ", Trim(strLineRead))
                                gobjGlobalData.CurrentCompany = objCompany
                            End If
                        End If
                    End If

                Else
                    ' blnAEGroupFound is set False at column 22 and is not set True anywhere in
                    ' this method. Each skipped line therefore adds one more to lngPostCount, on
                    ' top of any anomaly records it wrote.
                    If blnAEGroupFound = False Then
                        lngPostCount = lngPostCount + 1
                    End If
                End If
                ' Progress moves one step per data line. Sections and tax districts are reloaded
                ' so the next line resolves against current lists, and objSections regains the
                ' list that column 23 may have replaced.
                prgEmployeeImport.Value = prgEmployeeImport.Value + 1
                objSections.Clear()
                SelectSectionRecords(objSections)
                objTaxDistricts.Clear()

                SelectTaxDistrictRecords(objTaxDistricts)
            Loop
        End With

        'insert the audit records
        For intAuditCounter = 1 To objAudits.Count
            If gobjVELRERIX.TorteTecInsertEntity("Audit", objAudits.Item(intAuditCounter), -1) Then
                blnJustInsertedSome = True
            End If
        Next
        ' Shows the totals: companies created, companies updated, and invalid entries counted by
        ' lngPostCount.
        lblInfo.Text = lngStaffInsertions & " Companies Created. " & vbCrLf & lngStaffUpdates & " Companies Updated. " & vbCrLf & lngPostCount & " Companies in Invalid format."
        objStreamReader.Dispose()
        objStreamReader.Close()
        objStreamReader = Nothing
        ' The processed file is kept under a timestamped name in the same folder, made by
        ' replacing company.csv in its path, and the original is then deleted. The True argument
        ' lets Copy overwrite an existing file of that name.
        If System.IO.File.Exists(lblDestination.Text) Then
            strFilePath = lblDestination.Text
            strNewFilePath = Replace(lblDestination.Text, "company.csv", "Company Imported " & FormatString(Now(), "dd-mm-yyyy mm-hh") & ".csv")
            System.IO.File.Copy(strFilePath, strNewFilePath, True)
            System.IO.File.Delete(strFilePath)
        End If

        'Now import the staff
        blnNewStaff = True ' we are forcing it to import new staff
        ' Employees are imported next, sharing this form's progress bar and label. They come from
        ' Employee.csv in the global file path when no in-memory staff text is set, and otherwise
        ' from mstrStaffCSV.
        If mstrStaffCSV Is Nothing Then
            CSVEmployeeImport(gobjGlobalData.FilePath & "\" & "Employee.csv", prgEmployeeImport, lblInfo, blnNewStaff, False, chkP45CheckUsePreBudgetTaxRates.Checked, False)
        Else
            CSVEmployeeImportSimplicity(mstrStaffCSV, prgEmployeeImport, lblInfo, blnNewStaff, False, chkP45CheckUsePreBudgetTaxRates.Checked, False)
        End If

        ' Report 50 is shown only when something was inserted in this run and at least one entry
        ' was counted as invalid.
        If blnJustInsertedSome Then
            If lngPostCount > 0 Then
                objReportValues = New clsReportValues
                objReportValues.ReportId = 50
                Call InitReport(objReportValues, Nothing)
                objReportValues = Nothing
            End If
            gObjReportValues = Nothing
            objAudits = Nothing
        End If
        Me.prgEmployeeImport.Visible = False
        Cursor.Current = Cursors.WaitCursor
        ' The explicit Return keeps normal completion from falling through into PROC_ERR.
        Return blnUpdatedOk

' Reached only through the On Error jump. The rest of the import is skipped, and the error is
' raised again with its original number and description.
PROC_ERR:
        ' Errors whose source is "NORSAVEL" are relabelled with this method's name before being
        ' raised again.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompanyUpdate.CSVCompanyImport"
        Call Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

End Class
