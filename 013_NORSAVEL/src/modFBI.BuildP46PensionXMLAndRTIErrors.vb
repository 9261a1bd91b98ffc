' Builds, signs and writes a GovTalk XML submission for one employee's P46 pension record. It also
' builds the employer part of a WorksNumberUpdate message, stores sender credentials against the
' company, and turns GovTalk error replies into one-line messages. BuildP46PensionXML loads the
' company and the first FBIRegistration, prepares both headers, and assembles the document through
' a fixed chain of builder calls. It then computes an IRmark over the serialised text, inserts it,
' reloads the document and writes the XML plus an employee-list text file. BuildP46PensionXML and
' UpdateFBIDetails rely on the shared gobjVELRERIX and gobjGlobalData objects. Every routine
' re-raises errors through its PROC_ERR handler, but the two error readers first skip error 91 so
' that missing nodes leave blank fields.
Imports MSXML2
Imports ADODB
Imports VELRERIX

Partial Module modFBI


 ''' <summary>
 ''' Returns False when the company lookup fails or when the record count is positive, and True
 ''' otherwise. rxdocGovTalk and robjGovTalkData are replaced with new objects, and the caller
 ''' receives them through ByRef.
 ''' </summary>
 Public Function BuildP46PensionXML(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                        ByRef robjGovTalkData As clsGovTalkData, _
                        ByRef rstrFileName As String, _
                        ByVal vlngPKCompany As Integer, _
                        ByVal vstrCompanyName As String, _
                        ByVal vlngPKEmployee As Integer, ByVal vdatJoinDate As Date) As Boolean

'**********************************************************************************************
'  Description:   This function will Build the XML for the entire in year data collection system
'      function will call all relevant sub function to build XML
'
'      Parameters: rxdocGovTalk              -  Top level XML document
'                  robjGovTalkData           -  XML input class
'                  rstrFileName              -  File output directory
'                  vlngPKCompany             - Primary Key Company
'  Returns:         Boolean                   - True:  Success
'                                             - False: Failure
'***********************************************************************************************
  
  
  Dim lngFBIType As Long
  Dim rstrGovTalkFileName As String
  Dim rstrGovTalkList As String
  Dim rstrSecondaryFile As String
  Dim lngFileHandle As Long
  Dim rstrEndString As String
  Dim rstrStartString As String
  Dim rstrReportPath As String
  Dim robjTaxYear As VELRERIX.clsTaxYear
  Dim blnReturnStatus As Boolean
  Dim rintResponse As Integer
  Dim rblnErrors As Boolean
  Dim rblnUntransmitted As Boolean
  Dim rintErrorRecs As Integer
  Dim robjFBIRegistrations As VELRERIX.clsFBIRegistrations
  Dim blnReturnValue As Boolean
  Dim rstrReverseFileName As String
  Dim robjP46Pension As clsP46Pensions
  Dim rblnStarter As Boolean
  Dim robjContacts As VELRERIX.clsContacts
  Dim robjContact As VELRERIX.clsContacts
  Dim rlngRecordsWritten As Integer
  Dim rstrMessage As String
  Dim robjGovTalkMessage As GovGateway.clsGovTalkMessage
  Dim robjIRheader As clsIRheader
  Dim robjEnrolmentCollection As VELRERIX.clsCompanys
    
  Dim rstrCompanyName As String
  Dim rstrReportDirectory As String
  
  Dim releGovTalkMessage As IXMLDOMElement
  Dim releIRenvelope As IXMLDOMElement
  Dim releBody As IXMLDOMElement
  Dim releInYearMovements As IXMLDOMElement
  Dim releIRmark As IXMLDOMElement
  Dim strIRMark As String
  Dim strNewXML As String
  Dim statextOutput As System.IO.StreamWriter
  Dim statextEmpList As System.IO.StreamWriter
  
  
    On Error GoTo PROC_ERR
    
    rstrGovTalkFileName = ""
    rstrStartString = ""
    strIRMark = ""
    
    robjEnrolmentCollection = New VELRERIX.clsCompanys
    ' On a failed company lookup the function leaves with the Boolean default False. Nothing is
    ' built, no message is shown, and the EOYValidation rows are not deleted.
    If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, robjEnrolmentCollection) = False Then
     Exit Function
    End If
    
    
    robjGovTalkData = New clsGovTalkData
    robjIRheader = New clsIRheader
    
    Application.DoEvents

    robjFBIRegistrations = New VELRERIX.clsFBIRegistrations
    ' All registrations are selected, but only the first item of the 1-based collection is used
    ' below.
    blnReturnValue = gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAllFields, robjFBIRegistrations)
     
    If blnReturnValue Then
    
      ' PrepHeader fills robjGovTalkData from the first registration and the global FBI type. It
      ' must run before Initialise, which takes robjGovTalkData to start the message.
      Call PrepHeader(robjGovTalkData, _
                          robjFBIRegistrations(1), _
                          gobjGlobalData.FBIType, _
                          vlngPKCompany)


      robjContacts = New VELRERIX.clsContacts
      blnReturnStatus = gobjVELRERIX.TorteTecSelectEntity("Contact", robjFBIRegistrations(1).FKContact, robjContacts)
    
    
      'Select contact for company for CT employee pensions for employer
      robjContact = New VELRERIX.clsContacts
      ' A second contact is read from the company record. PrepIRHeader receives the registration's
      ' contact first and the company's contact second.
      blnReturnStatus = gobjVELRERIX.TorteTecSelectEntity("Contact", robjEnrolmentCollection(1).FKContact, robjContact)
    
    
      Call PrepIRHeader(robjIRheader, robjFBIRegistrations(1), _
                          robjContacts(1), robjContact(1), vlngPKCompany, "")
                                              
      robjP46Pension = New clsP46Pensions
    
      ' When the collection cannot be built, no document or file is produced and
      ' rstrGovTalkFileName stays "". Control still falls through to the record-count check. The
      ' same rblnStarter variable is later handed to BuildP46Pension.
      If BuildP46PensionCollection(robjP46Pension, rlngRecordsWritten, vlngPKCompany, vlngPKEmployee, vdatJoinDate, rblnStarter) = False Then
      
      Else

        'Create GovGateway message object to send to the web site
        robjGovTalkMessage = New GovGateway.clsGovTalkMessage
      
        ' A fresh document is created on each call, so anything the caller passed in rxdocGovTalk
        ' is discarded.
        rxdocGovTalk = New DOMDocument30Class
      
        ' The order matters because each later call takes elements that earlier calls were given.
        ' releGovTalkMessage goes from Initialise to BuildHeader, releIRenvelope from BuildHeader
        ' to BuildManifest, releBody to the company builder, and releInYearMovements from
        ' BuildInYearCompany to BuildP46Pension.
        robjGovTalkMessage.Initialise(robjGovTalkData, releGovTalkMessage, rxdocGovTalk)
        robjIRheader.BuildHeader(releGovTalkMessage, rxdocGovTalk, releIRenvelope, releBody)
        robjIRheader.BuildManifest(rxdocGovTalk, releIRenvelope)
      
      
        BuildInYearCompany(rxdocGovTalk, releBody, robjEnrolmentCollection(1), releInYearMovements)
      
        BuildP46Pension(rxdocGovTalk, releInYearMovements, releBody, robjP46Pension, rblnStarter)
      
        'All the file building has to be done externally due to the fact that the output routines
        'access objects directly and chop off the last 2 characters of the DTS file
        strNewXML = rxdocGovTalk.xml
        strNewXML = Replace(strNewXML, "'", "&apos;")
      
        rstrCompanyName = vstrCompanyName
        RemoveIllegalFileNameCharacters(rstrCompanyName)

        strNewXML = rxdocGovTalk.xml
        ' The mark is computed on the trimmed text, and that same text is reloaded. For example, a
        ' 1,000-character serialisation is cut to its first 998 characters.
        strNewXML = Left(strNewXML, Len(strNewXML) - 2)
      
        ' strIRMark starts as "" and receives the mark computed for the PAYE movements namespace.
        ' AddIRMark then places it inside strNewXML.
        Call ReturnIRMark(strNewXML, _
                          "http://www.govtalk.gov.uk/taxation/PAYE/MOV/09-10/1", _
                          strIRMark)
    
        Call AddIRMark(strNewXML, strIRMark)
    
      
        ' The string, not the reloaded document, is what gets written to disk. Reloading it keeps
        ' the caller's rxdocGovTalk in step with the file, IRmark included.
        strNewXML = Replace(strNewXML, "'", "&apos;")
        Call rxdocGovTalk.loadXML(strNewXML)
      
        ' The cleaned company name is used only here, to build the output path together with the
        ' FBI type, company key and the global unique ID.
        rstrGovTalkFileName = ReturnFBIFileName(gobjGlobalData.FBIType, rstrCompanyName, _
        vlngPKCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)
   

        ' A StreamWriter opened on a path creates the file or overwrites an existing one.
        ' WriteLine adds a line break after the XML.
        statextOutput = New System.IO.StreamWriter(rstrGovTalkFileName)

        statextOutput.WriteLine(strNewXML)
        statextOutput.Close()
      
        'File containing the employee list
        statextEmpList = New System.IO.StreamWriter(Left(rstrGovTalkFileName, _
          Len(rstrGovTalkFileName) - 4) & "Emp List XML " & ".txt")
        statextEmpList.WriteLine(gobjGlobalData.EmployeeList)

        statextEmpList.Close()
      
      
              
      End If
      
    End If
    
    ' A positive count is treated as failure: the EOY validation report runs for the company and
    ' no preview is offered.
    If rlngRecordsWritten > 0 Then
      Call RunEOYValidationReport(vlngPKCompany)
      'Fault 13819
      BuildP46PensionXML = False
    Else
      'If no errors, and CU does not want to hide messages popup file name and
      'ask if they want to see the report. Fault 13819
      If gobjGlobalData.CurrentUser.HideXMLMsg = False Then
        
        rstrMessage = "XML Built for " & vstrCompanyName & "." & vbCrLf & "Do you wish to preview the XML File?"
        ' The prompt appears only for users who have not set HideXMLMsg. Either way the function
        ' returns True on this branch.
        rintResponse = MsgBox(rstrMessage, vbYesNo + vbQuestion, gobjglobalData.CurrentVariant.ApplicationTitle)
        
        If rintResponse = vbYes Then
          ' Process.Start opens the file with whatever program is associated with its extension.
          Process.Start(rstrGovTalkFileName)
        End If
        
      End If
           
      BuildP46PensionXML = True
    End If
    
    ' The company's EOYValidation rows are cleared on both branches. This happens after the report
    ' has run, so the report still sees them.
    gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", vlngPKCompany)
      
PROC_EXIT:

    Exit Function

' Errors are raised again to the caller. A source of "NORSAVEL" is replaced with this routine's
' name, so the caller can see which routine failed.
PROC_ERR:
    
        Dim objError As ErrObject

        objError = Err

        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "modFBI.BuildP46PensionXML"
        End If

        'Raise the error.
        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing
End Function

 ''' <summary>
 ''' Returns True when the Employer block has been added. Errors are re-raised rather than returned
 ''' as False.
 ''' </summary>
 Public Function BuildWNUCompany(ByRef rxdocGovTalk As DOMDocument30, _
                                  ByRef rxeleIRenvelope As IXMLDOMElement, _
                                  ByVal vobjCompany As VELRERIX.clsCompany, _
                                  ByRef rxeleInYearMovements As IXMLDOMElement) As Boolean
  
'**********************************************************************************
'
'   Description:      This function will build the WorksNumberUpdate Node of the XML
'                     at company level
'
'         PARAMETERS: rxdocGovTalk           - XMLDocument Object
'                     rxeleIRenvelope         - IRenvelope Node
'                     vobjCompany             - Company record
'                     rxeleInYearMovements    - WorksNumberUpdate Node
'
'*********************************************************************************
  
  
  Dim rstrTelNumber As String
  Dim rstrNationalInsuranceCompanyName As String
  Dim rstrNationalInsuranceCompanyReference As String
  Dim rstrWorksNumber As String
  Dim rstrEmployerOfficeNumber As String
  Dim rstrOrganisationName As String
  Dim rstrAddressLine1 As String
  Dim rstrAddressLine2 As String
  Dim rstrAddressLine3 As String
  Dim rstrAddressLine4 As String
  
  
  
  Dim releEmployer As IXMLDOMElement
  Dim releEmpRef As IXMLDOMElement
  Dim releOfficeNo As IXMLDOMElement
  Dim releTelNumber As IXMLDOMElement
  Dim releAOref As IXMLDOMElement
  Dim releName As IXMLDOMElement
  Dim releAorefName As IXMLDOMElement
  Dim reletextAORef As IXMLDOMText
  Dim reletextAORefName As IXMLDOMText
  Dim reletextTelNumber As IXMLDOMText
  Dim reletextEmpRef As IXMLDOMText
  Dim reletextEmpName As IXMLDOMText
  Dim releAddress As IXMLDOMElement
  Dim releLine1 As IXMLDOMElement
  Dim releLine2 As IXMLDOMElement
  Dim releLine3 As IXMLDOMElement
  Dim releLine4 As IXMLDOMElement
  Dim reletextLine1 As IXMLDOMText
  Dim reletextLine2 As IXMLDOMText
  Dim reletextLine3 As IXMLDOMText
  Dim reletextLine4 As IXMLDOMText
  Dim reletextPostCode As IXMLDOMText
  Dim reletextCountry As IXMLDOMText
  Dim reletextOfficeNo As IXMLDOMText
  Dim releCountry As IXMLDOMElement
  Dim relePostCode As IXMLDOMElement
  Dim reletextAddressLine1 As IXMLDOMText
  Dim reletextAddressLine2 As IXMLDOMText
  Dim reletextAddressLine3 As IXMLDOMText
  Dim reletextAddressLine4 As IXMLDOMText
  
  
  On Error GoTo PROC_ERR
   
  ' The new element is handed back through ByRef, so the caller can add further movement nodes
  ' under it.
  rxeleInYearMovements = rxdocGovTalk.createElement("WorksNumberUpdate")
  
  '-----------------------------------------------------------------------
  'BUILD UP COMPANY-LEVEL DETAILS
  
 
  
  'Build employer level nodes
  releEmployer = rxdocGovTalk.createElement("Employer")
  
  rstrOrganisationName = vobjCompany.CompanyName
  
    
  
  releName = rxdocGovTalk.createElement("Name")
    
  ' The 35-character cap applies to the company name as stored; the text node escapes special
  ' characters when the document is written.
  If rstrOrganisationName.Length > 35 Then
    ' Names over 35 characters are cut. For example, a 40-character name keeps only its first 35
    ' characters.
    reletextEmpName = rxdocGovTalk.createTextNode(rstrOrganisationName.Substring(0, 35))
  Else
    reletextEmpName = rxdocGovTalk.createTextNode(rstrOrganisationName)
  End If
  
       
  With vobjCompany
    ' Blank lines are closed up from the bottom, one step each. With Address2 "", Address3 "" and
    ' Address4 "Town", the first step gives Address3 "Town" and Address4 "". The second step then
    ' gives Address2 "Town" and Address3 "". Address1 is never moved, and these assignments change
    ' the company object's own fields.
    If (Len(Trim$(.Address3)) = 0 And (Len(Trim$(.Address4)) > 0)) Then  'Address 3 blank, Address 4 is not
             .Address3 = Trim$(.Address4)
             .Address4 = ""
    End If

    If (Len(Trim$(.Address2)) = 0 And (Len(Trim$(.Address3)) > 0)) Then   'Address 2 blank, Address 3 is not
             .Address2 = Trim$(.Address3)
             .Address3 = ""
    End If

  End With
  
  ' The element is attached before it is filled. Children appended later still appear under it,
  ' because the DOM holds the node itself.
  rxeleIRenvelope.appendChild(rxeleInYearMovements)
  
 
  
  releName.appendChild(reletextEmpName)
  
  releEmployer.appendChild(releName)
  
  ' An Address element is written only when at least one of the six fields is non-empty. Each line
  ' below is then added only if its own field has text.
  If Len(vobjCompany.Address1) + Len(vobjCompany.Address2) + Len(vobjCompany.Address3) + Len(vobjCompany.Address4) + Len(vobjCompany.Postcode) + Len(vobjCompany.Country) > 0 Then
    releAddress = rxdocGovTalk.createElement("Address")
    releEmployer.appendChild(releAddress)

    If Len(vobjCompany.Address1) > 0 Then
      releLine1 = rxdocGovTalk.createElement("Line")
      
      rstrAddressLine1 = vobjCompany.Address1
      
      ' A doubled apostrophe becomes one double-quote character, so O''Neill House is written as
      ' O"Neill House.
      rstrAddressLine1 = Replace(rstrAddressLine1, "''", """")
      
      reletextAddressLine1 = rxdocGovTalk.createTextNode(rstrAddressLine1)
      releLine1.appendChild(reletextAddressLine1)
      releAddress.appendChild(releLine1)
    End If

    If Len(vobjCompany.Address2) > 0 Then
      releLine2 = rxdocGovTalk.createElement("Line")
      rstrAddressLine2 = vobjCompany.Address2
      
      rstrAddressLine2 = Replace(rstrAddressLine2, "''", """")
        
      reletextAddressLine2 = rxdocGovTalk.createTextNode(rstrAddressLine2)
      releLine2.appendChild(reletextAddressLine2)
      releAddress.appendChild(releLine2)
    End If

    If Len(vobjCompany.Address3) > 0 Then
      releLine3 = rxdocGovTalk.createElement("Line")
      rstrAddressLine3 = vobjCompany.Address3
      
      rstrAddressLine3 = Replace(rstrAddressLine3, "''", """")
      
      reletextAddressLine3 = rxdocGovTalk.createTextNode(rstrAddressLine3)
      releLine3.appendChild(reletextAddressLine3)
      releAddress.appendChild(releLine3)
    End If

    If Len(vobjCompany.Address4) > 0 Then
      releLine4 = rxdocGovTalk.createElement("Line")
      rstrAddressLine4 = vobjCompany.Address4
      
      rstrAddressLine4 = Replace(rstrAddressLine4, "''", """")
      
      reletextAddressLine4 = rxdocGovTalk.createTextNode(rstrAddressLine4)
      releLine4.appendChild(reletextAddressLine4)
      releAddress.appendChild(releLine4)
    End If


    ' Postcode and Country are written exactly as stored, without the apostrophe replacement used
    ' for the lines.
    If Len(vobjCompany.Postcode) > 0 Then
      relePostCode = rxdocGovTalk.createElement("PostCode")
      reletextPostCode = rxdocGovTalk.createTextNode(vobjCompany.Postcode)
      relePostCode.appendChild(reletextPostCode)
      releAddress.appendChild(relePostCode)

    End If

    If Len(vobjCompany.Country) > 0 Then
      releCountry = rxdocGovTalk.createElement("Country")
      reletextCountry = rxdocGovTalk.createTextNode(vobjCompany.Country)
      releCountry.appendChild(reletextCountry)
      releAddress.appendChild(releCountry)

    End If

  End If
  
  
  ' Employer is attached last, so its children keep the order Name, then Address.
  rxeleInYearMovements.appendChild(releEmployer)
  
  BuildWNUCompany = True
  
  Exit Function

PROC_ERR:

    Dim objError As ErrObject

    objError = Err

    If UCase(objError.Source) = "NORSAVEL" Then
        objError.Source = "modFBI.BuildWNUCompany"
    End If

    'Raise the error.
    objError.Raise(Err.Number, objError.Source, Err.Description)

    objError = Nothing
  
End Function
''' <summary>
''' Returns the result of the company update as an Object. A new contact and FBIRegistration are
''' created only when no registration exists yet; otherwise only the company is changed.
''' </summary>
Public Function UpdateFBIDetails(ByVal vstrSenderID As String, ByVal vstrAuthenticationValue As String) As Object
  Dim objFBIRegistrations As VELRERIX.clsFBIRegistrations
  Dim lngFKContact As Long
  Dim lngFKLUTitle As Long
  Dim lngFKLUSender As Long
  Dim objTitles As New VELRERIX.clsLUTitles
  Dim objSenders As New VELRERIX.clsLUSenders
  
  On Error GoTo PROC_ERR
  
 objFBIRegistrations = New VELRERIX.clsFBIRegistrations
  ' Does an senderID already exist?
  If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAllFields, objFBIRegistrations) Then 'UpdateRecord
    'Should already have a contact record and a sender number set up
  Else 'NewRecord
    
    'Create a contact with mr as default title
    Dim objContact As New VELRERIX.clsContact
    
    With objContact
        ' The "Mr" title is looked up into lngFKLUTitle. The email, fax and telephone types are
        ' all set to 0.
        modLookUps.SelectLUTitleRecords(objTitles)
        modLookUps.IdentifyLUTitleRecord("Mr", objTitles, lngFKLUTitle)
        .FKLUTitle = lngFKLUTitle
        .EmailType = 0
        .FaxType = 0
        .TelephoneType = 0
    End With
    
    ' The insert returns the new contact key in lngFKContact. The registration below needs that
    ' key, so the contact must be inserted first.
    gobjVELRERIX.TorteTecInsertEntity("Contact", objContact, lngFKContact)
    
    'Get the Sender number for employer records
    modLookUps.SelectLUSenderRecords(objSenders)
    ' The "Employer" sender lookup gives the FKLUSender stored on the new registration.
    modLookUps.IdentifyLUSenderRecord("Employer", objSenders, lngFKLUSender)
    
    'Now add an FBI Registration record
    Dim objFBIReg As New VELRERIX.clsFBIRegistration
    
    With objFBIReg
      .FKContact = lngFKContact
      .FKLUSender = lngFKLUSender
      .SenderId = vstrSenderID
      .AuthenicationValue = vstrAuthenticationValue
    End With
    
    ' Set UID to negative value so it's not used.
    gobjVELRERIX.TorteTecInsertEntity("FBIRegistration", objFBIReg, -1)
   
  End If
  
  ' Update Company
  With gobjGlobalData.CurrentCompany
    ' The sender ID and authentication value reach the current company on both branches, even when
    ' an existing registration was left untouched.
    .SenderId = vstrSenderID
    .AuthenicationValue = vstrAuthenticationValue
  End With
  
  UpdateFBIDetails = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
  
PROC_EXIT:

  Exit Function


PROC_ERR:
    
    Dim objError As ErrObject

    objError = Err

    If UCase(objError.Source) = "NORSAVEL" Then
        objError.Source = "modFBI.UpdateFBIDetails"
    End If

    'Raise the error.
    objError.Raise(Err.Number, objError.Source, Err.Description)

    objError = Nothing
    
End Function

''' <summary>
''' Reads the Number, Location, Type and Text of an ErrorResponse in a GovTalk Body and joins them
''' with single spaces.
''' </summary>
Public Function ReturnErrorFromRTIBody(ByVal vstrXML As String) As String
'
'Returns just the relevant fields out of the Body returned in case of RTI error
'
  Dim rstrError As String
  Dim strErrorNumber, strErrorText As String
  Dim strErrorLocation, strErrorType As String
     
    Dim rtrxbResponse As MSXML2.DOMDocument30
      Dim rtxnNode As MSXML2.IXMLDOMNode
  
  On Error GoTo PROC_ERR
      
  strErrorNumber = ""
  strErrorText = ""
  strErrorLocation = ""
  strErrorType = ""
  
  rtrxbResponse = New MSXML2.DOMDocument30Class
  Call rtrxbResponse.loadXML(vstrXML)

  ' The test is on the raw string, so the word appearing anywhere in the reply enters the branch.
  ' Without it the result is three spaces.
  If vstrXML.Contains("ErrorResponse") Then
    'ErrorResponse first node is Text
    rtxnNode = rtrxbResponse.selectSingleNode("/GovTalkMessage/Body/ErrorResponse/Error/Text")
    ' When a path is missing, selectSingleNode gives Nothing and reading .text raises error 91.
    ' The handler resumes at the next statement, so that field stays "". Unparsable XML leaves an
    ' empty document, so every field ends up blank.
    strErrorText = rtxnNode.text
     rtxnNode = rtrxbResponse.selectSingleNode("/GovTalkMessage/Body/ErrorResponse/Error/Number")
    strErrorNumber = rtxnNode.text
      rtxnNode = rtrxbResponse.selectSingleNode("/GovTalkMessage/Body/ErrorResponse/Error/Type")
      strErrorType = rtxnNode.text
       rtxnNode = rtrxbResponse.selectSingleNode("/GovTalkMessage/Body/ErrorResponse/Error/Location")
      strErrorLocation = rtxnNode.text
  End If
  
  ' For example, Number "1046", Location "" , Type "business" and Text "Bad date" give "1046
  ' business Bad date", with two spaces where the empty Location sits.
  rstrError = strErrorNumber & " " & strErrorLocation & " " & strErrorType & " " & strErrorText
  
  Return rstrError
PROC_EXIT:
  Exit Function
PROC_ERR:
    
Dim objError As ErrObject
  
    ' Only error 91, from a missing node, is skipped. Any other error is relabelled and raised to
    ' the caller.
    Select Case Err.Number
    Case 91 'Not matching fields like RejectionCode.  No problem
         Resume Next
    End Select

    objError = Err
    If UCase(objError.Source) = "NORSAVEL" Then
        objError.Source = "modFBI.ReturnErrorFromRTIBody"
    End If

    'Raise the error.
    objError.Raise(Err.Number, objError.Source, Err.Description)

    objError = Nothing
  
End Function
''' <summary>
''' Reads the Number, Text and Location of the first GovTalkErrors error and joins them with single
''' spaces. For error 3001 it adds details found in the Body text.
''' </summary>
Public Function ReturnErrorFromRTIXML(ByVal vstrXML As String) As String
'
'Returns just the relevant fields out of the XML returned in case of RTI error
'
  Dim rstrError As String
  Dim strErrorNumber, strErrorText As String
  Dim strErrorLocation, strErrorType As String
     
    Dim rtrxbResponse As MSXML2.DOMDocument30
      Dim rtxnNode As MSXML2.IXMLDOMNode
      Dim StartPos, EndPos As Integer
      Dim strEmpNumber, strRejCode As String
  
  On Error GoTo PROC_ERR
      
  strErrorNumber = ""
  strErrorText = ""
  strErrorLocation = ""
  strRejCode = ""
  strEmpNumber = ""
  
  rtrxbResponse = New MSXML2.DOMDocument30Class
  Call rtrxbResponse.loadXML(vstrXML)

  rtxnNode = rtrxbResponse.selectSingleNode("/GovTalkMessage/GovTalkDetails/GovTalkErrors/Error/Text")
  strErrorText = rtxnNode.text
  ' If the Number node is missing, strErrorNumber stays "" and the 3001 branch is skipped.
  rtxnNode = rtrxbResponse.selectSingleNode("/GovTalkMessage/GovTalkDetails/GovTalkErrors/Error/Number")
  strErrorNumber = rtxnNode.text

  'if error number = 3001 then extract any information sent from the agent hub
  If strErrorNumber = "3001" Then
    ' The Body's text is all of its descendant text run together. Both searches below work on that
    ' one string.
    rtxnNode = rtrxbResponse.selectSingleNode("/GovTalkMessage/Body")
    'strip out extra information on employee no
    'text contains "business/xxxx/" need to strip our the business name
    strRejCode = rtxnNode.text
    ' IndexOf returns -1 when the text is absent. The tests require a position above zero, so a
    ' match at the very first character is also rejected.
    StartPos = strRejCode.IndexOf("business")
    EndPos = strRejCode.IndexOf("/")
 
    If StartPos > 0 And EndPos > 0 Then
      ' Adding 8 skips the eight letters of "business". What follows, up to the next "/", is
      ' appended, but only when that "/" is not the first remaining character.
      strRejCode = strRejCode.Substring(StartPos + 8)
      EndPos = strRejCode.IndexOf("/")
      If EndPos > 0 Then
        strRejCode = strRejCode.Substring(0, EndPos)
        strErrorText = strErrorText & vbCrLf & vbCrLf & strRejCode

        strEmpNumber = rtxnNode.text
        ' The employee number is taken from the full Body text, not the trimmed string. For
        ' example, "…Employee[12]…" adds ". Employee 12." to the message. This is tried only after
        ' a business value was found.
        StartPos = strEmpNumber.IndexOf("Employee[")
        If StartPos > 0 Then
          strEmpNumber = strEmpNumber.Substring(StartPos + 9)
          EndPos = strEmpNumber.IndexOf("]")
          If EndPos > 0 Then
            strEmpNumber = strEmpNumber.Substring(0, EndPos)
            strErrorText = strErrorText & ". Employee " & strEmpNumber & "."
          End If
        End If
      End If
    End If
  End If

  ' Location is read after the 3001 branch and sits between the number and the text in the result.
  ' Type is not read at all.
  rtxnNode = rtrxbResponse.selectSingleNode("/GovTalkMessage/GovTalkDetails/GovTalkErrors/Error/Location")
  strErrorLocation = rtxnNode.text
  
  rstrError = strErrorNumber & " " & strErrorLocation & " " & strErrorText
  
  Return rstrError
PROC_EXIT:
  Exit Function
PROC_ERR:
    
Dim objError As ErrObject
  
    ' As in ReturnErrorFromRTIBody, error 91 resumes at the next statement and leaves the field
    ' blank. Other errors are re-raised.
    Select Case Err.Number
    Case 91 'Not matching fields like RejectionCode.  No problem
         Resume Next
    End Select

    objError = Err
    If UCase(objError.Source) = "NORSAVEL" Then
        objError.Source = "modFBI.ReturnErrorFromRTIXML"
    End If

    'Raise the error.
    objError.Raise(Err.Number, objError.Source, Err.Description)

    objError = Nothing
  
End Function

End Module
