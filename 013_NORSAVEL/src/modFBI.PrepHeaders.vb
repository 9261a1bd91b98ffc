' Fills three outgoing header objects for a submission: the GovTalk envelope header, the IR header
' with agent and principal contact details, and the end-of-year summary header. PrepHeader and
' PrepIRHeader both look up the company by primary key first, return False without touching the
' header if that lookup fails, and read shared state from gobjGlobalData (the current FBIType,
' test flags, password, nil-return overrides and tax years). PrepEOYHeader works from summary
' figures the caller has already put on the header, adds the passed-in totals, derives the payable
' and recovered amounts, and then logs a validation row for each negative figure. All three end in
' the same handler, which tags the error source with the function name and raises it again, so a
' failure never comes back as a False result.
Partial Module modFBI

    ''' <summary>
    ''' Writes the envelope fields onto robjGovTalkData in place and returns True once the company
    ''' record is found. The message class comes from the global FBIType, while the vlngFBIType
    ''' argument is only copied into .FBIType further down, so the two can differ if the caller
    ''' passes something other than the global value.
    ''' </summary>
    Public Function PrepHeader(ByRef robjGovTalkData As clsGovTalkData, ByVal vobjFBIRegistration As VELRERIX.clsFBIRegistration, ByVal vlngFBIType As qgFBIType, ByVal vlngPKCompany As Integer) As Boolean
        'FUNCTION:  PrepHeader

        'Description:  prep govtalk header

        On Error GoTo L0

        '*** Prep Objects ***
        Dim robjCompanys As New VELRERIX.clsCompanys

        '*** Get Data ***
        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, robjCompanys) Then
            ' If the company lookup fails, nothing is filled in and the function returns
            ' False.
            With robjGovTalkData

                .EnvelopeVersion = "2.0"

                ' Every FBIType gets a message class. Any type not listed here, including the full
                ' and part end-of-year types, falls through to the Case Else class.
                Select Case gobjGlobalData.FBIType
                    Case qgFBIType.qgFBIP38A
                        .MessageClass = "IR-PAYE-P38A"
                    ' These five movement types all share one message class.
                    Case qgFBIType.qgFBIP453, qgFBIType.qgFBIP46, qgFBIType.qgFBIP46Expat, qgFBIType.qgFBIP46Pension, qgFBIType.qgFBIP451
                        .MessageClass = "IR-PAYE-MOV"
                    Case qgFBIType.qgFBIWNU
                        .MessageClass = "IR-PAYE-UPDATE"
                    Case qgFBIType.qgFBICISVerification
                        .MessageClass = "IR-CIS-VERIFY"
                    Case qgFBIType.qgFBICISMonthly
                        .MessageClass = "IR-CIS-CIS300MR"
                    Case qgFBIType.qgFBI_RTI_FPS
                        .MessageClass = "HMRC-PAYE-RTI-FPS"
                    Case qgFBIType.qgFBI_RTI_EPS
                        .MessageClass = "HMRC-PAYE-RTI-EPS"
                    Case qgFBIType.qgFBI_RTI_NVR
                        .MessageClass = "HMRC-PAYE-RTI-NVR"
                    Case qgFBIType.qgFBI_RTI_EYU
                        .MessageClass = "HMRC-PAYE-RTI-EYU"
                    Case Else
                        .MessageClass = "IR-PAYE-EOY"
                End Select

                .MessageQualifier = GovMsgQualifier.GovMsgQualifierRequest
                .MessageFunction = GovMsgFunction.GovMsgFunctionSubmit

                ' The timestamp is copied only for test submissions. On a live run .TimeStamp
                ' keeps whatever the object already held.
                If gobjGlobalData.FBITest Then
                    .GatewayTest = 1

                    .TimeStamp = gobjGlobalData.TimeStamp
                Else
                    .GatewayTest = 0
                End If

                ' Don't use transforms for now
                .Transformation = 0

                .AuthSenderId = gobjGlobalData.SenderID
                ' A missing password is sent as an empty auth value, and a longer one is cut to
                ' its first 12 characters, so a 15-character password sends only characters 1 to
                ' 12.
                If gobjGlobalData.Password Is Nothing Then
                    .AuthValue = ""
                Else
                    If gobjGlobalData.Password.Length > 12 Then
                        .AuthValue = gobjGlobalData.Password.Substring(0, 12)
                    Else
                        .AuthValue = gobjGlobalData.Password
                    End If
                End If

                ' The auth method, role and email values do not depend on the message class chosen
                ' above.
                .FBIType = vlngFBIType
                .AuthMethod = 1
                .AuthRole = 0
                .EmailAddress = vobjFBIRegistration.EmailAddress

                Dim robjTaxDistricts As New VELRERIX.clsTaxDistricts
                ' Item 1 of each lookup collection is the matched record. If the tax district
                ' lookup fails, TaxOfficeNumber is left unchanged, but the tax reference is still
                ' set from the company.
                If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", CInt(robjCompanys(1).FKTaxDistrict), robjTaxDistricts) Then
                    .TaxOfficeNumber = Left(robjTaxDistricts(1).TaxDistrict, 3)
                End If
                .TaxOfficeReference = robjCompanys(1).TaxRef
                ' For a nil FPS return, both tax office values are replaced by the global
                ' nil-return pair, whatever the company lookup produced.
                If gobjGlobalData.FPSNilReturn Then
                    .TaxOfficeNumber = gobjGlobalData.FPSNilReturnTaxDistrict
                    .TaxOfficeReference = gobjGlobalData.FPSNilReturnTaxRef

                End If

                .Organisation = "IR"
                .ChannelURI = "0150"

                ' Drops the last 10 characters of the application title, so a 25-character title
                ' gives a 15-character product name. A title shorter than 10 characters makes Left
                ' raise an error, which the handler at L0 raises again.
                .ChannelProduct = Left(gobjGlobalData.CurrentVariant.ApplicationTitle, Len(gobjGlobalData.CurrentVariant.ApplicationTitle) - 10)
                ' Only the major part of the running assembly's version number is sent.
                .ChannelVersion = My.Application.Info.Version.Major

            End With
        Else
            ' The company lookup happens before the With block, so on failure the header object is
            ' not modified at all.
            Return False
        End If

        '*** Return ***
        Return True

' Reached only through On Error, because both normal paths return above it. An error whose source
' is this assembly is renamed to the function name, then raised again with its original number and
' description.
L0:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.PrepHeader"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Fills robjIRHeader in place from the company's tax details, the registration record and the
    ''' two contact records, and returns True once the company is found. Each title lookup and the
    ''' sender lookup may fail independently, and that field then keeps its previous value.
    ''' </summary>
    Public Function PrepIRHeader(ByRef robjIRHeader As clsIRheader, ByVal vobjFBIRegistration As VELRERIX.clsFBIRegistration, ByVal vobjAgentContact As VELRERIX.clsContact, ByVal vobjPrincipalContact As VELRERIX.clsContact, ByVal vlngPKCompany As Integer, ByVal vstrPeriodEnd As String) As Boolean
        'FUNCTION:  PrepIRHeader

        'Description:  Prep IR, header information

        On Error GoTo L0

        Dim mstrAgentFirstName As String = ""
        Dim mstrAgentSecondName As String = ""

        '*** Prep Objects ***
        Dim robjCompanys As New VELRERIX.clsCompanys

        '*** Get Data ***
        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, robjCompanys) Then

            With robjIRHeader
                Dim robjTaxDistricts As New VELRERIX.clsTaxDistricts
                ' Same tax office derivation and nil-return override as PrepHeader, so both
                ' headers carry the same office number and reference.
                If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", CInt(robjCompanys(1).FKTaxDistrict), robjTaxDistricts) Then
                    .TaxOfficeNumber = Left(robjTaxDistricts(1).TaxDistrict, 3)
                End If
                .TaxOfficeReference = robjCompanys(1).TaxRef
                If gobjGlobalData.FPSNilReturn Then
                    .TaxOfficeNumber = gobjGlobalData.FPSNilReturnTaxDistrict
                    .TaxOfficeReference = gobjGlobalData.FPSNilReturnTaxRef
                End If
                '***** Test ******
                If gobjGlobalData.FBIType = qgFBIType.qgFBIFullandComplete Or gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part Or gobjGlobalData.FBIType = qgFBIType.qgFBIP35Part Then
                    If gobjGlobalData.TestMessage = "Test" Then
                        .TestMessage = "1"
                        ' The message box is modal and waits for the user before the header is
                        ' finished.
                        MsgBox("This is being sent as test in live")
                    ElseIf gobjGlobalData.TestMessage = "Live" Then
                        .TestMessage = "0"
                    Else
                        .TestMessage = "0"        'Defaults to live test message id its something else e.g. empty/hasn't been set
                    End If
                End If

                ' Agent address and identity come from the registration record, while the agent's
                ' contact details below come from vobjAgentContact.
                .AgentAddressCountry = vobjFBIRegistration.AgentCountry
                .AgentAddressLine1 = vobjFBIRegistration.AgentAddressLine1
                .AgentAddressLine2 = vobjFBIRegistration.AgentAddressLine2
                .AgentAddressLine3 = vobjFBIRegistration.AgentAddressLine3
                .AgentAddressLine4 = vobjFBIRegistration.AgentAddressLine4
                .AgentAddressPostCode = vobjFBIRegistration.AgentPostCode
                .AgentCompany = vobjFBIRegistration.Company
                .AgentId = vobjFBIRegistration.AgentID

                .AgentEmail = vobjAgentContact.Email
                .AgentEmailPreferred = vobjAgentContact.EmailPreferred
                .AgentEmailType = vobjAgentContact.EmailType
                .AgentFaxExt = vobjAgentContact.FaxExtension
                .AgentFaxMobile = vobjAgentContact.FaxMobile
                .AgentFaxNumber = vobjAgentContact.FaxNumber
                .AgentFaxPreferred = vobjAgentContact.FaxPreferred
                .AgentFaxType = vobjAgentContact.FaxType
                ' The first and second forenames are read back from the two locals after this
                ' call.
                Call GetForenames(vobjAgentContact.Forename, mstrAgentFirstName, mstrAgentSecondName)
                .AgentForename1 = mstrAgentFirstName
                .AgentForename2 = mstrAgentSecondName
                .AgentPhoneExt = vobjAgentContact.TelephoneExtension
                .AgentPhoneMobile = vobjAgentContact.TelephoneMobile
                .AgentPhoneNumber = vobjAgentContact.TelephoneNumber
                .AgentPhoneType = vobjAgentContact.TelephoneType
                .AgentPhonePreferred = vobjAgentContact.TelephonePreferred
                .AgentSurname = vobjAgentContact.Surname
                Dim robjLUTitles As New VELRERIX.clsLUTitles
                ' The title field stores a key that is converted with CInt before the lookup. A
                ' non-numeric key raises an error that goes to L0.
                If gobjVELRERIX.TorteTecSelectEntity("LUTitle", CInt(vobjAgentContact.FKLUTitle), robjLUTitles) Then
                    .AgentTitle = robjLUTitles(1).Title
                End If

                ' CIS monthly returns use the caller's period end, reformatted. Every other type
                ' ignores vstrPeriodEnd.
                If gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Then
                    .PeriodEnd = FormatString(vstrPeriodEnd, "YYYY-MM-DD")
                    ' The two dates are compared as Julian day numbers, and any earlier period end
                    ' is raised to the fixed floor date, so the header never carries a CIS period
                    ' end before it. A period end that CDate cannot parse raises an error.
                    If CDate2Julian(CDate(.PeriodEnd)) < CDate2Julian(CDate(FormatString("2007-05-05", "YYYY-MM-DD"))) Then
                        .PeriodEnd = FormatString("2007-05-05", "YYYY-MM-DD")
                    End If
                Else
                    ' The period end is built from the last four characters of the tax year
                    ' string, so a value ending in YYYY gives YYYY-04-05. The string must
                    ' therefore end in a four-digit year.
                    If gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU Then
                        .PeriodEnd = Right(gobjGlobalData.EYUTaxYear, 4) & "-04-05"
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS Then
                        ' An unset EPS tax year falls back to the same fixed period end that every
                        ' other type uses.
                        If gobjGlobalData.EPSTaxYear Is Nothing Then
                            .PeriodEnd = "2018-04-05"
                        Else
                            .PeriodEnd = Right(gobjGlobalData.EPSTaxYear, 4) & "-04-05"
                        End If

                    Else
                        ' All remaining types get one fixed period end, whatever the actual tax
                        ' year.
                        .PeriodEnd = "2018-04-05"
                    End If
                End If

                ' *** Principal (Director) ***

                .PrincipalEmail = vobjPrincipalContact.Email
                .PrincipalEmailPreferred = vobjPrincipalContact.EmailPreferred
                ' Unlike the agent's fields, the principal's email, fax and phone types are
                ' checked first. A non-numeric or empty value is sent as 0, so the typed header
                ' fields never receive text.
                If IsNumeric(vobjPrincipalContact.EmailType) Then
                    .PrincipalEmailType = vobjPrincipalContact.EmailType
                Else
                    .PrincipalEmailType = 0
                End If
                .PrincipalFaxExt = vobjPrincipalContact.FaxExtension
                .PrincipalFaxMobile = vobjPrincipalContact.FaxMobile
                .PrincipalFaxNumber = vobjPrincipalContact.FaxNumber
                .PrincipalFaxPreferred = vobjPrincipalContact.FaxPreferred
                If IsNumeric(vobjPrincipalContact.FaxType) Then
                    .PrincipalFaxType = vobjPrincipalContact.FaxType
                Else
                    .PrincipalFaxType = 0
                End If
                ' The agent's forename locals are reused here, so after this call they hold the
                ' principal's names, not the agent's.
                Call GetForenames(vobjPrincipalContact.Forename, mstrAgentFirstName, mstrAgentSecondName)
                .PrincipalForename1 = mstrAgentFirstName
                .PrincipalForename2 = mstrAgentSecondName
                .PrincipalPhoneExt = vobjPrincipalContact.TelephoneExtension
                .PrincipalPhoneMobile = vobjPrincipalContact.TelephoneMobile
                .PrincipalPhoneNumber = vobjPrincipalContact.TelephoneNumber
                If IsNumeric(vobjPrincipalContact.TelephoneType) Then
                    .PrincipalPhoneType = vobjPrincipalContact.TelephoneType
                Else
                    .PrincipalPhoneType = 0
                End If
                .PrincipalPhonePreferred = vobjPrincipalContact.TelephonePreferred
                .PrincipalSurname = vobjPrincipalContact.Surname
                ' Gives the principal's title lookup its own new collection instead of the one
                ' already filled for the agent.
                robjLUTitles = New VELRERIX.clsLUTitles
                If gobjVELRERIX.TorteTecSelectEntity("LUTitle", CInt(vobjPrincipalContact.FKLUTitle), robjLUTitles) Then
                    .PrincipalTitle = robjLUTitles(1).Title
                End If

                Dim robjLUSenders As New VELRERIX.clsLUSenders
                ' The sender key is passed straight from the registration, without the CInt
                ' conversion used for the other keys.
                If gobjVELRERIX.TorteTecSelectEntity("LUSender", vobjFBIRegistration.FKLUSender, robjLUSenders) Then
                    .Sender = robjLUSenders(1).Sender
                End If
                ' *** Principal End ***


            End With
        Else
            ' As in PrepHeader, a failed company lookup returns False before any header field is
            ' written.
            Return False
        End If

        '*** Return ***
        Return True

' Same rethrow pattern as the other functions, with this function's name as the source.
L0:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.PrepIRHeader"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    ''' <summary>
    ''' The caller must set the statutory pay, funding, tax advance, paid, incentive, CIS and
    ''' subcontractor fields on robjEndOfYearHeader before calling, because the totals below read
    ''' them. The function returns False if any checked figure is negative, and it adds one to
    ''' rlngValidationCount for each such figure.
    ''' </summary>
    Public Function PrepEOYHeader(ByRef robjEndOfYearHeader As clsEndOfYearHeader, ByVal vdblSummaryTotalNIC As Double, ByVal vdblSummaryNICRebates As Double, ByVal vdblSummaryP14Tax As Double, ByVal vdblSummaryStudentLoan As Double, ByVal vlngP14Count As Integer, ByVal vdblSummaryTotalNIRefund As Double, ByRef rlngValidationCount As Integer) As Boolean

        On Error GoTo L0

        ' Starts as valid and is cleared by any failing check, so one negative figure is enough to
        ' return False.
        Dim pblnValdation As Boolean = True

        With robjEndOfYearHeader

            ' Net NIC is the total NIC plus funding, minus every statutory payment and
            ' compensation. For example, NIC 1000, funding 50, SSP 200 and the rest 0 give 850.
            .SummaryNetNIC = vdblSummaryTotalNIC + .SummarySSPSMPOSPPASPPandSAPfunding - .SummarySSP - .SummarySMP - .SummarySMPcompensation - .SummarySAP - .SummarySAPcompensation - .SummaryOSPP - .SummaryOSPPcompensation - .SummaryASPP - .SummaryASPPcompensation
            .SummaryNICrebates = vdblSummaryNICRebates
            .SummaryP14Tax = vdblSummaryP14Tax
            .SummaryStudentLoan = vdblSummaryStudentLoan
            .SummaryTotalNIC = vdblSummaryTotalNIC
            ' Total tax is the P14 tax plus the tax advance, and the payable total below adds net
            ' NIC, student loan and subcontractor tax to it. With P14 tax 3000, advance 0, loan
            ' 100 and the example above, that is 3000 + 850 + 100 = 3950.
            .SummaryTotalTax = vdblSummaryP14Tax + .SummaryTaxAdvance
            .SummaryTotalPayable = CDbl(.SummaryTotalTax) + .SummaryNetNIC + vdblSummaryStudentLoan + .SummarySubcontractorTax
            ' The remaining amount subtracts both what has already been paid and the incentive
            ' payment from the payable total.
            .SummaryTotalRemainingToPay = .SummaryTotalPayable - .SummaryTotalPaid - .SummaryIncentivePayment
            ' This total uses the gross NIC argument, not the net NIC, so the example gives 3000 +
            ' 1000 = 4000, and the loan line below makes it 4100.
            .SummaryTotalTaxAndNIC = .SummaryTotalTax + vdblSummaryTotalNIC
            .SummaryTotalNICsTaxAndSLoan = CDbl(.SummaryTotalTaxAndNIC) + .SummaryStudentLoan
            ' The recovered amount is the statutory payments less the funding, so the example
            ' gives 200 - 50 = 150, which is the reverse of the adjustment made in net NIC.
            .SummaryNetStatPayRecovered = CDbl(.SummarySSP) + .SummarySMP + .SummarySMPcompensation + .SummaryOSPP + .SummaryOSPPcompensation + .SummaryASPP + .SummaryASPPcompensation + .SummarySAP + .SummarySAPcompensation - .SummarySSPSMPOSPPASPPandSAPfunding

            ' These two results are stored as currency-formatted strings, unlike the numeric
            ' totals above.
            .SummaryTotalAfterCISdeductions = FormatString(.SummaryTotalRemainingToPay - .SummaryCISdeductions, mstr_CURRENCY_FORMAT)
            ' In the example, 4100 - 150 = 3950, which matches the payable total when the
            ' subcontractor tax is 0.
            .CombinedLessStatutoryRecovered = FormatString(.SummaryTotalNICsTaxAndSLoan - .SummaryNetStatPayRecovered, mstr_CURRENCY_FORMAT)

            '*** Validation ***
            If .SummarySSPSMPOSPPASPPandSAPfunding < 0 Then
                ' Every check runs even after an earlier one fails, so the count rises once per
                ' negative figure. The totals above have already been written, so they are filled
                ' in even when the header is invalid.
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                ' Each validation row is logged against a new, empty employee object and the
                ' company in gobjGlobalData, not against any specific employee.
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for SSP SMP SPP and SAP funding")
                pblnValdation = False
            End If
            If .SummarySSP < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary SSP")
                pblnValdation = False
            End If
            If .SummarySMP < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary SMP ")
                pblnValdation = False
            End If
            If .SummarySMPcompensation < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary SMP compensation")
                pblnValdation = False
            End If
            If .SummaryOSPP < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary OSPP")
                pblnValdation = False
            End If
            If .SummaryOSPPcompensation < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary OSPP compensation")
                pblnValdation = False
            End If
            If .SummaryASPP < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary ASPP")
                pblnValdation = False
            End If
            If .SummaryASPPcompensation < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary ASPP compensation")
                pblnValdation = False
            End If
            If .SummarySAP < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary SAP")
                pblnValdation = False
            End If
            If .SummarySAPcompensation < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary SAP compensation")
                pblnValdation = False
            End If
            ' CIS deductions feed the after-CIS total, which was computed before this check, so a
            ' negative value has already raised that total.
            If .SummaryCISdeductions < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary CIS deductions")
                pblnValdation = False
            End If
            If .SummaryTotalPaid < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary Total Paid")
                pblnValdation = False
            End If
            ' The student loan figure checked here is the one just copied from the argument, so
            ' this tests the caller's value.
            If .SummaryStudentLoan < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), " Negative value for Summary Student Loan ")
                pblnValdation = False
            End If
            If .SummaryTaxAdvance < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary Tax Advance ")
                pblnValdation = False
            End If
            If .SummarySubcontractorTax < 0 Then
                rlngValidationCount = rlngValidationCount + 1
                Dim robjEmployee As New VELRERIX.clsEmployee
                modReports.InsertEOYValidation(robjEmployee, CInt(gobjGlobalData.CurrentCompany.PKCompany), "Negative value for Summary Subcontractor Tax")
                pblnValdation = False
            End If

            ' The P14 count is stored whether or not validation passed.
            .P14RecordCount = vlngP14Count

        End With

        ' The only normal exit. False means at least one validation row was logged, not that the
        ' header was left empty.
        Return pblnValdation

' Same rethrow pattern, so a numeric or formatting error comes back as a raised error rather than
' as a False result.
L0:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.PrepEOYHeader"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
