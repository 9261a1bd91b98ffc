' Builds a CIS GovTalk XML submission for one company, either a subcontractor verification request
' or a monthly return, depending on the global FBI type. It loads the company, the first FBI
' registration and two contacts, and fills a GovTalk header and an IR header. It then builds the
' matching collection and body, adds an IRmark and saves the XML to a file. It also saves the
' global employee list beside it. Validation problems go into EOYValidation rows, which are
' reported and then deleted for the company. Errors are re-raised to the caller.
Imports VELRERIX
Imports NORMEVEX.PayrollProcessing
Imports NORMEVEX.clsIRheader
Imports NORMEVEX.clsPayrollXMLs
Imports NORMEVEX.clsPayrollDatas
Imports System.IO.File
Imports GovGateway
Imports NORMEVEX.clsMonthlyReturnXMLs
Imports NORMEVEX.clsMonthlyReturnXML
Imports SolviDex

Partial Module modFBI

#Region " BuildCISXMLFile() "

    Public Function BuildCISXMLFile(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef robjGovTalkData As clsGovTalkData, vlngPKCompany As Integer, vlngPKEmployee As Integer, vstrCompanyName As String, ByRef rstrFileName As String, vlngAction As qgAction, Optional ByRef robjCISXMLs As clsCISXMLs = Nothing) As Boolean
        '   This function will Build the FBI XML File and save it in a File called CIS_2008-09_1.XML for example
        Dim lblnError As Boolean
        Dim lblnContinue As Boolean
        Dim lblnCISXMLCreated As Boolean
        Dim lclsContact As clsContacts
        Dim lblnOkay As Boolean
        Dim lclsCISXMLs As clsCISXMLs
        Dim lobjCompanys As clsCompanys
        Dim lclsFBIRegistrations As clsFBIRegistrations
        Dim lclsMonthlyReturnXMLs As clsMonthlyReturnXMLs
        Dim lclsContactA As clsContacts
        Dim ldtmYMD As Date
        Dim lfrmMDI As frmMDI
        Dim lintReturn As Integer
        Dim lintCount As Integer
        Dim lclsForms As System.Windows.Forms.FormCollection
        Dim lclsGovTalkMessage As clsGovTalkMessage
        Dim lclsIRheader As clsIRheader
        Dim lstrSender As String
        Dim lstrFBIFileName As String
        Dim lstrCompanyName As String
        Dim lstrTestString As String
        Dim lstrMessage As String
        Dim lstrEndDate As String
        Dim lelmGovTalk As MSXML2.IXMLDOMElement = Nothing
        Dim lelmIRenvelope As MSXML2.IXMLDOMElement = Nothing
        Dim lelmIRHeader As MSXML2.IXMLDOMElement = Nothing
        Dim lelmBody As MSXML2.IXMLDOMElement = Nothing
        Dim lelmCISsubmission As MSXML2.IXMLDOMElement = Nothing
        Dim lstrXML As String
        Dim lelmAuth As MSXML2.IXMLDOMElement
        Dim lelmCISreturn As MSXML2.IXMLDOMElement
        Dim lstrIRMark As String

        On Error GoTo ErrLabel

        lclsForms = System.Windows.Forms.Application.OpenForms
        ' The main form is found by its form name; its tax-year combo supplies the year for the
        ' monthly end date.
        lfrmMDI = lclsForms.Item("frmMDI")

        lclsCISXMLs = New clsCISXMLs
        lclsMonthlyReturnXMLs = New clsMonthlyReturnXMLs
        lstrCompanyName = vbNullString
        lstrSender = vbNullString
        lstrFBIFileName = vbNullString
        lstrEndDate = vbNullString
        lstrTestString = vbNullString
        lobjCompanys = New clsCompanys
        ' build the FBI version of the XML file
        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, lobjCompanys) Then
            robjGovTalkData = New clsGovTalkData
            lclsIRheader = New clsIRheader
            System.Windows.Forms.Application.DoEvents()
            lclsFBIRegistrations = New clsFBIRegistrations

            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", 2, lclsFBIRegistrations, , 0) Then
                ' Only the first registration returned is used, for both the GovTalk header and
                ' the IR header.
                PrepHeader(robjGovTalkData, lclsFBIRegistrations.Item(1), gobjGlobalData.FBIType, vlngPKCompany)
                lclsContact = New clsContacts
                lblnOkay = gobjVELRERIX.TorteTecSelectEntity("Contact", lclsFBIRegistrations.Item(1).FKContact, lclsContact)

                lclsContactA = New clsContacts
                ' The registration's contact and the company's contact each give their first item
                ' to PrepIRHeader.
                lblnOkay = gobjVELRERIX.TorteTecSelectEntity("Contact", lobjCompanys.Item(1).FKContact, lclsContactA)

                gobjGlobalData.TaxPeriodEnd = gobjGlobalData.TaxPeriodEnd
                If gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Then
                    ' Periods 1 to 8 use the first four characters of the tax-year text and month
                    ' period+4, for example period 3 gives month 07. Later periods use the last
                    ' four characters and month period-8, for example period 10 gives month 02.
                    ' The day is always 05.
                    If gobjGlobalData.TaxPeriodEnd < 9 Then
                        lstrEndDate = Left(lfrmMDI.cboTaxYear.Text, 4) & DateSeparator() & FormatString(CType(gobjGlobalData.TaxPeriodEnd + 4, String), "00") & DateSeparator() & "05"
                    Else
                        lstrEndDate = Right(lfrmMDI.cboTaxYear.Text, 4) & DateSeparator() & FormatString(CType(gobjGlobalData.TaxPeriodEnd - 8, String), "00") & DateSeparator() & "05"
                    End If

                End If


                Call PrepIRHeader(lclsIRheader, lclsFBIRegistrations.Item(1), lclsContact.Item(1), lclsContactA.Item(1), vlngPKCompany, lstrEndDate)

                ' Check the tax period end date is not more than 3 months in the future
                lstrTestString = lstrEndDate
                ' Verification never sets an end date, so the empty string fails IsDate and falls
                ' back to Now, which always passes the three-month check.
                If IsDate(lstrTestString) Then
                    ldtmYMD = lstrTestString
                Else
                    ldtmYMD = Now
                End If

                If ldtmYMD > CDate(Now).AddMonths(3) Then
                    lblnError = True
                    Call DisplayInformationMessage("Pay period end date is more than 3 months in the future.")
                Else
                    If gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification Then
                        lclsCISXMLs = New clsCISXMLs

                        ' lintReturn is handed to the builders and later read as the number of
                        ' validation problems that trigger the report.
                        lblnCISXMLCreated = BuildCISCollection(lclsCISXMLs, vlngPKCompany, vlngPKEmployee, lintReturn, vlngAction)

                        If Not lblnCISXMLCreated Then
                            '     Stop - go no further
                            lblnError = True
                        End If
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Then
                        lclsMonthlyReturnXMLs = New clsMonthlyReturnXMLs

                        lblnCISXMLCreated = BuildCISMonthlyCollection(lclsMonthlyReturnXMLs, vlngPKCompany, lintReturn)
                        If Not lblnCISXMLCreated Then
                            '     Stop - go no further
                            lblnError = True
                        End If
                    End If
                End If

                If Not lblnError Then
                    lclsGovTalkMessage = New clsGovTalkMessage
                    rxdocGovTalk = New MSXML2.DOMDocument30Class
                    ' Order matters: Initialise creates the GovTalk root, BuildIRHeader hangs the
                    ' envelope and header under it, and the body builders attach to the returned
                    ' header element.
                    Call lclsGovTalkMessage.Initialise(robjGovTalkData, lelmGovTalk, rxdocGovTalk)

                    Call lclsIRheader.BuildIRHeader(lelmGovTalk, rxdocGovTalk, lelmIRenvelope, lelmIRHeader)

                    If gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification Then
                        Call BuildCISRequest(rxdocGovTalk, lelmIRHeader, lelmCISsubmission, lclsCISXMLs.Item(1))
                        ' The caller receives the same collection the subcontractors are built
                        ' from, but only on the verification path.
                        robjCISXMLs = lclsCISXMLs
                        Call BuildSubContractors(rxdocGovTalk, lelmCISsubmission, lclsCISXMLs, 1)

                        lstrXML = rxdocGovTalk.xml
                        ' The last two characters of the serialised text are trimmed before the
                        ' IRmark is computed over it.
                        lstrXML = Left(lstrXML, Len(lstrXML) - 2)
                        ' The mark is computed for the CISrequest namespace and written back into
                        ' the same string, so the apostrophe escaping below happens after the mark
                        ' exists.
                        Call ReturnIRMark(lstrXML, "http://www.govtalk.gov.uk/taxation/CISrequest", lstrIRMark)
                        Call AddIRMark(lstrXML, lstrIRMark)

                        lstrXML = Microsoft.VisualBasic.Replace(lstrXML, "'", "&apos;")

                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Then
                        ' Same steps as verification, but with the CISreturn body and namespace
                        ' and the first monthly-return item.
                        Call BuildMonthlyReturn(rxdocGovTalk, lelmIRHeader, lelmCISreturn, lclsMonthlyReturnXMLs.Item(1))
                        Call BuildMonthlySubCons(rxdocGovTalk, lelmCISreturn, lclsMonthlyReturnXMLs)

                        lstrXML = rxdocGovTalk.xml
                        lstrXML = Left(lstrXML, Len(lstrXML) - 2)
                        Call ReturnIRMark(lstrXML, "http://www.govtalk.gov.uk/taxation/CISreturn", lstrIRMark)
                        Call AddIRMark(lstrXML, lstrIRMark)

                        lstrXML = Microsoft.VisualBasic.Replace(lstrXML, "'", "&apos;")
                    End If

                    ' The caller's document is reloaded from the final text, so it matches the
                    ' saved file, IRmark included.
                    rxdocGovTalk.loadXML(lstrXML)
                    lstrCompanyName = vstrCompanyName
                    RemoveIllegalFileNameCharacters(lstrCompanyName)

                    ' The company name has had illegal file-name characters removed first, so it
                    ' can be used in the path.
                    lstrFBIFileName = ReturnFBIFileName(gobjGlobalData.FBIType, lstrCompanyName, vlngPKCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)

                    Dim outPutFile As New System.IO.StreamWriter(lstrFBIFileName)
                    outPutFile.WriteLine(lstrXML)
                    outPutFile.Close()

                    ' The last four characters of the XML file name are swapped for the suffix,
                    ' for example "A.XML" becomes "AEmp List XML .txt".
                    Dim outPutFileA As New System.IO.StreamWriter(Left(lstrFBIFileName, Len(lstrFBIFileName) - 4) & "Emp List XML .txt")
                    outPutFileA.WriteLine(gobjGlobalData.EmployeeList)
                    outPutFileA.Close()

                    ' The function returns True only on this path. A missing registration or a
                    ' build error leaves or sets False.
                    BuildCISXMLFile = True
                Else
                    BuildCISXMLFile = False
                End If

            Else
                ' Without an FBI registration no XML is built; a validation row is added and
                ' counted so the report runs below.
                Call InsertEOYValidation(gobjGlobalData.CurrentEmployee, vlngPKCompany, "You must enter data into FBI - Agent Setup.")
                lintReturn = lintReturn + 1
            End If

            If lintReturn > 0 Then
                ' The report runs before the validation rows are deleted, so it still sees this
                ' run's entries.
                Call RunEOYValidationReport(vlngPKCompany)
                lblnContinue = False
            Else
                If lblnError = False Then
                    ' The empty branch skips the preview prompt for verification batches of more
                    ' than 100 items.
                    If gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification And lclsCISXMLs.Count > 100 Then
                    Else
                        If gobjGlobalData.CurrentUser.HideXMLMsg = False Then
                            lstrMessage = "XML Built for " & vstrCompanyName & "." & Chr(13) & Chr(10) & "Do you wish to preview the XML File?"
                            lintCount = MsgBox(lstrMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, CStr(gobjGlobalData.CurrentVariant.ApplicationTitle))
                            If lintCount = MsgBoxResult.Yes Then      ' User chose Yes.
                                ' Process.Start opens the saved file with the program the system
                                ' associates with its type.
                                System.Diagnostics.Process.Start(lstrFBIFileName)
                            End If
                        End If
                    End If
                    lblnContinue = True
                End If
            End If
            ' Clearing the company's validation rows means the next call starts with none left
            ' over from this one.
            Call gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", vlngPKCompany)
        End If

        lfrmMDI = Nothing
        Exit Function

ErrLabel:
        With Err
            ' A source of NORSAVEL, in any case, is replaced with this function's name. Any other
            ' source is kept, and the error is raised again to the caller.
            If UCase(.Source) = "NORSAVEL" Then                 '   if the error has come from another - already handled - level,
                .Source = "modFBI.BuildCISXMLFile"  '   don't over write the source property, just pass it on
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

End Module
