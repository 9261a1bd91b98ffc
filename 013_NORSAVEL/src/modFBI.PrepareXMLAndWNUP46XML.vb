' Builds GovTalk XML submission files for in-year employee movements (WNU, P46 and expatriate P46)
' and checks a company's tax setup before a report runs. The three file builders share one path:
' load the company, the first FBI registration and two contacts, fill the header data, build a
' record collection that also counts validation errors, then create the document through the
' GovGateway message class, add header, manifest, company and per-employee elements, and write the
' XML plus an employee list text file. The P46 builders also compute an IRmark, insert it and
' reload the document, which they hand back by reference. After a build, a non-zero error count
' runs the validation report instead of offering a preview, and the company's EOYValidation rows
' are then deleted.
Imports MSXML2
Imports System.IO
Imports VELRERIX

Partial Module modFBI


    ''' <summary>
    ''' Checks that a company has both a tax district and a tax reference before a report runs. The
    ''' result is True only when the company row is found and both are present; a missing company
    ''' gives False with no message. How a failure is reported depends on vlngCompanyCount.
    ''' </summary>
    Public Function PrepareXML(ByVal vlngCurrentCompany As Integer, ByVal vlngCompanyCount As Integer) As Boolean

        ' Any runtime error jumps to ErrLabel and is raised again, so callers get an exception
        ' rather than a False result.
        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim blnTaxDistrictAndRef As Boolean
        Dim objCompany As clsCompanys
        Dim objTaxDistrict As clsTaxDistricts
        Dim strValMsg As String
        Dim objValLine As clsEmployee

        ' Stays False when the company lookup fails, since nothing else in the function runs then.
        PrepareXML = False

        objCompany = New clsCompanys
        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngCurrentCompany, objCompany) Then

            ' Set optimistically; the checks below reset it to False when the district or
            ' reference is missing.
            PrepareXML = True

            blnTaxDistrictAndRef = False

            'Get Tax District
            objTaxDistrict = New clsTaxDistricts
            ' The district is looked up through the company's FKTaxDistrict; a failed lookup
            ' counts the same as a district with an empty name.
            If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", _
                                                objCompany.Item(1).FKTaxDistrict, _
                                                objTaxDistrict) Then
                ' The flag is raised when the district record is missing or its name is empty.
                If objTaxDistrict.Item(1).TaxDistrict = "" Then
                    blnTaxDistrictAndRef = True
                End If
            Else
                blnTaxDistrictAndRef = True
            End If

            ' Either missing piece fails the check. For example a district named "North" with an
            ' empty TaxRef still fails, because Len("") is 0.
            If blnTaxDistrictAndRef = True Or Len(objCompany.Item(1).TaxRef) = 0 Then

                strValMsg = "You must enter a Tax District and Tax Reference to run this report."
                ' With more than one company the message is stored against this company through
                ' InsertEOYValidation instead of being shown; a count of one, zero or less takes
                ' the on-screen branch.
                If vlngCompanyCount > 1 Then
                    'Multi Company so write error message to database
                    objValLine = New clsEmployee
                    ' A new empty clsEmployee is passed, so the stored validation row is tied to
                    ' the company rather than to any employee.
                    Call InsertEOYValidation(objValLine, _
                                             vlngCurrentCompany, _
                                             strValMsg)
                    PrepareXML = False
                Else
                    'Single Company so write error message on screen
                    Call DisplayValidationMessage(strValMsg)
                    ' CompanyTab is set to 1 before LoadCompanyFrm so the company form can use it;
                    ' it is put back to 0 once this block ends.
                    gobjGlobalData.CompanyTab = 1
                    PrepareXML = False
                    'Load Company Screen and clear the error message
                    Call LoadCompanyFrm()
                End If

            End If

            ' Runs on every path where the company was found, pass or fail, so CompanyTab is
            ' always left at 0 on return.
            gobjGlobalData.CompanyTab = 0

        End If

        Exit Function

' Errors whose Source is "NORSAVEL" in any letter case get this procedure's name as their source;
' errors from other components keep their own source. The error is then raised again to the
' caller.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modFBI.PrepareXML"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds one company's WNU XML file, writes an employee list file beside it, then either runs
    ''' the validation report or offers to open the XML. vlngPKEmployee is only passed on to
    ''' BuildWNUCollection.
    ''' </summary>
    Public Function BuildWNUXML(ByVal vlngPKCompany As Integer, _
                                ByVal vlngPKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim lngRecordCount As Integer
        Dim lngErrorRecordCount As Integer
        Dim lngPKWNU As Integer
        Dim blnOK As Boolean
        Dim objContact As clsContacts
        Dim objCompany As clsCompanys
        Dim objFBIReg As clsFBIRegistrations
        Dim objSubContact As clsContacts
        Dim objWNUs As clsWNUs
        Dim intAnswer As Integer
        Dim objGTMessage As GovGateway.clsGovTalkMessage
        Dim objGTData As clsGovTalkData

        Dim objIRheader As clsIRheader

        Dim rstrFileName As String
        Dim strTitle As String
        Dim strMsg As String
        Dim strCoName As String
        Dim strXMl As String

        Dim xdocGovTalk As DOMDocument30

        Dim xeleRoot As IXMLDOMElement = Nothing
        Dim xeleIRSubmission As IXMLDOMElement
        Dim xeleGovTalkDetails As IXMLDOMElement
        Dim xeleInYearMovements As IXMLDOMElement = Nothing
        Dim xeleKeys As IXMLDOMElement
        Dim xeleKey As IXMLDOMElement
        Dim xeleEvent As IXMLDOMElement
        Dim xeleTransactionID As IXMLDOMElement
        Dim xeleCorrelationID As IXMLDOMElement
        Dim xeleResponseEndPoint As IXMLDOMElement
        Dim xelePeriod As IXMLDOMElement
        Dim xeleSender As IXMLDOMElement
        Dim xeleExceptions As IXMLDOMelement
        Dim xeleException As IXMLDOMelement
        Dim xeleErrorType As IXMLDOMelement
        Dim xeleErrorMessage As IXMLDOMelement
        Dim xdocError As DOMDocument30
        Dim xeleErrorRoot As IXMLDOMElement
        Dim RptFileName As String

        Dim strFilePOSource As String
        Dim strFilePODest As String

        Dim swtStreamWriter As StreamWriter

        Dim sTaxYr As String

        Dim srtSWEmployeeList As StreamWriter

        Dim lngMsgBoxSelection As Integer

        BuildWNUXML = False

        ' An empty file name is the later signal that no file was written, which picks the silent
        ' branch after the build.
        rstrFileName = ""

        ' Starts empty so the preview message has a value even when no company name was read.
        strCoName = ""

        objCompany = New clsCompanys

        ' When the company row is not found, nothing is built, no report runs and no EOYValidation
        ' rows are deleted.
        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, objCompany) Then

            objGTData = New clsGovTalkData
            objIRheader = New clsIRheader

            ' Lets the UI process pending window messages before the database and XML work starts.
            Application.DoEvents()

            ' All registration records are selected, but only Item(1) is used, so the first
            ' registration drives the header and the authorising contact.
            objFBIReg = New clsFBIRegistrations
            ' need to check if we have authorised contact
            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.All, objFBIReg) Then

                ' PrepHeader fills objGTData from the registration, the current FBIType and the
                ' company key; Initialise later reads it to create the GovTalk envelope.
                Call modFBI.PrepHeader(objGTData, objFBIReg.Item(1), gobjGlobalData.FBIType, vlngPKCompany)

                objContact = New clsContacts
                ' The registration's contact and the company's own contact become the two contact
                ' arguments of PrepIRHeader; the lookup results held in blnOK are overwritten
                ' before they are read.
                blnOK = gobjVELRERIX.TorteTecSelectEntity("Contact", _
                                                         objFBIReg.Item(1).FKContact, _
                                                         objContact)

                objSubContact = New clsContacts
                blnOK = gobjVELRERIX.TorteTecSelectEntity("Contact", _
                                                           objCompany.Item(1).FKContact, _
                                                           objSubContact)


                ' PrepIRHeader fills objIRheader, which BuildHeader and BuildManifest use below;
                ' the last argument is passed empty.
                Call PrepIRHeader(objIRheader, objFBIReg.Item(1), objContact.Item(1), objSubContact.Item(1), vlngPKCompany, "")

                'Set all cached GovTalk errors to zero
                lngErrorRecordCount = 0

                objWNUs = New clsWNUs

                ' BuildWNUCollection gets the error and record counters, which are read after it
                ' returns. When it returns False no document or file is produced, so rstrFileName
                ' stays empty.
                If Modfbi.BuildWNUCollection(objWNUs, lngErrorRecordCount, vlngPKCompany, vlngPKEmployee, lngRecordCount) Then

                    objGTMessage = New GovGateway.clsGovTalkMessage
                    ' A fresh document is created for each run, so no elements from an earlier
                    ' build carry over.
                    xdocGovTalk = New DOMDocument30Class

                    ' generates a blank xml
                    objGTMessage.Initialise(objGTData, xeleRoot, xdocGovTalk)

                    ' The calls must run in this order: Initialise supplies xeleRoot, BuildHeader
                    ' hangs the submission and details elements under it, BuildManifest needs
                    ' xeleIRSubmission, and the company step supplies xeleInYearMovements for the
                    ' employee records.
                    objIRheader.BuildHeader(xeleRoot, xdocGovTalk, xeleIRSubmission, xeleGovTalkDetails)

                    objIRheader.BuildManifest(xdocGovTalk, xeleIRSubmission)

                    Modfbi.BuildWNUCompany(xdocGovTalk, xeleGovTalkDetails, objCompany.Item(1), xeleInYearMovements)

                    ' Adds the record count and one block per WNU under the in-year movements
                    ' element.
                    BuildWNU(xdocGovTalk, xeleInYearMovements, xeleGovTalkDetails, objWNUs, lngRecordCount)

                    strXMl = xdocGovTalk.xml

                    ' Apostrophes become &apos; only in the written string; the document object
                    ' itself is unchanged.
                    strXMl = Replace(strXMl, "'", "&apos;")

                    strCoName = objCompany.Item(1).CompanyName

                    ' The cleaned name is used both for the file name and in the preview prompt,
                    ' so the prompt may show a name that differs from the stored one.
                    Call RemoveIllegalFileNameCharacters(strCoName)

                    ' The path is built from the FBI type, cleaned company name, company key, the
                    ' XML file type and the session's UniqueID.
                    rstrFileName = ReturnFBIFileName(gobjGlobalData.FBIType, strCoName, _
                                                     vlngPKCompany, qgXMLFileType.qgXMLFile, _
                                                     gobjGlobalData.UniqueID)

                    ' StreamWriter with a path overwrites any existing file and writes UTF-8;
                    ' WriteLine adds a line break after the XML.
                    swtStreamWriter = New StreamWriter(rstrFileName)
                    swtStreamWriter.WriteLine(strXMl)
                    swtStreamWriter.Close()

                    ' The companion name drops the last four characters and appends the suffix, so
                    ' "Co1.xml" becomes "Co1Emp List XML .txt"; this assumes a four-character
                    ' extension.
                    srtSWEmployeeList = New StreamWriter(Left(rstrFileName, Len(rstrFileName) - 4) + "Emp List XML .txt")
                    srtSWEmployeeList.WriteLine(gobjGlobalData.EmployeeList)
                    srtSWEmployeeList.Close()

                End If

            End If

            ' The validation report replaces the preview whenever the collection build logged
            ' errors for this company. A build that wrote no file takes neither the report nor
            ' the preview.
            If lngErrorRecordCount > 0 Then
                ' The report runs before the EOYValidation rows are deleted below, so it can read
                ' the errors logged by the collection build.
                RunEOYValidationReport(vlngPKCompany)
                blnOK = False
            ElseIf rstrFileName = "" Then
                ' Reached when the collection build, the registration lookup or the company data
                ' gave no file, so neither report nor preview appears.
                blnOK = False
            Else

                ' Users with HideXMLMsg set see neither the preview prompt nor the confirmation
                ' message.
                If gobjGlobalData.CurrentUser.HideXMLMsg = False Then
                    strMsg = "XML Built for " & strCoName & "." & vbNewLine
                    strMsg = strMsg + _
                             "Do you wish to preview the XML File?"

                    lngMsgBoxSelection = MsgBox(strMsg, MsgBoxStyle.YesNo + _
                                                MsgBoxStyle.Question, _
                                                gobjGlobalData.CurrentVariant.ApplicationTitle)
                    ' Process.Start opens the file with whatever program the shell associates with
                    ' its extension.
                    If lngMsgBoxSelection = vbYes Then
                        Process.Start(rstrFileName)
                    Else
                        Call DisplayInformationMessage("WNU XML Built.")
                    End If

                End If

                blnOK = True

            End If

            ' Runs after either branch, so validation rows logged for this company never outlive
            ' one build attempt.
            gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", _
                                                 "Company", _
                                                 vlngPKCompany)
        End If

        Exit Function
' Same source rewrite and re-raise as in PrepareXML, with this procedure's name.
ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modFBI.BuildWNUXML"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds one company's expatriate P46 XML, adds the IRmark, writes the file and employee list,
    ''' and handles the report or preview as the WNU build does. The caller's document and GovTalk
    ''' data references are replaced with the new objects; the result is set from blnOK at the end.
    ''' </summary>
    Public Function BuildP46ExPatXML(ByRef rxdocGovTalk As DOMDocument30, _
                                    ByRef robjGovTalkData As clsGovTalkData, _
                                    ByRef rstrFileName As String, _
                                    ByVal vlngPKCompany As Integer, _
                                    ByVal vstrCompanyName As String, _
                                    ByVal vlngPKEmployee As Integer, _
                                    ByVal vblnEPM6Scheme As Boolean, _
                                    ByVal vblnSLoan As Boolean, _
                                    ByVal vstrStatement As String, _
                                    ByVal vblnEUCommonWealthCitizen As Boolean, _
                                    ByVal vdatStartDate As Date) As Boolean

        On Error GoTo ErrLabel

        Dim lngRecordCount As Integer

        Dim lngErrorRecordCount As Integer
        Dim lngPKP46 As Integer
        Dim blnOK As Boolean
        Dim objContact As clsContacts
        Dim objCompany As clsCompanys
        Dim objFBIReg As clsFBIRegistrations
        Dim objSubContact As clsContacts
        Dim objP46Class As clsP46Expats
        Dim intAnswer As Integer
        Dim objGTMessage As GovGateway.clsGovTalkMessage
        Dim objGTData As clsGovTalkData
        Dim objIRheader As clsIRheader

        Dim strFileName As String
        Dim strTitle As String
        Dim strMsg As String
        Dim strCoName As String
        Dim strXMl As String
        Dim strIRMark As String
        Dim strStudentLoan As String
        Dim strTaxYear As String
        Dim strPostGraduateLoan, strChargeableEvent As String

        Dim xeleRoot As IXMLDOMElement = Nothing
        Dim xeleIRSubmission As IXMLDOMElement
        Dim xeleGovTalkDetails As IXMLDOMElement
        Dim xeleInYearMovements As IXMLDOMElement = Nothing
        Dim xeleKeys As IXMLDOMElement
        Dim xeleKey As IXMLDOMElement
        Dim xeleEvent As IXMLDOMElement
        Dim xeleTransactionID As IXMLDOMElement
        Dim xeleCorrelationID As IXMLDOMElement
        Dim xeleResponseEndPoint As IXMLDOMElement
        Dim xelePeriod As IXMLDOMElement
        Dim xeleSender As IXMLDOMElement
        Dim xeleExceptions As IXMLDOMelement
        Dim xeleException As IXMLDOMelement
        Dim xeleErrorType As IXMLDOMelement
        Dim xeleErrorMessage As IXMLDOMelement
        Dim xdocError As DOMDocument30
        Dim xeleErrorRoot As IXMLDOMElement

        Dim strFilePOSource As String
        Dim strFilePODest As String


        Dim swtStreamWriter As StreamWriter

        Dim sTaxYr As String

        Dim srtExcludedP46s As StreamWriter
        Dim lngMsgBoxSelection As Integer

        Dim srtSWEmployeeList As StreamWriter

        strIRMark = ""
        strTaxYear = ""
        strFileName = ""

        objCompany = New clsCompanys
        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, objCompany) Then

            ' The caller's GovTalk data object is replaced here, so the caller sees the header
            ' data prepared for this build.
            robjGovTalkData = New clsGovTalkData

            objIRheader = New clsIRheader

            Application.DoEvents()

            objFBIReg = New clsFBIRegistrations
            ' need to check if we have authorised contact
            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.All, objFBIReg) Then

                ' Same header and contact preparation as the WNU build, filling the by-reference
                ' GovTalk data instead of a local one.
                Call Modfbi.PrepHeader(robjGovTalkData, _
                                       objFBIReg.Item(1), _
                                       gobjGlobalData.FBIType, vlngPKCompany)

                objContact = New clsContacts
                blnOK = gobjVELRERIX.TorteTecSelectEntity("Contact", _
                                                         objFBIReg.Item(1).FKContact, _
                                                         objContact)

                objSubContact = New clsContacts
                blnOK = gobjVELRERIX.TorteTecSelectEntity("Contact", _
                                                           objCompany.Item(1).FKContact, _
                                                           objSubContact)

                Call PrepIRHeader(objIRheader, objFBIReg.Item(1), objContact.Item(1), objSubContact.Item(1), vlngPKCompany, "")

                'Set all cached GovTalk errors to zero
                lngErrorRecordCount = 0

                ' BuildP46ExPatCollection receives the scheme, loan, statement, citizenship and
                ' start-date choices, and its error count decides between report and preview
                ' below.
                objP46Class = New clsP46Expats

                ' this sets error count - which uses at the end to stop the build process

                If BuildP46ExPatCollection(objP46Class, lngErrorRecordCount, _
                                           vlngPKCompany, vlngPKEmployee, _
                                           vblnEPM6Scheme, vblnSLoan, _
                                           vstrStatement, vblnEUCommonWealthCitizen, vdatStartDate) Then

                    objGTMessage = New GovGateway.clsGovTalkMessage
                    ' The caller's document reference now points at this new document, which after
                    ' reloading below holds the IRmarked XML.
                    rxdocGovTalk = New DOMDocument30Class


                    objGTMessage.Initialise(robjGovTalkData, xeleRoot, rxdocGovTalk)

                    objIRheader.BuildHeader(xeleRoot, rxdocGovTalk, xeleIRSubmission, xeleGovTalkDetails)

                    objIRheader.BuildManifest(rxdocGovTalk, xeleIRSubmission)

                    ' BuildInYearCompany supplies the in-year movements element that BuildP46ExPat
                    ' fills with the expatriate records.
                    BuildInYearCompany(rxdocGovTalk, xeleGovTalkDetails, objCompany.Item(1), xeleInYearMovements)

                    Call BuildP46ExPat(rxdocGovTalk, xeleInYearMovements, xeleGovTalkDetails, objP46Class)

                    strXMl = rxdocGovTalk.xml

                    strXMl = Replace(strXMl, "'", "&apos;")

                    ' The name passed in, not the stored company name, is cleaned and used for the
                    ' file name.
                    strCoName = vstrCompanyName

                    Call RemoveIllegalFileNameCharacters(strCoName)

                    ' Serialised again from the document so the IRmark is computed over the XML
                    ' without the apostrophe replacement.
                    strXMl = rxdocGovTalk.xml

                    ' Drops the final two characters, the line break after the serialised root
                    ' element, so the mark and the file end at the closing tag.
                    strXMl = Left(strXMl, Len(strXMl) - 2)

                    ' ReturnIRMark computes the mark from the string and the given namespace into
                    ' strIRMark; AddIRMark then places it in strXMl.
                    ReturnIRMark(strXMl, "http://www.govtalk.gov.uk/taxation/PAYE/MOV/09-10/1", strIRMark)

                    AddIRMark(strXMl, strIRMark)

                    ' Apostrophes are replaced only after the mark has been computed and inserted.
                    strXMl = Replace(strXMl, "'", "&apos;")

                    'this is just to strip out the newline after the irmark
                    Call rxdocGovTalk.loadXML(strXMl)

                    ' Built only after the IRmark step, so an error there leaves strFileName
                    ' empty.
                    strFileName = ReturnFBIFileName(gobjGlobalData.FBIType, strCoName, _
                                                    vlngPKCompany, qgXMLFileType.qgXMLFile, _
                                                    gobjGlobalData.UniqueID)

                    ' The file holds the marked string, matching what was reloaded into
                    ' rxdocGovTalk.
                    swtStreamWriter = New StreamWriter(strFileName)
                    swtStreamWriter.WriteLine(strXMl)
                    swtStreamWriter.Close()

                    srtSWEmployeeList = New StreamWriter(Left(strFileName, Len(strFileName) - 4) + "Emp List XML .txt")
                    srtSWEmployeeList.WriteLine(gobjGlobalData.EmployeeList)
                    srtSWEmployeeList.Close()


                End If

            End If

            ' Same decision as the WNU build, except a No answer shows no confirmation message.
            If lngErrorRecordCount > 0 Then
                RunEOYValidationReport(vlngPKCompany)
                blnOK = False
            ElseIf strFileName = "" Then
                blnOK = False
            Else

                If gobjGlobalData.CurrentUser.HideXMLMsg = False Then

                    strMsg = "XML Built for " & vstrCompanyName & "." & vbNewLine
                    strMsg = strMsg + _
                             "Do you wish to preview the XML File?"

                    lngMsgBoxSelection = MsgBox(strMsg, MsgBoxStyle.YesNo + _
                                                MsgBoxStyle.Question, _
                                                gobjGlobalData.CurrentVariant.ApplicationTitle)
                    If lngMsgBoxSelection = vbYes Then
                        Process.Start(strFileName)
                    End If
                End If

                blnOK = True

            End If

            ' Deletion follows the report, so the report can still read this company's logged
            ' errors.
            gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", _
                                                 "Company", _
                                                 vlngPKCompany)
        End If

        ' Every path that raises no error reaches this line, including a missing company or a
        ' failed validation. The result is True only when a file was written without errors.
        BuildP46ExPatXML = blnOK

        ' The error handler below sets no result; the error is raised again to the caller.
        Exit Function
ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modFBI.BuildP46ExPatXML"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Builds one company's P46 XML with IRmark the same way as the expatriate build. When
    ''' vblnJoinDateWhere is True the report, preview and EOYValidation deletion are all skipped,
    ''' and the result is True once the collection was built. Otherwise the result is False when
    ''' errors were counted and True when none were.
    ''' </summary>
    Public Function BuildP46XML(ByRef rxdocGovTalk As DOMDocument30, _
                               ByRef robjGovTalkData As clsGovTalkData, _
                               ByRef rstrFileName As String, _
                               ByVal vlngPKCompany As Integer, _
                               ByVal vstrCompanyName As String, _
                               ByVal vlngPKEmployee As Integer, _
                               ByVal vlngP46Class As Integer, _
                               ByVal vblnSLoan As Boolean, _
                               ByVal vblnJoinDateWhere As Boolean) As Boolean

        On Error GoTo ErrLabel

        Dim lngRecordCount As Integer

        Dim lngErrorRecordCount As Integer
        Dim lngPKP46 As Integer
        Dim blnOK As Boolean
        Dim objContact As clsContacts
        Dim objCompany As clsCompanys
        Dim objFBIReg As clsFBIRegistrations
        Dim objSubContact As clsContacts
        Dim objP46Class As clsP46s
        Dim intAnswer As Integer
        Dim objGTMessage As GovGateway.clsGovTalkMessage
        Dim objGTData As clsGovTalkData
        Dim objIRheader As clsIRheader

        Dim strFileName As String
        Dim strTitle As String
        Dim strMsg As String

        Dim strCoName As String
        Dim strXMl As String
        Dim strIRMark As String

        Dim strStudentLoan As String
        Dim strTaxYear As String
        Dim strPostGraduateLoan, strChargeableEvent As String

        Dim xeleRoot As IXMLDOMElement = Nothing
        Dim xeleIRSubmission As IXMLDOMElement
        Dim xeleGovTalkDetails As IXMLDOMElement
        Dim xeleInYearMovements As IXMLDOMElement = Nothing
        Dim xeleKeys As IXMLDOMElement
        Dim xeleKey As IXMLDOMElement
        Dim xeleEvent As IXMLDOMElement
        Dim xeleTransactionID As IXMLDOMElement
        Dim xeleCorrelationID As IXMLDOMElement
        Dim xeleResponseEndPoint As IXMLDOMElement
        Dim xelePeriod As IXMLDOMElement
        Dim xeleSender As IXMLDOMElement
        Dim xeleExceptions As IXMLDOMelement
        Dim xeleException As IXMLDOMelement
        Dim xeleErrorType As IXMLDOMelement
        Dim xeleErrorMessage As IXMLDOMelement
        Dim xdocError As DOMDocument30
        Dim xeleErrorRoot As IXMLDOMElement


        Dim swtStreamWriter As StreamWriter
        Dim sTaxYr As String
        Dim srtExcludedP46s As StreamWriter
        Dim lngMsgBoxSelection As Integer

        Dim srtSWEmployeeList As StreamWriter

        strIRMark = ""
        strTaxYear = ""
        strFileName = ""

        objCompany = New clsCompanys
        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, objCompany) Then

            robjGovTalkData = New clsGovTalkData

            objIRheader = New clsIRheader

            Application.DoEvents()

            objFBIReg = New clsFBIRegistrations
            ' need to check if we have authorised contact
            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.All, objFBIReg) Then

                Call Modfbi.PrepHeader(robjGovTalkData, _
                                       objFBIReg.Item(1), _
                                       gobjGlobalData.FBIType, vlngPKCompany)

                objContact = New clsContacts
                ' Both contact lookups run, but their outcomes do not change the flow; Item(1) of
                ' each collection is passed on regardless.
                If gobjVELRERIX.TorteTecSelectEntity("Contact", _
                                                         objFBIReg.Item(1).FKContact, _
                                                         objContact) Then
                End If

                objSubContact = New clsContacts
                If gobjVELRERIX.TorteTecSelectEntity("Contact", _
                                                           objCompany.Item(1).FKContact, _
                                                           objSubContact) Then
                End If


                Call PrepIRHeader(objIRheader, objFBIReg.Item(1), objContact.Item(1), objSubContact.Item(1), vlngPKCompany, "")

                'Set all cached GovTalk errors to zero
                lngErrorRecordCount = 0

                ' BuildP46Collection gets the P46 class, loan flag and join-date flag, and sets
                ' the error count read below.
                objP46Class = New clsP46s

                ' this sets error count - which uses at the end to stop the build process

                If BuildP46Collection(objP46Class, lngErrorRecordCount, _
                                           vlngPKCompany, vlngPKEmployee, _
                                           vlngP46Class, vblnSLoan, vblnJoinDateWhere) Then

                    ' Set as soon as the collection is built; with vblnJoinDateWhere True this
                    ' value is the function's result.
                    BuildP46XML = True

                    objGTMessage = New GovGateway.clsGovTalkMessage
                    rxdocGovTalk = New DOMDocument30Class


                    objGTMessage.Initialise(robjGovTalkData, xeleRoot, rxdocGovTalk)

                    objIRheader.BuildHeader(xeleRoot, rxdocGovTalk, xeleIRSubmission, xeleGovTalkDetails)

                    objIRheader.BuildManifest(rxdocGovTalk, xeleIRSubmission)

                    BuildInYearCompany(rxdocGovTalk, xeleGovTalkDetails, objCompany.Item(1), xeleInYearMovements)

                    ' BuildP46 adds the P46 records under the in-year movements element from
                    ' BuildInYearCompany.
                    Call BuildP46(rxdocGovTalk, xeleInYearMovements, xeleGovTalkDetails, objP46Class)

                    strXMl = rxdocGovTalk.xml

                    strXMl = Replace(strXMl, "'", "&apos;")

                    strCoName = vstrCompanyName

                    Call RemoveIllegalFileNameCharacters(strCoName)

                    strXMl = rxdocGovTalk.xml

                    ' Removes the trailing line break before the IRmark is computed, as in the
                    ' expatriate build.
                    strXMl = Left(strXMl, Len(strXMl) - 2)


                    ' The mark is computed and inserted before apostrophes are replaced, matching
                    ' the expatriate build.
                    ReturnIRMark(strXMl, "http://www.govtalk.gov.uk/taxation/PAYE/MOV/09-10/1", strIRMark)

                    AddIRMark(strXMl, strIRMark)

                    strXMl = Replace(strXMl, "'", "&apos;")
                    'this is just to strip out the newline after the irmark
                    Call rxdocGovTalk.loadXML(strXMl)

                    strFileName = ReturnFBIFileName(gobjGlobalData.FBIType, strCoName, _
                                                    vlngPKCompany, qgXMLFileType.qgXMLFile, _
                                                    gobjGlobalData.UniqueID)

                    swtStreamWriter = New StreamWriter(strFileName)
                    swtStreamWriter.WriteLine(strXMl)
                    swtStreamWriter.Close()

                    srtSWEmployeeList = New StreamWriter(Left(strFileName, Len(strFileName) - 4) + "Emp List XML .txt")
                    srtSWEmployeeList.WriteLine(gobjGlobalData.EmployeeList)
                    srtSWEmployeeList.Close()

                End If

            End If
            ' Only runs without the join-date option; with it, no report, no prompt and no cleanup
            ' happen here.
            If vblnJoinDateWhere = False Then
                ' With no counted errors the result is True even if the registration lookup failed
                ' and no file was written.
                If lngErrorRecordCount > 0 Then
                    RunEOYValidationReport(vlngPKCompany)
                    BuildP46XML = False
                Else

                    If gobjGlobalData.CurrentUser.HideXMLMsg = False Then

                        strMsg = "XML Built for " & vstrCompanyName & "." & vbNewLine
                        strMsg = strMsg + _
                                 "Do you wish to preview the XML File?"

                        lngMsgBoxSelection = MsgBox(strMsg, MsgBoxStyle.YesNo + _
                                                    MsgBoxStyle.Question, _
                                                    gobjGlobalData.CurrentVariant.ApplicationTitle)
                        If lngMsgBoxSelection = vbYes Then
                            Process.Start(strFileName)
                        End If
                    End If

                    BuildP46XML = True

                End If

                ' Sits inside the join-date check, so runs with vblnJoinDateWhere True keep this
                ' company's EOYValidation rows.
                gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", _
                                                     "Company", _
                                                     vlngPKCompany)
            End If

        End If

        Exit Function
ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modFBI.BuildP46XML"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds the record count and one element group per WNU to the in-year movements element. The
    ''' result is True when every step succeeds; any error is raised again to the caller.
    ''' </summary>
    Public Function BuildWNU(ByRef rxdocGovTalk As DOMDocument30, _
                               ByRef rxeleInYearMovements As IXMLDOMElement, _
                               ByRef rxeleIRenvelope As IXMLDOMElement, _
                               ByRef rcolWNUs As clsWNUs, _
                               ByVal vlngRecordCount As Integer) As Boolean

        Const PROCEDURE_NAME As String = "BuildWNU"

        On Error GoTo ErrLabel
        Dim xeleRecordCount As IXMLDOMElement
        Dim xeleWNU As IXMLDOMElement = Nothing
        Dim xeleP46Data As IXMLDOMElement = Nothing
        Dim xtexRecordCount As IXMLDOMText = Nothing

        Dim lngIndex As Integer
        Dim lngCount As Integer
        Dim objWNU As clsWNU

        'Add the Record Count element to the Xml SubmitionData Container
        xeleRecordCount = rxdocGovTalk.createElement("RecordCount")
        ' createTextNode takes a string, so the count is converted, for example 3 becomes "3".
        xtexRecordCount = rxdocGovTalk.createTextNode(vlngRecordCount)
        xeleRecordCount.appendChild(xtexRecordCount)
        ' The count goes after anything the company step already added and before every employee
        ' entry.
        rxeleInYearMovements.appendChild(xeleRecordCount)

        ' The collection is 1-based; with zero items only the RecordCount element is written.
        For lngIndex = 1 To rcolWNUs.Count
            objWNU = New clsWNU
            ' The new object is replaced at once by the collection item, so BuildWNUEmployee works
            ' on the stored record.
            objWNU = rcolWNUs.Item(lngIndex)

            ' Each WNU's elements are appended under the same in-year movements element, in
            ' collection order.
            BuildWNUEmployee(rxdocGovTalk, _
                               rxeleInYearMovements, _
                               objWNU)
        Next

        BuildWNU = True

        Exit Function

ErrLabel:
        With Err
            ' Unlike the other handlers, the source is compared exactly with the assembly name, so
            ' a differently cased source keeps its original value.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modFBI." & PROCEDURE_NAME

            'Raise generated error back to calling application
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


End Module
