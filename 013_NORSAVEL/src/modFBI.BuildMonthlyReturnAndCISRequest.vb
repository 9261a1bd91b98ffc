' Builds parts of a GovTalk XML document with MSXML, always using the caller's DOMDocument30 so
' that every new node belongs to the same document as the envelope it is attached to.
' BuildMonthlyReturn and BuildCISRequest each attach a root element (CISreturn or CISrequest) to
' the passed envelope, holding a Contractor element with UTR and AOref. They hand that root back
' through a ByRef argument. BuildMonthlySubCons appends to the same kind of CISreturn element, so
' its parent must be built first: one Subcontractor element per collection item (or a single
' NilReturn), then a Declarations block. Each function returns True on success and otherwise
' re-raises the error, naming itself as Source when the source was this assembly.
Imports MSXML2

Partial Module modFBI

#Region "Build GovTalk" 'ASPI-6375 : Adding this region for Monthly return RTI

    ''' <summary>
    ''' Creates CISreturn, attaches it to rxeleIRenvelope and returns it through rxeleMonthlyReturn,
    ''' so the caller can add subcontractors and declarations to it. The resulting tree is
    ''' CISreturn/Contractor holding UTR and then AOref.
    ''' </summary>
    Public Function BuildMonthlyReturn(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                       ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, _
                                       ByRef rxeleMonthlyReturn As MSXML2.IXMLDOMElement, _
                                       ByVal vobjMonthlyReturnXML As clsMonthlyReturnXML) As Boolean

        Dim xeleContractor As MSXML2.IXMLDOMElement = Nothing
        Dim xeleUTR As MSXML2.IXMLDOMElement = Nothing
        Dim xeleAO As MSXML2.IXMLDOMElement
        Dim xtextUTR As MSXML2.IXMLDOMText = Nothing
        Dim xtextAOref As MSXML2.IXMLDOMText

        xeleAO = Nothing
        xtextAOref = Nothing


        ' Any failure from here jumps to ErrHandler, which re-raises, so the function either
        ' returns True or raises; it never returns False.
        On Error GoTo ErrHandler

        rxeleMonthlyReturn = rxdocGovTalk.createElement("CISreturn")
        xeleContractor = rxdocGovTalk.createElement("Contractor")
        xeleUTR = rxdocGovTalk.createElement("UTR")
        ' ContractorUTR is passed straight to createTextNode, so any markup characters in it are
        ' escaped by the DOM on output, not by this code.
        xtextUTR = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.ContractorUTR)
        xeleAO = rxdocGovTalk.createElement("AOref")
        xtextAOref = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.AccountOfficeRef)

        ' Element order follows append order: UTR is added to Contractor before AOref, so the
        ' output lists them in that order.
        rxeleIRenvelope.appendChild(rxeleMonthlyReturn)
        rxeleMonthlyReturn.appendChild(xeleContractor)
        xeleUTR.appendChild(xtextUTR)
        xeleContractor.appendChild(xeleUTR)
        xeleAO.appendChild(xtextAOref)
        xeleContractor.appendChild(xeleAO)

        ' Returning here keeps a successful run from falling through into the handler below.
        Return True

' When the error's Source is just this assembly's name, it is replaced with the function name so
' the caller can tell where it failed. A Source naming another component, such as MSXML, is kept,
' and the same number and description are raised again.
ErrHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.BuildMonthlyReturn"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same construction as BuildMonthlyReturn, but the root is CISrequest and the UTR and AOref
    ''' values come from clsCISXML. The request carries only the contractor identity.
    ''' </summary>
    Public Function BuildCISRequest(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                    ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, _
                                    ByRef rxeleCISRequest As MSXML2.IXMLDOMElement, _
                                    ByVal vobjCISXML As clsCISXML) As Boolean

        Dim xeleContractor As MSXML2.IXMLDOMElement = Nothing
        Dim xeleUTR As MSXML2.IXMLDOMElement = Nothing
        Dim xeleAO As MSXML2.IXMLDOMElement
        Dim xtextUTR As MSXML2.IXMLDOMText = Nothing
        Dim xtextAOref As MSXML2.IXMLDOMText

        xeleAO = Nothing
        xtextAOref = Nothing

        On Error GoTo ErrHandler

        rxeleCISRequest = rxdocGovTalk.createElement("CISrequest")
        xeleContractor = rxdocGovTalk.createElement("Contractor")
        xeleUTR = rxdocGovTalk.createElement("UTR")
        xtextUTR = rxdocGovTalk.createTextNode(vobjCISXML.ContractorUTR)
        xeleAO = rxdocGovTalk.createElement("AOref")
        xtextAOref = rxdocGovTalk.createTextNode(vobjCISXML.AccountOfficeRef)

        ' The request element goes under the envelope first; its Contractor, UTR and AOref
        ' children follow, in that order.
        rxeleIRenvelope.appendChild(rxeleCISRequest)
        rxeleCISRequest.appendChild(xeleContractor)
        xeleUTR.appendChild(xtextUTR)
        xeleContractor.appendChild(xeleUTR)
        xeleAO.appendChild(xtextAOref)
        xeleContractor.appendChild(xeleAO)
        ' Returning here stops execution from reaching ErrHandler on success.
        Return True

' Same re-raise rule as BuildMonthlyReturn, with this function's name as Source.
ErrHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.BuildCISRequest"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    'ASPI-6375|Added the block declaration in all methods to build sub-contractor

    Public Function BuildMonthlySubCons(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                        ByRef rxeleMonthlyReturn As MSXML2.IXMLDOMElement, _
                                        ByRef rcolMonthlyReturnXMLs As clsMonthlyReturnXMLs) As Boolean

        ' Loop index for the collection, read from 1 to Count through Item.
        Dim zintcounter As Integer
        'Declare Objects to store XML files
        Dim xeleSubContractor As MSXML2.IXMLDOMElement = Nothing                 'Subcontractor Element
        Dim xeleName As MSXML2.IXMLDOMElement                    'Name Element
        Dim xeleFore As MSXML2.IXMLDOMElement = Nothing                      'Forename element
        Dim xeleFore2 As MSXML2.IXMLDOMElement = Nothing                     'Forename2 element
        Dim xeleSur As MSXML2.IXMLDOMElement                     'Surname element
        Dim xeleTradingName As MSXML2.IXMLDOMElement = Nothing                   'TradingName element
        Dim xeleWorksRef As MSXML2.IXMLDOMElement = Nothing                      'WorksRef element
        Dim xeleUnmatchedRate As MSXML2.IXMLDOMElement = Nothing                 'UnmatchedRate element
        Dim xeleUTR As MSXML2.IXMLDOMElement = Nothing                           'UTR element
        Dim xeleCRN As MSXML2.IXMLDOMElement                     'CRN(Company Registration Number) element
        Dim xeleNINO As MSXML2.IXMLDOMElement = Nothing                          'NINO(Nation Insurance Numeber) element
        Dim xeleVerificationNO As MSXML2.IXMLDOMElement          'Verification Number Element
        Dim xeleTotalPayments As MSXML2.IXMLDOMElement = Nothing                     'TotalPayments element
        Dim xeleCostOfMaterials As MSXML2.IXMLDOMElement = Nothing               'Cost of Materail element
        Dim xeleTotalDeducted As MSXML2.IXMLDOMElement = Nothing           'Total Deducted element
        Dim xeleDeclarations As MSXML2.IXMLDOMElement            ' Declarations element
        Dim xeleEmployStat As MSXML2.IXMLDOMElement = Nothing                    'Employmenmt status element
        Dim xeleVerification As MSXML2.IXMLDOMElement = Nothing                  'Verification Element
        Dim xeleInformationCorrect As MSXML2.IXMLDOMElement = Nothing            'Information Correct element
        Dim xeleInactivity As MSXML2.IXMLDOMElement = Nothing                    'Inactivity Element
        Dim xeleNilReturn As MSXML2.IXMLDOMElement = Nothing             'Nill return Element
        ' End of Declare Objects to store XML files

        'Declare text
        Dim xtextFore As MSXML2.IXMLDOMText = Nothing
        Dim xtextFore2 As MSXML2.IXMLDOMText = Nothing
        Dim xtextUTR As MSXML2.IXMLDOMText = Nothing
        Dim xtextSur As MSXML2.IXMLDOMText = Nothing
        Dim xtextTradingName As MSXML2.IXMLDOMText = Nothing
        Dim xtextWorksRef As MSXML2.IXMLDOMText = Nothing
        Dim xtextUnmatchedRate As MSXML2.IXMLDOMText = Nothing
        Dim xtextUTR_sc As MSXML2.IXMLDOMText = Nothing
        Dim xtextCRN As MSXML2.IXMLDOMText = Nothing
        Dim xtextNINO_Sc As MSXML2.IXMLDOMText = Nothing
        Dim xtextVerificationNo As MSXML2.IXMLDOMText = Nothing
        '----------------------------------------------------------
        Dim xtextTotalPayments As MSXML2.IXMLDOMText = Nothing
        Dim xtextCostOfMaterials As MSXML2.IXMLDOMText = Nothing
        Dim xtextTotalDeducted As MSXML2.IXMLDOMText = Nothing
        '-----------------------------------------------------------
        Dim xtextDeclaration_Employmenmt_Status As MSXML2.IXMLDOMText = Nothing
        Dim xtextVerification As MSXML2.IXMLDOMText = Nothing
        Dim xtextInformationCorrect As MSXML2.IXMLDOMText = Nothing
        Dim xtextInactivity As MSXML2.IXMLDOMText = Nothing
        Dim xtextNilReturn As MSXML2.IXMLDOMText = Nothing
        ' End of Declare Text
        xeleUTR = Nothing
        xtextUTR = Nothing
        xeleUnmatchedRate = Nothing
        xtextUnmatchedRate = Nothing
        xeleNINO = Nothing
        xtextNINO_Sc = Nothing
        xeleVerificationNO = Nothing
        xtextVerificationNo = Nothing

        xeleName = Nothing
        xeleFore = Nothing
        xeleFore2 = Nothing
        xeleSur = Nothing
        xtextFore = Nothing
        xtextFore2 = Nothing
        xtextSur = Nothing

        xeleWorksRef = Nothing
        xtextWorksRef = Nothing

        xeleTradingName = Nothing

        xeleCRN = Nothing
        xtextCRN = Nothing

        xeleTotalPayments = Nothing
        xeleCostOfMaterials = Nothing
        xeleTotalDeducted = Nothing

        xtextTotalPayments = Nothing
        xtextCostOfMaterials = Nothing
        xtextTotalDeducted = Nothing

        xeleEmployStat = Nothing
        xeleVerification = Nothing
        xeleInformationCorrect = Nothing
        xeleInactivity = Nothing
        xeleNilReturn = Nothing

        xtextDeclaration_Employmenmt_Status = Nothing
        xtextVerification = Nothing
        xtextInformationCorrect = Nothing
        xtextInactivity = Nothing
        xtextNilReturn = Nothing

        On Error GoTo ErrHandler

        ' Records that the NilReturn element has been appended, so at most one NilReturn appears
        ' however many nil-return items the collection holds.
        Dim vblnDeclarationGenerated As Boolean = False

        ' Declared outside the loop because after the loop it still refers to the last item, whose
        ' flags drive the Declarations block. With an empty collection the loop never runs, and
        ' the Declarations come from this fresh object's default values.
        Dim vobjMonthlyReturnXML As New clsMonthlyReturnXML
        For zintcounter = 1 To rcolMonthlyReturnXMLs.Count

            ' The new instance is discarded at once; the variable then refers to whatever Item
            ' returns for this index.
            vobjMonthlyReturnXML = New clsMonthlyReturnXML()
            vobjMonthlyReturnXML = rcolMonthlyReturnXMLs.Item(zintcounter)

            ' A NilReturn element is created for every nil item, but the flag below lets only the
            ' first one be appended.
            If vobjMonthlyReturnXML.NilReturnIndicator Then
                xeleNilReturn = rxdocGovTalk.createElement("NilReturn")
                xtextNilReturn = rxdocGovTalk.createTextNode("yes")
            End If


            'Create  1 subcontractor for each ..........................
            xeleSubContractor = rxdocGovTalk.createElement("Subcontractor")

            ' Name choice: a non-empty TradingName is used as is. With no trading name and both
            ' forenames empty, the surname becomes the TradingName. Otherwise a Name element is
            ' built. For example, TradingName "", Forename1 "", Forename2 "" and Surname S give
            ' <TradingName>S</TradingName>.
            If Len(vobjMonthlyReturnXML.TradingName) = 0 Then
                If Len(vobjMonthlyReturnXML.Forename1) = 0 And Len(vobjMonthlyReturnXML.Forename2) = 0 Then
                    xeleTradingName = rxdocGovTalk.createElement("TradingName")
                    xtextTradingName = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.Surname)
                    ' The append step retests Len(TradingName). This copy makes it take the
                    ' TradingName branch; the Name elements were not created in this case.
                    vobjMonthlyReturnXML.TradingName = vobjMonthlyReturnXML.Surname
                Else
                    ' Name holds up to two Fore elements, each only when its forename is
                    ' non-empty, followed by Sur, which is always present even when empty.
                    xeleName = rxdocGovTalk.createElement("Name")
                    If Len(vobjMonthlyReturnXML.Forename1) > 0 Then
                        xeleFore = rxdocGovTalk.createElement("Fore")
                        xtextFore = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.Forename1)
                    End If
                    If Len(vobjMonthlyReturnXML.Forename2) > 0 Then
                        xeleFore2 = rxdocGovTalk.createElement("Fore")
                        xtextFore2 = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.Forename2)
                    End If
                    xeleSur = rxdocGovTalk.createElement("Sur")
                    xtextSur = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.Surname)
                End If
            Else
                xeleTradingName = rxdocGovTalk.createElement("TradingName")
                xtextTradingName = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.TradingName)
            End If

            ' WorksRef is written only for a non-empty WorksNo.
            If Len(vobjMonthlyReturnXML.WorksNo) <> 0 Then
                xeleWorksRef = rxdocGovTalk.createElement("WorksRef")
                xtextWorksRef = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.WorksNo)
            End If

            ' A true UnMatchedRate becomes <UnmatchedRate>yes</UnmatchedRate>; when false, the
            ' element is left out rather than written as "no".
            If vobjMonthlyReturnXML.UnMatchedRate Then
                xeleUnmatchedRate = rxdocGovTalk.createElement("UnmatchedRate")
                xtextUnmatchedRate = rxdocGovTalk.createTextNode("yes")
            End If

            ' SubContractorUTR is compared as a number, so zero or below means no UTR element; the
            ' text node receives its string form.
            If vobjMonthlyReturnXML.SubContractorUTR > 0 Then
                xeleUTR = rxdocGovTalk.createElement("UTR")
                xtextUTR_sc = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.SubContractorUTR)
            End If


            If Len(vobjMonthlyReturnXML.CompanyReg) > 0 Then
                xeleCRN = rxdocGovTalk.createElement("CRN")
                xtextCRN = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.CompanyReg)
            End If

            ' A NINO of exactly 8 characters gets a trailing space, making 9; other lengths pass
            ' unchanged. Because the property itself is updated, the append test further down
            ' still sees a non-zero length.
            If Len(vobjMonthlyReturnXML.NINO) <> 0 Then
                If Len(vobjMonthlyReturnXML.NINO) = 8 Then
                    vobjMonthlyReturnXML.NINO = vobjMonthlyReturnXML.NINO & " "
                End If
                xeleNINO = rxdocGovTalk.createElement("NINO")
                xtextNINO_Sc = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.NINO)
            End If

            ' Only one leading space is stripped: " 123" becomes "123", but "  123" becomes "
            ' 123". Trailing spaces are kept.
            If Len(vobjMonthlyReturnXML.VerificationNO) <> 0 Then
                xeleVerificationNO = rxdocGovTalk.createElement("VerificationNumber")

                'ASPI-3016 Fix
                'If passised VerificationNO has leading space then remove the leading space
                Dim zstrverf As String
                zstrverf = vobjMonthlyReturnXML.VerificationNO
                If Left$(zstrverf, 1) = " " Then
                    zstrverf = Right$(zstrverf, Len(zstrverf) - 1)
                End If
                xtextVerificationNo = rxdocGovTalk.createTextNode(zstrverf)
            End If

            ' Payment figures are built only for non-nil items. Tax is formatted through
            ' FormatString with mstr_CURRENCY_FORMAT, while TotalPayments and CostOfMaterails go
            ' in unformatted.
            If vobjMonthlyReturnXML.NilReturnIndicator = False Then
                xeleTotalPayments = rxdocGovTalk.createElement("TotalPayments")
                xtextTotalPayments = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.TotalPayments)
                xeleCostOfMaterials = rxdocGovTalk.createElement("CostOfMaterials")
                xtextCostOfMaterials = rxdocGovTalk.createTextNode(vobjMonthlyReturnXML.CostOfMaterails)
                xeleTotalDeducted = rxdocGovTalk.createElement("TotalDeducted")
                xtextTotalDeducted = rxdocGovTalk.createTextNode(FormatString(vobjMonthlyReturnXML.Tax, mstr_CURRENCY_FORMAT))
            End If


            'Code added for situations where one NilReturn and one Submonthreturn required in same XML file.
            'Sets the nil return indicator only if nil returns need to be validated for passed subcontractor.
            'In our FoR situation all the subcontractor objects have the same value which is fine
            If vobjMonthlyReturnXML.NilReturnIndicator Then

                'Set the indicator only once per submission
                If vblnDeclarationGenerated = False Then
                    vblnDeclarationGenerated = True
                    xeleNilReturn.appendChild(xtextNilReturn)
                    rxeleMonthlyReturn.appendChild(xeleNilReturn)
                End If
            Else

                ' Subcontractor is attached before its children. They appear in append order: Name
                ' or TradingName, WorksRef, UnmatchedRate, UTR, CRN, NINO, VerificationNumber, and
                ' then the three amounts.
                rxeleMonthlyReturn.appendChild(xeleSubContractor)

                ' This relies on the TradingName copy made earlier for surname-only items;
                ' otherwise xeleName would still be Nothing here.
                If Len(vobjMonthlyReturnXML.TradingName) = 0 Then
                    xeleSubContractor.appendChild(xeleName)
                    If Len(vobjMonthlyReturnXML.Forename1) > 0 Then
                        xeleFore.appendChild(xtextFore)
                        xeleName.appendChild(xeleFore)
                    End If
                    If Len(vobjMonthlyReturnXML.Forename2) > 0 Then
                        xeleFore2.appendChild(xtextFore2)
                        xeleName.appendChild(xeleFore2)
                    End If
                    xeleSur.appendChild(xtextSur)
                    xeleName.appendChild(xeleSur)
                Else
                    xeleTradingName.appendChild(xtextTradingName)
                    xeleSubContractor.appendChild(xeleTradingName)
                End If

                If Len(vobjMonthlyReturnXML.WorksNo) <> 0 Then
                    xeleWorksRef.appendChild(xtextWorksRef)
                    xeleSubContractor.appendChild(xeleWorksRef)
                End If

                If vobjMonthlyReturnXML.UnMatchedRate Then
                    xeleUnmatchedRate.appendChild(xtextUnmatchedRate)
                    xeleSubContractor.appendChild(xeleUnmatchedRate)
                End If

                If vobjMonthlyReturnXML.SubContractorUTR > 0 Then
                    xeleUTR.appendChild(xtextUTR_sc)
                    xeleSubContractor.appendChild(xeleUTR)
                End If

                If Len(vobjMonthlyReturnXML.CompanyReg) > 0 Then
                    xeleCRN.appendChild(xtextCRN)
                    xeleSubContractor.appendChild(xeleCRN)
                End If

                If Len(vobjMonthlyReturnXML.NINO) > 0 Then
                    xeleNINO.appendChild(xtextNINO_Sc)
                    xeleSubContractor.appendChild(xeleNINO)
                End If

                If Len(vobjMonthlyReturnXML.VerificationNO) <> 0 Then
                    xeleVerificationNO.appendChild(xtextVerificationNo)
                    xeleSubContractor.appendChild(xeleVerificationNO)
                End If

            End If

            ' The amounts are appended after the identity fields and under the same nil test, so
            ' they always come last inside Subcontractor.
            If vobjMonthlyReturnXML.NilReturnIndicator = False Then
                xeleTotalPayments.appendChild(xtextTotalPayments)
                xeleSubContractor.appendChild(xeleTotalPayments)

                xeleCostOfMaterials.appendChild(xtextCostOfMaterials)
                xeleSubContractor.appendChild(xeleCostOfMaterials)

                xeleTotalDeducted.appendChild(xtextTotalDeducted)
                xeleSubContractor.appendChild(xeleTotalDeducted)
            End If

        Next zintcounter
        ' End of Top Layer
        'Add declatations
        xeleDeclarations = rxdocGovTalk.createElement("Declarations")
        'Second Layer

        If vobjMonthlyReturnXML.NilReturnIndicator = False Then

            ' EmploymentStatus and Verification are written only when the last item is not a nil
            ' return. In that case both are always present, with "yes" or "no".
            If vobjMonthlyReturnXML.EmploymentStatus = True Then
                xeleEmployStat = rxdocGovTalk.createElement("EmploymentStatus")
                xtextDeclaration_Employmenmt_Status = rxdocGovTalk.createTextNode("yes")
            Else
                xeleEmployStat = rxdocGovTalk.createElement("EmploymentStatus")
                xtextDeclaration_Employmenmt_Status = rxdocGovTalk.createTextNode("no")
            End If

            If vobjMonthlyReturnXML.SubcontractorVerification = True Then
                xeleVerification = rxdocGovTalk.createElement("Verification")
                xtextVerification = rxdocGovTalk.createTextNode("yes")
            Else
                xeleVerification = rxdocGovTalk.createElement("Verification")
                xtextVerification = rxdocGovTalk.createTextNode("no")
            End If

        End If

        ' InformationCorrect is always written, with "yes" or "no" taken from the last item.
        If vobjMonthlyReturnXML.InformationCorrect = True Then
            xeleInformationCorrect = rxdocGovTalk.createElement("InformationCorrect")
            xtextInformationCorrect = rxdocGovTalk.createTextNode("yes")
        Else
            xeleInformationCorrect = rxdocGovTalk.createElement("InformationCorrect")
            xtextInformationCorrect = rxdocGovTalk.createTextNode("no")
        End If

        ' Inactivity is written only when true; there is no "no" form.
        If vobjMonthlyReturnXML.InactivityIndicator = True Then
            xeleInactivity = rxdocGovTalk.createElement("Inactivity")
            xtextInactivity = rxdocGovTalk.createTextNode("yes")
        End If

        ' Declarations is appended after every Subcontractor or NilReturn element, so it is the
        ' last child of the return. Its children follow in order: EmploymentStatus, Verification,
        ' InformationCorrect, Inactivity.
        rxeleMonthlyReturn.appendChild(xeleDeclarations)

        If vobjMonthlyReturnXML.NilReturnIndicator = False Then

            xeleEmployStat.appendChild(xtextDeclaration_Employmenmt_Status)
            xeleDeclarations.appendChild(xeleEmployStat)

            xeleVerification.appendChild(xtextVerification)
            xeleDeclarations.appendChild(xeleVerification)
        End If

        xeleInformationCorrect.appendChild(xtextInformationCorrect)
        xeleDeclarations.appendChild(xeleInformationCorrect)

        If vobjMonthlyReturnXML.InactivityIndicator = True Then
            xeleInactivity.appendChild(xtextInactivity)
            xeleDeclarations.appendChild(xeleInactivity)
        End If
        ' Returning here stops execution from falling into ErrHandler after a successful build.
        Return True


' Same re-raise rule as the other builders, naming this function when the error came from this
' assembly.
ErrHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.BuildMonthlySubCons"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region
End Module
