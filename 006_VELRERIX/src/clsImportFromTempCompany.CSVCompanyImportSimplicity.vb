' Imports company records from CSV text: after a header line, each line of up to 39
' comma-separated columns either creates a new company or updates the existing one that has the
' same client number. Reference data (companies, sections, tax districts, pay frequencies, banks,
' bank accounts) is loaded before the loop, and sections and tax districts are reloaded after
' every line. Each column passes through two Select blocks: the first builds a fresh company from
' defaults at column 1 and chooses insert or update at column 22, and the second validates the
' value and stores it. Bank fields from columns 14 to 20 are held in locals until column 22
' resolves the bank and bank account. A new company also gets its contact, link, ledger, year-end
' totals, user links, pay calendar, department, division, location and extension rows; an existing
' one is updated and audited field by field.
Imports System.IO

Partial Public Class clsImportFromTempCompany

#Region "Company"

  ''' <summary>
  ''' Returns True only when no column raised an error and the last call that set lblnSuccess
  ''' succeeded. rstrUpdateType ends as "Insert" if any line inserted a company, and rstrError holds
  ''' the message from the last column that failed. Lines with errors are skipped or saved depending
  ''' on which column failed, so a False result does not mean nothing was written.
  ''' </summary>
  Public Function CSVCompanyImportSimplicity(ByVal vstrCompany As String, ByVal vstrEmployee As String, ByRef rstrUpdateType As String, ByRef rstrError As String) As Boolean

    Dim lblnCompanySaved As Boolean
    Dim lblnSuccess As Boolean
    Dim lblnErrorInLine As Boolean
    Dim lblnProceed As Boolean
    Dim lblnNewBACSCompany As Boolean
    Dim lblnColumnError As Boolean

    Dim ldtmToday As Date
    Dim ldtmPayDatePlusOne As Date
    Dim ldtmStartOfMonth As Date
    Dim ldtmEndOfMonth As Date

    Dim lintTotalLines As Integer
    Dim lintUpdatedCount As Integer
    Dim lintNotUpdatedCount As Integer
    Dim lintColumnCount As Integer
    Dim lintUserCount As Integer
    Dim lintPayrollReports As Integer
    Dim lintCompanyCode As Integer
    Dim lintSectionCode As Integer
    Dim lintTaxDistrictCode As Integer
    Dim lintColonPosition As Integer
    ' Caches the key of the default payslip report once it is found by name, so the Report table
    ' is scanned at most once for all the lines that need it.
    Dim lintReportsReportCode As Integer
    Dim llngReportNumber As Long
    Dim lintBankAccountCode As Integer
    ' Key of the bank lookup row matched or inserted from the sort code at column 22; it is -1
    ' while no bank is known.
    Dim lintBankAccountCodefromFile As Integer
    Dim lintBankAccountCodeFromDB As Integer
    Dim lblnBankAccountNeedsInsert As Boolean
    ' Bank account key of the existing company, captured at column 22 before the merge; a value
    ' above zero makes the bank step update that account instead of creating one.
    Dim llngBankAccountNo As Long
    Dim llngCompanyCode As Long

    Dim lintCount As Integer

    Dim lclsDefaultCompanys As clsDefaultCompanys
    Dim lsngPayFrequencyCode As Integer
    Dim lclsBankAccounts As clsBankAccounts
    Dim lclsBankAccount As clsBankAccount
    Dim lclsCompanys As clsCompanys
    Dim lclsExistingCompanys As clsCompanys
    Dim lobjErr As ErrObject
    Dim lclsBank As clsLUBank
    Dim lclsContact As clsContact
    Dim lclsDepartment As clsDepartment
    Dim lclsDivision As clsDivision
    Dim lclsLocation As clsLocation
    Dim lclsCompanyExtension As clsCompanyExtension


    Dim lclsCompany As clsCompany
    Dim lclsCompanyLink As clsCompanyLink
    Dim lclsGeneralLedger As clsGeneralLedger
    Dim lclsEOYTotal As clsEOYTotal

    Dim lclsCompanyMonths As clsCompanyMonths
    Dim lclsCompanyMonth As clsCompanyMonth
    Dim lclsCompanyWeeks As clsCompanyWeeks
    Dim lclsCompanyWeek As clsCompanyWeek
    Dim lclsCompanyTwoWeeks As clsCompanyTwoWeeks
    Dim lclsCompanyTwoWeek As clsCompanyTwoWeek
    Dim lclsLastCompanyTwoWeek As clsCompanyTwoWeek
    Dim lclsCompanyFourWeeks As clsCompanyFourWeeks
    Dim lclsCompanyFourWeek As clsCompanyFourWeek
    Dim lclsLastCompanyFourWeek As clsCompanyFourWeek
    Dim lclsPeriodWeeks As clsPeriodWeeks
    Dim lclsDefaultCompany As clsDefaultCompany
    Dim lclsCompany2 As clsCompany
    Dim lclsTaxDistricts As clsTaxDistricts
    Dim lclsTaxDistrict As clsTaxDistrict
    Dim lclsSections As clsSections
    Dim lclsLUTitles As clsLUTitles
    Dim lclsLUBanks As clsLUBanks
    Dim lclsLUPayFrequencys As clsLUPayFrequencys
    Dim lclsLUPayFrequency As clsLUPayFrequency
    Dim lclsReports As clsReports
    Dim lclsReport As clsReport
    Dim lclsUserCompany As clsUserCompany
    Dim lclsUsers As clsUsers
    Dim lclsAudits As clsAudits

    ' Set only at column 22 and read by the later columns and the save step; it holds the previous
    ' line's value until column 22 runs again.
    Dim lblnInsertCompanyThisPass As Boolean
    Dim lblnSkipInsertCompanyThisPass As Boolean
    Dim lblnErrorInCompanyThisPass As Boolean
    Dim lblnUpdateCompany As Boolean
    Dim lstrExistingNICMethod As String
    Dim lstrExistingCalcType As String
    Dim lstrReportNumber As String
    Dim lstrBranch As String = ""
    Dim lstrNumber As String = ""
    Dim lstrCodeCO_TaxDistrict As String
    Dim lstrDateRTITaxDate As String


    ' Any runtime error, including CInt on non-numeric text in columns 12 and 13, jumps to L2 and
    ' is raised again, which ends the whole import.
    On Error GoTo L2

      ' Starts as "Update" and changes to "Insert" when any line takes the insert path; nothing
      ' sets it back.
      rstrUpdateType = "Update"
      ' A connection is requested only when none is held yet; the Boolean result is not checked.
      If mcnnTorteTec Is Nothing Then
        If gobjVELRERIX.TorteTecReturnConnection(mcnnTorteTec) Then
        End If
      End If

      ldtmToday = Today()

      lclsCompany = New clsCompany
      ' lclsCompany2 and lclsDefaultCompany are created up front, so the Nothing checks further
      ' down find these empty objects on the first line rather than Nothing.
      lclsCompany2 = New clsCompany
      lclsDefaultCompany = New clsDefaultCompany
      lclsUserCompany = New clsUserCompany
      lclsCompanyWeek = New clsCompanyWeek
      lclsCompanyTwoWeek = New clsCompanyTwoWeek
      lclsCompanyFourWeek = New clsCompanyFourWeek

      lblnSuccess = True


      Dim lstrCompanyName As String

      Dim lstrExistingPayFrequency As String = ""
      Dim lstrCO_TaxDistrict As String = ""
      Dim lstrBankSortCode As String = ""
      Dim lstrBank As String = ""
      Dim lstrAccNumber As String = ""
      Dim lstrAccountName As String = ""
      Dim lstrNINumber As String = ""
      Dim lstrSection As String
      Dim lstrCompanyError As String = ""
      Dim lstrLine As String
      Dim lstrFieldType As String
      Dim lstrFieldValue As String = ""


      ' Stays True for the whole run, so an unknown client number at column 22 always leads to an
      ' insert.
      lblnNewBACSCompany = True

      'get the reference data
      lclsCompanys = New clsCompanys

      ' The company list is loaded once, so a company inserted by an earlier line is not in it
      ' when a later line carries the same client number.
      lblnSuccess = gobjVELRERIX.TorteTecSelectCompanies(lclsCompanys)


      lclsSections = New clsSections

      ' Sections and tax districts are reloaded after every line; pay frequencies and bank
      ' accounts are loaded once here.
      SelectSectionRecords(lclsSections)

      lclsTaxDistricts = New clsTaxDistricts
      SelectTaxDistrictRecords(lclsTaxDistricts)

      lclsLUPayFrequencys = New clsLUPayFrequencys
      SelectLUPayFrequencyRecords(lclsLUPayFrequencys)

      lclsLUBanks = New clsLUBanks
      SelectLUBankRecords(lclsLUBanks)

      lclsBankAccounts = New clsBankAccounts
      SelectBankAccountRecords(lclsBankAccounts)
      ' Finds the blank bank account record; its key becomes the starting FKBankAccount of each
      ' company built at column 1.
      IdentifyBlankBankAccountRecord(lclsBankAccounts, lintBankAccountCode)

      lclsAudits = New clsAudits

      'Count the lines in the passed string
      Dim lsrCompany As New StringReader(vstrCompany)

      ' Counts the lines. After the first read, each pass reads one more line and adds one,
      ' including the final read that returns Nothing, so the count is the total number of lines;
      ' subtracting one leaves the data lines. Example: header plus 3 rows gives 4, then 3.
      lstrLine = lsrCompany.ReadLine

      Do While lstrLine IsNot Nothing
        lstrLine = lsrCompany.ReadLine
        lintTotalLines = lintTotalLines + 1
      Loop

      lintTotalLines = lintTotalLines - 1

      lsrCompany.Dispose()
      lsrCompany.Close()
      lsrCompany = Nothing

      'Set and open the stream reader
      lsrCompany = New StringReader(vstrCompany)

      ' The first line is skipped as a header. Each pass leaves the loop when the reader returns
      ' Nothing.
      lstrLine = lsrCompany.ReadLine

      With lsrCompany

      ' Both branches below read the next line and leave the loop at the end of the text; the flag
      ' only marks the first pass and is not set again here.
      lblnCompanySaved = True

      Do While lstrLine IsNot Nothing

        lblnErrorInLine = False

        If lblnCompanySaved Then

          lblnCompanySaved = False

          lstrLine = lsrCompany.ReadLine

          If lstrLine Is Nothing Then

            Exit Do

          End If

        Else

          lstrLine = lsrCompany.ReadLine

          If lstrLine Is Nothing Then

            Exit Do

          End If


        End If

        ' The column count is fixed. When a line has fewer fields, the remaining columns see an
        ' empty value; fields after the 39th are ignored.
        For lintColumnCount = 1 To 39

          ' Both flags are reset for every column, so after the loop they only show what the last
          ' column processed did.
          lblnErrorInCompanyThisPass = False
          lblnSkipInsertCompanyThisPass = False

          lstrFieldValue = ""

          ' A leading double quote marks a quoted field that may contain commas.
          lstrFieldType = Microsoft.VisualBasic.Left(lstrLine, 1)

          ' Despite its name, lintColonPosition holds the position of the first comma and is used
          ' at the end of the column to cut the consumed field off the line.
          lintColonPosition = InStr(1, lstrLine, ",")
          If lintColonPosition > 0 Then
            lstrFieldValue = Microsoft.VisualBasic.Left(lstrLine, lintColonPosition - 1)
          Else
            lstrFieldValue = lstrLine
          End If

          If lstrFieldType = """" Then
            If lintColonPosition = 0 Then
              'Probably the last Field on the line - check for a closing ""
            Else
              ' For a quoted field the closing quote is searched from position 2, and the cut
              ' position moves to the comma after it. Example: for the text "Smith, Ltd",Addr with
              ' its quotes, the closing quote is at 12, the value is the first 12 characters, and
              ' the cut position becomes 13, leaving Addr for the next column.
              lintColonPosition = InStr(2, lstrLine, """")
              If lintColonPosition > 0 Then
                lstrFieldValue = Microsoft.VisualBasic.Left(lstrLine, lintColonPosition)
                lintColonPosition = lintColonPosition + 1
              End If
            End If

            ' Quotes are removed after the split. A quoted field with no closing quote keeps only
            ' the text up to the first comma.
            lstrFieldValue = Replace(lstrFieldValue, """", "")

          End If

          lstrFieldValue = Trim(lstrFieldValue)


          ' This first Select acts only on columns 1 and 22 and runs before the second Select for
          ' the same column, so a fresh company exists before column 1 stores the name, and insert
          ' or update is chosen before column 22 stores the client number and bank details.
          Select Case lintColumnCount

            Case 1

              lclsDefaultCompanys = New clsDefaultCompanys

              ' Finds the default company through the "Section" foreign key using mlngPKLUTaxYear;
              ' if none is found, it retries with the key of the "(None)" section. If both lookups
              ' fail, the object from the previous line, or the empty one from the start, is used.
              If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", mlngPKLUTaxYear, lclsDefaultCompanys, "") Then
                lclsDefaultCompany = lclsDefaultCompanys.Item(1)
              Else
                lclsSections.Clear()
                SelectSectionRecords(lclsSections)
                Call IdentifySectionRecord("(None)", lclsSections, lintSectionCode)

                If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", lintSectionCode, lclsDefaultCompanys, "") Then
                  lclsDefaultCompany = lclsDefaultCompanys.Item(1)
                End If
              End If

              If lclsDefaultCompany IsNot Nothing Then

                ' A default without a payslip report gets the report named "Payslip QC01". When no
                ' report has that name, the cache stays 0 and the lookup runs again on the next
                ' line.
                If lclsDefaultCompany.FKPayslipReport < 1 Then
                  If lintReportsReportCode = 0 Then
                    lstrReportNumber = "Payslip QC01"
                    lclsReports = New clsReports
                    If gobjVELRERIX.TorteTecSelectEntities("Report", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectFieldAll, lclsReports, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then
                      For Each lclsReport In lclsReports.CollectionObj

                        If lstrReportNumber = lclsReport.ReportName Then
                          lintReportsReportCode = CInt(lclsReport.PKReport())
                          Exit For
                        End If
                      Next
                      lclsDefaultCompany.FKPayslipReport = lintReportsReportCode
                    End If
                  Else
                    lclsDefaultCompany.FKPayslipReport = lintReportsReportCode
                  End If
                End If
              End If


              ' The contact is inserted only when a new company is saved.
              lclsContact = New clsContact

              ' Each line starts from a new company filled from the default company, so nothing
              ' carries over from the previous line.
              lclsCompany = New clsCompany

              With lclsCompany
                .FKBankAccount = lintBankAccountCode

                .FKLUPayFrequency = lclsDefaultCompany.FKLUPayFrequency
                .FKLUBACSFileFormat = lclsDefaultCompany.FKLUBACSFileFormat
                ' The contact has not been inserted yet, so this key is provisional; the insert
                ' path replaces it after InsertContactRecord.
                .FKContact = lclsContact.PKContact
                .FKPayslipReport = lclsDefaultCompany.FKPayslipReport
                .FKTaxDistrict = lclsDefaultCompany.FKTaxDistrict


                ' New companies always start in the "(None)" section; column 23 can move them.
                lstrSection = "(None)"
                Call IdentifySectionRecord(lstrSection, lclsSections, lintSectionCode)


                .FKSection = lintSectionCode

                .DisplayForenames = lclsDefaultCompany.DisplayForenames
                .StaffNoLength = lclsDefaultCompany.StaffNoLength
                .NICMethod = lclsDefaultCompany.NICMethod
                .SchemeType = lclsDefaultCompany.SchemeType
                .SERelief = lclsDefaultCompany.SERelief
                .ShowBACSHeader = lclsDefaultCompany.ShowBACSHeader
                .CHAPSAdviceIndicator = lclsDefaultCompany.CHAPSAdviceIndicator
                .PayifNoHours = lclsDefaultCompany.PayifNoHours
                .CalculationType = lclsDefaultCompany.CalculationType
                .Rounding = lclsDefaultCompany.Rounding

                ' The date fields are set to the same fixed early literal, and PayPeriodsAccepted
                ' and RTIEnabled start True.
                .PayPeriodsAccepted = True
                .EmpAllowSubmissionDate = #1/1/1800#
                .ThreeYearAnniversary = #1/1/1800#
                .DBPasingEnd = #1/1/1800#
                .DutyStart = #1/1/1800#
                .RTIEnabled = True

              End With  'clsCompany

            Case 22
              'only passed the Client No

              lblnUpdateCompany = False
              ' Cleared for every line so that a bank account key from an earlier line cannot
              ' reach this line's bank step.
              llngBankAccountNo = 0

              ' An empty client number records an anomaly with the name from lclsCompany2, which
              ' can be left over from an earlier line. It then leaves the column loop, so column
              ' 22's second Select, the bank handling and columns 23 to 39 do not run for this
              ' line.
              If lstrFieldValue = "" Then

                lblnInsertCompanyThisPass = False
                lblnErrorInCompanyThisPass = True
                lblnSkipInsertCompanyThisPass = True
                lblnErrorInLine = True

                lintNotUpdatedCount = lintNotUpdatedCount + 1

                If lclsCompany2 Is Nothing Then

                  lblnSuccess = InsertReportPayAnomalyRecord("", "", "Company Reference: " & lstrFieldValue & " does not exist.Company not created", "", "", "")
                Else
                  lblnSuccess = InsertReportPayAnomalyRecord("", "", "Company Reference: " & lstrFieldValue & " does not exist.Company " & lclsCompany2.CompanyName, lclsCompany2.CompanyName, "", "")
                End If

                Exit For

              Else


              'Check and see if this is a new company or an existing one based on Client Number, this is the key
              If IdentifyCompanyRecordByClientNumber(lstrFieldValue, lclsCompanys, lintCompanyCode) Then
                ' The client number matched, so this line updates the stored company.
                lblnInsertCompanyThisPass = False
                lclsExistingCompanys = New clsCompanys

                If gobjVELRERIX.TorteTecSelectEntity("Company", lintCompanyCode, lclsExistingCompanys) Then

                  lclsCompany2 = New clsCompany

                  ' Copies the values parsed from columns 1 to 21 into lclsCompany2. lclsCompany
                  ' is then replaced by the stored record, and those values are merged into it
                  ' below, each change added to the audit list.
                  lblnSuccess = gobjVELRERIX.CopyTableObjectValues("Company", lclsCompany, lclsCompany2)

                  lclsCompany = lclsExistingCompanys.Item(1)

                  With lclsCompany
                    ' A text field is overwritten only when the file gave a non-empty value, so
                    ' blank columns keep the stored data.
                    If Len(lclsCompany2.CompanyName) > 0 Then
                      If .CompanyName <> lclsCompany2.CompanyName Then
                        AddAudit(lclsAudits, lintCompanyCode, "Company Name " & .CompanyName & " Changed.", lclsCompany2.CompanyName)
                      End If
                      .CompanyName = lclsCompany2.CompanyName
                    End If

                    If Len(lclsCompany2.Address1) > 0 Then
                      If .Address1 <> lclsCompany2.Address1 Then
                        AddAudit(lclsAudits, lintCompanyCode, "Address 1 Changed.", lclsCompany2.Address1)
                      End If

                      .Address1 = lclsCompany2.Address1
                    End If

                    If Len(lclsCompany2.Address2) > 0 Then
                      If .Address2 <> lclsCompany2.Address2 Then
                        AddAudit(lclsAudits, lintCompanyCode, "Address 2 Changed.", lclsCompany2.Address2)
                      End If
                      .Address2 = lclsCompany2.Address2
                    End If

                    ' When the file gives both Address1 and Address2, Address3 and Address4 are
                    ' always overwritten, even with blanks. Example: Address1 and Address2 set and
                    ' Address3 blank clears the stored Address3.
                    If (Len(lclsCompany2.Address3) > 0) Or ((Len(lclsCompany2.Address1) > 0) And (Len(lclsCompany2.Address2) > 0)) Then
                      If .Address3 <> lclsCompany2.Address3 Then
                        AddAudit(lclsAudits, lintCompanyCode, "Address 3 Changed.", lclsCompany2.Address3)
                      End If
                      .Address3 = lclsCompany2.Address3
                    End If

                    If (Len(lclsCompany2.Address4) > 0) Or ((Len(lclsCompany2.Address1) > 0) And (Len(lclsCompany2.Address2) > 0)) Then
                      If .Address4 <> lclsCompany2.Address4 Then
                        AddAudit(lclsAudits, lintCompanyCode, "Address 4 Changed.", lclsCompany2.Address4)
                      End If
                      .Address4 = lclsCompany2.Address4
                    End If

                    If Len(lclsCompany2.Postcode) > 0 Then
                      If .Postcode <> lclsCompany2.Postcode Then
                        AddAudit(lclsAudits, lintCompanyCode, "Postcode Changed.", lclsCompany2.Postcode)
                      End If
                      .Postcode = lclsCompany2.Postcode
                    End If

                    If Len(lclsCompany2.Country) > 0 Then
                      If .Country <> lclsCompany2.Country Then
                        AddAudit(lclsAudits, lintCompanyCode, "Country Changed.", lclsCompany2.Country)
                      End If
                      .Country = lclsCompany2.Country
                    End If

                    If Len(lclsCompany2.PhoneNumber) > 0 Then
                      If .PhoneNumber <> lclsCompany2.PhoneNumber Then
                        AddAudit(lclsAudits, lintCompanyCode, "PhoneNumber Changed.", lclsCompany2.PhoneNumber)
                      End If
                      .PhoneNumber = lclsCompany2.PhoneNumber
                    End If

                    If Len(lclsCompany2.TaxRef) > 0 Then
                      If .TaxRef <> lclsCompany2.TaxRef Then
                        AddAudit(lclsAudits, lintCompanyCode, "TaxRef Changed.", lclsCompany2.TaxRef)
                      End If
                      .TaxRef = lclsCompany2.TaxRef
                    End If

                    ' A tax district key of 1 or less from the file leaves the stored district
                    ' unchanged; otherwise its name is looked up for the audit text.
                    If lclsCompany2.FKTaxDistrict > 1 Then

                      If .FKTaxDistrict = lclsCompany2.FKTaxDistrict Then
                      Else
                        'Get the New Tax District
                        For Each lclsTaxDistrict In lclsTaxDistricts.CollectionObj()
                          If lclsTaxDistrict.PKTaxDistrict = lclsCompany2.FKTaxDistrict Then
                            lstrCO_TaxDistrict = lclsTaxDistrict.TaxDistrict
                          End If
                        Next
                        AddAudit(lclsAudits, lintCompanyCode, "TaxDistrict Changed.", lstrCO_TaxDistrict)
                      End If
                      .FKTaxDistrict = lclsCompany2.FKTaxDistrict
                    End If

                    ' NIC method and calculation type are always overwritten, because columns 12
                    ' and 13 fill them from the default company when blank. The audit records the
                    ' numeric value.
                    If .NICMethod = lclsCompany2.NICMethod Then
                    Else
                      If lclsCompany2.NICMethod = 0 Then
                        lstrExistingNICMethod = "Exact"
                      Else
                        lstrExistingNICMethod = "Table"
                      End If
                      AddAudit(lclsAudits, lintCompanyCode, "NICMethod Changed.", lclsCompany2.NICMethod)
                    End If
                    .NICMethod = lclsCompany2.NICMethod

                    If .CalculationType = lclsCompany2.CalculationType Then
                    Else
                      If lclsCompany2.CalculationType = 0 Then
                        lstrExistingCalcType = "Gross to Net"
                      Else
                        lstrExistingCalcType = "Net to Gross"
                      End If
                      AddAudit(lclsAudits, lintCompanyCode, "Calculation Type Changed.", lclsCompany2.CalculationType)
                    End If
                    .CalculationType = lclsCompany2.CalculationType

                    ' Keeps the stored account key for the bank step at column 22, then points the
                    ' company at the key parsed so far, which is the blank account set at column
                    ' 1.
                    llngBankAccountNo = .FKBankAccount
                    .FKBankAccount = lclsCompany2.FKBankAccount

                    If .FKBankAccount = lclsCompany2.FKBankAccount Then
                    Else
                      If lclsBankAccounts.Count > 0 Then
                        Call AddAudit(lclsAudits, lintCompanyCode, "BankAccount Changed.", lclsBankAccounts.Item(1).BankAccountNo)
                      End If
                    End If

                    ' Pay frequency is always overwritten; the frequency name is found only for
                    ' the audit text.
                    If .FKLUPayFrequency = lclsCompany2.FKLUPayFrequency Then
                    Else
                      For Each lclsLUPayFrequency In lclsLUPayFrequencys.CollectionObj()
                        If lclsLUPayFrequency.PKLUPayFrequency = lclsCompany2.FKLUPayFrequency Then
                          lstrExistingPayFrequency = lclsLUPayFrequency.PayFrequency
                        End If
                      Next
                      AddAudit(lclsAudits, lintCompanyCode, "PayFrequency Changed.", lstrExistingPayFrequency)
                    End If
                    .FKLUPayFrequency = lclsCompany2.FKLUPayFrequency
                  End With

                End If

              Else
                ' The client number was not found, so the company parsed from this line is
                ' inserted.
                If lblnNewBACSCompany Then
                  'Insert inspite of no client No
                  lblnInsertCompanyThisPass = True

                Else
                  lblnInsertCompanyThisPass = False
                  lblnErrorInCompanyThisPass = True
                  lblnSkipInsertCompanyThisPass = True

                  lintNotUpdatedCount = lintNotUpdatedCount + 1

                  If lclsCompany2 Is Nothing Then

                    lstrCompanyError = "Client number: " & lstrFieldValue & " does not exist.Company not created"
                  Else

                    lstrCompanyError = "Client number: " & lstrFieldValue & " does not exist.Company " & lclsCompany2.CompanyName & " not created"
                  End If
                End If

              End If

              End If

          End Select


          With lclsCompany
            Select Case lintColumnCount
              Case 1
                'Company Name

                If lstrFieldValue = "" Then
                  ' A missing name counts as a column error but does not set lblnErrorInLine, so
                  ' the line can still be saved.
                  lblnErrorInCompanyThisPass = True
                  lstrCompanyError = "Company name is missing from company.csv"
                Else
                  .CompanyName = lstrFieldValue
                End If

              Case 2
                'Address 1

                If Trim(lstrFieldValue) = "" Then
                Else
                  ' Commas that came in through quoted fields are removed from address parts and
                  ' postcode; blank values keep whatever the company already holds.
                  lstrFieldValue = lstrFieldValue.Replace(",", "")
                  .Address1 = lstrFieldValue
                End If
              Case 3
                'Address 2

                If Trim(lstrFieldValue) = "" Then
                Else
                  lstrFieldValue = lstrFieldValue.Replace(",", "")
                  .Address2 = lstrFieldValue
                End If
              Case 4
                'Address 3

                If Trim(lstrFieldValue) = "" Then
                Else
                  lstrFieldValue = lstrFieldValue.Replace(",", "")
                  .Address3 = lstrFieldValue
                End If
              Case 5
                'Address 4

                If Trim(lstrFieldValue) = "" Then
                Else
                  lstrFieldValue = lstrFieldValue.Replace(",", "")
                  .Address4 = lstrFieldValue
                End If

              Case 6
                'Postcode
                If Trim(lstrFieldValue) = "" Then
                Else
                  lstrFieldValue = lstrFieldValue.Replace(",", "")
                  .Postcode = lstrFieldValue
                End If
              Case 7
                'Country
                lstrFieldValue = lstrFieldValue.Replace(",", "")
                ' Country is assigned even when blank.
                .Country = lstrFieldValue

              Case 8
                'Phone Number
                If Len(lstrFieldValue) > 20 Then
                  ' A phone number over 20 characters is reported, but the line is still saved
                  ' without it.
                  lblnErrorInCompanyThisPass = True
                  lstrCompanyError = "Phone number is too long."
                Else
                  .PhoneNumber = lstrFieldValue

                End If

              Case 9
                'TaxOffice
                lstrCO_TaxDistrict = lstrFieldValue
                ' The tax office code is zero-padded to three characters for the lookup at column
                ' 11. Example: "7" becomes "007" and "42" becomes "042"; longer values are kept as
                ' given.
                If lstrCO_TaxDistrict.Length = 1 Then
                  lstrCO_TaxDistrict = "00" & lstrCO_TaxDistrict
                Else
                  If lstrCO_TaxDistrict.Length = 2 Then
                    lstrCO_TaxDistrict = "0" & lstrCO_TaxDistrict
                  End If
                End If

              Case 10
                'TaxRef
                .TaxRef = lstrFieldValue

              Case 11

                ' In a Visual Basic string comparison an empty string equals Nothing, so a blank
                ' column 11 leaves the tax district from the defaults or the merge.
                If lstrFieldValue = Nothing Then

                Else
                  ' The value is cut to 12 characters before it is looked up together with the
                  ' office code from column 9.
                  If lstrFieldValue.Length > 12 Then
                    lstrCodeCO_TaxDistrict = lstrFieldValue.Substring(0, 12)
                  Else
                    lstrCodeCO_TaxDistrict = lstrFieldValue
                  End If

                End If

                If lstrFieldValue = Nothing Then

                Else
                  Call IdentifyTaxDistrictRecord(lstrCO_TaxDistrict, lclsTaxDistricts, lintTaxDistrictCode, lstrCodeCO_TaxDistrict)
                  lclsCompany.FKTaxDistrict = lintTaxDistrictCode

                End If

              Case 12

                'NIC METHOD
                If Trim(lstrFieldValue) = "" Then
                  .NICMethod = lclsDefaultCompany.NICMethod
                Else
                  ' CInt raises on non-numeric text, which sends control to L2 and aborts the
                  ' import.
                  .NICMethod = CInt(lstrFieldValue)

                End If

              Case 13
                'Calc Type
                If Trim(lstrFieldValue) = "" Then
                  .CalculationType = lclsDefaultCompany.CalculationType
                Else
                  .CalculationType = CInt(lstrFieldValue)


                End If

              Case 14

                ' Columns 14 to 20 are only held in locals; they are applied at column 22. Every
                ' line refreshes them before column 22 reads them.
                lstrBank = lstrFieldValue

              Case 15

                'sort
                lstrBankSortCode = lstrFieldValue

              Case 16

                lstrBranch = lstrFieldValue

              Case 17

                'acc number
                lstrFieldValue = Trim(lstrFieldValue)
                ' The account number is normalised toward 8 characters. Over 8 keeps the last 8,
                ' so "123456789" becomes "23456789"; 7, 6 or 5 characters get leading zeros, so
                ' "12345" becomes "00012345". Shorter values are kept and later fail the length-8
                ' checks, so they are never written as the account number.
                If lstrFieldValue.Length > 8 Then

                  lstrFieldValue = lstrFieldValue.Substring(lstrFieldValue.Length - 8)

                Else
                  If lstrFieldValue.Length = 7 Then
                    lstrFieldValue = "0" & lstrFieldValue
                  Else
                    If lstrFieldValue.Length = 6 Then
                      lstrFieldValue = "00" & lstrFieldValue
                    Else
                      If lstrFieldValue.Length = 5 Then
                        lstrFieldValue = "000" & lstrFieldValue
                      Else
                        lstrFieldValue = Trim(lstrFieldValue)
                      End If
                    End If
                  End If
                End If

                lstrAccNumber = lstrFieldValue

              Case 18
                'acc name
                lstrAccountName = lstrFieldValue

              Case 19

                lstrNINumber = lstrFieldValue

              Case 20

                lstrNumber = lstrFieldValue

              Case 21

                'Payfrequency

                If Trim(lstrFieldValue) = "" Then
                  .FKLUPayFrequency = lclsDefaultCompany.FKLUPayFrequency
                Else
                  'Get the records ID
                  Call IdentifyLUPayFrequencyRecord(lstrFieldValue, lclsLUPayFrequencys, lsngPayFrequencyCode)
                  ' The pay frequency text is resolved to a lookup key; the blank case falls back
                  ' to the default company.
                  .FKLUPayFrequency = lsngPayFrequencyCode



                End If

              Case 22
                'For now just the client no but this will change so make code modular

                If lstrFieldValue = "" Then
                Else
                  ' A blank client number never reaches this point, because the first Select
                  ' leaves the column loop.
                  .ClientNumber = lstrFieldValue
                End If

                'Now do the Bank Account

                lclsLUBanks = New clsLUBanks
                ' Banks are reloaded for every line so that a bank inserted for an earlier line
                ' can be matched.
                SelectLUBankRecords(lclsLUBanks)

                ' -1 means no bank is known; the checks below depend on it.
                lintBankAccountCodefromFile = -1

                ' Only a non-empty, numeric, six-character sort code is looked up. An unknown one
                ' is inserted as a new bank, and the key comes back through the third argument, as
                ' with the company insert below.
                If (lstrBankSortCode <> "") And IsNumeric(lstrBankSortCode) And (Len(lstrBankSortCode) = 6) Then

                  If IdentifyLuBankRecord(lstrBankSortCode, lclsLUBanks, lintBankAccountCodefromFile, lblnBankAccountNeedsInsert) Then

                  Else

                    lclsBank = New clsLUBank
                    lclsBank.BankSortCode = lstrBankSortCode
                    lclsBank.BankName = lstrBank
                    lclsBank.BankBranch = lstrBranch
                    lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("LUBank", lclsBank, lintBankAccountCodefromFile)

                  End If
                Else
                  ' A sort code in the wrong form is reported, and the bank stays unknown.
                  If lstrBankSortCode <> "" Then
                    lblnErrorInCompanyThisPass = True
                    lstrCompanyError = "Bank sort code should be 6 numbers."

                  End If

                End If


                ' With an account number, the key comes from the existing company when it has one,
                ' and otherwise from ReturnBankAccountforVP searching the loaded accounts.
                If Len(lstrAccNumber) > 0 Then

                  If llngBankAccountNo > 0 Then
                    lintBankAccountCodeFromDB = CInt(llngBankAccountNo)
                  Else


                    If ReturnBankAccountforVP(lstrAccNumber, lclsBankAccounts, lintBankAccountCodeFromDB, lintBankAccountCodefromFile, True) Then

                    End If
                  End If

                  ' Updating the account needs a sort code, a known bank and an account key; if
                  ' any is missing, "Bank Sort code required." is reported and the company keeps
                  ' its current account. Example: a new company with account "12345678" and a
                  ' blank sort code takes this error path.
                  If (lstrBankSortCode <> "") And (lintBankAccountCodefromFile <> -1) And (lintBankAccountCodeFromDB > 0) Then

                    lclsBankAccounts = New clsBankAccounts
                    lblnSuccess = gobjVELRERIX.TorteTecSelectEntity("BankAccount", lintBankAccountCodeFromDB, lclsBankAccounts)

                    If lclsBankAccounts.Count > 0 Then
                      lclsBankAccount = lclsBankAccounts.Item(1)

                      ' The account number is written only when it is exactly 8 characters after
                      ' the normalisation at column 17.
                      If (Len(lstrAccNumber) = 8) And (Not lstrAccNumber = "") Then
                        lclsBankAccount.BankAccountNo = lstrAccNumber
                      End If
                      lclsBankAccount.BankAccountName = lstrAccountName
                      lclsBankAccount.BOBSAutopayNo = lstrNumber
                      lclsBankAccount.BSocRollNo = lstrNINumber

                      If lintBankAccountCodefromFile <> -1 Then
                        lclsBankAccount.FKLUBank = lintBankAccountCodefromFile
                      End If

                      lblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", lclsBankAccount)

                      lclsBankAccount = Nothing

                      ' Links the company to the account that was just updated.
                      .FKBankAccount = lintBankAccountCodeFromDB

                    End If


                  Else
                    lblnErrorInCompanyThisPass = True
                    lstrCompanyError = "Bank Sort code required."
                  End If
                Else
                  ' Without an account number, the sort code is still tried against the banks, so
                  ' the account can carry a bank link.
                  If lintBankAccountCodefromFile = -1 Then
                    If IdentifyLuBankRecord(lstrBankSortCode, lclsLUBanks, lintBankAccountCodefromFile, lblnBankAccountNeedsInsert) Then

                    End If

                  End If

                  ' A new company gets a new bank account with no number. Its key is read back by
                  ' selecting the latest BankAccount row, which assumes no other insert happened
                  ' in between.
                  If lblnInsertCompanyThisPass Then

                    lclsBankAccount = New clsBankAccount
                    lclsBankAccount.BankAccountName = lstrAccountName
                    lclsBankAccount.BOBSAutopayNo = lstrNumber
                    lclsBankAccount.BSocRollNo = lstrNINumber

                    If lintBankAccountCodefromFile <> -1 Then
                      lclsBankAccount.FKLUBank = lintBankAccountCodefromFile
                    End If

                    lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("BankAccount", lclsBankAccount, -1)
                    lclsBankAccount = Nothing

                    lclsBankAccounts = New clsBankAccounts

                    If gobjVELRERIX.TorteTecSelectEntityLatest("BankAccount", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectFieldKey, lclsBankAccounts) Then

                      .FKBankAccount = lclsBankAccounts.Item(1).PKBankAccount

                    End If

                  Else

                    'Update by Company
                    If gobjVELRERIX.TorteTecSelectEntity("BankAccount", llngBankAccountNo, lclsBankAccounts) Then
                      ' An existing company updates the account it already had, keyed by
                      ' llngBankAccountNo.
                      If lclsBankAccounts.Count > 0 Then
                        lclsBankAccount = lclsBankAccounts.Item(1)

                        If (Len(lstrAccNumber) = 8) And (Not lstrAccNumber = "") Then
                          lclsBankAccount.BankAccountNo = lstrAccNumber
                        End If
                        lclsBankAccount.BankAccountName = lstrAccountName
                        lclsBankAccount.BOBSAutopayNo = lstrNumber
                        lclsBankAccount.BSocRollNo = lstrNINumber

                        If lintBankAccountCodefromFile <> -1 Then
                          lclsBankAccount.FKLUBank = lintBankAccountCodefromFile
                        End If

                        lblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", lclsBankAccount)

                        .FKBankAccount = llngBankAccountNo
                        lclsBankAccount = Nothing
                      End If
                    End If
                  End If

                End If

              Case 23
                'sections

                lstrSection = CStr(Microsoft.VisualBasic.Left(lstrFieldValue, 6))
                ' Only the first six characters are used to find the section.
                If lstrSection = "" Then
                Else
                  Call IdentifySectionRecord(lstrSection, lclsSections, lintSectionCode)

                  ' A section change is audited only for an existing company.
                  If .FKSection = lintSectionCode Or lblnInsertCompanyThisPass Then
                  Else
                    AddAudit(lclsAudits, lintCompanyCode, "Section Changed", lstrSection)
                  End If

                  .FKSection = lintSectionCode
                  ' The list is refilled from the Section table, replacing the copy
                  ' IdentifySectionRecord searched.
                  lclsSections = New clsSections

                  If gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectFieldAll, lclsSections, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then
                  End If

                End If


              Case 24

                If Trim(lstrFieldValue) = "" Then
                Else
                  .EmailAddress = lstrFieldValue
                End If

              Case 25
                'AccOffRef
                If Trim(lstrFieldValue) = "" Then
                Else
                  ' Account office references longer than 13 characters are rejected; shorter ones
                  ' must pass ValidateAccountOfficeRef. Both failures set lblnErrorInLine, so the
                  ' line is not saved.
                  If lstrFieldValue.Length > 13 Then
                    lblnErrorInCompanyThisPass = True
                    lblnErrorInLine = True

                    lstrCompanyError = "Account Office Ref should be 13 Characters."
                  Else
                    If gobjVELRERIX.ValidateAccountOfficeRef(lstrFieldValue) Then
                      .AccountOfficeRef = lstrFieldValue
                    Else
                      lblnErrorInCompanyThisPass = True
                      lblnErrorInLine = True
                      lstrCompanyError = "Account Office Reference is in an invalid format."
                    End If


                  End If
                End If
              Case 26
                'AccOff

                If Trim(lstrFieldValue) = "" Then
                Else
                  ' Only the four accepted values are kept, with each single letter expanded to
                  ' its full name; any other non-blank value falls back to the default company's
                  ' office.
                  If (lstrFieldValue <> "S") And (lstrFieldValue <> "Shipley") And (lstrFieldValue <> "C") And (lstrFieldValue <> "Cumbernauld") Then
                    .AccountOffice = lclsDefaultCompany.AccountOffice
                  Else
                    If lstrFieldValue = "S" Then
                      .AccountOffice = "Shipley"
                    Else
                      If lstrFieldValue = "C" Then
                        .AccountOffice = "Cumbernauld"
                      Else
                        .AccountOffice = lstrFieldValue
                      End If
                    End If

                  End If

                End If

              Case 27
                'email password

                If Trim(lstrFieldValue) = "" Then
                Else
                  .EmailPassword = lstrFieldValue
                End If
              Case 28
                'udl1

                If Trim(lstrFieldValue) = "" Then
                Else
                  .UserDefinedLabel1 = lstrFieldValue
                End If
              Case 29
                'udl2

                If Trim(lstrFieldValue) = "" Then
                Else
                  .UserDefinedLabel2 = lstrFieldValue
                End If
              Case 30
                'udl3

                If Trim(lstrFieldValue) = "" Then
                Else
                  .UserDefinedLabel3 = lstrFieldValue
                End If
              Case 31
                'udl4

                If Trim(lstrFieldValue) = "" Then
                Else
                  .UserDefinedLabel4 = lstrFieldValue
                End If
              Case 32
                'udl5

                If Trim(lstrFieldValue) = "" Then
                Else
                  .UserDefinedLabel5 = lstrFieldValue
                End If

              Case 33
                'ECON

                If Trim(lstrFieldValue) = "" Then
                Else
                  ' ECON over 7 characters and a suffix that is not exactly one character both
                  ' mark the line as failed.
                  If lstrFieldValue.Length > 7 Then
                    lblnErrorInCompanyThisPass = True
                    lblnErrorInLine = True
                    lstrCompanyError = "ECON should be 7 Characters."
                  Else
                    .ECON = lstrFieldValue
                  End If
                End If
              Case 34
                'ECON Suffix
                If Trim(lstrFieldValue) = "" Then
                Else
                  If (lstrFieldValue.Length <> 1) Then
                    lblnErrorInCompanyThisPass = True
                    lblnErrorInLine = True
                    lstrCompanyError = "ECON Suffix should be 1 Character."
                  Else
                    .ECONSuffix = lstrFieldValue
                  End If
                End If
              Case 35
                'Payslip Report


                If Trim(lstrFieldValue) = "" Then
                Else
                  'Test for Numeric
                  If Trim(lstrFieldValue) = "0" Then
                  Else
                    ' "0" and blank leave the payslip report from the defaults. Other numeric
                    ' values are mapped through a fixed table to a report number, and the Report
                    ' row with that number must be flagged as a payslip report.
                    If IsNumeric(lstrFieldValue) Then

                      ' The string is compared numerically against the integer cases, so "03"
                      ' matches Case 3.
                      Select Case lstrFieldValue
                        Case 0
                          llngReportNumber = 15
                        Case 1
                          llngReportNumber = 38
                        Case 3
                          llngReportNumber = 39
                        Case 4
                          llngReportNumber = 83
                        Case 5
                          llngReportNumber = 92
                        Case 2
                          llngReportNumber = 35
                        Case 7
                          llngReportNumber = 15
                        Case 8
                          llngReportNumber = 107
                        Case 13
                          llngReportNumber = 120
                        Case 12
                          llngReportNumber = 114
                        Case 9
                          llngReportNumber = 123
                        Case 10
                          llngReportNumber = 134
                        Case 11
                          llngReportNumber = 135
                        Case 14
                          llngReportNumber = 139
                        Case 15
                          llngReportNumber = 149
                        Case 16
                          llngReportNumber = 159
                        Case 17
                          llngReportNumber = 167
                        Case 19
                          llngReportNumber = 171
                        Case 20
                          llngReportNumber = 184
                        Case 21
                          llngReportNumber = 184
                        Case 22
                          llngReportNumber = 185
                        Case 23
                          llngReportNumber = 207
                        ' An unmapped code records the error, but the lookup below still runs with
                        ' report number 0.
                        Case Else
                          llngReportNumber = 0
                          lblnErrorInCompanyThisPass = True
                          lblnErrorInLine = True
                          lstrCompanyError = "Invalid Payslip type."
                      End Select
                      lclsReports = New clsReports

                      ' When no report has the number, nothing is set and no error is raised here.
                      If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", llngReportNumber, lclsReports) Then
                        If lclsReports.Item(1).PayslipReport Then
                          .FKPayslipReport = lclsReports.Item(1).PKReport
                        Else
                          lblnErrorInCompanyThisPass = True
                          lblnErrorInLine = True
                          lstrCompanyError = "Invalid Payslip type."
                        End If
                      End If
                    Else
                      lblnErrorInCompanyThisPass = True
                      lblnErrorInLine = True
                      lstrCompanyError = "Payslip Type is not numeric."
                    End If

                  End If
                End If

              Case 36


                'coTaxUTR

                If Trim(lstrFieldValue) = "" Then

                Else
                  ' Corporation tax and self-assessment UTRs longer than 10 characters mark the
                  ' line as failed; shorter ones are kept as given.
                  If lstrFieldValue.Length > 10 Then
                    lblnErrorInCompanyThisPass = True
                    lblnErrorInLine = True

                    lstrCompanyError = "COTAXUTR should be 10 Characters."
                  Else
                    .COTAXUTR = lstrFieldValue
                  End If
                End If


              Case 37


                'coSaUTR

                If Trim(lstrFieldValue) = "" Then

                Else
                  If lstrFieldValue.Length > 10 Then
                    lblnErrorInCompanyThisPass = True
                    lblnErrorInLine = True

                    lstrCompanyError = "SAUTR should be 10 Characters."
                  Else
                    .SAUTR = lstrFieldValue
                  End If
                End If

              Case 38

                'Sender ID

                If Trim(lstrFieldValue) = "" Then
                Else
                  .SenderId = lstrFieldValue

                End If

              Case 39
                'Authenication Value
                If Trim(lstrFieldValue) = "" Then
                Else
                  .AuthenicationValue = lstrFieldValue

                End If


            End Select


          End With


          ' Drops the consumed field and its comma from the line. Once no comma is left, the line
          ' becomes empty, so the remaining columns read empty values.
          If lintColonPosition > 0 Then
            lstrLine = Mid(lstrLine, lintColonPosition + 1)
          Else
            lstrLine = ""
          End If
          ' Each failing column adds one to the not-updated count and replaces rstrError, so only
          ' the last message is returned. lblnColumnError keeps the function result False even if
          ' later calls set lblnSuccess back to True.
          If lblnErrorInCompanyThisPass Then

            lintNotUpdatedCount = lintNotUpdatedCount + 1

            If IsNothing(lclsCompany.CompanyName) Then
              lstrCompanyName = ""
            Else
              lstrCompanyName = lclsCompany.CompanyName
            End If

            rstrError = lstrCompanyError
            lblnSuccess = False
            lblnColumnError = True

          End If

        Next  'Columns


        ' Only errors that set lblnErrorInLine stop the save. These are an empty client number and
        ' the checks on columns 25, 33, 34, 35, 36 and 37.
        If Not lblnErrorInLine Then

          If lblnInsertCompanyThisPass Then
            rstrUpdateType = "Insert"

            If lblnNewBACSCompany Then

              lclsLUTitles = New clsLUTitles
              SelectLUTitleRecords(lclsLUTitles)
              ' The contact is inserted with the first title in the lookup list, and its key then
              ' replaces the provisional one set at column 1.
              InsertContactRecord(lclsContact, lclsLUTitles.Item(1).PKLUTitle)
              lclsCompany.FKContact = lclsContact.PKContact
              ' The new company's key comes back in llngCompanyCode. All dependent rows below are
              ' written only when this insert succeeds.
              If gobjVELRERIX.TorteTecInsertEntity("company", lclsCompany, llngCompanyCode) Then

                lintPayrollReports = lintPayrollReports + 1


                NewCompanyCreated = True

                With lclsCompany
                  .PKCompany = llngCompanyCode
                  ' The general-ledger code layout is set after the insert: event segment at
                  ' position 0 with length 16, and -1 for the other segments. A second update
                  ' saves it.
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
                If gobjVELRERIX.TorteTecUpdateEntity("company", lclsCompany) Then
                End If

                'Create a CompanyLink if inserting a company.
                lclsCompanyLink = New clsCompanyLink

                ' The link row points the company at itself.
                With lclsCompanyLink
                  .FKCompany = lclsCompany.PKCompany
                  .FKCompanyLinkedTo = lclsCompany.PKCompany
                End With

                lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("CompanyLink", lclsCompanyLink, -1)

                'Create a default record in the GeneralLedger for the imported client
                lclsGeneralLedger = New clsGeneralLedger
                With lclsGeneralLedger
                  .FKCompany = lclsCompany.PKCompany
                  .GLDescription = ""
                End With
                lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("GeneralLedger", lclsGeneralLedger, -1)


                'Create the EOYTotal Records
                lclsEOYTotal = New clsEOYTotal
                ' One EOYTotal object is reused: each pass changes only MonthNumber and inserts it
                ' again, giving 12 rows.
                For lintCount = 1 To 12
                  With lclsEOYTotal
                    .FKCompany = lclsCompany.PKCompany
                    .MonthNumber = lintCount
                  End With
                  lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("EOYTotal", lclsEOYTotal, -1)
                Next


                lclsUsers = New clsUsers

                If gobjVELRERIX.TorteTecSelectEntities("User", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectFieldAll, lclsUsers, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then

                  For lintCount = 1 To lclsUsers.Count

                    lintUserCount = 1
                    ' Every user gets a UserCompany row for the new company, built by
                    ' SelectSourceUserRecord.
                    SelectSourceUserRecord(0, lclsCompany.PKCompany, lintUserCount, CInt(lclsUsers.Item(lintCount).PKUser), lclsUserCompany)
                    Call InsertUserCompanyRecord(lclsUserCompany)

                  Next

                End If

                AddUserCompanyForSVR(lclsCompany.PKCompany)

                'Populate the Payroll Calendar

                lclsCompanyMonths = New clsCompanyMonths

                For lintCount = 1 To 12

                  ' Month dates come from the first four characters of mstrCurrentTaxYears, taken
                  ' as the year.
                  CalcDatesForMonth(CInt(Microsoft.VisualBasic.Left(mstrCurrentTaxYears, 4)), CInt(lintCount), ldtmStartOfMonth, ldtmEndOfMonth, ldtmPayDatePlusOne)

                  lclsCompanyMonth = lclsCompanyMonths.Add("")
                  With lclsCompanyMonth
                    ' Calendar rows are built with FKCompany 0 and get the real key in the insert
                    ' loops below.
                    .FKCompany = 0
                    .MonthNumber = lintCount
                    .MonthStartDate = ldtmStartOfMonth
                    .MonthEndDate = ldtmEndOfMonth
                    .PayDate = ldtmPayDatePlusOne
                  End With
                Next lintCount

                'Create Company Weeks
                'Open lclsPeriodWeeks to get the Period Weeks
                lclsPeriodWeeks = New clsPeriodWeeks
                SelectTargetPeriodWeekRecordsForCurrentTaxYear(lclsPeriodWeeks)

                lclsCompanyWeeks = New clsCompanyWeeks
                ' Weeks 1 to 53 copy their dates from the period-week list, which must therefore
                ' hold at least 53 items.
                For lintCount = 1 To 53

                  lclsCompanyWeek = lclsCompanyWeeks.Add("")
                  With lclsCompanyWeek
                    .FKCompany = 0
                    .WeekNumber = lintCount
                    .WeekStartDate = lclsPeriodWeeks.Item(lintCount).WeekStartDate
                    .WeekEndDate = lclsPeriodWeeks.Item(lintCount).WeekEndDate
                    .PayDate = lclsPeriodWeeks.Item(lintCount).PayDate
                  End With
                Next lintCount

                'Create Company Two Weeks
                lclsCompanyTwoWeeks = New clsCompanyTwoWeeks

                ' Two-week periods are numbered 2, 4 up to 52, which gives 26 rows; an extra row
                ' numbered 54 is added below.
                For lintCount = 2 To 52 Step 2

                  lclsCompanyTwoWeek = lclsCompanyTwoWeeks.Add("")
                  With lclsCompanyTwoWeek
                    .FKCompany = 0
                    .WeekNumber = lintCount
                    .WeekStartDate = lclsPeriodWeeks.Item(lintCount).WeekStartDate
                    .WeekEndDate = lclsPeriodWeeks.Item(lintCount).WeekEndDate
                    .PayDate = lclsPeriodWeeks.Item(lintCount).PayDate
                  End With
                Next lintCount

                ' The extra two-week row starts the day after period 52 ends. Its end and pay
                ' dates are built from fixed day and month parts and the last four characters of
                ' period 52's pay date; CDate reads that text in the current culture's date
                ' format.
                lclsLastCompanyTwoWeek = lclsCompanyTwoWeeks.Add("")
                With lclsLastCompanyTwoWeek
                  .WeekNumber = lclsCompanyTwoWeek.WeekNumber + 2
                  .WeekStartDate = DateAdd(DateInterval.Day, 1, lclsCompanyTwoWeek.WeekEndDate)
                  lstrDateRTITaxDate = Right(lclsCompanyTwoWeek.PayDate, 4)
                  .WeekEndDate = CDate("05" & DateSeparator() & "04" & DateSeparator() & lstrDateRTITaxDate)
                  .PayDate = CDate("05" & DateSeparator() & "04" & DateSeparator() & lstrDateRTITaxDate)
                End With


                'Create Company four weeks
                lclsCompanyFourWeeks = New clsCompanyFourWeeks

                ' The loop stops at 52 because 56 is over 54, so there are 13 four-week rows, and
                ' the extra row below is numbered 56.
                For lintCount = 4 To 54 Step 4

                  lclsCompanyFourWeek = lclsCompanyFourWeeks.Add("")
                  With lclsCompanyFourWeek
                    .FKCompany = 0
                    .WeekNumber = lintCount
                    .WeekStartDate = lclsPeriodWeeks.Item(lintCount).WeekStartDate
                    .WeekEndDate = lclsPeriodWeeks.Item(lintCount).WeekEndDate
                    .PayDate = lclsPeriodWeeks.Item(lintCount).PayDate
                  End With
                Next lintCount

                'The last period runs to the end of the tax year
                lclsLastCompanyFourWeek = lclsCompanyFourWeeks.Add("")
                With lclsLastCompanyFourWeek
                  ' Takes its start from the day after period 52 and its year from period 52's pay
                  ' date, in the same way as the last two-week row.
                  .WeekNumber = lclsCompanyFourWeek.WeekNumber + 4
                  .WeekStartDate = DateAdd(DateInterval.Day, 1, lclsCompanyFourWeek.WeekEndDate)
                  lstrDateRTITaxDate = Right(lclsCompanyFourWeek.PayDate, 4)
                  .WeekEndDate = CDate("05" & DateSeparator() & "04" & DateSeparator() & lstrDateRTITaxDate)
                  .PayDate = CDate("05" & DateSeparator() & "04" & DateSeparator() & lstrDateRTITaxDate)
                End With

                ' The calendar rows receive the new company key only now, just before each insert.
                For Each lclsCompanyMonth In lclsCompanyMonths.CollectionObj
                  lclsCompanyMonth.FKCompany = lclsCompany.PKCompany
                  InsertCompanyMonthRecord(lclsCompanyMonth)
                Next    'lclsCompanyMonth

                For Each lclsCompanyWeek In lclsCompanyWeeks.CollectionObj
                  lclsCompanyWeek.FKCompany = lclsCompany.PKCompany
                  InsertCompanyWeekRecord(lclsCompanyWeek)
                Next lclsCompanyWeek

                For Each lclsCompanyTwoWeek In lclsCompanyTwoWeeks.CollectionObj
                  lclsCompanyTwoWeek.FKCompany = lclsCompany.PKCompany
                  InsertCompanyTwoWeekRecord(lclsCompanyTwoWeek)
                Next lclsCompanyTwoWeek

                For Each lclsCompanyFourWeek In lclsCompanyFourWeeks.CollectionObj
                  lclsCompanyFourWeek.FKCompany = lclsCompany.PKCompany
                  InsertCompanyFourWeekRecord(lclsCompanyFourWeek)
                Next lclsCompanyFourWeek

              ' Each new company gets one empty department, division, location and company
              ' extension row keyed to it.
              lclsDepartment = New clsDepartment
              lclsDivision = New clsDivision
              lclsLocation = New clsLocation
              lclsCompanyExtension = New clsCompanyExtension

              With lclsDepartment
                .FKCompany = lclsCompany.PKCompany
                lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("Department", lclsDepartment, -1)
              End With

              With lclsDivision
                .FKCompany = lclsCompany.PKCompany
                lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("Division", lclsDivision, -1)
              End With

              With lclsLocation
                .FKCompany = lclsCompany.PKCompany
                lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("Location", lclsLocation, -1)
              End With

              With lclsCompanyExtension
                .FKCompany = lclsCompany.PKCompany
                lblnSuccess = gobjVELRERIX.TorteTecInsertEntity("CompanyExtension", lclsCompanyExtension, -1)
              End With

              ' The creation audit uses the key returned by the insert, because lintCompanyCode is
              ' only set for matched client numbers.
              AddAudit(lclsAudits, CInt(llngCompanyCode), "***** " & lclsCompany.CompanyName & " " & lclsCompany.ClientNumber, "***COMPANY CREATED***")

              End If


            Else

              If IsNothing(lclsCompany.CompanyName) Then
                lstrCompanyName = ""
              Else
                lstrCompanyName = lclsCompany.CompanyName
              End If

              ' This branch runs only when lblnNewBACSCompany is False, which does not happen in
              ' the shown code.
              lintNotUpdatedCount = lintNotUpdatedCount + 1

              lblnSuccess = False


            End If

          Else

            ' This flag reflects only column 39, because it is reset at the start of every column.
            If lblnErrorInCompanyThisPass Then
              'Ignore

            Else
              'This should be an update of the Company
              If gobjVELRERIX.TorteTecUpdateEntity("company", lclsCompany) Then
                lintUpdatedCount = lintUpdatedCount + 1

                ' The audit value is the last column's trimmed text.
                AddAudit(lclsAudits, lintCompanyCode, "Company " & lclsCompany.CompanyName & " " & lclsCompany.ClientNumber & " updated ", Trim(lstrFieldValue))       'update

                ' mobjCompany holds the most recently updated company after the import.
                mobjCompany = lclsCompany

              End If
            End If
          End If

        Else

          ' lblnUpdateCompany is only ever set False here, so each line with an error adds to the
          ' not-updated count.
          If lblnUpdateCompany Then
          Else

            lintNotUpdatedCount = lintNotUpdatedCount + 1

          End If

        End If

        ' Sections and tax districts are reloaded so that the next line's lookups work on fresh
        ' copies that include anything written during this line.
        lclsSections.Clear()
        SelectSectionRecords(lclsSections)
        lclsTaxDistricts.Clear()
        SelectTaxDistrictRecords(lclsTaxDistricts)

      Loop

      End With


      ' The reader is released only on the normal path; the error path leaves it for the garbage
      ' collector.
      lsrCompany.Dispose()
      lsrCompany.Close()
      lsrCompany = Nothing

      lblnProceed = True

      ' Both conditions are needed: lblnSuccess is overwritten by many calls, while
      ' lblnColumnError stays True once any column has failed.
      CSVCompanyImportSimplicity = lblnSuccess And Not lblnColumnError

      Exit Function

L2:
      ' The current error is captured so it can be raised again with its original number and
      ' description, and the caller sees the failure.
      lobjErr = Err()
      ' Errors whose source is NORSAVEL are re-raised under this method's name; other errors keep
      ' their own source.
      If UCase(lobjErr.Source) = "NORSAVEL" Then
        lobjErr.Source = "clsImportFromTempCompany.CSVCompanyImportSimplicity"
      End If
      lobjErr.Raise(Err.Number, lobjErr.Source, Err.Description)
      lobjErr = Nothing

  End Function  'CSVCompanyImportSimplicity


#End Region 'Company Related Methods

End Class
