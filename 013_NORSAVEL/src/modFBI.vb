' Builds the on-disk paths for filing XML documents, reads a unique ID back out of such a path,
' and assembles and writes the complete end-of-year GovTalk XML for one company. BuildXMLFile
' drives the work. It loads the company and the first FBI registration, prepares the GovTalk and
' IR headers, gathers P14 or P35 records with their totals, and builds the DOM in stages. Each
' stage adds nodes under elements created by the one before. Finally it serialises the DOM, asks
' ReturnFBIFileName for a target path (which also creates the folder), and writes the file. Both
' routines read shared state from gobjGlobalData (FBIType, EmployeeList, UniqueID,
' EndOfYearHeader), and each re-raises errors tagged with its own qualified name.
Option Explicit On
Imports NORSAVEL.modEnums
Imports NORSAVEL.clsP14XML
Partial Module modFBI

    Private Const mstr_MODULE_NAME As String = "modFBI"

    'Base64 Constants
    Private Const BASE64_CHARSET As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
    ''' <summary>
    ''' Holds the 64 six-bit patterns in ascending order, each followed by the separator. The entry
    ''' at zero-based position n starts at offset n*(BASE64_BINLEN+1) and pairs with the nth
    ''' character of BASE64_CHARSET; for example, 'C' is position 2 and maps to "000010".
    ''' </summary>
    Private Const BASE64_BINSET As String = "000000:000001:000010:000011:000100:000101:000110:000111:001000:001001:001010:001011:001100:001101:001110:001111:010000:010001:010010:010011:010100:010101:010110:010111:011000:011001:011010:011011:011100:011101:011110:011111:100000:100001:100010:100011:100100:100101:100110:100111:101000:101001:101010:101011:101100:101101:101110:101111:110000:110001:110010:110011:110100:110101:110110:110111:111000:111001:111010:111011:111100:111101:111110:111111:"
    ''' <summary>
    ''' Each binary entry is BASE64_BINLEN characters followed by this separator, so entries sit 7
    ''' characters apart.
    ''' </summary>
    Private Const BASE64_BINSEP As String = ":"
    Private Const BASE64_BINLEN As Integer = 6
    ''' <summary>
    ''' The Base64 padding character, used to fill the last quantum when the input bytes are not a
    ''' multiple of three.
    ''' </summary>
    Private Const BASE64_FEED As String = "="

    'Base16 Constants
    Private Const BASE16_CHARSET As String = "0123456789ABCDEF"
    ''' <summary>
    ''' Works like the Base64 table but with four-bit patterns and a 5-character stride. For
    ''' example, 'A' is position 10 of BASE16_CHARSET and maps to "1010".
    ''' </summary>
    Private Const BASE16_BINSET As String = "0000:0001:0010:0011:0100:0101:0110:0111:1000:1001:1010:1011:1100:1101:1110:1111:"
    Private Const BASE16_BINSEP As String = ":"
    Private Const BASE16_BINLEN As Integer = 4

    'Format/Mask Constants
    Private Const mstr_CURRENCY_FORMAT As String = "################0.00"

    ''' <summary>
    ''' Returns the application directory plus a folder prefix chosen by vlngTypeOfFile, plus a file
    ''' name built from the FBI type, an employee reference or unique ID, the company and its key.
    ''' It also ensures the target folder exists, so callers can open the returned path for writing
    ''' straight away. It returns an empty string, and creates nothing, for an unlisted FBI type or
    ''' when a per-employee type finds EmployeeList empty.
    ''' </summary>
    Public Function ReturnFBIFileName(ByVal vlngFBIType As modEnums.qgFBIType, ByVal vstrCompany As String, ByVal vlngPKCompany As Integer, _
                                        ByVal vlngTypeOfFile As modEnums.qgXMLFileType, ByVal vstrUniqueID As String) As String
        ' On any error, a Source of "NORSAVEL" is replaced with this routine's qualified name
        ' before the error is re-raised, so callers can see where it failed.
        On Error GoTo ErrLabel
        'is used to establish the FBI File Name based on its type and whether it should be stored in the XML or Response folder
        'a unique ID is required for P45 and P14 files.

        Dim strCompany As String
        Dim strEmployeeRef As String
        Dim dtmToday As Date
        Dim dirFileLocn As System.IO.DirectoryInfo
        Dim strPath As String
        Dim strFBITypePath As String
        Dim blnRemoved As Boolean
        Dim lcolCompanys As VELRERIX.clsCompanys
        Dim strActualEmployeeList As String

        dtmToday = Today
        strFBITypePath = ""

        ' Only qgXMLFile gives a bare folder. The other types end in a label and a space, so the
        ' label becomes the start of the file name inside the XML folder; for example, a Sent P35
        ' becomes "\XML\Sent P35 Acme 5.xml". An unmatched type leaves the prefix empty and the
        ' name is appended straight to the application directory.
        If vlngTypeOfFile = modEnums.qgXMLFileType.qgXMLResponseFile Then
            strFBITypePath = "\XML\Response "
        ElseIf vlngTypeOfFile = modEnums.qgXMLFileType.qgXMLFile Then
            strFBITypePath = "\XML\"
        ElseIf vlngTypeOfFile = modEnums.qgXMLFileType.qgXMLSent Then
            strFBITypePath = "\XML\Sent "
        ElseIf vlngTypeOfFile = modEnums.qgXMLFileType.qgXMLPending Then
            strFBITypePath = "\XML\Pending "
        ElseIf vlngTypeOfFile = modEnums.qgXMLFileType.qgXMLScheduled Then
            strFBITypePath = "\XML\Scheduled "
        ElseIf vlngTypeOfFile = modEnums.qgXMLFileType.qgXMLFailed Then
            strFBITypePath = "\XML\Failed "
        ElseIf vlngTypeOfFile = modEnums.qgXMLFileType.qgXMLResumed Then
            strFBITypePath = "\XML\Resumed "
        End If

        ReturnFBIFileName = ""
        strPath = ""

        blnRemoved = RemoveIllegalFileNameCharacters(vstrCompany)

        ' When CompanyClientCode is set, the company's client number replaces the name in the file
        ' name. If the company lookup fails, the passed name is kept.
        If gobjGlobalData.CompanyClientCode Then
            lcolCompanys = New VELRERIX.clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, lcolCompanys) Then
                vstrCompany = lcolCompanys.Item(1).ClientNumber
            End If
        End If
        Select Case vlngFBIType
            Case modEnums.qgFBIType.qgFBIP14Part
                ' Right(...,Len-1) drops the first character of EmployeeList, so ",E001,E002"
                ' becomes "E001,E002". GetNextStr is then given this remainder and the comma
                ' delimiter to produce the employee reference.
                If Len(gobjGlobalData.EmployeeList) > 0 Then
                    strActualEmployeeList = Right(gobjGlobalData.EmployeeList, Len(gobjGlobalData.EmployeeList) - 1)
                    strEmployeeRef = GetNextStr(strActualEmployeeList, ",")
                    ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "P45(1) " & strEmployeeRef & " " & vstrCompany & " " & vlngPKCompany & ".xml"
                End If
            Case modEnums.qgFBIType.qgFBIFullandComplete
                If Len(gobjGlobalData.EmployeeList) > 0 Then
                    strActualEmployeeList = Right(gobjGlobalData.EmployeeList, Len(gobjGlobalData.EmployeeList) - 1)
                    strEmployeeRef = GetNextStr(strActualEmployeeList, ",")
                    ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "P45(3) " & strEmployeeRef & " " & vstrCompany & " " & vlngPKCompany & ".xml"
                End If
            Case modEnums.qgFBIType.qgFBIP46
                If Len(gobjGlobalData.EmployeeList) > 0 Then
                    strActualEmployeeList = Right(gobjGlobalData.EmployeeList, Len(gobjGlobalData.EmployeeList) - 1)
                    strEmployeeRef = GetNextStr(strActualEmployeeList, ",")
                    ' The P46 variants put two spaces between the employee reference and the
                    ' company, unlike the P45 names.
                    ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "P46 " & strEmployeeRef & "  " & vstrCompany & " " & vlngPKCompany & ".xml"
                End If
            Case modEnums.qgFBIType.qgFBIP46Expat
                If Len(gobjGlobalData.EmployeeList) > 0 Then
                    strActualEmployeeList = Right(gobjGlobalData.EmployeeList, Len(gobjGlobalData.EmployeeList) - 1)
                    strEmployeeRef = GetNextStr(strActualEmployeeList, ",")
                    ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "P46Expat " & strEmployeeRef & "  " & vstrCompany & " " & vlngPKCompany & ".xml"
                End If
            Case modEnums.qgFBIType.qgFBIP46Pension
                If Len(gobjGlobalData.EmployeeList) > 0 Then
                    strActualEmployeeList = Right(gobjGlobalData.EmployeeList, Len(gobjGlobalData.EmployeeList) - 1)
                    strEmployeeRef = GetNextStr(strActualEmployeeList, ",")
                    ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "P46Pension " & strEmployeeRef & "  " & vstrCompany & " " & vlngPKCompany & ".xml"
                End If
            Case modEnums.qgFBIType.qgFBIBACS
                If Len(gobjGlobalData.EmployeeList) > 0 Then
                    strActualEmployeeList = Right(gobjGlobalData.EmployeeList, Len(gobjGlobalData.EmployeeList) - 1)
                    strEmployeeRef = GetNextStr(strActualEmployeeList, ",")
                    ' Only the BACS name carries today's date, formatted through FormatString with
                    ' "ddmmyyyy".
                    ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "WNU " & strEmployeeRef & " " & FormatString(CStr(dtmToday), "ddmmyyyy") & " " & vstrCompany & " " & vlngPKCompany & ".xml"
                End If
            Case modEnums.qgFBIType.qgFBIEOY
                ' EOY, P38A and P35 names depend only on the company and its key, so a later build
                ' for the same company and folder produces the same path. P14 and the RTI types
                ' add vstrUniqueID to tell runs apart.
                ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "EOY " & vstrCompany & " " & vlngPKCompany & ".xml"
            Case modEnums.qgFBIType.qgFBIP38A
                ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "P38A " & vstrCompany & " " & vlngPKCompany & ".xml"
            Case modEnums.qgFBIType.qgFBIP14
                ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "P14 " & vstrUniqueID & " " & vstrCompany & " " & vlngPKCompany & ".xml"
            Case modEnums.qgFBIType.qgFBIP35
                ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "P35 " & vstrCompany & " " & vlngPKCompany & ".xml"
            Case modEnums.qgFBIType.qgFBICIS
                If Len(gobjGlobalData.EmployeeList) > 0 Then
                    strActualEmployeeList = Right(gobjGlobalData.EmployeeList, Len(gobjGlobalData.EmployeeList) - 1)
                    strEmployeeRef = GetNextStr(strActualEmployeeList, ",")
                    ' The comma count covers the full EmployeeList, leading character included.
                    ' Above 100 commas, the global UniqueID is appended directly after the company
                    ' key, with no space between them.
                    If Occurances(gobjGlobalData.EmployeeList, ",") > 100 Then
                        ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "CIS Verification " & strEmployeeRef & " " & vstrCompany & " " & vlngPKCompany & gobjGlobalData.UniqueID & ".xml"
                    Else
                        ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "CIS Verification " & strEmployeeRef & " " & vstrCompany & " " & vlngPKCompany & ".xml"
                    End If
                End If
            Case modEnums.qgFBIType.qgFBICISMON
                ' This name has no space between "Monthly Return" and the company. It uses Format
                ' with the .NET pattern "ddMMyyyy" on Now, not the FormatString call used for
                ' BACS.
                ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "CIS Monthly Return" & vstrCompany & " Month " & gobjGlobalData.TaxPeriodEnd & " " & Format(Now, "ddMMyyyy") & " " & vlngPKCompany & ".xml"
            Case modEnums.qgFBIType.qgFBIRTIFPS
                ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "RTIFPS " & vstrUniqueID & " " & vstrCompany & " " & vlngPKCompany & ".xml"
            Case modEnums.qgFBIType.qgFBIRTIEPS
                ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "RTIEPS " & vstrUniqueID & " " & vstrCompany & " " & vlngPKCompany & ".xml"
            Case modEnums.qgFBIType.qgFBIRTINVR
                ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "RTINVR " & vstrUniqueID & " " & vstrCompany & " " & vlngPKCompany & ".xml"
            Case modEnums.qgFBIType.qgFBIRTIEYU
                ReturnFBIFileName = My.Application.Info.DirectoryPath & strFBITypePath & "RTIEYU " & vstrUniqueID & " " & vstrCompany & " " & vlngPKCompany & ".xml"
        End Select

        ' An empty name means no case produced a path, so the function returns "" before touching
        ' the disk.
        If Len(ReturnFBIFileName) = 0 Then Exit Function
        ' DirectoryInfo.Create builds any missing parent folders too, so a fresh install gets the
        ' whole XML subfolder created here on first use.
        strPath = GetPathFromFileSpec(ReturnFBIFileName)
        dirFileLocn = New System.IO.DirectoryInfo(strPath)
        If Not dirFileLocn.Exists Then
            dirFileLocn.Create()
        End If

        Exit Function
' Same re-tagging handler as elsewhere in this module: only a Source of "NORSAVEL" is renamed, and
' any other Source is passed through unchanged.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modFBI.ReturnFBIFileName"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Finds vstrFileType in the name and collects the characters after it up to the next space.
    ''' For "P14 ABC123 Acme 5.xml" with type "P14 ", InStr gives 1 and Right keeps 21-1-4+1 = 17
    ''' characters, "ABC123 Acme 5.xml". The loop then returns "ABC123". The type string must
    ''' include its trailing space to land on the ID. A space must follow the ID, otherwise strCh
    ''' empties and Right gets a negative length, which raises.
    ''' </summary>
    Public Function ReturnUniqueIDFromFileName(ByVal vstrFileName As String, ByVal vstrFileType As String) As String
        'function returns a unique ID if the vstrFileName contains a vstrFileType unique identifier
        On Error GoTo ErrLabel
        Dim lngXMLPos As Integer
        Dim strPos As String
        Dim strCh As String
        Dim lngLen As Integer

        ReturnUniqueIDFromFileName = ""

        strPos = InStr(vstrFileName, vstrFileType)
        strCh = Right(vstrFileName, (Len(vstrFileName) - strPos) - (Len(vstrFileType)) + 1)
        While Left(strCh, 1) <> " "
            lngLen = lngLen + 1
            ReturnUniqueIDFromFileName = ReturnUniqueIDFromFileName & Left(strCh, 1)
            strCh = Right(strCh, Len(strCh) - 1)
        End While

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modFBI.ReturnUniqueIDFromFileName"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Builds and writes the full end-of-year XML for one company and returns True only when the
    ''' file has been written. The DOM comes back through rxdocGovTalk and the header data through
    ''' robjGovTalkData. rlngP14Count is filled by BuildP14Collection. In multi-select runs,
    ''' validation errors are added to rlngValidationCount rather than reported at once.
    ''' </summary>
    Public Function BuildXMLFile(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef robjGovTalkData As clsGovTalkData, ByRef rlngP14Count As Integer, ByRef rstrFileName As String, ByVal vlngPKCompany As Integer, ByVal vstrCompanyName As String, ByVal vblnMultiSelect As Boolean, ByRef rlngValidationCount As Integer) As Boolean

        On Error GoTo ErrLabel
        'The purpose of the Function is to build the XML FIle in full
        Dim rxdocIRMarkReference As MSXML2.DOMDocument30
        Dim rxelIRMarkReference As MSXML2.IXMLDOMElement
        Dim TheDeclare As MSXML2.IXMLDOMNode
        Dim strXML As String
        Dim ctlIR_Mark As MSXML2.IXMLDOMElement


        Dim lobjGovTalk As GovGateway.clsGovTalkMessage
        Dim lobjIR_Header As clsIRheader
        Dim blnRemoved As Boolean
        Dim lobjEmployees As VELRERIX.clsEmployees
        Dim lcolContacts As VELRERIX.clsContacts
        Dim lcolCompanys As VELRERIX.clsCompanys
        Dim lcolFBIRegistrations As VELRERIX.clsFBIRegistrations
        Dim lcolP14XMLs As clsP14XMLs
        Dim lcolContact As VELRERIX.clsContacts
        Dim lobjEmployee As VELRERIX.clsEmployee
        Dim lstrCompany As String
        Dim lstrDrop As String
        Dim lblnOneFile As Boolean
        Dim lblnCurrentTaxYear As Boolean
        Dim lblnBuildP14 As Boolean
        Dim lblnComplete As Boolean
        Dim lblnMultiFile As Boolean
        Dim llngErrorCount As Integer
        Dim lintError As Integer
        Dim lstrMessage As String
        Dim lstrFileName As String
        Dim lstrUniqueID As String
        Dim lstrStartFile As String
        Dim lstrEndFile As String
        Dim lblnValidation As Boolean
        Dim lblnAlreadyDeclared As Boolean
        Dim lobjEOYHeader As clsEndOfYearHeader
        Dim lblnOK As Boolean
        Dim ldblPayrollid As Double
        Dim ldblTaxablePay As Double
        Dim ldblTaxDeducted As Double
        Dim ldblNICableEarnings As Double
        Dim ldblEEsNICs As Double
        Dim ldblERsNICs As Double
        Dim ldblStudentLoanDeductions As Double
        Dim ldblPostgraduateLoanDeductions As Double
        Dim ldblOtherAmount As Double
        Dim ldblCISAmountPaid As Double

        Dim IRHeader As MSXML2.IXMLDOMElement
        Dim rxelFirstLevel As MSXML2.IXMLDOMElement
        Dim rxelSecondLevel As MSXML2.IXMLDOMElement
        Dim rxelThirdLevel As MSXML2.IXMLDOMElement
        Dim cb As IO.StreamWriter
        Dim lstrXML As String
        Dim lintErrorCount As Integer

        rxelSecondLevel = Nothing
        rxelFirstLevel = Nothing
        rxelThirdLevel = Nothing
        IRHeader = Nothing
        lstrFileName = ""
        lcolP14XMLs = New clsP14XMLs


        lcolCompanys = New VELRERIX.clsCompanys
        ' If the company record cannot be loaded, everything below is skipped. The function then
        ' returns False, with no message, report or validation clean-up.
        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, lcolCompanys) Then

            'get the first contact as the company contact
            robjGovTalkData = New clsGovTalkData
            lobjIR_Header = New clsIRheader
            ' Lets pending UI messages run before the database work and DOM building, which can
            ' take a while.
            Application.DoEvents()

            lcolFBIRegistrations = New VELRERIX.clsFBIRegistrations
            ' Only the first FBI registration is used, and collections here are 1-based. If the
            ' select fails, the build is skipped but the validation and messaging steps below
            ' still run with BuildXMLFile False.
            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFullEntity, lcolFBIRegistrations, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgNoSort) Then
                'prepare the header that will be passed to the Governtalk function
                PrepHeader(robjGovTalkData, lcolFBIRegistrations.Item(1), gobjGlobalData.FBIType, vlngPKCompany)

                'set up the contacts collection for the employer contact
                lcolContacts = New VELRERIX.clsContacts
                ' The GovTalk contact comes from the registration's FKContact and the IR header
                ' contact from the company's FKContact. Both collections are read at Item(1), so
                ' each lookup is expected to return a record.
                lblnOK = gobjVELRERIX.TorteTecSelectEntity("Contact", lcolFBIRegistrations.Item(1).FKContact, lcolContacts)

                'set up the contacts for the contact within IRMark
                lcolContact = New VELRERIX.clsContacts
                lblnOK = gobjVELRERIX.TorteTecSelectEntity("Contact", lcolCompanys.Item(1).FKContact, lcolContact)

                'prepare the IR_Header collection
                PrepIRHeader(lobjIR_Header, lcolFBIRegistrations.Item(1), lcolContacts.Item(1), lcolContact.Item(1), vlngPKCompany, "")

                ' Both P14 filing types gather per-employee records and running totals into the
                ' ldbl variables and lintErrorCount. Other types go through BuildP35Collection,
                ' which fills the same collection with fewer totals. The totals are then passed to
                ' PrepEOYHeader and, for a part filing, to PopulateP14PartTotals.
                If gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part Or gobjGlobalData.FBIType = qgFBIType.qgFBIFullandComplete Then
                    'set up the collection of P14 records
                    lcolP14XMLs = New clsP14XMLs
                    lblnOK = BuildP14Collection(lcolP14XMLs, ldblPayrollid, ldblTaxablePay, ldblTaxDeducted, ldblNICableEarnings, rlngP14Count, ldblCISAmountPaid, ldblEEsNICs, ldblERsNICs, ldblStudentLoanDeductions, ldblPostgraduateLoanDeductions, ldblOtherAmount, lintErrorCount, vlngPKCompany)
                    ' lblnBuildP14 stops the XML from being built and, in multi-select runs with
                    ' an empty collection, triggers the zero-payments validation entry below.
                    If Not lblnOK Then
                        'gets here if preparation of the EOY Header fails
                        lblnBuildP14 = True
                    End If
                Else
                    'set up the collection of P35 records
                    lblnOK = BuildP35Collection(lcolP14XMLs, ldblPayrollid, ldblTaxDeducted, ldblNICableEarnings, vlngPKCompany)
                End If

                ' The P35 branch never sets lblnBuildP14, so for it only lblnOK decides whether to
                ' continue.
                If Not lblnBuildP14 And lblnOK Then
                    If PrepEOYHeader(gobjGlobalData.EndOfYearHeader, ldblPayrollid, ldblTaxablePay, ldblTaxDeducted, ldblNICableEarnings, rlngP14Count, ldblCISAmountPaid, lintErrorCount) Then
                        lobjGovTalk = New GovGateway.clsGovTalkMessage
                        rxdocGovTalk = New MSXML2.DOMDocument30
                        ' The order matters. Initialise creates the envelope and supplies
                        ' rxelFirstLevel, BuildIRHeader hangs the IR header under it and supplies
                        ' the lower levels, and BuildEOYHeader works under rxelSecondLevel.
                        ' rxelIRMarkReference is then passed on as the parent for the P14 nodes.
                        lobjGovTalk.Initialise(robjGovTalkData, rxelFirstLevel, rxdocGovTalk)
                        'set up and IR_Header
                        lobjIR_Header.BuildIRHeader(rxelFirstLevel, rxdocGovTalk, rxelThirdLevel, rxelSecondLevel)

                        'set up the EOY Main and subnodes
                        gobjGlobalData.EndOfYearHeader.BuildEOYHeader(rxdocGovTalk, rxelSecondLevel, rxelIRMarkReference, gobjGlobalData.FBIType)

                        ' Full and part filings both receive the individual P14 records. A part
                        ' filing also gets a totals record carrying the global UniqueID, which
                        ' ReturnFBIFileName uses for P14 names.
                        If gobjGlobalData.FBIType = qgFBIType.qgFBIFullandComplete Or gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part Then
                            'set up the P14 records
                            PopulateP14(lcolP14XMLs, rxdocGovTalk, rxelIRMarkReference, gobjGlobalData.EndOfYearHeader, gobjGlobalData.FBIType)
                        End If

                        If gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part Then
                            'add one P14 Record
                            PopulateP14PartTotals(rxdocGovTalk, rxelIRMarkReference, gobjGlobalData.EndOfYearHeader, gobjGlobalData.UniqueID, ldblPayrollid, ldblTaxablePay, ldblTaxDeducted, ldblNICableEarnings, ldblCISAmountPaid, ldblEEsNICs, ldblERsNICs, ldblStudentLoanDeductions, ldblPostgraduateLoanDeductions, ldblOtherAmount)
                        End If

                        lstrXML = rxdocGovTalk.xml
                        ' Apostrophes are escaped across the whole serialised text, after the DOM
                        ' is complete. The file gets &apos; but rxdocGovTalk, which is returned
                        ' ByRef, still holds plain apostrophes.
                        lstrXML = Replace(lstrXML, "'", "&apos;")
                        'remove illegal characters from company name before passing it to the file name
                        lstrCompany = vstrCompanyName
                        ' The cleaned name is passed on to ReturnFBIFileName, which cleans its own
                        ' copy again before building the path.
                        RemoveIllegalFileNameCharacters(lstrCompany)
                        ' qgXMLFile places the file directly in the XML folder. For a P14 part
                        ' filing with an empty EmployeeList the path is "", and StreamWriter then
                        ' throws an ArgumentException that the handler re-raises.
                        lstrFileName = ReturnFBIFileName(gobjGlobalData.FBIType, lstrCompany, vlngPKCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)
                        ' StreamWriter overwrites any existing file at this path with UTF-8 text.
                        ' WriteLine adds a trailing newline after the XML.
                        cb = New System.IO.StreamWriter(lstrFileName)
                        cb.WriteLine(lstrXML)

                        cb.Close()
                        BuildXMLFile = True
                    Else
                        'entering here implies the collection to populate the EOY594 section is empty
                        BuildXMLFile = False
                    End If

                Else
                    'entering here implies the collection to populate the EOY594 section is empty
                    BuildXMLFile = False
                End If

            End If

            'determine whether to display the number of errors or the beginning of the filename.
            If vblnMultiSelect Then
                ' In multi-select runs nothing is shown per company. A failed P14 build with no
                ' records is logged as one validation error against a blank employee record, and
                ' every error is counted for the caller.
                If lblnBuildP14 And lcolP14XMLs.Count = 0 Then
                    lintErrorCount = lintErrorCount + 1
                    lobjEmployee = New VELRERIX.clsEmployee
                    InsertEOYValidation(lobjEmployee, vlngPKCompany, "payments made to IR are zero.")
                End If
                lblnOK = True
            Else
                ' In a single-company run, any validation errors produce the report instead of the
                ' preview prompt. The preview is offered only when the file was built and the user
                ' has not chosen to hide this message. Process.Start opens the file with the
                ' application associated with .xml.
                If lintErrorCount > 0 Then
                    RunEOYValidationReport(vlngPKCompany)
                    lblnOK = False
                Else
                    If Not gobjGlobalData.CurrentUser.HideXMLMsg AndAlso BuildXMLFile Then
                        lstrMessage = "XML Built for " & vstrCompanyName & "." & vbNewLine & "Do you wish to preview the XML File?"
                        lintError = MsgBox(lstrMessage, vbYesNo + vbQuestion, gobjGlobalData.CurrentVariant.ApplicationTitle)
                        If lintError = vbYes Then
                            'to preview the created XML file
                            Process.Start(lstrFileName)
                        End If
                    End If
                    lblnOK = True
                End If
            End If

            ' Multi-select keeps the EOYValidation rows and passes the count back for later
            ' reporting. A single run deletes the company's rows here, after
            ' RunEOYValidationReport has already used them, so the report must stay before this
            ' delete.
            If vblnMultiSelect Then
                If lintErrorCount > 0 Then
                    rlngValidationCount = rlngValidationCount + lintErrorCount
                End If
            Else
                gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", vlngPKCompany)
            End If

        End If

        Exit Function

' Failures anywhere in the build, including file writing, come through this handler and are
' re-raised to the caller rather than returning False.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modFBI.BuildXMLFile"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
