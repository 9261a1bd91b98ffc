' Builds the employee-level parts of a GovTalk XML document held in MSXML. CreateEmployeeDetails
' adds an EmployeeDetails element and CreateEASEmployment adds an Employment element, each under
' the employee element the caller passes in. Each function first creates the elements and text
' nodes it might need, guided by the employee record and by lookups through the shared
' gobjVELRERIX object. It then appends only the pieces whose text node was created, so the order
' of the appends fixes the order of the children in the XML. For FPS output, CreateEmployeeDetails
' also reads and updates the employee's shared-PL record, while CreateEASEmployment reads the tax
' year from gobjGlobalData. Both functions catch errors, show them through DisplayErrorMessage and
' report failure by returning False rather than throwing.
Imports System.ServiceProcess

Imports BackupAndRestore1718
Imports GovGateway
Imports VELRERIX
Imports BRASAVEL
Imports TelreNia1718
Imports NorteTor
Imports EvlaLio
Imports DORVAVO
Imports GalneRen1718
Imports DORVAVO.modGeneric
Imports BELDAVO

Partial Module modRTI
    ''' <summary>
    ''' Appends one EmployeeDetails element to rxeleEmployee. When vblnFPS is set, it also adds the
    ''' passport number and, if vobjPay shows any shared-PL amount, the partner details.
    ''' vlngPKRTILog is the log key written onto a shared-PL record that is reported in this run.
    ''' Returns False when an exception is caught.
    ''' </summary>
    Public Function CreateEmployeeDetails(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleEmployee As MSXML2.IXMLDOMElement, ByVal vobjEmployee As VELRERIX.clsEmployee, ByVal vblnFPS As Boolean,
                                          ByVal vobjPay As VELRERIX.clsPay, ByVal vlngPKRTILog As Integer) As Boolean
        Dim blnOK As Boolean
        Dim blnFirstnameNull As Boolean
        Dim objCompanys As clsCompanys
        Dim strMiddleName As String = ""
        Dim strForename As String = ""
        ' Checked together with txtMiddleFore before the employee's second Fore element is
        ' appended.
        Dim blnMiddlename As Boolean = False

        Dim blnForeignAddress As Boolean
        Dim blnUKAddress As Boolean
        Dim objEmployeeSharedPLs As clsEmployeeSharedPLs
        Dim lobjTitles As clsLUTitles
        Dim objPartnerDetailss As clsPartnerDetailss
        Dim lobjEmployeeSharedPL As VELRERIX.clsEmployeeSharedPL
        Dim lobjTitle As VELRERIX.clsLUTitle
        Dim lobjPartner As VELRERIX.clsPartnerDetails
        Dim strLine1 As String
        Dim strLine2 As String
        Dim strLine3 As String
        Dim strLine4 As String
        Dim strReplacementNINO As String
        ' Each element here is paired with a text node. The build phase fills a pair only when
        ' there is data, and the assembly phase appends an element only when its text node exists,
        ' so unfilled pairs never reach the document.
        Dim elePayment As MSXML2.IXMLDOMElement = Nothing
        Dim eleEmployeeDetails As MSXML2.IXMLDOMElement
        Dim eleNINO As MSXML2.IXMLDOMElement
        Dim eleName As MSXML2.IXMLDOMElement = Nothing
        Dim eleFore As MSXML2.IXMLDOMElement
        Dim eleMiddleFore As MSXML2.IXMLDOMElement
        Dim eleSur As MSXML2.IXMLDOMElement
        Dim eleAddress As MSXML2.IXMLDOMElement
        Dim eleLine1 As MSXML2.IXMLDOMElement
        Dim eleLine2 As MSXML2.IXMLDOMElement
        Dim eleLine3 As MSXML2.IXMLDOMElement
        Dim eleLine4 As MSXML2.IXMLDOMElement
        Dim eleForeign As MSXML2.IXMLDOMElement
        Dim eleUKPostcode As MSXML2.IXMLDOMElement = Nothing
        Dim eleBirthDate As MSXML2.IXMLDOMElement
        Dim eleGender As MSXML2.IXMLDOMElement
        Dim txtNINO As MSXML2.IXMLDOMText
        Dim txtFore As MSXML2.IXMLDOMText
        Dim txtMiddleFore As MSXML2.IXMLDOMText = Nothing
        Dim txtSur As MSXML2.IXMLDOMText
        Dim txtLine1 As MSXML2.IXMLDOMText
        Dim txtLine2 As MSXML2.IXMLDOMText
        Dim txtLine3 As MSXML2.IXMLDOMText
        Dim txtLine4 As MSXML2.IXMLDOMText
        Dim txtForeign As MSXML2.IXMLDOMText
        Dim txtUKPostcode As MSXML2.IXMLDOMText = Nothing
        Dim txtBirthDate As MSXML2.IXMLDOMText
        Dim txtGender As MSXML2.IXMLDOMText
        Dim elePassportNumber As MSXML2.IXMLDOMElement
        Dim txtPassportNumber As MSXML2.IXMLDOMText
        Dim eleTtl As MSXML2.IXMLDOMElement = Nothing
        Dim txtTtl As MSXML2.IXMLDOMText = Nothing
        Dim eleForePartner As MSXML2.IXMLDOMElement = Nothing
        Dim eleMiddlePForePartner As MSXML2.IXMLDOMElement = Nothing
        Dim eleSurPartner As MSXML2.IXMLDOMElement = Nothing
        Dim txtForePartner As MSXML2.IXMLDOMText = Nothing
        Dim txtMiddleForePartner As MSXML2.IXMLDOMText = Nothing
        Dim txtSurPartner As MSXML2.IXMLDOMText = Nothing
        Dim elePartnerDetails As MSXML2.IXMLDOMElement = Nothing
        Dim eleNINOPartner As MSXML2.IXMLDOMElement = Nothing
        Dim txtNINOPartner As MSXML2.IXMLDOMText = Nothing
        Dim elePartnerName As MSXML2.IXMLDOMElement = Nothing
        Dim blnMultipleSharedCodesEmployee As Boolean = False
        Dim strNINO As String = ""
        'GAYE1718-96 variables to ensure only alphanumeric characters are submitted to HMRC
        Dim strAlphaNumericLine1 As String = ""
        Dim strAlphaNumericLine2 As String = ""
        Dim strAlphaNumericLine3 As String = ""
        Dim strAlphaNumericLine4 As String = ""
        Dim strAlphanumericNINO As String = ""
        ' Decides on its own whether PartnerDetails is appended. It is True only when the
        ' shared-PL record has not yet been stamped as sent, so this run reports it.
        Dim blnNewSharedPLEntryCreatedForEmployee As Boolean = False

        Try
            blnOK = True

            Dim objEmployee As VELRERIX.clsEmployee
            objEmployee = vobjEmployee
            ' Always created, so the Nothing check before it is appended always passes and every
            ' call adds an EmployeeDetails element.
            eleEmployeeDetails = rxdocGovTalk.createElement("EmployeeDetails")
            If Len(objEmployee.NINumber) > 0 Then
                eleNINO = rxdocGovTalk.createElement("NINO")
                ' Pads an 8-character NI number to 9 characters with a trailing space: "QQ123456"
                ' becomes "QQ123456 ", while a 9-character value passes through trimmed. An empty
                ' NINumber produces no NINO element at all.
                If objEmployee.NINumber.Trim.Length = 8 Then
                    strReplacementNINO = objEmployee.NINumber.Trim & " "
                Else
                    strReplacementNINO = objEmployee.NINumber.Trim
                End If
                txtNINO = rxdocGovTalk.createTextNode(strReplacementNINO)
            End If
            ' Name is always created and appended, even when no title or forename is found.
            eleName = rxdocGovTalk.createElement("Name")
            '   title
            lobjTitles = New clsLUTitles
            ' The title is fetched by its key and the first match is used. A title of "(None)", or
            ' a failed lookup, leaves txtTtl as Nothing, so no Ttl element is written.
            If gobjVELRERIX.TorteTecSelectEntity("LUTitle", objEmployee.FKLUTitle, lobjTitles) Then
                lobjTitle = lobjTitles.Item(1)
                If lobjTitle.Title <> "(None)" Then
                    eleTtl = rxdocGovTalk.createElement("Ttl")
                    txtTtl = rxdocGovTalk.createTextNode(lobjTitle.Title)
                End If
            End If
            If objEmployee.Forenames.Length > 0 Then
                ' ReturnForenames splits Forenames into a first part and a middle part. A second
                ' Fore element is prepared only when the middle part is not empty.
                ReturnForenames(objEmployee.Forenames, strForename, strMiddleName)
                eleFore = rxdocGovTalk.createElement("Fore")
                txtFore = rxdocGovTalk.createTextNode(strForename)
                If strMiddleName <> "" Then
                    blnMiddlename = True
                    eleMiddleFore = rxdocGovTalk.createElement("Fore")
                    txtMiddleFore = rxdocGovTalk.createTextNode(strMiddleName)
                End If
            End If
            eleSur = rxdocGovTalk.createElement("Sur")
            ' A text node is always created here, so a Sur element is written even for an empty
            ' surname.
            txtSur = rxdocGovTalk.createTextNode(objEmployee.Surname)
            ' The Address element is built only if at least one of the six address fields has
            ' text. The same test is repeated in the assembly phase so that the two phases agree.
            ' With all six fields empty there is no Address element and no placeholder line.
            If Len(objEmployee.Address1) + Len(objEmployee.Address2) + Len(objEmployee.Address3) + Len(objEmployee.Address4) + Len(objEmployee.Postcode) + Len(objEmployee.ForeignCountry) > 0 Then
                eleAddress = rxdocGovTalk.createElement("Address")
                If Len(objEmployee.Address1) > 0 Then
                    eleLine1 = rxdocGovTalk.createElement("Line")
                    ' Each line is checked on its own. A fully alphanumeric line is written as it
                    ' stands; otherwise the value returned by
                    ' RemoveNonAlphaNumericFromStartOfString is written instead.
                    If AllCharactersAlphaNumeric(objEmployee.Address1) = True Then
                        txtLine1 = rxdocGovTalk.createTextNode(objEmployee.Address1)
                    Else
                        strAlphaNumericLine1 = RemoveNonAlphaNumericFromStartOfString(objEmployee.Address1)
                        txtLine1 = rxdocGovTalk.createTextNode(strAlphaNumericLine1)
                    End If
                End If
                If Len(objEmployee.Address2) > 0 Then
                    eleLine2 = rxdocGovTalk.createElement("Line")
                    If AllCharactersAlphaNumeric(objEmployee.Address2) = True Then
                        txtLine2 = rxdocGovTalk.createTextNode(objEmployee.Address2)
                    Else
                        strAlphaNumericLine2 = RemoveNonAlphaNumericFromStartOfString(objEmployee.Address2)
                        txtLine2 = rxdocGovTalk.createTextNode(strAlphaNumericLine2)
                    End If
                Else
                    If Len(objEmployee.NINumber) = 0 Or Left(objEmployee.NINumber, 2) = "KC" Then
                        'GAYE1617-419 Added ability to process a Employees record without a postcode type
                        'only use this if there is no ninumber or if they are showing as KC and so will be 
                        'being submitted as a NINO = NA employee through the Fps report.
                        eleLine2 = rxdocGovTalk.createElement("Line") 'hmrc updates introduced from 10/12/2012 automatically stage double address lines for forms not submitted using GG/WS
                        txtLine2 = rxdocGovTalk.createTextNode("XXXX")
                    End If
                End If
                If Len(objEmployee.Address3) > 0 Then
                    eleLine3 = rxdocGovTalk.createElement("Line")
                    If AllCharactersAlphaNumeric(objEmployee.Address3) = True Then
                        txtLine3 = rxdocGovTalk.createTextNode(objEmployee.Address3)
                    Else
                        strAlphaNumericLine3 = RemoveNonAlphaNumericFromStartOfString(objEmployee.Address3)
                        txtLine3 = rxdocGovTalk.createTextNode(strAlphaNumericLine3)
                    End If
                End If
                If Len(objEmployee.Address4) > 0 Then
                    eleLine4 = rxdocGovTalk.createElement("Line")
                    If AllCharactersAlphaNumeric(objEmployee.Address4) = True Then
                        txtLine4 = rxdocGovTalk.createTextNode(objEmployee.Address4)
                    Else
                        strAlphaNumericLine4 = RemoveNonAlphaNumericFromStartOfString(objEmployee.Address4)
                        txtLine4 = rxdocGovTalk.createTextNode(strAlphaNumericLine4)
                    End If
                End If
                ' ForeignCountry takes precedence over the postcode. If both are filled, only
                ' ForeignCountry is written. The postcode counts only when it is non-blank after
                ' trimming, whereas ForeignCountry is tested untrimmed.
                blnForeignAddress = (objEmployee.ForeignCountry.Length > 0)
                If (objEmployee.Postcode.Trim.Length > 0) Or blnForeignAddress Then
                    If blnForeignAddress Then
                        eleForeign = rxdocGovTalk.createElement("ForeignCountry")
                        txtForeign = rxdocGovTalk.createTextNode(objEmployee.ForeignCountry)
                    Else
                        eleUKPostcode = rxdocGovTalk.createElement("UKPostcode")
                        txtUKPostcode = rxdocGovTalk.createTextNode(objEmployee.Postcode)
                    End If
                End If
            End If
            eleBirthDate = rxdocGovTalk.createElement("BirthDate")
            ' BirthDate is always written, using ConvertDateToXMLDateString for the date format.
            txtBirthDate = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(objEmployee.DOB))
            eleGender = rxdocGovTalk.createElement("Gender")
            ' A Gender value of 0 maps to "M", and every other value maps to "F".
            If objEmployee.Gender = 0 Then
                txtGender = rxdocGovTalk.createTextNode("M")
            Else
                txtGender = rxdocGovTalk.createTextNode("F")
            End If
            ' The passport and partner data below are prepared only for FPS output.
            If vblnFPS Then
                ' A passport number that is blank after trimming is left out, but a non-blank one
                ' is written untrimmed.
                If Len(Trim(objEmployee.PassportNo)) > 0 Then
                    elePassportNumber = rxdocGovTalk.createElement("PassportNumber")
                    txtPassportNumber = rxdocGovTalk.createTextNode(objEmployee.PassportNo)
                End If

                If Not vobjPay Is Nothing Then
                    ' Any shared-PL amount, brought forward or current, triggers the lookup. For
                    ' example, BFSharedPL 0 plus SharedPL 120 gives 120 > 0, so the lookup runs;
                    ' if both are 0, no partner data is considered.
                    If vobjPay.BFSharedPL + vobjPay.SharedPL > 0 Then
                        objEmployeeSharedPLs = New clsEmployeeSharedPLs
                        If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSharedPL", "Employee", objEmployee.PKEmployee, objEmployeeSharedPLs, "") Then
                            ' Only the first EmployeeSharedPL record for the employee is used; the
                            ' collection is indexed from 1.
                            lobjEmployeeSharedPL = objEmployeeSharedPLs.Item(1)

                            ' Example: a record with FKRTILog 57 and FPSStatus "S" is skipped and
                            ' no PartnerDetails is written. A record with FKRTILog 0, or with any
                            ' other status, is stamped and reported.
                            If (lobjEmployeeSharedPL.FKRTILog > 0) And (lobjEmployeeSharedPL.FPSStatus = "S") Then
                                'already sent data for this record once so ignore this second record.
                                blnNewSharedPLEntryCreatedForEmployee = False
                            Else
                                blnNewSharedPLEntryCreatedForEmployee = True

                                ' The record is stamped with this run's log key and its status is
                                ' cleared before it is saved.
                                lobjEmployeeSharedPL.FKRTILog = vlngPKRTILog
                                lobjEmployeeSharedPL.FPSStatus = ""
                                ' blnOK takes the update result, but a failed update does not stop
                                ' the XML from being built.
                                blnOK = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSharedPL", lobjEmployeeSharedPL)
                            End If

                            'GAYE1617-501 The employee's shared code partner data is not written to the file
                            elePartnerDetails = rxdocGovTalk.createElement("PartnerDetails")

                            ' If no partner record is found while the flag is set, PartnerDetails
                            ' is still appended later, but with no children.
                            objPartnerDetailss = New clsPartnerDetailss
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PartnerDetails", "Employee", objEmployee.PKEmployee, objPartnerDetailss, "") Then
                                lobjPartner = objPartnerDetailss.Item(1)
                                If Len(lobjPartner.NINumber) > 0 Then
                                    eleNINOPartner = rxdocGovTalk.createElement("NINO")
                                    ' The padding test uses the trimmed length, and the space is
                                    ' added to the trimmed value.
                                    If lobjPartner.NINumber.Trim.Length = 8 Then
                                        strReplacementNINO = lobjPartner.NINumber.Trim & " "
                                    Else
                                        strReplacementNINO = lobjPartner.NINumber.Trim
                                    End If
                                    txtNINOPartner = rxdocGovTalk.createTextNode(strReplacementNINO)
                                End If
                                ' The partner's Name and Sur elements always exist once a partner
                                ' record is found.
                                elePartnerName = rxdocGovTalk.createElement("Name")
                                If lobjPartner.Forenames.Length > 0 Then
                                    ' The buffers still hold the employee's name parts, so they
                                    ' are cleared before the partner's forenames are split into
                                    ' them.
                                    strForename = ""
                                    strMiddleName = ""
                                    ReturnForenames(lobjPartner.Forenames, strForename, strMiddleName)
                                    eleForePartner = rxdocGovTalk.createElement("Fore")
                                    txtForePartner = rxdocGovTalk.createTextNode(strForename)
                                    If strMiddleName <> "" Then
                                        blnMiddlename = True
                                        eleMiddlePForePartner = rxdocGovTalk.createElement("Fore")
                                        txtMiddleForePartner = rxdocGovTalk.createTextNode(strMiddleName)
                                    End If
                                End If
                                eleSurPartner = rxdocGovTalk.createElement("Sur")
                                txtSurPartner = rxdocGovTalk.createTextNode(lobjPartner.Surname)
                            End If
                        End If
                    End If
                End If

            End If

            If Not (eleEmployeeDetails Is Nothing) Then
                ' The element is attached before its children are added. Because the DOM is live,
                ' the children added below still appear in the output.
                rxeleEmployee.appendChild(eleEmployeeDetails)
            End If
            ' The NINO element is appended first, so it comes first inside EmployeeDetails, ahead
            ' of Name.
            If Not (txtNINO Is Nothing) Then
                eleNINO.appendChild(txtNINO)
                eleEmployeeDetails.appendChild(eleNINO)
            End If
            If Not (eleName Is Nothing) Then
                eleEmployeeDetails.appendChild(eleName)
            End If
            '   title
            If Not (txtTtl Is Nothing) Then
                eleTtl.appendChild(txtTtl)
                eleName.appendChild(eleTtl)
            End If

            If Not (txtFore Is Nothing) Then
                eleFore.appendChild(txtFore)
                eleName.appendChild(eleFore)
            End If
            ' The Name children follow this fixed order: Ttl, Fore, middle Fore, then Sur.
            If blnMiddlename Then
                If Not (txtMiddleFore Is Nothing) Then
                    eleMiddleFore.appendChild(txtMiddleFore)
                    eleName.appendChild(eleMiddleFore)
                End If
            End If
            If Not (txtSur Is Nothing) Then
                eleSur.appendChild(txtSur)
                eleName.appendChild(eleSur)
            End If
            ' Same test as in the build phase, so the Address element and its line elements are
            ' appended only when they were created.
            If Len(objEmployee.Address1) + Len(objEmployee.Address2) + Len(objEmployee.Address3) + Len(objEmployee.Address4) + Len(objEmployee.Postcode) + Len(objEmployee.ForeignCountry) > 0 Then

                If Not (eleAddress Is Nothing) Then
                    eleEmployeeDetails.appendChild(eleAddress)
                End If
                If Not (txtLine1 Is Nothing) Then
                    eleLine1.appendChild(txtLine1)
                    eleAddress.appendChild(eleLine1)
                End If
                If Not (txtLine2 Is Nothing) Then
                    eleLine2.appendChild(txtLine2)
                    eleAddress.appendChild(eleLine2)
                End If
                If Not (txtLine3 Is Nothing) Then
                    eleLine3.appendChild(txtLine3)
                    eleAddress.appendChild(eleLine3)
                End If
                If Not (txtLine4 Is Nothing) Then
                    eleLine4.appendChild(txtLine4)
                    eleAddress.appendChild(eleLine4)
                End If
                ' Recomputed with the same rule as before, so the same one of ForeignCountry or
                ' UKPostcode is chosen.
                blnForeignAddress = (objEmployee.ForeignCountry.Length > 0)
                If (objEmployee.Postcode.Trim.Length > 0) Or blnForeignAddress Then
                    If blnForeignAddress Then
                        If Not (txtForeign Is Nothing) Then
                            eleForeign.appendChild(txtForeign)
                            eleAddress.appendChild(eleForeign)
                        End If
                    Else
                        If Not (txtUKPostcode Is Nothing) Then
                            eleUKPostcode.appendChild(txtUKPostcode)
                            eleAddress.appendChild(eleUKPostcode)
                        End If
                    End If
                End If
            End If
            ' BirthDate and then Gender follow Address.
            If Not (txtBirthDate Is Nothing) Then
                eleBirthDate.appendChild(txtBirthDate)
                eleEmployeeDetails.appendChild(eleBirthDate)
            End If
            If Not (txtGender Is Nothing) Then
                eleGender.appendChild(txtGender)
                eleEmployeeDetails.appendChild(eleGender)
            End If
            ' The FPS-only data goes last, with PassportNumber before PartnerDetails.
            If vblnFPS Then
                If Not (txtPassportNumber Is Nothing) Then
                    elePassportNumber.appendChild(txtPassportNumber)
                    eleEmployeeDetails.appendChild(elePassportNumber)
                End If
                If blnNewSharedPLEntryCreatedForEmployee Then
                    ' PartnerDetails holds NINO first and then Name, and the Name holds Fore,
                    ' middle Fore and Sur, each only if prepared.
                    eleEmployeeDetails.appendChild(elePartnerDetails)
                    If Not (txtNINOPartner Is Nothing) Then
                        eleNINOPartner.appendChild(txtNINOPartner)
                        elePartnerDetails.appendChild(eleNINOPartner)
                    End If
                    If Not (elePartnerName Is Nothing) Then
                        elePartnerDetails.appendChild(elePartnerName)
                    End If
                    If Not (txtForePartner Is Nothing) Then
                        eleForePartner.appendChild(txtForePartner)
                        elePartnerName.appendChild(eleForePartner)
                    End If
                    If Not (txtMiddleForePartner Is Nothing) Then
                        eleMiddlePForePartner.appendChild(txtMiddleForePartner)
                        elePartnerName.appendChild(eleMiddlePForePartner)
                    End If
                    If Not (txtSurPartner Is Nothing) Then
                        eleSurPartner.appendChild(txtSurPartner)
                        elePartnerName.appendChild(eleSurPartner)
                    End If
                End If
            End If

            ' This only drops the local reference; the caller's employee object is untouched.
            objEmployee = Nothing

            Return True
        Catch ex As Exception
            ' An error whose source is "NORSAVEL" is relabelled with this module and method name
            ' before it is displayed. The exception is not rethrown, and the function's result
            ' comes from blnOK in the Finally block.
            Dim lerrErrorMessage As ErrObject
            lerrErrorMessage = Err()
            If UCase(lerrErrorMessage.Source) = "NORSAVEL" Then
                lerrErrorMessage.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            End If
            DisplayErrorMessage(Err)
            lerrErrorMessage = Nothing
            blnOK = False
            Exit Function

        Finally
            objCompanys = Nothing
            lobjTitles = Nothing
            CreateEmployeeDetails = blnOK
        End Try

    End Function
    ''' <summary>
    ''' Appends one Employment element to rxeleEmployee, built from the employee record and the
    ''' current tax year. Returns False when an exception is caught.
    ''' </summary>
    Public Function CreateEASEmployment(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleEmployee As MSXML2.IXMLDOMElement, ByVal vobjEmployee As VELRERIX.clsEmployee) As Boolean

        Dim ablnOK As Boolean
        Dim blnNewstarter As Boolean
        Dim lP46ExPatDeclaration As clsP46ExPatDeclarations
        Dim strCurrentTaxYear As String
        Dim strPartion1 As String
        Dim strPartion2 As String

        Dim eleEmployment As MSXML2.IXMLDOMElement = Nothing
        Dim eleExpatInd As MSXML2.IXMLDOMElement
        Dim txtExpatInd As MSXML2.IXMLDOMText
        Dim eleOccPenInd As MSXML2.IXMLDOMElement
        Dim txtOccPeninD As MSXML2.IXMLDOMText = Nothing
        Dim eleStarter As MSXML2.IXMLDOMElement = Nothing
        Dim eleStarterInformation As MSXML2.IXMLDOMElement = Nothing
        Dim eleStartDate As MSXML2.IXMLDOMElement
        Dim txtStartDate As MSXML2.IXMLDOMText
        Dim eleLeavingDate As MSXML2.IXMLDOMElement
        Dim txtLeavingDate As MSXML2.IXMLDOMText
        Dim eleIrrEmp As MSXML2.IXMLDOMElement
        Dim txtIrrEmp As MSXML2.IXMLDOMText
        Dim elePayme1 As MSXML2.IXMLDOMElement
        Dim elePayme2 As MSXML2.IXMLDOMElement
        Dim elePaymentement As MSXML2.IXMLDOMElement
        Dim elePayId As MSXML2.IXMLDOMElement
        Dim txtPayId As MSXML2.IXMLDOMText
        Dim txtEmpold As MSXML2.IXMLDOMText = Nothing
        Dim eleTaxCode As MSXML2.IXMLDOMElement
        Dim txtTaxCode As MSXML2.IXMLDOMText


        blnNewstarter = False
        strCurrentTaxYear = ""
        strPartion2 = ""

        Try
            ablnOK = True

            Dim objEmployee As VELRERIX.clsEmployee
            objEmployee = vobjEmployee

            eleEmployment = rxdocGovTalk.createElement("Employment")


            ' OccPenInd "yes" is prepared only for a bereaved-spouse employee; otherwise the
            ' element is left out entirely.
            If objEmployee.SpouseBereaved Then
                eleOccPenInd = rxdocGovTalk.createElement("OccPenInd")
                txtOccPeninD = rxdocGovTalk.createTextNode("yes")
            End If

            lP46ExPatDeclaration = New clsP46ExPatDeclarations
            ' ExpatInd "yes" is written whenever the lookup finds any P46ExPatDeclaration for the
            ' employee; the contents of the record are not read.
            If gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", vobjEmployee.PKEmployee, lP46ExPatDeclaration, "") Then
                eleExpatInd = rxdocGovTalk.createElement("ExpatInd")
                txtExpatInd = rxdocGovTalk.createTextNode("yes")
            End If

            ' The two years are read from fixed positions. A TaxYear of "2017-2018" gives "2017"
            ' and "2018". A string shorter than 9 characters makes Substring throw, and the Catch
            ' block turns that into a False result.
            strCurrentTaxYear = gobjGlobalData.TaxYear.Substring(0, 4)
            strPartion2 = gobjGlobalData.TaxYear.Substring(5, 4)
            ' The starter window runs from 6 April of the first year to 5 April of the second,
            ' with both ends included. For example, a join date of 1 May 2017 counts as a starter,
            ' but 5 April 2017 does not. CDate reads these strings in the current culture's date
            ' order.
            If objEmployee.JoinDate >= CDate("06/04/" & strCurrentTaxYear) And objEmployee.JoinDate <= CDate("05/04/" & strPartion2) Then
                blnNewstarter = True
            End If
            If blnNewstarter Then
                ' A join date equal to #1/1/1800# produces no Starter element.
                If objEmployee.JoinDate <> #1/1/1800# Then
                    eleStarter = rxdocGovTalk.createElement("Starter")
                    eleStarterInformation = rxdocGovTalk.createElement("StarterInformation")
                    eleStartDate = rxdocGovTalk.createElement("StartDate")
                    txtStartDate = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(objEmployee.JoinDate))
                End If
            End If

            ' PayId is written only when IRPRNumber has text.
            If Len(objEmployee.IRPRNumber) > 0 Then
                elePayId = rxdocGovTalk.createElement("PayId")
                txtPayId = rxdocGovTalk.createTextNode(objEmployee.IRPRNumber)
            End If

            ' IrrEmp is considered only when LeaveDate equals #1/1/1800#. The next test writes
            ' LeavingDate only when it differs, so at most one of IrrEmp and LeavingDate appears.
            If objEmployee.LeaveDate = #1/1/1800# Then
                If objEmployee.IrregularPayment Then
                    eleIrrEmp = rxdocGovTalk.createElement("IrrEmp")
                    txtIrrEmp = rxdocGovTalk.createTextNode("yes")
                End If
            End If

            If objEmployee.LeaveDate <> #1/1/1800# Then
                eleLeavingDate = rxdocGovTalk.createElement("LeavingDate")
                txtLeavingDate = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(objEmployee.LeaveDate))
            End If

            ' Payment is always created and appended, so it appears even when there is no tax code
            ' to put inside it.
            elePaymentement = rxdocGovTalk.createElement("Payment")
            If Len(objEmployee.CurTaxCode) > 0 Then
                eleTaxCode = rxdocGovTalk.createElement("TaxCode")
                txtTaxCode = rxdocGovTalk.createTextNode(objEmployee.CurTaxCode)
            End If
            ' AndAlso makes sure the attribute is set only when a TaxCode element exists. A
            ' non-cumulative basis marks the TaxCode with BasisNonCumulative="yes".
            If objEmployee.CumulativeTaxBasis = False AndAlso Not eleTaxCode Is Nothing Then
                eleTaxCode.setAttribute("BasisNonCumulative", "yes")
            End If

            ' The Employment children follow this order: OccPenInd, ExpatInd, Starter, PayId,
            ' IrrEmp, LeavingDate, then Payment.
            rxeleEmployee.appendChild(eleEmployment)


            If Not txtOccPeninD Is Nothing Then
                eleOccPenInd.appendChild(txtOccPeninD)
                eleEmployment.appendChild(eleOccPenInd)
            End If
            If Not txtExpatInd Is Nothing Then
                eleExpatInd.appendChild(txtExpatInd)
                eleEmployment.appendChild(eleExpatInd)
            End If
            If blnNewstarter Then
                eleEmployment.appendChild(eleStarter)
                ' StartDate is placed directly inside Starter.
                eleStartDate.appendChild(txtStartDate)
                eleStarter.appendChild(eleStartDate)
            End If

            If Not txtPayId Is Nothing Then
                elePayId.appendChild(txtPayId)
                eleEmployment.appendChild(elePayId)

            End If

            If Not txtIrrEmp Is Nothing Then
                eleIrrEmp.appendChild(txtIrrEmp)
                eleEmployment.appendChild(eleIrrEmp)
            End If
            If Not txtLeavingDate Is Nothing Then
                eleLeavingDate.appendChild(txtLeavingDate)
                eleEmployment.appendChild(eleLeavingDate)
            End If

            If Not elePaymentement Is Nothing Then
                eleEmployment.appendChild(elePaymentement)
            End If
            ' TaxCode is added after Payment is already attached, so it still appears inside
            ' Payment in the output.
            If Not txtTaxCode Is Nothing Then
                eleTaxCode.appendChild(txtTaxCode)
                elePaymentement.appendChild(eleTaxCode)
            End If
            objEmployee = Nothing
            Return True
        Catch ex As Exception
            Dim lerrErrorMessage As ErrObject
            lerrErrorMessage = Err()
            ' An error whose source is "NORSAVEL" is relabelled with this module and method name
            ' and then displayed. The exception is not rethrown, and the result comes from ablnOK
            ' in the Finally block.
            If UCase(lerrErrorMessage.Source) = "NORSAVEL" Then
                lerrErrorMessage.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            End If
            DisplayErrorMessage(Err)
            lerrErrorMessage = Nothing
            ablnOK = False
            Exit Function
        Finally
            CreateEASEmployment = ablnOK
        End Try
    End Function

End Module
