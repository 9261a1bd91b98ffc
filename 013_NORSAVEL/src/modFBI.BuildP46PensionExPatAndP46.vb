' Builds GovTalk XML for three kinds of P46 notifications through the MSXML DOM: pension starts,
' expatriate starters and ordinary starters. Each function walks its 1-based collection and, for
' every record, works in two phases. First it creates elements and text nodes from the record's
' properties, then it appends them in a fixed order, which becomes the order of the elements in
' the output. BuildP46Pension assembles a complete PensionNotification under the in-year movements
' element. BuildP46ExPat and BuildP46 hand the per-employee parent element to
' BuildP46ExPatEmployee or BuildP46Employee and then add the start date, tax code and flag
' elements to it. Every node is created by the one rxdocGovTalk document passed in, so the nodes
' belong to the same document as the parent they are appended to.
Imports MSXML2

Partial Module modFBI

    ''' <summary>
    ''' Emits one PensionNotification per entry in rcolP46Pensions, appended directly under
    ''' rxeleInYearMovements. vblnPreviousEmploy decides whether the CumulativeDetails and
    ''' PreviousEmployer blocks can appear at all. When it is True, each block still depends on that
    ''' record's own data. The function returns True when the loop completes, and any runtime error
    ''' is re-raised rather than turned into False.
    ''' </summary>
    Public Function BuildP46Pension(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                     ByRef rxeleInYearMovements As MSXML2.IXMLDOMElement, _
                                     ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, _
                                     ByRef rcolP46Pensions As clsP46Pensions, _
                                     ByVal vblnPreviousEmploy As Boolean _
                                    ) As Boolean

' Purpose : Build P46 details for Pension Started
'
' Inputs  : ByRef rxdocGovTalk        - govtalk xml document DOM
'           ByRef rxeleInYearMovements- IeMar Parent xml element
'           ByRef rxeleIRenvelope     - IRenvelope Parent xml element
'           ByRef rcolP46Pensions     - P46 Pensions collection object
'           ByVal vblnPreviousEmploy  - P46 for previous employment
'
' Outputs : True / False - success of function

        Dim lngP46Count As Integer
        Dim rclsP46 As clsP46Pension
        Dim strTemp As String
        Dim strTemp2 As String
        Dim strTemp3 As String
        Dim strTemp4 As String

        ' These element and text-node variables keep their values across loop iterations. A
        ' conditionally created node, such as Ttl, can still hold the previous record's node when
        ' the current record skips it. Such a node is never appended, because the append phase
        ' tests exactly the same condition that the create phase used. Any change to one condition
        ' must be mirrored in the other.
        Dim rxelePensionNotification As IXMLDOMElement
        Dim rxelePNForename2 As IXMLDOMElement
        Dim rxelePNName As IXMLDOMElement
        Dim rxelePNTitle As IXMLDOMElement
        Dim rxelePNForename1 As IXMLDOMElement
        Dim rxelePNSurname As IXMLDOMElement
        Dim rxelePNContact As IXMLDOMElement
        Dim rxelePNAddress As IXMLDOMElement
        Dim rxelePNAddressLine1 As IXMLDOMElement
        Dim rxelePNAddressLine2 As IXMLDOMElement
        Dim rxelePNAddressLine3 As IXMLDOMElement
        Dim rxelePNAddressLine4 As IXMLDOMElement
        Dim rxelePNPostCode As IXMLDOMElement
        Dim rxelePNCountry As IXMLDOMElement
        Dim rxelePNWorksNumber As IXMLDOMElement
        Dim rxelePNNINO As IXMLDOMElement
        Dim rxelePNBirthDate As IXMLDOMElement
        Dim rxelePNGender As IXMLDOMElement
        Dim rxelePNStartDate As IXMLDOMElement
        Dim rxelePNLeavingDate As IXMLDOMElement
        Dim rxelePNTaxCodeAtLeaving As IXMLDOMElement
        Dim rxelePNAnnualPension As IXMLDOMElement
        Dim rxelePNCumulativeDetails As IXMLDOMElement
        Dim rxelePNPeriod As IXMLDOMElement
        Dim rxelePNTotalPayToDate As IXMLDOMElement
        Dim rxelePNTotalTaxToDate As IXMLDOMElement
        Dim rxelePNRecentlyBereaved As IXMLDOMElement
        Dim rxelePNPreviousEmployer As IXMLDOMElement
        Dim rxelePNHMRCOfficeDetails As IXMLDOMElement
        Dim rxelePNHMRCOfficeNumber As IXMLDOMElement
        Dim rxelePNHMRCOfficeRef As IXMLDOMElement
        Dim rxelePNTaxCodeInUse As IXMLDOMElement

        Dim rxeleFBIPNForename2 As IXMLDOMText
        Dim rxeleFBIPNName As IXMLDOMText
        Dim rxeleFBIPNTitle As IXMLDOMText
        Dim rxeleFBIPNForename1 As IXMLDOMText
        Dim rxeleFBIPNSurname As IXMLDOMText
        Dim rxeleFBIPNAddressLine1 As IXMLDOMText
        Dim rxeleFBIPNAddressLine2 As IXMLDOMText
        Dim rxeleFBIPNAddressLine3 As IXMLDOMText
        Dim rxeleFBIPNAddressLine4 As IXMLDOMText
        Dim rxeleFBIPNPostCode As IXMLDOMText
        Dim rxeleFBIPNCountry As IXMLDOMText
        Dim rxeleFBIPNWorksNumber As IXMLDOMText
        Dim rxeleFBIPNNINO As IXMLDOMText
        Dim rxeleFBIPNBirthDate As IXMLDOMText
        Dim rxeleFBIPNGender As IXMLDOMText
        Dim rxeleFBIPNStartDate As IXMLDOMText
        Dim rxeleFBIPNLeavingDate As IXMLDOMText
        Dim rxeleFBIPNTaxCodeAtLeaving As IXMLDOMText
        Dim rxeleFBIPNAnnualPension As IXMLDOMText
        Dim rxeleFBIPNPeriod As IXMLDOMText
        Dim rxeleFBIPNTotalPayToDate As IXMLDOMText
        Dim rxeleFBIPNTotalTaxToDate As IXMLDOMText
        Dim rxeleFBIPNRecentlyBereaved As IXMLDOMText
        Dim rxeleFBIPNHMRCOfficeNumber As IXMLDOMText
        Dim rxeleFBIPNHMRCOfficeRef As IXMLDOMText
        Dim rxeleFBIPNTaxCodeInUse As IXMLDOMText

        ' Go through each selected pension and add to the XML
        On Error GoTo PROC_ERR

        ' The collection is indexed from 1 to Count. An empty collection runs no iterations, adds
        ' nothing to the document and still returns True.
        For lngP46Count = 1 To rcolP46Pensions.Count
            rclsP46 = New clsP46Pension
            rclsP46 = rcolP46Pensions.Item(lngP46Count)

            ' <PensionNotification>
            rxelePensionNotification = rxdocGovTalk.createElement("PensionNotification")

            '    <Name>
            '        <Ttl> - Not Mandatory
            '        <Fore1> - Mandatory
            '        <Fore2> - Not Mandatory
            '        <Sur> - Mandatory
            '    </Name>

            rxelePNName = rxdocGovTalk.createElement("Name")
            If Len(rclsP46.Title) > 0 Then
                rxelePNTitle = rxdocGovTalk.createElement("Ttl")
                rxeleFBIPNTitle = rxdocGovTalk.createTextNode(rclsP46.Title)
            End If
            rxelePNForename1 = rxdocGovTalk.createElement("Fore")
            rxeleFBIPNForename1 = rxdocGovTalk.createTextNode(rclsP46.Forename1)
            If Len(rclsP46.Forename2) > 0 Then
                rxelePNForename2 = rxdocGovTalk.createElement("Fore")
                rxeleFBIPNForename2 = rxdocGovTalk.createTextNode(rclsP46.Forename2)
            End If
            ' Sur has no length guard in either phase, so a Sur element is written even when the
            ' surname is empty.
            rxelePNSurname = rxdocGovTalk.createElement("Sur")
            rxeleFBIPNSurname = rxdocGovTalk.createTextNode(rclsP46.Surname)

            ' Check that the address is OK. The user might have tried to put it in lines 3 and 4 instead of 1 and 2
            ' If this is the case correct it now.

            With rclsP46
                If Len(Trim(.EmployeeAddressLine3)) = 0 And Len(Trim(.EmployeeAddressLine4)) > 0 Then
                    .EmployeeAddressLine3 = Trim(.EmployeeAddressLine4)
                    .EmployeeAddressLine4 = ""
                End If
                If Len(Trim(.EmployeeAddressLine2)) = 0 And Len(Trim(.EmployeeAddressLine3)) > 0 Then
                    .EmployeeAddressLine2 = Trim(.EmployeeAddressLine3)
                    .EmployeeAddressLine3 = ""
                End If
            End With

            '    <Address>
            '        <Line>
            '        <Line>
            '        <Line>
            '        <Line>
            '        <PostCode>
            '        <Country>
            '    </Address>

            If Len(rclsP46.EmployeeAddressLine1) + Len(rclsP46.EmployeeAddressLine2) + Len(rclsP46.EmployeeAddressLine3) + Len(rclsP46.EmployeeAddressLine4) + Len(rclsP46.EmployeePostcode) + Len(rclsP46.EmployeeCountry) > 0 Then
                rxelePNAddress = rxdocGovTalk.createElement("Address")

                If Len(rclsP46.EmployeeAddressLine1) > 0 Then
                    rxelePNAddressLine1 = rxdocGovTalk.createElement("Line")
                    '    <55 Char>    - Max Length for Line elements
                    strTemp = rclsP46.EmployeeAddressLine1
                    strTemp = Replace(strTemp, "&", "&amp;")
                    strTemp = Replace(strTemp, "''", "&quot;")
                    strTemp = Replace(strTemp, "<", "&lt;")
                    strTemp = Replace(strTemp, ">", "&gt;")
                    rxeleFBIPNAddressLine1 = rxdocGovTalk.createTextNode(rclsP46.EmployeeAddressLine1)
                End If

                If Len(rclsP46.EmployeeAddressLine2) > 0 Then
                    rxelePNAddressLine2 = rxdocGovTalk.createElement("Line")
                    '    <55 Char>    - Max Length for Line elements
                    strTemp2 = rclsP46.EmployeeAddressLine2
                    strTemp2 = Replace(strTemp2, "&", "&amp;")
                    strTemp2 = Replace(strTemp2, "''", "&quot;")
                    strTemp2 = Replace(strTemp2, "<", "&lt;")
                    strTemp2 = Replace(strTemp2, ">", "&gt;")
                    rxeleFBIPNAddressLine2 = rxdocGovTalk.createTextNode(rclsP46.EmployeeAddressLine2)
                End If

                If Len(rclsP46.EmployeeAddressLine3) > 0 Then
                    rxelePNAddressLine3 = rxdocGovTalk.createElement("Line")
                    '    <55 Char>    - Max Length for Line elements
                    strTemp3 = rclsP46.EmployeeAddressLine3
                    strTemp3 = Replace(strTemp3, "&", "&amp;")
                    strTemp3 = Replace(strTemp3, "''", "&quot;")
                    strTemp3 = Replace(strTemp3, "<", "&lt;")
                    strTemp3 = Replace(strTemp3, ">", "&gt;")
                    rxeleFBIPNAddressLine3 = rxdocGovTalk.createTextNode(rclsP46.EmployeeAddressLine3)

                End If

                If Len(rclsP46.EmployeeAddressLine4) > 0 Then
                    rxelePNAddressLine4 = rxdocGovTalk.createElement("Line")
                    '    <55 Char>    - Max Length for Line elements
                    strTemp4 = rclsP46.EmployeeAddressLine4
                    strTemp4 = Replace(strTemp4, "&", "&amp;")
                    strTemp4 = Replace(strTemp4, "''", "&quot;")
                    strTemp4 = Replace(strTemp4, "<", "&lt;")
                    strTemp4 = Replace(strTemp4, ">", "&gt;")
                    rxeleFBIPNAddressLine4 = rxdocGovTalk.createTextNode(rclsP46.EmployeeAddressLine4)
                End If

                ' Postcode and Country are each optional inside Address, and each is guarded by
                ' its own length test here and again in the append phase.
                If Len(rclsP46.EmployeePostcode) > 0 Then
                    rxelePNPostCode = rxdocGovTalk.createElement("PostCode")
                    rxeleFBIPNPostCode = rxdocGovTalk.createTextNode(rclsP46.EmployeePostcode)
                End If
                If Len(rclsP46.EmployeeCountry) > 0 Then
                    rxelePNCountry = rxdocGovTalk.createElement("Country")
                    rxeleFBIPNCountry = rxdocGovTalk.createTextNode(rclsP46.EmployeeCountry)
                End If
            End If

            '    <WorksNumber>
            If Len(rclsP46.WkNo) > 0 Then
                rxelePNWorksNumber = rxdocGovTalk.createElement("WorksNumber")
                rxeleFBIPNWorksNumber = rxdocGovTalk.createTextNode(rclsP46.WkNo)
            End If

            ' A NINO of exactly 8 characters is padded to 9 with a trailing space, so "AB123456"
            ' is written as "AB123456 ". Values of any other length pass through unchanged. The
            ' padding is stored back on the record.
            If (Len(rclsP46.NINO) = 8) Then
                rclsP46.NINO = rclsP46.NINO & " "
            End If

            '    <NINO>
            '    <BirthDate>
            '    <Gender>
            '    <StartDate> for Pension Started

            ' Don't include the NI number if there is not one.
            If Len(rclsP46.NINO) > 0 Then
                rxelePNNINO = rxdocGovTalk.createElement("NINO")
                rxeleFBIPNNINO = rxdocGovTalk.createTextNode(rclsP46.NINO)
            End If

            ' BirthDate, Gender and StartDate are created and appended unconditionally. The two
            ' dates go through FormatString with the "yyyy-mm-dd" pattern.
            rxelePNBirthDate = rxdocGovTalk.createElement("BirthDate")
            rxeleFBIPNBirthDate = rxdocGovTalk.createTextNode(FormatString(rclsP46.DOB, "yyyy-mm-dd"))

            rxelePNGender = rxdocGovTalk.createElement("Gender")
            rxeleFBIPNGender = rxdocGovTalk.createTextNode(rclsP46.Sex)

            rxelePNStartDate = rxdocGovTalk.createElement("StartDate")
            rxeleFBIPNStartDate = rxdocGovTalk.createTextNode(FormatString(rclsP46.StartDate, "yyyy-mm-dd"))

            rxelePNLeavingDate = rxdocGovTalk.createElement("LeavingDate")
            rxeleFBIPNLeavingDate = rxdocGovTalk.createTextNode(FormatString(rclsP46.LeavingDate, "yyyy-mm-dd"))

            rxelePNTaxCodeAtLeaving = rxdocGovTalk.createElement("TaxCodeAtLeaving")
            rxeleFBIPNTaxCodeAtLeaving = rxdocGovTalk.createTextNode(rclsP46.TaxCodeAtLeaving)
            ' The Week1Month1Indicator attribute is set to "X" when the previous-employment
            ' indicator is either the month or the week value. Any other indicator value leaves
            ' the attribute off. The attribute is set before the element is appended, so it
            ' travels with the element.
            If rclsP46.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndMonth Or _
                rclsP46.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndWeek Then
                rxelePNTaxCodeAtLeaving.setAttribute("Week1Month1Indicator", "X")
            End If

            rxelePNTaxCodeInUse = rxdocGovTalk.createElement("TaxCodeInUse")
            rxeleFBIPNTaxCodeInUse = rxdocGovTalk.createTextNode(rclsP46.TaxCodeInUse)
            ' TaxCodeInUse takes the same attribute, but this one is driven by the current
            ' employment's indicator, not the previous one.
            If rclsP46.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndMonth Or _
                rclsP46.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndWeek Then
                rxelePNTaxCodeInUse.setAttribute("Week1Month1Indicator", "X")
            End If
            '    <AnnualPension>
            '    <CumulativeDetails>
            rxelePNAnnualPension = rxdocGovTalk.createElement("AnnualPension")
            ' AnnualPension is formatted with the "0.00" pattern and is always written.
            rxeleFBIPNAnnualPension = rxdocGovTalk.createTextNode(FormatString(rclsP46.AnnualPension, "0.00"))

            ' For a normal P46 the empty first branch skips cumulative figures. Only
            ' previous-employment notifications can carry them.
            If Not vblnPreviousEmploy Then
                ' Don't include the following elements for a normal P46
            Else
                If rclsP46.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull Then
                    ' <CumulativeDetails>
                    '    <Period Type="M1" nilPayOrTax="yes">13</Period>
                    '    <TotalPayToDate>18725.67</TotalPayToDate>
                    '    <TotalTaxToDate>1245.65</TotalTaxToDate>
                    rxelePNCumulativeDetails = rxdocGovTalk.createElement("CumulativeDetails")

                    rxelePNPeriod = rxdocGovTalk.createElement("Period")
                    ' Period takes the record's period number formatted with "00", and its Type
                    ' attribute comes straight from WeekMonthType.
                    rxeleFBIPNPeriod = rxdocGovTalk.createTextNode(FormatString(rclsP46.PeriodWM, "00"))
                    rxelePNPeriod.setAttribute("Type", rclsP46.WeekMonthType)

                    If rclsP46.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull Then
                        rxelePNTotalPayToDate = rxdocGovTalk.createElement("TotalPayToDate")
                        ' The pay and tax totals are inserted as text exactly as the record holds
                        ' them, with no formatting applied here, unlike AnnualPension.
                        rxeleFBIPNTotalPayToDate = rxdocGovTalk.createTextNode(rclsP46.TotalPayToDate)

                        rxelePNTotalTaxToDate = rxdocGovTalk.createElement("TotalTaxToDate")
                        rxeleFBIPNTotalTaxToDate = rxdocGovTalk.createTextNode(rclsP46.TotalTaxToDate)
                    End If
                End If
            End If


            '    <RecentlyBereavedIndicator>
            '    <PreviousEmployer>
            '          <HMRCOfficeDetails>
            '               <Number>
            '               <Reference>

            If rclsP46.Bereaved = True Then
                ' RecentlyBereavedIndicator is present with the text "yes" only when Bereaved is
                ' True, and it is absent otherwise.
                rxelePNRecentlyBereaved = rxdocGovTalk.createElement("RecentlyBereavedIndicator")
                rxeleFBIPNRecentlyBereaved = rxdocGovTalk.createTextNode("yes")
            End If

            If Not vblnPreviousEmploy Then
                ' Don't include the following elements for a normal P46
            Else
                ' PreviousEmployer is written only when both the HMRC office number and the
                ' reference are non-empty. If either one is missing, the whole block, including
                ' HMRCOfficeDetails, is dropped.
                If (Len(rclsP46.HMRCOfficeNumber) > 0 And Len(rclsP46.HMRCOfficeRef) > 0) Then
                    rxelePNPreviousEmployer = rxdocGovTalk.createElement("PreviousEmployer")

                    rxelePNHMRCOfficeDetails = rxdocGovTalk.createElement("HMRCOfficeDetails")

                    rxelePNHMRCOfficeNumber = rxdocGovTalk.createElement("Number")
                    rxeleFBIPNHMRCOfficeNumber = rxdocGovTalk.createTextNode(rclsP46.HMRCOfficeNumber)

                    rxelePNHMRCOfficeRef = rxdocGovTalk.createElement("Reference")
                    rxeleFBIPNHMRCOfficeRef = rxdocGovTalk.createTextNode(rclsP46.HMRCOfficeRef)
                End If
            End If

            ' Add the elements to the DOM
            rxeleInYearMovements.appendChild(rxelePensionNotification)

            ' The append phase starts here. PensionNotification has just been attached to the
            ' in-year movements parent, and the children below are appended one after another. The
            ' sequence of these calls is the element order the output will have, so reordering
            ' these blocks reorders the XML.
            rxelePensionNotification.appendChild(rxelePNName)

            If Len(rclsP46.Title) > 0 Then
                rxelePNTitle.appendChild(rxeleFBIPNTitle)
                rxelePNName.appendChild(rxelePNTitle)
            End If

            If Len(rclsP46.Forename1) > 0 Then
                rxelePNForename1.appendChild(rxeleFBIPNForename1)
                rxelePNName.appendChild(rxelePNForename1)
            End If

            If Len(rclsP46.Forename2) > 0 Then
                rxelePNForename2.appendChild(rxeleFBIPNForename2)
                rxelePNName.appendChild(rxelePNForename2)
            End If

            ' Sur is always the last child of Name, after any title and forenames.
            rxelePNSurname.appendChild(rxeleFBIPNSurname)
            rxelePNName.appendChild(rxelePNSurname)

            If Len(rclsP46.EmployeeAddressLine1) + Len(rclsP46.EmployeeAddressLine2) + Len(rclsP46.EmployeeAddressLine3) + Len(rclsP46.EmployeeAddressLine4) + Len(rclsP46.EmployeePostcode) + Len(rclsP46.EmployeeCountry) > 0 Then
                rxelePensionNotification.appendChild(rxelePNAddress)
                If Len(rclsP46.EmployeeAddressLine1) > 0 Then
                    rxelePNAddressLine1.appendChild(rxeleFBIPNAddressLine1)
                    rxelePNAddress.appendChild(rxelePNAddressLine1)
                End If

                If Len(rclsP46.EmployeeAddressLine2) > 0 Then
                    rxelePNAddressLine2.appendChild(rxeleFBIPNAddressLine2)
                    rxelePNAddress.appendChild(rxelePNAddressLine2)
                End If

                If Len(rclsP46.EmployeeAddressLine3) > 0 Then
                    rxelePNAddressLine3.appendChild(rxeleFBIPNAddressLine3)
                    rxelePNAddress.appendChild(rxelePNAddressLine3)
                End If

                If Len(rclsP46.EmployeeAddressLine4) > 0 Then
                    rxelePNAddressLine4.appendChild(rxeleFBIPNAddressLine4)
                    rxelePNAddress.appendChild(rxelePNAddressLine4)
                End If

                If Len(rclsP46.EmployeePostcode) > 0 Then
                    rxelePNPostCode.appendChild(rxeleFBIPNPostCode)
                    rxelePNAddress.appendChild(rxelePNPostCode)
                End If

                If Len(rclsP46.EmployeeCountry) > 0 Then
                    rxelePNCountry.appendChild(rxeleFBIPNCountry)
                    rxelePNAddress.appendChild(rxelePNCountry)
                End If

            End If

            ' WorksNumber follows Address and precedes NINO in the output.
            If Len(rclsP46.WkNo) > 0 Then
                rxelePNWorksNumber.appendChild(rxeleFBIPNWorksNumber)
                rxelePensionNotification.appendChild(rxelePNWorksNumber)
            End If

            If (Len(rclsP46.NINO) > 0) Then
                rxelePNNINO.appendChild(rxeleFBIPNNINO)
                rxelePensionNotification.appendChild(rxelePNNINO)
            End If

            rxelePNBirthDate.appendChild(rxeleFBIPNBirthDate)
            rxelePensionNotification.appendChild(rxelePNBirthDate)

            rxelePNGender.appendChild(rxeleFBIPNGender)
            rxelePensionNotification.appendChild(rxelePNGender)

            rxelePNStartDate.appendChild(rxeleFBIPNStartDate)
            rxelePensionNotification.appendChild(rxelePNStartDate)

            If Len(rclsP46.LeavingDate) > 0 Then
                rxelePNLeavingDate.appendChild(rxeleFBIPNLeavingDate)
                rxelePensionNotification.appendChild(rxelePNLeavingDate)
            End If

            ' TaxCodeAtLeaving is omitted when the record has no leaving tax code. In that case
            ' its Week1Month1Indicator attribute, set earlier, is discarded along with it.
            If Len(rclsP46.TaxCodeAtLeaving) > 0 Then
                rxelePNTaxCodeAtLeaving.appendChild(rxeleFBIPNTaxCodeAtLeaving)
                rxelePensionNotification.appendChild(rxelePNTaxCodeAtLeaving)
            End If
            ' TaxCodeInUse and AnnualPension have no guard and are always written, even with empty
            ' text.
            rxelePNTaxCodeInUse.appendChild(rxeleFBIPNTaxCodeInUse)
            rxelePensionNotification.appendChild(rxelePNTaxCodeInUse)

            rxelePNAnnualPension.appendChild(rxeleFBIPNAnnualPension)
            rxelePensionNotification.appendChild(rxelePNAnnualPension)

            If Not vblnPreviousEmploy Then
                ' Don't include the following elements for a normal P46
            Else
                If rclsP46.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull Then
                    rxelePensionNotification.appendChild(rxelePNCumulativeDetails)

                    rxelePNPeriod.appendChild(rxeleFBIPNPeriod)
                    rxelePNCumulativeDetails.appendChild(rxelePNPeriod)

                    If rclsP46.PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull Then
                        rxelePNTotalPayToDate.appendChild(rxeleFBIPNTotalPayToDate)
                        rxelePNCumulativeDetails.appendChild(rxelePNTotalPayToDate)

                        rxelePNTotalTaxToDate.appendChild(rxeleFBIPNTotalTaxToDate)
                        rxelePNCumulativeDetails.appendChild(rxelePNTotalTaxToDate)
                    End If
                End If
            End If

            ' The bereavement flag is placed after any CumulativeDetails and before any
            ' PreviousEmployer.
            If rclsP46.Bereaved = True Then
                rxelePNRecentlyBereaved.appendChild(rxeleFBIPNRecentlyBereaved)
                rxelePensionNotification.appendChild(rxelePNRecentlyBereaved)
            End If

            If Not vblnPreviousEmploy Then
                ' Don't include the following elements for a normal P46.
                ' Carry on to the next employee
            Else
                If (Len(rclsP46.HMRCOfficeNumber) > 0 And Len(rclsP46.HMRCOfficeRef) > 0) Then
                    rxelePensionNotification.appendChild(rxelePNPreviousEmployer)

                    rxelePNPreviousEmployer.appendChild(rxelePNHMRCOfficeDetails)

                    rxelePNHMRCOfficeNumber.appendChild(rxeleFBIPNHMRCOfficeNumber)
                    rxelePNHMRCOfficeDetails.appendChild(rxelePNHMRCOfficeNumber)

                    rxelePNHMRCOfficeRef.appendChild(rxeleFBIPNHMRCOfficeRef)
                    rxelePNHMRCOfficeDetails.appendChild(rxelePNHMRCOfficeRef)
                End If
            End If

        Next

        ' Reaching the end of the loop is the only way out with a result. Errors leave through
        ' PROC_ERR and never return False.
        Return True

' When the error came from this assembly, its source is replaced with a module-qualified name
' before the error is re-raised to the caller. Errors whose source is another component keep their
' original source.
PROC_ERR:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modFBI.BuildP46Pension"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' For each expatriate record, BuildP46ExPatEmployee receives the document, the parent element,
    ''' the record and rxeleP46. After that call this function adds StartDate, an optional
    ''' EPM6Scheme, TaxCodeInUse and an optional StudentLoanIndicator beneath rxeleP46, in that
    ''' order.
    ''' </summary>
    Public Function BuildP46ExPat(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                     ByRef rxeleInYearMovements As MSXML2.IXMLDOMElement, _
                                     ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, _
                                     ByRef rcolP46ExPats As clsP46Expats _
                                    ) As Boolean

' Purpose : Build P46 details for ExPats
'
' Inputs  : ByRef rxdocGovTalk        - govtalk xml document DOM
'           ByRef rxeleInYearMovements- IeMar Parent xml element
'           ByRef rxeleIRenvelope     - IRenvelope Parent xml element
'           ByRef rcolP46ExPats       - P46 Expats collection object
'
' Outputs : True / False - success of function

        Dim lngP46Count As Integer
        Dim rclsP46 As clsP46Expat

        ' rxeleP46 starts as Nothing and is passed by reference to BuildP46ExPatEmployee. The
        ' children below are appended to whatever element that call leaves in it.
        Dim rxeleP46 As IXMLDOMElement = Nothing
        Dim rxeleP46ExPat As IXMLDOMElement = Nothing

        Dim rxeleFBIPNStartDate As IXMLDOMText
        Dim rxeleEPM6Scheme As IXMLDOMElement
        Dim rxeleStudentLoan As IXMLDOMElement
        Dim rxelePNTaxCodeInUse As IXMLDOMElement
        Dim rxeleFBIPNStudentLoan As IXMLDOMText
        Dim rxeleFBIPNTaxCodeInUse As IXMLDOMText
        Dim rxeleFBIPNEPM6Scheme As IXMLDOMText
        ' Go through each selected ExPat and add to the XML
        On Error GoTo PROC_ERR

        ' The collection is 1-based. An empty collection produces no elements and the function
        ' still returns True.
        For lngP46Count = 1 To rcolP46ExPats.Count
            rclsP46 = New clsP46Expat
            rclsP46 = rcolP46ExPats.Item(lngP46Count)

            ' <P46 - make sure that we create this when we are past the first record!

            BuildP46ExPatEmployee(rxdocGovTalk, rxeleInYearMovements, rclsP46, rxeleP46)

            '    <PayrollDetails>
            '        <PayrollNumber>        - Max 10 Char
            '        <StartDate>            - Format YYYY-MM-DD
            '        <StudentLoan>
            '           <StudentLoan><yyy>  - Optional, can only be FoTL, CG or PG
            '        <TaxCodeInUse>         - Max 6 char. Optional.
            '    </PayrollDetails>

            rxeleP46ExPat = rxdocGovTalk.createElement("StartDate")
            ' StartDate is always written, formatted with the "yyyy-mm-dd" pattern. rxeleP46ExPat
            ' holds this StartDate element.
            rxeleFBIPNStartDate = rxdocGovTalk.createTextNode(FormatString(rclsP46.StartDate, "yyyy-mm-dd"))

            If rclsP46.EPM6Scheme Then
                rxeleEPM6Scheme = rxdocGovTalk.createElement("EPM6Scheme")
                rxeleFBIPNEPM6Scheme = rxdocGovTalk.createTextNode("yes")
            End If

            rxelePNTaxCodeInUse = rxdocGovTalk.createElement("TaxCodeInUse")
            rxeleFBIPNTaxCodeInUse = rxdocGovTalk.createTextNode(rclsP46.TaxCodeInUse)

            ' The Week1Month1Indicator attribute is set to "X" for a month or week basis on the
            ' current employment.
            If rclsP46.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndMonth Or _
                rclsP46.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndWeek Then
                rxelePNTaxCodeInUse.setAttribute("Week1Month1Indicator", "X")
            End If

            If rclsP46.StudentLoanIndicator Then
                rxeleStudentLoan = rxdocGovTalk.createElement("StudentLoanIndicator")
                rxeleFBIPNStudentLoan = rxdocGovTalk.createTextNode("yes")
            End If

            ' Add the elements to the DOM
            rxeleP46ExPat.appendChild(rxeleFBIPNStartDate)
            ' The order of the appends below gives StartDate, then EPM6Scheme if present, then
            ' TaxCodeInUse, then StudentLoanIndicator if present, all under rxeleP46.
            rxeleP46.appendChild(rxeleP46ExPat)

            If rclsP46.EPM6Scheme Then
                rxeleEPM6Scheme.appendChild(rxeleFBIPNEPM6Scheme)
                rxeleP46.appendChild(rxeleEPM6Scheme)
            End If

            rxelePNTaxCodeInUse.appendChild(rxeleFBIPNTaxCodeInUse)
            ' TaxCodeInUse has no length guard and is always appended, even when the record's tax
            ' code is empty.
            rxeleP46.appendChild(rxelePNTaxCodeInUse)

            If rclsP46.StudentLoanIndicator Then
                rxeleStudentLoan.appendChild(rxeleFBIPNStudentLoan)
                rxeleP46.appendChild(rxeleStudentLoan)
            End If

        Next

        ' A normal exit always returns True. Failures surface only through the re-raised error.
        Return True

' This is the same source-relabelling pattern as in BuildP46Pension: the source is replaced when
' the error came from this assembly, and the error is then re-raised with its original number and
' description.
PROC_ERR:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modFBI.BuildP46"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Handles ordinary starters. BuildP46Employee receives rxeleP46 for each record, and this
    ''' function then appends StartDate, TaxCodeInUse and an optional StudentLoanIndicator to it.
    ''' Unlike the expatriate version, there is no EPM6Scheme element.
    ''' </summary>
    Public Function BuildP46(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                     ByRef rxeleInYearMovements As MSXML2.IXMLDOMElement, _
                                     ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, _
                                     ByRef rcolP46s As clsP46s _
                                    ) As Boolean

' Purpose : Build P46 details for starters
'
' Inputs  : ByRef rxdocGovTalk        - govtalk xml document DOM
'           ByRef rxeleInYearMovements- IeMar Parent xml element
'           ByRef rxeleIRenvelope     - IRenvelope Parent xml element
'           ByRef rcolP46s            - P46 collection object
'
' Outputs : True / False - success of function

        Dim lngP46Count As Integer
        Dim rclsP46 As clsP46

        ' rxeleP46 is passed by reference to BuildP46Employee, and the three child elements are
        ' appended to whatever element that call leaves in it.
        Dim rxeleP46 As IXMLDOMElement = Nothing
        Dim rxelePN As IXMLDOMElement = Nothing
        Dim rxelePNTaxCodeInUse As IXMLDOMElement

        Dim rxeleFBIPNStartDate As IXMLDOMText = Nothing
        Dim rxeleFBIPNStudentLoan As IXMLDOMText
        Dim rxeleFBIPNTaxCodeInUse As IXMLDOMText = Nothing
        Dim rxeleStudentLoan As IXMLDOMElement
        ' Go through each selected mover and add to the XML
        On Error GoTo PROC_ERR

        ' The collection is iterated from 1 to Count. With no records the loop body never runs and
        ' nothing is added.
        For lngP46Count = 1 To rcolP46s.Count
            rclsP46 = New clsP46
            rclsP46 = rcolP46s.Item(lngP46Count)

            ' <P46 - make sure that we create this when we are past the first record!
            BuildP46Employee(rxdocGovTalk, rxeleInYearMovements, rclsP46, rxeleP46)

            '    <JoiningDate>
            '        <StartDate>            - Format YYYY-MM-DD
            '        <StudentLoan>
            '           <StudentLoan><yyy>  - Optional, can only be FoTL, CG or PG
            '        <TaxCodeInUse>         - Max 6 char. Optional.
            '    </JoiningDate>

            rxelePN = rxdocGovTalk.createElement("StartDate")
            ' The start date is formatted with FormatString using the "yyyy-mm-dd" pattern.
            rxeleFBIPNStartDate = rxdocGovTalk.createTextNode(FormatString(rclsP46.StartDate, "yyyy-mm-dd"))

            rxelePNTaxCodeInUse = rxdocGovTalk.createElement("TaxCodeInUse")
            rxeleFBIPNTaxCodeInUse = rxdocGovTalk.createTextNode(rclsP46.TaxCodeInUse)

            ' The Week1Month1Indicator attribute is set to "X" only for a month or week basis. Any
            ' other indicator value, including Null, leaves the attribute off.
            If rclsP46.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndMonth Or _
                rclsP46.ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndWeek Then

                rxelePNTaxCodeInUse.setAttribute("Week1Month1Indicator", "X")

            End If

            If rclsP46.StudentLoanIndicator Then
                rxeleStudentLoan = rxdocGovTalk.createElement("StudentLoanIndicator")
                rxeleFBIPNStudentLoan = rxdocGovTalk.createTextNode("yes")

            End If

            ' Add the elements to the DOM
            rxelePN.appendChild(rxeleFBIPNStartDate)
            ' StartDate is appended before TaxCodeInUse, which sets their order in the output.
            ' TaxCodeInUse is appended unconditionally.
            rxeleP46.appendChild(rxelePN)

            rxelePNTaxCodeInUse.appendChild(rxeleFBIPNTaxCodeInUse)
            rxeleP46.appendChild(rxelePNTaxCodeInUse)

            If rclsP46.StudentLoanIndicator Then
                rxeleStudentLoan.appendChild(rxeleFBIPNStudentLoan)
                rxeleP46.appendChild(rxeleStudentLoan)

            End If
        Next

        ' The function always returns True when the loop finishes, and errors are raised instead.
        Return True

' When the error came from this assembly, it is re-tagged with the source name "modFBI.BuildP46"
' and re-raised with its original number and description.
PROC_ERR:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modFBI.BuildP46"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

End Module
