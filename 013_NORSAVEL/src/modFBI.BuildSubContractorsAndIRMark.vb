' Builds and fingerprints GovTalk XML messages for subcontractor requests. BuildSubContractors
' appends one Subcontractor element per record, at most 100 per call when there are more than 100
' records, and then a closing Declaration to a request element in an MSXML document. ReturnIRMark
' canonicalises the message Body without its IRmark element and returns a Base64 SHA-1 digest.
' AddIRMark splices that value into the serialised text between the IRmark start tag and the
' closing tag that precedes Sender. BuildXMLTemplates writes three envelope templates into the xml
' folder beside the application, and every function returns True on success and otherwise
' re-raises the error.
Option Strict Off
Option Explicit On

Imports MSXML2
Imports BRASAVEL.modEnums
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports NORMEVEX

Partial Module modFBI

    ''' <summary>
    ''' Appends Subcontractor elements for records from vintStartIndex onward to rxeleCISRequest,
    ''' then one Declaration. Nodes are created from rxdocGovTalk so they belong to the same
    ''' document. The function never returns False: success gives True and any error is re-raised.
    ''' With more than 100 records, each call covers one window of at most 100, so covering all of
    ''' them takes repeated calls with advancing start indexes, each adding its own Declaration.
    ''' </summary>
    Public Function BuildSubContractors(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleCISRequest As MSXML2.IXMLDOMElement, ByRef rcolCISXMLs As clsCISXMLs, vintStartIndex As Integer) As Boolean

        ' Last index to process, inclusive; set below from the collection size and the 100-record
        ' window.
        Dim lngMaxNo As Integer
        Dim lngThisLoopNo As Integer
        ' Record for the current loop pass, taken from rcolCISXMLs by index.
        Dim lclsCISXML As clsCISXML

        Dim lstrSubcontractorAddressLine1 As String
        Dim lstrSubcontractorAddressLine2 As String
        Dim lstrSubcontractorAddressLine3 As String
        Dim lstrSubcontractorAddressLine4 As String

        ' These element and text variables are declared once and reused for every subcontractor,
        ' so a variable keeps the previous record's node until this pass reassigns it.
        Dim lxeleSubContractor As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleAction As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleType As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleFore1 As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleFore2 As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleSur As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleTradingName As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleCRN As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleNINO As MSXML2.IXMLDOMElement = Nothing
        Dim lxelePartnership As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleUTR As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleUTRPartnership As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleName As MSXML2.IXMLDOMElement = Nothing
        Dim lxelePartnerName As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleWorksRef As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleAddress As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleLine1 As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleLine2 As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleLine3 As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleLine4 As MSXML2.IXMLDOMElement = Nothing
        Dim lxelePostcode As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleTelephone As MSXML2.IXMLDOMElement = Nothing
        Dim lxeleDeclaration As MSXML2.IXMLDOMElement = Nothing

        Dim lxtxtAction As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtType As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtFore1 As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtFore2 As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtSur As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtTradingName As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtCRN As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtNINO As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtUTR As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtUTRPartnership As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtName As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtWorksRef As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtLine1 As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtLine2 As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtLine3 As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtLine4 As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtPostcode As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtTelephone As MSXML2.IXMLDOMText = Nothing
        Dim lxtxtDeclaration As MSXML2.IXMLDOMText = Nothing

        'Initialise to see if this fixes the non releasing of handles.
        lxeleSubContractor = Nothing
        lxeleAction = Nothing
        lxeleType = Nothing
        lxeleFore1 = Nothing
        lxeleFore2 = Nothing
        lxeleSur = Nothing
        lxeleTradingName = Nothing
        lxeleCRN = Nothing
        lxeleNINO = Nothing
        lxelePartnership = Nothing
        lxeleUTR = Nothing
        lxeleUTRPartnership = Nothing
        lxeleName = Nothing
        lxelePartnerName = Nothing
        lxeleWorksRef = Nothing
        lxeleAddress = Nothing
        lxeleLine1 = Nothing
        lxeleLine2 = Nothing
        lxeleLine3 = Nothing
        lxeleLine4 = Nothing
        lxelePostcode = Nothing
        lxeleTelephone = Nothing
        lxeleDeclaration = Nothing

        lxtxtAction = Nothing
        lxtxtType = Nothing
        lxtxtFore1 = Nothing
        lxtxtFore2 = Nothing
        lxtxtSur = Nothing
        lxtxtTradingName = Nothing
        lxtxtCRN = Nothing
        lxtxtNINO = Nothing
        lxtxtUTR = Nothing
        lxtxtUTRPartnership = Nothing
        lxtxtName = Nothing
        lxtxtWorksRef = Nothing
        lxtxtLine1 = Nothing
        lxtxtLine2 = Nothing
        lxtxtLine3 = Nothing
        lxtxtLine4 = Nothing
        lxtxtPostcode = Nothing
        lxtxtTelephone = Nothing
        lxtxtDeclaration = Nothing

        ' Any failure after this point jumps to the handler, which re-raises rather than returning
        ' False.
        On Error GoTo BuildSubContractors_Error

        ' With 100 records or fewer, every record from the start index to the last is processed.
        ' With more, at most 100 are processed from vintStartIndex. Example: Count 250 and start 1
        ' gives 249 >= 100, so the last index is 100. Start 201 gives 49, so the last index is 250
        ' and 50 records are written.
        If Not (rcolCISXMLs.Count > 100) Then ' no nore than 100 subcontactors per occurence of scheme
            lngMaxNo = rcolCISXMLs.Count
        Else
            ' vintStartIndex + 99 gives an inclusive range of exactly 100 indexes.
            If rcolCISXMLs.Count - vintStartIndex >= 100 Then
                lngMaxNo = vintStartIndex + 99
            Else
                lngMaxNo = rcolCISXMLs.Count
            End If
        End If

        ' Bounds are inclusive; if vintStartIndex is above lngMaxNo the body never runs and only
        ' the Declaration is added.
        For lngThisLoopNo = vintStartIndex To lngMaxNo

            lclsCISXML = New clsCISXML

            ' The collection is indexed directly, so vintStartIndex must be valid in the
            ' collection's own index numbering.
            lclsCISXML = rcolCISXMLs(lngThisLoopNo)

            ' First phase: create every element and text node this record needs. The second phase
            ' below attaches them in output order.
            lxeleSubContractor = rxdocGovTalk.createElement("Subcontractor")

            ' Any action other than verify is written as match.
            lxeleAction = rxdocGovTalk.createElement("Action")
            If lclsCISXML.ActionIndictator = qgAction.qgActionVerify Then
                lxtxtAction = rxdocGovTalk.createTextNode("verify")
            Else
                lxtxtAction = rxdocGovTalk.createTextNode("match")
            End If

            lxeleType = rxdocGovTalk.createElement("Type")
            ' Only these five business types produce a Type text node.
            Select Case lclsCISXML.BusinessType
                Case qgBusinessType.qgBusinessTypeCompany
                    lxtxtType = rxdocGovTalk.createTextNode("company")
                Case qgBusinessType.qgBusinessTypePartnership
                    lxtxtType = rxdocGovTalk.createTextNode("partnership")
                Case qgBusinessType.qgBusinessTypeSoleTrader
                    lxtxtType = rxdocGovTalk.createTextNode("soletrader")
                Case qgBusinessType.qgBusinessTypeTrust
                    lxtxtType = rxdocGovTalk.createTextNode("trust")
                Case qgBusinessType.qgBusinessTypeLimitedCompany
                    lxtxtType = rxdocGovTalk.createTextNode("limitedcompany")
            End Select

            ' An empty trading name means the subcontractor is written as a personal Name, with
            ' optional forenames and a Sur element, instead of a TradingName.
            If Len(lclsCISXML.TradingName) = 0 Then
                lxeleName = rxdocGovTalk.createElement("Name")
                ' Each forename gets its own Fore element, so two, one or none may appear.
                If Len(lclsCISXML.Forename1) > 0 Then
                    lxeleFore1 = rxdocGovTalk.createElement("Fore")
                    lxtxtFore1 = rxdocGovTalk.createTextNode(lclsCISXML.Forename1)
                End If
                If Len(lclsCISXML.Forename2) > 0 Then
                    lxeleFore2 = rxdocGovTalk.createElement("Fore")
                    lxtxtFore2 = rxdocGovTalk.createTextNode(lclsCISXML.Forename2)
                End If
                ' Sur is created in this branch even when Surname is empty.
                lxeleSur = rxdocGovTalk.createElement("Sur")
                lxtxtSur = rxdocGovTalk.createTextNode(lclsCISXML.Surname)
            Else
                lxeleTradingName = rxdocGovTalk.createElement("TradingName")
                lxtxtTradingName = rxdocGovTalk.createTextNode(lclsCISXML.TradingName)
            End If

            ' WorksRef is written only when a works number is present.
            If Len(lclsCISXML.WorksNo) <> 0 Then
                lxeleWorksRef = rxdocGovTalk.createElement("WorksRef")
                lxtxtWorksRef = rxdocGovTalk.createTextNode(lclsCISXML.WorksNo)
            End If

            ' The UTR is numeric here; zero or less counts as absent, and CStr gives its decimal
            ' text.
            If lclsCISXML.SubContractorUTR > 0 Then
                lxeleUTR = rxdocGovTalk.createElement("UTR")
                lxtxtUTR = rxdocGovTalk.createTextNode(CStr(lclsCISXML.SubContractorUTR))
            End If

            ' The company registration number and the NINO are each optional and written as plain
            ' text.
            If Len(lclsCISXML.CompanyReg) > 0 Then
                lxeleCRN = rxdocGovTalk.createElement("CRN")
                lxtxtCRN = rxdocGovTalk.createTextNode(lclsCISXML.CompanyReg)
            End If

            If Len(lclsCISXML.NINO) > 0 Then
                lxeleNINO = rxdocGovTalk.createElement("NINO")
                lxtxtNINO = rxdocGovTalk.createTextNode(lclsCISXML.NINO)
            End If

            ' The Partnership block appears only for the partnership type. It nests the
            ' partnership's own UTR and partner name, separate from the subcontractor's UTR above.
            If lclsCISXML.BusinessType = qgBusinessType.qgBusinessTypePartnership Then
                lxelePartnership = rxdocGovTalk.createElement("Partnership")
                If lclsCISXML.PartnershipUTR > 0 Then
                    lxeleUTRPartnership = rxdocGovTalk.createElement("UTR")
                    lxtxtUTRPartnership = rxdocGovTalk.createTextNode(CStr(lclsCISXML.PartnershipUTR))
                End If
                If Len(lclsCISXML.PartnerName) > 0 Then
                    lxelePartnerName = rxdocGovTalk.createElement("Name")
                    lxtxtName = rxdocGovTalk.createTextNode(lclsCISXML.PartnerName)
                End If
            End If

            ' Summing the five lengths tests whether at least one address part is non-empty; only
            ' then is an Address element created.
            If (Len(lclsCISXML.SubcontractorAddressLine1) _
                + Len(lclsCISXML.SubcontractorAddressLine2) _
                + Len(lclsCISXML.SubcontractorAddressLine3) _
                + Len(lclsCISXML.SubcontractorAddressLine4) _
                + Len(lclsCISXML.SubcontractorPostcode)) > 0 Then

                lxeleAddress = rxdocGovTalk.createElement("Address")

                ' Each non-empty line becomes its own Line element, so empty lines leave no gap in
                ' the sequence.
                If Len(lclsCISXML.SubcontractorAddressLine1) > 0 Then
                    lxeleLine1 = rxdocGovTalk.createElement("Line")
                    lstrSubcontractorAddressLine1 = lclsCISXML.SubcontractorAddressLine1
                    lstrSubcontractorAddressLine1 = Replace(lstrSubcontractorAddressLine1, "&", "&amp;")
                    lstrSubcontractorAddressLine1 = Replace(lstrSubcontractorAddressLine1, "'", "&apos;")
                    lstrSubcontractorAddressLine1 = Replace(lstrSubcontractorAddressLine1, "''", "&quot;")
                    lstrSubcontractorAddressLine1 = Replace(lstrSubcontractorAddressLine1, "<", "&lt;")
                    lstrSubcontractorAddressLine1 = Replace(lstrSubcontractorAddressLine1, ">", "&gt;")
                    lxtxtLine1 = rxdocGovTalk.createTextNode(lclsCISXML.SubcontractorAddressLine1)
                End If
                If Len(lclsCISXML.SubcontractorAddressLine2) > 0 Then
                    lxeleLine2 = rxdocGovTalk.createElement("Line")
                    lstrSubcontractorAddressLine2 = lclsCISXML.SubcontractorAddressLine2
                    lstrSubcontractorAddressLine2 = Replace(lstrSubcontractorAddressLine2, "&", "&amp;")
                    lstrSubcontractorAddressLine2 = Replace(lstrSubcontractorAddressLine2, "'", "&apos;")
                    lstrSubcontractorAddressLine2 = Replace(lstrSubcontractorAddressLine2, "''", "&quot;")
                    lstrSubcontractorAddressLine2 = Replace(lstrSubcontractorAddressLine2, "<", "&lt;")
                    lstrSubcontractorAddressLine2 = Replace(lstrSubcontractorAddressLine2, ">", "&gt;")
                    lxtxtLine2 = rxdocGovTalk.createTextNode(lclsCISXML.SubcontractorAddressLine2)
                End If
                If Len(lclsCISXML.SubcontractorAddressLine3) > 0 Then
                    lxeleLine3 = rxdocGovTalk.createElement("Line")
                    lstrSubcontractorAddressLine3 = lclsCISXML.SubcontractorAddressLine3
                    lstrSubcontractorAddressLine3 = Replace(lstrSubcontractorAddressLine3, "&", "&amp;")
                    lstrSubcontractorAddressLine3 = Replace(lstrSubcontractorAddressLine3, "'", "&apos;")
                    lstrSubcontractorAddressLine3 = Replace(lstrSubcontractorAddressLine3, "''", "&quot;")
                    lstrSubcontractorAddressLine3 = Replace(lstrSubcontractorAddressLine3, "<", "&lt;")
                    lstrSubcontractorAddressLine3 = Replace(lstrSubcontractorAddressLine3, ">", "&gt;")
                    lxtxtLine3 = rxdocGovTalk.createTextNode(lclsCISXML.SubcontractorAddressLine3)
                End If
                If Len(lclsCISXML.SubcontractorAddressLine4) > 0 Then
                    lxeleLine4 = rxdocGovTalk.createElement("Line")
                    lstrSubcontractorAddressLine4 = lclsCISXML.SubcontractorAddressLine4
                    lstrSubcontractorAddressLine4 = Replace(lstrSubcontractorAddressLine4, "&", "&amp;")
                    lstrSubcontractorAddressLine4 = Replace(lstrSubcontractorAddressLine4, "'", "&apos;")
                    lstrSubcontractorAddressLine4 = Replace(lstrSubcontractorAddressLine4, "''", "&quot;")
                    lstrSubcontractorAddressLine4 = Replace(lstrSubcontractorAddressLine4, "<", "&lt;")
                    lstrSubcontractorAddressLine4 = Replace(lstrSubcontractorAddressLine4, ">", "&gt;")
                    lxtxtLine4 = rxdocGovTalk.createTextNode(lclsCISXML.SubcontractorAddressLine4)
                End If
                ' The postcode goes under Address as PostCode, after the lines.
                If Len(lclsCISXML.SubcontractorPostcode) > 0 Then
                    lxelePostcode = rxdocGovTalk.createElement("PostCode")
                    lxtxtPostcode = rxdocGovTalk.createTextNode(lclsCISXML.SubcontractorPostcode)
                End If

            End If

            ' Telephone is optional and comes from the contact number.
            If Len(lclsCISXML.ContactNumber) > 0 Then
                lxeleTelephone = rxdocGovTalk.createElement("Telephone")
                lxtxtTelephone = rxdocGovTalk.createTextNode(lclsCISXML.ContactNumber)
            End If

            ' commit to doc

            rxeleCISRequest.appendChild(lxeleSubContractor)

            ' Second phase: the order of these appends fixes the child order in the output:
            ' Action, Type, Name or TradingName, WorksRef, UTR, CRN, NINO, Partnership, Address,
            ' Telephone. The Subcontractor is already attached to the request, so children added
            ' now appear in the document directly.
            lxeleAction.appendChild(lxtxtAction)
            lxeleSubContractor.appendChild(lxeleAction)

            lxeleType.appendChild(lxtxtType)
            lxeleSubContractor.appendChild(lxeleType)

            ' Each condition in this phase must match its creation condition exactly. Otherwise an
            ' append would use Nothing, or a node left over from an earlier record.
            If Len(lclsCISXML.TradingName) = 0 Then
                lxeleSubContractor.appendChild(lxeleName)
                If Len(lclsCISXML.Forename1) > 0 Then
                    lxeleFore1.appendChild(lxtxtFore1)
                    lxeleName.appendChild(lxeleFore1)
                End If
                If Len(lclsCISXML.Forename2) > 0 Then
                    lxeleFore2.appendChild(lxtxtFore2)
                    lxeleName.appendChild(lxeleFore2)
                End If
                lxeleSur.appendChild(lxtxtSur)
                lxeleName.appendChild(lxeleSur)
            Else
                lxeleTradingName.appendChild(lxtxtTradingName)
                lxeleSubContractor.appendChild(lxeleTradingName)
            End If

            If Len(lclsCISXML.WorksNo) <> 0 Then
                lxeleWorksRef.appendChild(lxtxtWorksRef)
                lxeleSubContractor.appendChild(lxeleWorksRef)
            End If

            If lclsCISXML.SubContractorUTR > 0 Then
                lxeleUTR.appendChild(lxtxtUTR)
                lxeleSubContractor.appendChild(lxeleUTR)
            End If

            If Len(lclsCISXML.CompanyReg) > 0 Then
                lxeleCRN.appendChild(lxtxtCRN)
                lxeleSubContractor.appendChild(lxeleCRN)
            End If

            ' Uses <> 0 where creation used > 0; for a string length the two tests agree.
            If Len(lclsCISXML.NINO) <> 0 Then
                lxeleNINO.appendChild(lxtxtNINO)
                lxeleSubContractor.appendChild(lxeleNINO)
            End If


            ' Inside Partnership the name is appended before the UTR, the reverse of the creation
            ' order, and the append order is what the output shows.
            If lclsCISXML.BusinessType = qgBusinessType.qgBusinessTypePartnership Then
                lxeleSubContractor.appendChild(lxelePartnership)
                If Len(lclsCISXML.PartnerName) > 0 Then
                    lxelePartnerName.appendChild(lxtxtName)
                    lxelePartnership.appendChild(lxelePartnerName)
                End If
                If lclsCISXML.PartnershipUTR > 0 Then
                    lxeleUTRPartnership.appendChild(lxtxtUTRPartnership)
                    lxelePartnership.appendChild(lxeleUTRPartnership)
                End If
            End If

            ' Same non-empty-address test as the creation phase, so lxeleAddress exists whenever
            ' it is appended here.
            With lclsCISXML
                If (Len(.SubcontractorAddressLine1) _
                    + Len(lclsCISXML.SubcontractorAddressLine2) _
                    + Len(lclsCISXML.SubcontractorAddressLine3) _
                    + Len(lclsCISXML.SubcontractorAddressLine4) _
                    + Len(lclsCISXML.SubcontractorPostcode)) > 0 Then

                    lxeleSubContractor.appendChild(lxeleAddress)
                    If Len(.SubcontractorAddressLine1) > 0 Then
                        lxeleLine1.appendChild(lxtxtLine1)
                        lxeleAddress.appendChild(lxeleLine1)
                    End If
                    If Len(.SubcontractorAddressLine2) > 0 Then
                        lxeleLine2.appendChild(lxtxtLine2)
                        lxeleAddress.appendChild(lxeleLine2)
                    End If
                    If Len(.SubcontractorAddressLine3) > 0 Then
                        lxeleLine3.appendChild(lxtxtLine3)
                        lxeleAddress.appendChild(lxeleLine3)
                    End If
                    If Len(.SubcontractorAddressLine4) > 0 Then
                        lxeleLine4.appendChild(lxtxtLine4)
                        lxeleAddress.appendChild(lxeleLine4)
                    End If
                    If Len(.SubcontractorPostcode) > 0 Then
                        lxelePostcode.appendChild(lxtxtPostcode)
                        lxeleAddress.appendChild(lxelePostcode)
                    End If
                End If
            End With

            If Len(lclsCISXML.ContactNumber) > 0 Then
                lxeleTelephone.appendChild(lxtxtTelephone)
                lxeleSubContractor.appendChild(lxeleTelephone)
            End If

        Next lngThisLoopNo

        ' The Declaration is added once per call, after all subcontractors in the window, always
        ' with the text yes.
        lxeleDeclaration = rxdocGovTalk.createElement("Declaration")
        lxtxtDeclaration = rxdocGovTalk.createTextNode("yes")
        lxeleDeclaration.appendChild(lxtxtDeclaration)
        rxeleCISRequest.appendChild(lxeleDeclaration)


        ' Set only after the loop and the Declaration both succeed.
        BuildSubContractors = True
        Exit Function

BuildSubContractors_Error:

        ' The error keeps its number and description. Only a Source equal to this assembly's name
        ' is replaced by the qualified function name, so errors from other components keep their
        ' own source.
        With Err

            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.BuildSubContractors"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Splices a Base64 IRmark value into serialised XML by string position, without a parser. Both
    ''' "&lt;IRmark Type=" and "&lt;/IRmark&gt;&lt;Sender&gt;" must be present, with nothing between
    ''' the closing tag and Sender. rstrXML is replaced in place.
    ''' </summary>
    Function AddIRMark(ByRef rstrXML As String, ByVal vstrBase64IRMark As String) As Boolean

        Dim lintCharPos1 As Integer
        Dim lintCharPos2 As Integer

        Dim lstrTempXML As String


        On Error GoTo AddIRMark_Error

        ' InStr is 1-based and finds the first occurrence of each marker.
        lintCharPos1 = InStr(rstrXML, "<IRmark Type=")
        lintCharPos2 = InStr(rstrXML, "</IRmark><Sender>")
        ' Len("<IRmark Type=") is 13, so Left keeps everything through index pos1 + 22: the start
        ' marker plus 10 further characters. The attribute value with its quotes and the closing >
        ' must therefore be exactly 10 characters. Right keeps everything from the closing tag
        ' onward; with a length of 100 and the closing tag at 60 it takes 41 characters. Any old
        ' value between the two parts is dropped.
        lstrTempXML = Left(rstrXML, lintCharPos1 + Len("<IRmark Type=") + 9) _
                    & vstrBase64IRMark _
                    & Right(rstrXML, Len(rstrXML) - lintCharPos2 + 1)

        rstrXML = lstrTempXML

        AddIRMark = True

        Exit Function

' Same re-raise pattern as the other functions, tagged with AddIRMark's name.
AddIRMark_Error:

        With Err

            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.AddIRMark"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Computes the IRmark for vstrXML and returns it through rstrBase64IRMark. The value is the
    ''' Base64 SHA-1 of the canonicalised GovTalk Body with any IRmark element removed.
    ''' vstrNamespace must be the namespace of that IRmark element, because it is bound to the tax
    ''' prefix used to find it.
    ''' </summary>
    Function ReturnIRMark(ByVal vstrXML As String, ByVal vstrNamespace As String, ByRef rstrBase64IRMark As String) As Boolean

        Dim lxdocXMLDoc As XmlDocument = New XmlDocument
        Dim lxdocXMLDoc2 As XmlDocument
        Dim lxdocC14NDoc As XmlDsigC14NTransform

        Dim larbytHash() As Byte
        Dim lxndeBody As XmlNode
        Dim lxndeIRMark As XmlNode

        Dim lxnmeMyManager As XmlNamespaceManager
        Dim lclsASCIIEncoding As ASCIIEncoding
        Dim lbytHashData() As Byte
        Dim lobjStream As Stream
        Dim lobjSha1 As SHA1
        Dim lstrNewXML As String
        Dim lstrXMLFile As String

        On Error GoTo ReturnIRMark_Error

        lxdocXMLDoc2 = New XmlDocument
        ' Whitespace is preserved so that the canonical form, and therefore the hash, reflects the
        ' text exactly as supplied.
        lxdocXMLDoc2.PreserveWhitespace = True
        lxdocXMLDoc2.LoadXml(vstrXML)
        ' A copy of the input is saved to the xml folder under the application directory before
        ' hashing; if the save fails, the error is raised through the handler.
        lstrXMLFile = My.Application.Info.DirectoryPath & "\xml\pre IRMarm.xml"
        lxdocXMLDoc2.Save(lstrXMLFile)
        lxnmeMyManager = New XmlNamespaceManager(lxdocXMLDoc2.NameTable)
        lxnmeMyManager.AddNamespace("tax", vstrNamespace)
        lxnmeMyManager.AddNamespace("env", "http://www.govtalk.gov.uk/CM/envelope")
        ' If the envelope has no Body in the GovTalk envelope namespace, lxndeBody is Nothing and
        ' the OuterXml access below raises.
        lxndeBody = lxdocXMLDoc2.SelectSingleNode("//env:Body", lxnmeMyManager)

        lxdocXMLDoc = New XmlDocument
        lxdocXMLDoc.PreserveWhitespace = True
        ' The Body is loaded into a separate document so the IRmark can be removed, and the Body
        ' canonicalised on its own, without altering lxdocXMLDoc2.
        lxdocXMLDoc.LoadXml(lxndeBody.OuterXml)
        lxndeIRMark = lxdocXMLDoc.SelectSingleNode("//tax:IRmark", lxnmeMyManager)
        ' Only the first IRmark found is removed; a body without one is hashed as it is.
        If Not lxndeIRMark Is Nothing Then
            lxndeIRMark.ParentNode.RemoveChild(lxndeIRMark)
        End If

        ' XmlDsigC14NTransform applies inclusive canonical XML without comments, giving a byte
        ' form that does not depend on attribute order or quoting style.
        lxdocC14NDoc = New XmlDsigC14NTransform

        lxdocC14NDoc.LoadInput(lxdocXMLDoc)

        lobjStream = lxdocC14NDoc.GetOutput(GetType(Stream))

        ' ReDim with upper bound Length allocates Length + 1 bytes, so one zero byte follows the
        ' canonical output; the Substring below removes the character it decodes to.
        ReDim larbytHash(lobjStream.Length)

        lobjStream.Read(larbytHash, 0, lobjStream.Length)

        lclsASCIIEncoding = New ASCIIEncoding
        lstrNewXML = Encoding.UTF8.GetString(larbytHash)
        ' Canonicalisation writes carriage returns in text as &#xD;. Removing that reference and
        ' turning CRLF and lone CR into LF leaves only LF line ends in the hashed text.
        lstrNewXML = lstrNewXML.Replace("&#xD;", "")
        lstrNewXML = lstrNewXML.Replace(vbCrLf, vbLf)
        lstrNewXML = lstrNewXML.Replace(vbCr, vbLf)
        ' Drops the last character, which comes from the extra zero byte. Example: 500 ASCII
        ' canonical bytes give a 501-byte array and a 501-character string, and 500 characters
        ' remain.
        lstrNewXML = lstrNewXML.Substring(0, lstrNewXML.Length - 1)
        larbytHash = Encoding.UTF8.GetBytes(lstrNewXML)

        lobjSha1 = SHA1.Create()

        ' SHA-1 yields 20 bytes, so the Base64 result is always 28 characters.
        lbytHashData = lobjSha1.ComputeHash(larbytHash)

        rstrBase64IRMark = Convert.ToBase64String(lbytHashData)

        ReturnIRMark = True

        Exit Function

' Same re-raise pattern, tagged with ReturnIRMark's name.
ReturnIRMark_Error:

        With Err

            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.ReturnIRMark"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Writes three GovTalk envelope templates to the xml folder under the application directory,
    ''' reusing one MSXML document. Each loadXML replaces the previous content before the matching
    ''' save. Errors go through the handler; otherwise the function returns True.
    ''' </summary>
    Public Function BuildXMLTemplates() As Boolean

        Dim lxmldocGovtalk As MSXML2.DOMDocument30 = Nothing
        Dim lstrGovTalkMessage As String
        Dim lstrEndOfYearRequest As String
        Dim lstrTempCurrentBodyXML As String

        On Error GoTo BuildXMLTemplates_Error

        lxmldocGovtalk = New MSXML2.DOMDocument30Class

        ' Polling template: the header elements are present but mostly empty, GatewayTest is 0,
        ' and Body is empty.
        lstrGovTalkMessage = _
                "<?xml version='1.0'?><GovTalkMessage xmlns='http://www.govtalk.gov.uk/CM/envelope'>" _
                & "<EnvelopeVersion>2.0</EnvelopeVersion>" _
                  & "<Header><MessageDetails><Class/><Qualifier/><Function/><CorrelationID/><ResponseEndPoint /><Transformation/><GatewayTest>0</GatewayTest><GatewayTimestamp/></MessageDetails>" _
                  & "<SenderDetails><IDAuthentication><SenderID/><Authentication><Method/><Role></Role><Value></Value></Authentication></IDAuthentication><EmailAddress></EmailAddress></SenderDetails>" _
                  & "</Header>" _
                & "<GovTalkDetails><Keys/><TargetDetails><Organisation>IR</Organisation></TargetDetails></GovTalkDetails>" _
                & "<Body></Body>" _
                & "</GovTalkMessage>"

        lxmldocGovtalk.loadXML(lstrGovTalkMessage)
        lxmldocGovtalk.save(My.Application.Info.DirectoryPath & "\xml\WorkingSubmissionPoll.xml")

        'Added new delete request to base folder for implementation of CIS Easter sucessful deletes.
        lstrEndOfYearRequest = _
            "<?xml version='1.0'?>" & vbCrLf _
            & "<GovTalkMessage xmlns='http://www.govtalk.gov.uk/CM/envelope'>" _
                & "<EnvelopeVersion>2.0</EnvelopeVersion>" _
                        & "<Header>" _
                        & "<MessageDetails><Class>IR-PAYE-EOY</Class><Qualifier>request</Qualifier>" _
                        & "<Function>delete</Function><CorrelationID>DE176052294D4EFF81CEEC7706CD8B9</CorrelationID><ResponseEndPoint></ResponseEndPoint>" _
                        & "<Transformation>XML</Transformation><GatewayTest>0</GatewayTest><GatewayTimestamp/></MessageDetails>" _
                        & "<SenderDetails><IDAuthentication>" _
                        & "<SenderID>Administrator</SenderID><Authentication><Method>clear</Method><Role></Role><Value>password</Value></Authentication></IDAuthentication></SenderDetails>" _
                        & "</Header>" _
                        & "<GovTalkDetails>" _
                        & "<Keys>" _
                        & "<Key Type='TaxOfficeNo'>123</Key>" _
                        & "<Key Type='EmployerRef'>P20</Key>" _
                        & "</Keys>" _
                        & "<TargetDetails><Organisation>IR</Organisation></TargetDetails></GovTalkDetails>" _
                        & "<Body></Body>" _
                & "</GovTalkMessage>"

        ' Saved as WorkingDeleteRequest.XML. This template carries Class IR-PAYE-EOY, Function
        ' delete and two Key elements.
        lxmldocGovtalk.loadXML(lstrEndOfYearRequest)
        lxmldocGovtalk.save(My.Application.Info.DirectoryPath & "\xml\WorkingDeleteRequest.XML")

        'Create a new submissionXML empty declaration and save as submission.xml so that alerts will have the structure to work off if first opened from there.
        lstrTempCurrentBodyXML = _
            "<?xml version='1.0'?>" _
                & "<GovTalkMessage xmlns='http://www.govtalk.gov.uk/CM/envelope'>" _
                & "<EnvelopeVersion>2.0</EnvelopeVersion>" _
                & "<Header>" _
                & "<MessageDetails>" _
                & "<Class>IR-PAYE-EOY</Class>" _
                & "<Qualifier>request</Qualifier>" _
                & "<Function>submit</Function>" _
                & "<TransactionID></TransactionID>" _
                & "<AuditID></AuditID>" _
                & "<CorrelationID></CorrelationID>" _
                & "<ResponseEndPoint></ResponseEndPoint>" _
                & "<Transformation>XML</Transformation>" _
                & "<GatewayTest>0</GatewayTest>" _
                & "<GatewayTimestamp></GatewayTimestamp>" _
                & "</MessageDetails>" _
                & "<SenderDetails>" _
                & "<IDAuthentication>" _
                & "<SenderID>0150</SenderID>" _
                & "<Authentication>" _
                & "<Method>clear</Method>" _
                & "<Role></Role>" _
                & "<Value>PLACEHOLDER_PASSWORD</Value>" _
                & "</Authentication>" _
                & "</IDAuthentication>" _
                & "<X509Certificate/>" _
                & "<EmailAddress></EmailAddress>" _
                & "</SenderDetails>" _
                & "</Header>" _
                & "<GovTalkDetails>" _
                & "<Keys>" _
                & "<Key Type='TaxOfficeNumber'>123</Key>" _
                & "<Key Type='TaxOfficeReference'>MG100</Key>" _
                & "</Keys>" _
                & "<TargetDetails><Organisation>IR</Organisation></TargetDetails>" _
                & "<ChannelRouting>" _
                & "<Channel>" _
                & "<URI>url://www.decisionsoft.com</URI>" _
                & "<Product>X-Tract</Product>" _
                & "<Version>v1.1</Version>" _
                & "</Channel>" _
                & "<ID Type='name'>ID 23623 ADG/D</ID>" _
                & "<Timestamp>2000-12-25T23:59:59.999-00:00</Timestamp>" _
                & "</ChannelRouting>" _
                & "</GovTalkDetails>" _
                & "<Body>" _
                & "<banana xmlns='http://yello'><junkbody>Content</junkbody></banana>" _
                & "</Body>" _
                & "</GovTalkMessage>"

        ' Submission template with Function submit, empty TransactionID, AuditID and
        ' CorrelationID, an empty X509Certificate element, and a Body holding one element in its
        ' own namespace. It is saved as Submission.XML, replacing any existing file.
        lxmldocGovtalk.loadXML(lstrTempCurrentBodyXML)
        lxmldocGovtalk.save(My.Application.Info.DirectoryPath & "\xml\Submission.XML")

        ' Reached only when all three saves complete without raising.
        BuildXMLTemplates = True

        Exit Function

BuildXMLTemplates_Error:

        ' Same re-raise pattern, tagged with BuildXMLTemplates' name.
        With Err

            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.BuildXMLTemplates"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

End Module
