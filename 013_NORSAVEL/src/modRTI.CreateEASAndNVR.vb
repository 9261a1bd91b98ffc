Imports MSXML2
Imports VELRERIX

Partial Module modRTI

#Region " XML"

#Region " Comression & Encoding"

    Public Function CompressEmployees(ByRef rstrXML As String, vintRTISubmissionType As qgRTISubmissionTypeEnum) As Boolean

        Dim strCompressedPart As String = ""

        Try

            'Extract Employee Data
            Dim lngEmployeePos As Long = rstrXML.IndexOf("<Employee>")

            Dim lngEmployeeEndPos As Long
            ' Only EAS and FPS set an end position. Any other type leaves it at 0, and a missing
            ' "<Employee>" gives -1; either way the Substring below throws and rstrXML is left
            ' unchanged, because it is only reassigned at the end.
            Select Case vintRTISubmissionType
                Case qgRTISubmissionTypeEnum.EmployerAlignmentSubmission : lngEmployeeEndPos = rstrXML.IndexOf("</EmployerAlignmentSubmission>")
                Case qgRTISubmissionTypeEnum.FullPaymentSubmission : lngEmployeeEndPos = rstrXML.IndexOf("</FullPaymentSubmission>")
            End Select

            ' Takes everything from the first "<Employee>" up to, but not including, the closing
            ' submission tag, so anything between the employees and that tag is compressed too.
            ' With "<Employee>" at 100 and the closing tag at 500, the part is characters 100 to
            ' 499, the front is 0 to 99 and the back starts with the closing tag.
            Dim strEmployeeData As String = rstrXML.Substring(lngEmployeePos, lngEmployeeEndPos - lngEmployeePos)

            Dim strXMLFront As String = rstrXML.Substring(0, lngEmployeePos)
            Dim strXMLBack As String = rstrXML.Substring(lngEmployeeEndPos)

            ' Every call uses this fixed path. The read below relies on CompressFile writing this
            ' path plus ".gz", and on Base64Encode writing that name plus "_Base64.txt".
            Dim strFilePath As String = My.Application.Info.DirectoryPath & "\XML\CompressedPart.XML"

            ' Create the file. 
            Dim sw As New System.IO.StreamWriter(strFilePath)
            ' WriteLine adds a line break after the employee data, so the line break is compressed
            ' with it.
            sw.WriteLine(strEmployeeData)
            sw.Close()

            'Now create a FileInfo object
            Dim oFileInfo As New System.IO.FileInfo(strFilePath)

            'And zip this file using our CompressFile procedure.
            CompressFile(oFileInfo)

            'Now base64 encode the Zipped file content
            Base64Encode(strFilePath & ".gz")

            'Read the content form the Base64Encode file
            Dim sr As New System.IO.StreamReader(strFilePath & ".gz_Base64.txt")
            strCompressedPart = sr.ReadToEnd()
            sr.Close()

            'Now build Compressed Part XML
            rstrXML = strXMLFront & "<CompressedPart Type='gzip'>" & strCompressedPart & "</CompressedPart>" & strXMLBack
            CompressEmployees = True

        Catch exError As Exception
            Dim errLoc As ErrObject = Err()
            ' Only errors whose Source is "NORSAVEL", compared case-insensitively, get the method
            ' name, so errors raised elsewhere keep their own source.
            If UCase(errLoc.Source) = "NORSAVEL" Then
                errLoc.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            End If
            Call DisplayErrorMessage(Err)
            errLoc = Nothing

        Finally
            ' True is assigned only at the end of the Try, so a caught exception returns False.
        End Try

    End Function

#End Region

#Region " EmployerAlignmentSubmission (EAS)"

    Public Function CreateEAS(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleIRenvelope As IXMLDOMElement, _
                                    ByVal vlngPKCompany As Long, ByVal vlngPKRTILog As Integer) As Boolean

        Dim lobjEmployees As clsEmployees
        Dim lobjEmployee As clsEmployee
        Dim ldtmYearEnding As Date
        Dim ldtmYearStarting As Date

        Dim lobjPay As clsPay
        Dim leleRTISubmissionType As IXMLDOMElement
        Dim leleRTISubmissionTypeChild As IXMLDOMElement
        Dim leleUniquePartID As IXMLDOMElement
        Dim leleRTIEmployee As IXMLDOMElement
        Dim lxtextNumberOfParts As IXMLDOMText = Nothing
        Dim lxtextUniquePartID As IXMLDOMText = Nothing
        Dim lfrmProgress As frmProgress = Nothing

        Try

            lobjPay = New clsPay

            'Create the first elements RTISubmissionType
            leleRTISubmissionType = rxdocGovTalk.createElement("EmployerAlignmentSubmission")
            ' The submission element is attached to the envelope first, and later children are
            ' appended to it in place, so they appear in the order written here.
            rxeleIRenvelope.appendChild(leleRTISubmissionType)

            'Create Employer References
            CreateEmpRefs(rxdocGovTalk, leleRTISubmissionType, vlngPKCompany)

            leleRTISubmissionTypeChild = rxdocGovTalk.createElement("NumberOfParts")
            ' A part count of zero is sent as 1, so NumberOfParts is always present.
            If gobjGlobalData.EASNumberOfParts = 0 Then
                lxtextNumberOfParts = rxdocGovTalk.createTextNode("1")
            Else
                lxtextNumberOfParts = rxdocGovTalk.createTextNode(gobjGlobalData.EASNumberOfParts.ToString)
            End If
            If Not lxtextNumberOfParts Is Nothing Then
                leleRTISubmissionTypeChild.appendChild(lxtextNumberOfParts)
                leleRTISubmissionType.appendChild(leleRTISubmissionTypeChild)
            End If

            leleUniquePartID = rxdocGovTalk.createElement("UniquePartID")
            lxtextUniquePartID = rxdocGovTalk.createTextNode(gobjGlobalData.EASUniquePartID.ToString)
            ' UniquePartID is written only for a multi-part submission with a non-blank ID.
            If gobjGlobalData.EASNumberOfParts > 1 Then
                If Not lxtextUniquePartID Is Nothing Then
                    If gobjGlobalData.EASUniquePartID.ToString.Trim <> "" Then
                        leleUniquePartID.appendChild(lxtextUniquePartID)
                        leleRTISubmissionType.appendChild(leleUniquePartID)
                    End If
                End If
            End If

            'Get all employees
            lobjEmployees = New clsEmployees
            ' When the select fails, the submission keeps its employer references and part
            ' elements but has no Employee elements.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", vlngPKCompany, lobjEmployees, "") Then

                lfrmProgress = New frmProgress
                With lfrmProgress.prgProgress
                    .Minimum = 0
                    .Maximum = lobjEmployees.Count
                    .Value = 0
                    .Visible = True
                End With
                lfrmProgress.lblInfo.Text = "Creating EAS XML"
                lfrmProgress.Show()
                Dim lngProgress As Integer

                ' The first four characters of TaxYear are read as a year and reduced. For a
                ' TaxYear beginning "2017" this gives 6 April 2016 here and 6 April 2011 below.
                ldtmYearEnding = New Date(CInt(gobjGlobalData.TaxYear.Substring(0, 4)) - 1, 4, 6)
                ldtmYearStarting = New Date(CInt(gobjGlobalData.TaxYear.Substring(0, 4)) - 6, 4, 6)

                For Each lobjEmployee In lobjEmployees.CollectionObj
                    ' LeaveDate #1/1/1800# is accepted explicitly because it falls before
                    ' ldtmYearStarting. Every other included employee left on or after that date,
                    ' and subcontractors are never included.
                    If (lobjEmployee.LeaveDate >= ldtmYearStarting Or lobjEmployee.LeaveDate = #1/1/1800#) And lobjEmployee.Subcontractor = False Then
                        'Create Employee
                        leleRTIEmployee = rxdocGovTalk.createElement("Employee")
                        leleRTISubmissionType.appendChild(leleRTIEmployee)
                        CreateEmployeeDetails(rxdocGovTalk, leleRTIEmployee, lobjEmployee, False, lobjPay, vlngPKRTILog)

                        CreateEASEmployment(rxdocGovTalk, leleRTIEmployee, lobjEmployee)

                    End If
                    ' Every employee is counted, including skipped ones, so the bar ends at
                    ' Maximum, which equals Count.
                    lngProgress += 1
                    lfrmProgress.prgProgress.Value = lngProgress
                    ' This lets the progress form repaint while the loop runs.
                    Application.DoEvents()
                Next
                lfrmProgress.Dispose()
                lfrmProgress = Nothing

            End If

            CreateEAS = True

        Catch exError As Exception
            Dim errLoc As ErrObject = Err()
            If UCase(errLoc.Source) = "NORSAVEL" Then
                errLoc.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            End If
            Call DisplayErrorMessage(Err)
            errLoc = Nothing

        Finally
            If Not lfrmProgress Is Nothing Then
                lfrmProgress.Dispose()
                lfrmProgress = Nothing
            End If
        End Try

    End Function

#End Region

#Region " NINOVerificationRequest (NVR)"

    Public Function CreateNVR(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleIRenvelope As IXMLDOMElement, _
                                  vlngPKCompany As Long, ByVal vlngPKRTILog As Integer) As Boolean

        ' This is set before the Try and cleared when an error is caught.
        CreateNVR = True

        Dim lobjeleRTISubmissionType As IXMLDOMElement
        Dim lobjEmployee As IXMLDOMElement
        Dim lobjPay As clsPay

        Try

            lobjPay = New clsPay


            'Create the first elements RTISubmissionType
            lobjeleRTISubmissionType = rxdocGovTalk.createElement("NINOverificationRequest")
            rxeleIRenvelope.appendChild(lobjeleRTISubmissionType)

            'Create Employer References
            CreateEmpRefs(rxdocGovTalk, lobjeleRTISubmissionType, vlngPKCompany)

            'Start Employee
            lobjEmployee = rxdocGovTalk.createElement("Employee")
            lobjeleRTISubmissionType.appendChild(lobjEmployee)

            ' The request covers only the current employee held in gobjGlobalData.
            CreateEmployeeDetails(rxdocGovTalk, lobjEmployee, gobjGlobalData.CurrentEmployee, False, lobjPay, vlngPKRTILog)

            'Create Employment
            Dim lobjElementEmployment As IXMLDOMElement
            ' Employment is always added, and it stays empty when there is no IRPRNumber.
            lobjElementEmployment = rxdocGovTalk.createElement("Employment")
            lobjEmployee.appendChild(lobjElementEmployment)

            'PayeeId
            If Len(gobjGlobalData.CurrentEmployee.IRPRNumber) > 0 Then
                ' PayId is written only when IRPRNumber is non-empty; Len treats Nothing as 0.
                Dim lobjElementPayId As IXMLDOMElement = Nothing
                lobjElementPayId = rxdocGovTalk.createElement("PayId")
                Dim lxtextElementPayIdText As MSXML2.IXMLDOMText = Nothing
                lxtextElementPayIdText = rxdocGovTalk.createTextNode(gobjGlobalData.CurrentEmployee.IRPRNumber)
                lobjElementPayId.appendChild(lxtextElementPayIdText)
                lobjElementEmployment.appendChild(lobjElementPayId)
            End If

        Catch exError As Exception
            CreateNVR = False
            Dim errLoc As ErrObject = Err()
            If UCase(errLoc.Source) = "NORSAVEL" Then
                errLoc.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            End If
            Call DisplayErrorMessage(Err)
            errLoc = Nothing

        Finally

        End Try
    End Function

#End Region

#End Region

#Region " Employer References "

    Public Function CreateEmpRefs(ByRef rxdocGovTalk As DOMDocument30, _
                                  ByRef rxeleRTISubmissionType As IXMLDOMElement, _
                                  vlngPKCompany As Integer _
                                  ) As Boolean

        CreateEmpRefs = False

        Dim lblnOK As Boolean

        Dim lobjCompanys As clsCompanys
        Dim lobjTaxDistricts As clsTaxDistricts
        Dim lobjCompany As clsCompany
        Dim lobjTaxDistrict As clsTaxDistrict
        Dim lobjElementEmpRefs As IXMLDOMElement = Nothing
        Dim lobjElementTaxOfficeNumber As IXMLDOMElement = Nothing
        Dim lobjElementPayeReference As IXMLDOMElement = Nothing
        Dim lobjElementAccOfficeReference As IXMLDOMElement = Nothing
        Dim lxtextElementTaxOfficeNoText As IXMLDOMText = Nothing
        Dim lxtextElementPayeRefText As IXMLDOMText = Nothing
        Dim lxtextElementAccOfficeRefText As IXMLDOMText = Nothing
        Dim lobjElementCOTAXRef As IXMLDOMElement = Nothing
        Dim lobjElementSAUTR As IXMLDOMElement = Nothing
        Dim lxtextElementCOTaxreftext As IXMLDOMText = Nothing
        Dim lxtextElementSAUTRText As IXMLDOMText = Nothing

        Try

            lblnOK = True

            lobjCompanys = New clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, lobjCompanys) Then

                ' The collection is indexed from 1, and only the first company returned is used.
                lobjCompany = lobjCompanys.Item(1)

                'Create a new ElementEmpRefs
                lobjElementEmpRefs = rxdocGovTalk.createElement("EmpRefs")

                'Tax District
                lobjTaxDistricts = New clsTaxDistricts

                If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", lobjCompany.FKTaxDistrict, lobjTaxDistricts) Then
                    lobjTaxDistrict = lobjTaxDistricts.Item(1)

                    ' OfficeNo is written only when the stored tax district has a value. This
                    ' holds even for a nil return, where FPSNilReturnTaxDistrict then replaces
                    ' that value. PayeRef and AORef below follow the same rule.
                    If lobjTaxDistrict.TaxDistrict.Length > 0 Then
                        'Create a new TaxOfficeNumber node
                        lobjElementTaxOfficeNumber = rxdocGovTalk.createElement("OfficeNo")

                        'Create a new TaxOfficeNumber child text node
                        If gobjGlobalData.FPSNilReturn Then
                            lxtextElementTaxOfficeNoText = rxdocGovTalk.createTextNode(gobjGlobalData.FPSNilReturnTaxDistrict)
                        Else
                            lxtextElementTaxOfficeNoText = rxdocGovTalk.createTextNode(lobjTaxDistrict.TaxDistrict)
                        End If

                    End If

                End If

                If lobjCompany.TaxRef.Length > 0 Then
                    'Create a new PayeReference node
                    lobjElementPayeReference = rxdocGovTalk.createElement("PayeRef")

                    'Create a new PayeReference child text node
                    If gobjGlobalData.FPSNilReturn Then
                        lxtextElementPayeRefText = rxdocGovTalk.createTextNode(gobjGlobalData.FPSNilReturnTaxRef)
                    Else
                        lxtextElementPayeRefText = rxdocGovTalk.createTextNode(lobjCompany.TaxRef)
                    End If
                End If

                If lobjCompany.AccountOfficeRef.Length > 0 Then
                    'Create a new AccountingOfficeReference node
                    lobjElementAccOfficeReference = rxdocGovTalk.createElement("AORef")

                    'Create a new AccountingOfficeReference child text node
                    If gobjGlobalData.FPSNilReturn Then
                        lxtextElementAccOfficeRefText = rxdocGovTalk.createTextNode(gobjGlobalData.FPSNilReturnAORef)
                    Else
                        lxtextElementAccOfficeRefText = rxdocGovTalk.createTextNode(lobjCompany.AccountOfficeRef)
                    End If
                End If

                'Create a new COTaxRef node
                If rxeleRTISubmissionType.nodeName = "FullPaymentSubmission" Then
                    ' Corporation tax and self-assessment references are added only under
                    ' FullPaymentSubmission. COTAXUTR takes priority, and SAUTR is used only when
                    ' COTAXUTR is empty, so at most one of them appears.
                    If lobjCompany.COTAXUTR.Length > 0 Then
                        lobjElementCOTAXRef = rxdocGovTalk.createElement("COTAXRef")

                        'Create a new COTaxRef child text node
                        lxtextElementCOTaxreftext = rxdocGovTalk.createTextNode(lobjCompany.COTAXUTR)
                    ElseIf lobjCompany.SAUTR.Length > 0 Then
                        lobjElementSAUTR = rxdocGovTalk.createElement("SAUTR")
                        'Create a new SAUTR child text node
                        lxtextElementSAUTRText = rxdocGovTalk.createTextNode(lobjCompany.SAUTR)
                    End If

                End If

                ' EmpRefs is attached before its children are added, and later appends still show
                ' in the document. The order of the appends below fixes the child order: OfficeNo,
                ' PayeRef, AORef, then COTAXRef or SAUTR.
                If Not lobjElementEmpRefs Is Nothing Then
                    'Append the EmpRefs node to the submission type node
                    rxeleRTISubmissionType.appendChild(lobjElementEmpRefs)
                End If

                If Not lxtextElementTaxOfficeNoText Is Nothing Then
                    'Append the new text child node to the OfficeNo node
                    lobjElementTaxOfficeNumber.appendChild(lxtextElementTaxOfficeNoText)

                    'Append the updated OfficeNo child node to the EmpRef child node
                    lobjElementEmpRefs.appendChild(lobjElementTaxOfficeNumber)
                End If

                If Not lxtextElementPayeRefText Is Nothing Then
                    'Append the new child (with the new text child node) to the PAYE
                    lobjElementPayeReference.appendChild(lxtextElementPayeRefText)

                    'Append the updated PAYE child node to the EmpRef child node
                    lobjElementEmpRefs.appendChild(lobjElementPayeReference)
                End If

                If Not lxtextElementAccOfficeRefText Is Nothing Then
                    'Append the new child (with the new text child node) to the Accounts reference
                    lobjElementAccOfficeReference.appendChild(lxtextElementAccOfficeRefText)

                    'Append the updated Accounts reference child node to the EmpRef child node
                    lobjElementEmpRefs.appendChild(lobjElementAccOfficeReference)
                End If

                If Not lxtextElementCOTaxreftext Is Nothing Then
                    'Append the new child (with the new text child node) to the COTAXRef
                    lobjElementCOTAXRef.appendChild(lxtextElementCOTaxreftext)

                    'Append the updated COTAXRef child node to the EmpRef child node
                    lobjElementEmpRefs.appendChild(lobjElementCOTAXRef)
                End If

                If Not lxtextElementSAUTRText Is Nothing Then
                    'Append the new child (with the new text child node) to the SAUTR
                    lobjElementSAUTR.appendChild(lxtextElementSAUTRText)

                    'Append the updated SAUTR child node to the EmpRef child node
                    lobjElementEmpRefs.appendChild(lobjElementSAUTR)
                End If
            Else
                ' When the company cannot be loaded, nothing is appended to the submission
                ' element.
                lblnOK = False
            End If

        Catch exError As Exception
            lblnOK = False
            Dim errLoc As ErrObject = Err()
            If UCase(errLoc.Source) = "NORSAVEL" Then
                errLoc.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            End If
            Call DisplayErrorMessage(Err)
            errLoc = Nothing

        Finally
            lobjCompanys = Nothing
            lobjTaxDistricts = Nothing
            ' lblnOK is set to True at the start of the Try, so only a failed company select or a
            ' caught error returns False.
            CreateEmpRefs = lblnOK
        End Try
    End Function

#End Region

End Module
