' Builds the outer envelope of a GovTalk XML message with MSXML 3.0 from a late-bound data object,
' and returns both the document and its root element so the caller can extend them. Initialise
' stores the data object, then BuildXMLHeader creates the document and runs the Build helpers in a
' fixed order. BuildHeader makes the root, its EnvelopeVersion and an empty Header.
' BuildMessageDetails and BuildSenderDetails fill Header, while BuildGovTalkDetails adds
' GovTalkDetails under the root and hands that element back so BuildChannelRouting can append to
' it. Enum-coded fields become text through ConvertEnumToString, and each helper with a handler
' re-raises errors tagged with this class and method name.
Imports System.Runtime.InteropServices
Imports MSXML2

''' <summary>
''' The ProgId attribute gives COM clients this name for creating the class once the assembly is
''' registered for COM interop.
''' </summary>
<ProgId("clsGovTalkMessage_NET.clsGovTalkMessage")> _
Public Class clsGovTalkMessage

  ''' <summary>
  ''' Used as the prefix when error handlers rewrite Err.Source, giving values such as
  ''' "clsGovTalkMessage.BuildHeader".
  ''' </summary>
  Private Const mstr_MODULE_NAME As String = "clsGovTalkMessage"

  ''' <summary>
  ''' The data object is late-bound, so every property read (EnvelopeVersion, FBIType, AuthValue and
  ''' so on) is resolved at run time. A missing property raises a runtime error, which the calling
  ''' helper's handler re-raises. Initialise must set this field before any Build method runs,
  ''' because all of them read it.
  ''' </summary>
  Private mobjData As Object


  ''' <summary>
  ''' rxeleRoot is passed by reference into BuildHeader, which replaces it with the new
  ''' GovTalkMessage element, so the caller receives that root alongside the returned document.
  ''' </summary>
  Private Function BuildXMLHeader(ByRef rxeleRoot As IXMLDOMElement) As DOMDocument30
  
    ' Starts as Nothing and is filled by reference with the GovTalkDetails element inside
    ' BuildGovTalkDetails. For that reason BuildChannelRouting, which appends to it, must run
    ' after that call.
    Dim xeleRegistrationTypeInformation As IXMLDOMElement = Nothing

    On Error GoTo ErrHandler
    
    Dim objDocument As DOMDocument30
    Dim xeleHeader As IXMLDOMElement
    
    objDocument = New DOMDocument30
    
    objDocument.validateOnParse = False
    objDocument.preserveWhiteSpace = True
    
    ' Header is created here rather than in BuildHeader so the same element can be attached under
    ' the root and then filled by the two detail builders. Filling it after attachment works
    ' because DOM nodes stay live once appended.
    xeleHeader = objDocument.createElement("Header")
    'Build the various different element headers for the lodgement type file.
    Call BuildHeader(objDocument, rxeleRoot, xeleHeader)
    ' Both of these append to Header, so their call order fixes the output order: MessageDetails
    ' first, then SenderDetails.
    Call BuildMessageDetails(objDocument, xeleHeader)
    Call BuildSenderDetails(objDocument, xeleHeader)
    ' This must follow BuildHeader, since rxeleRoot is only a real element after that call, and
    ' GovTalkDetails must land after the Header already attached there.
    Call BuildGovTalkDetails(objDocument, rxeleRoot, xeleRegistrationTypeInformation)
    Call BuildChannelRouting(objDocument, xeleRegistrationTypeInformation)

    BuildXMLHeader = objDocument
  
  ErrExit:
    Exit Function

  ' Source is rewritten only while it still equals the assembly name, so the innermost handler
  ' that catches an error stamps its own method name and outer handlers pass that name through.
  ' For example, a failure inside BuildSenderDetails reaches the caller of Initialise with Source
  ' "clsGovTalkMessage.BuildSenderDetails", not "clsGovTalkMessage.BuildXMLHeader".
  ErrHandler:
    With Err()
      If .Source = My.Application.Info.AssemblyName Then
        .Source = mstr_MODULE_NAME & ".BuildXMLHeader"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Sets up the document prologue and root. rxeleRoot is an output: whatever the caller passed is
  ''' replaced. rxeleHeader must already exist, since it is attached here but filled later.
  ''' </summary>
  Private Function BuildHeader(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleRoot As IXMLDOMElement _
                               , ByRef rxeleHeader As IXMLDOMElement) As Boolean
  
    On Error GoTo ErrHandler
  
    Dim xpiRoot As IXMLDOMProcessingInstruction
    Dim xeleEnvelopeVersion As IXMLDOMElement
    Dim xtxtEnvelopeVersion As IXMLDOMText
  
    ' The document from BuildXMLHeader has no children yet, so this declaration ends up as the
    ' first node, ahead of the root appended below.
    xpiRoot = rxdocGovTalk.createProcessingInstruction("xml", "version=" + Chr(34) + "1.0" + Chr(34))
    rxdocGovTalk.insertBefore(xpiRoot, rxdocGovTalk.childNodes.item(0))
    rxeleRoot = rxdocGovTalk.createElement("GovTalkMessage")
    ' The envelope namespace is set as an ordinary attribute on the root. The child elements are
    ' created with createElement and carry no namespace argument of their own.
    rxeleRoot.setAttribute("xmlns", "http://www.govtalk.gov.uk/CM/envelope")
  
    xeleEnvelopeVersion = rxdocGovTalk.createElement("EnvelopeVersion")
    xtxtEnvelopeVersion = rxdocGovTalk.createTextNode(mobjData.EnvelopeVersion)
    rxdocGovTalk.appendChild(rxeleRoot)
  
    ' EnvelopeVersion is appended before Header, which fixes their order as the first two children
    ' of the root.
    rxeleRoot.appendChild(xeleEnvelopeVersion)
    xeleEnvelopeVersion.appendChild(xtxtEnvelopeVersion)
    ' Build the header element...
    rxeleRoot.appendChild(rxeleHeader)
    BuildHeader = True
  
  ErrExit:
    Exit Function

  ErrHandler:
    With Err()
      If .Source = My.Application.Info.AssemblyName Then
        .Source = mstr_MODULE_NAME & ".BuildHeader"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  
  End Function

  ''' <summary>
  ''' Fills MessageDetails under the Header passed in. Enum fields are converted to gateway text,
  ''' and the remaining fields are copied from the data object as they are.
  ''' </summary>
  Private Function BuildMessageDetails(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleHeader As IXMLDOMElement) As Boolean
  
    Dim xeleMessageDetails As IXMLDOMElement
    Dim xeleClass As IXMLDOMElement
    Dim xtxtClass As IXMLDOMText
    Dim xeleQualifier As IXMLDOMElement
    Dim xtxtQualifier As IXMLDOMText
    Dim xeleFunctionType As IXMLDOMElement
    Dim xtxtFunctionType As IXMLDOMText
    Dim xeleCorrelationId As IXMLDOMElement
    Dim xeleTransformation As IXMLDOMElement
    Dim xtxtTransformation As IXMLDOMText
    Dim xeleGatewayTest As IXMLDOMElement
    Dim xtxtGatewayTest As IXMLDOMText
    Dim xeleTimestamp As IXMLDOMElement
    Dim strReturn As String
    Dim strFunctionType As String
    Dim strTransform As String
    
    ' These start as empty strings because ConvertEnumToString leaves its output untouched for an
    ' unmatched value. Such a value therefore yields an empty element rather than stale text.
    strReturn = ""
    strFunctionType = ""
    strTransform = ""
  
    On Error GoTo ErrHandler

    ' Build the header bits...
    ' The message details element
    xeleMessageDetails = rxdocGovTalk.createElement("MessageDetails")
  
    xeleClass = rxdocGovTalk.createElement("Class")
    xtxtClass = rxdocGovTalk.createTextNode(mobjData.MessageClass)
  
    xeleQualifier = rxdocGovTalk.createElement("Qualifier")
    ConvertEnumToString(qgDetailsType.qgQualifier, mobjData.MessageQualifier, strReturn)
    xtxtQualifier = rxdocGovTalk.createTextNode(strReturn)
  
    xeleFunctionType = rxdocGovTalk.createElement("Function")
    ConvertEnumToString(qgDetailsType.qgFunctionType, mobjData.MessageFunction, strFunctionType)
    xtxtFunctionType = rxdocGovTalk.createTextNode(strFunctionType)
  
    ' CorrelationID is created without a text node, so it is written as an empty element.
    xeleCorrelationId = rxdocGovTalk.createElement("CorrelationID")
  
    xeleTransformation = rxdocGovTalk.createElement("Transformation")
    ConvertEnumToString(qgDetailsType.qgTransformation, mobjData.Transformation, strTransform)
    xtxtTransformation = rxdocGovTalk.createTextNode(strTransform)
  
    xeleGatewayTest = rxdocGovTalk.createElement("GatewayTest")
    ' GatewayTest text is taken directly from the data object and is not passed through the
    ' qgGatewayTest mapping in ConvertEnumToString.
    xtxtGatewayTest = rxdocGovTalk.createTextNode(mobjData.GatewayTest)
  
    xeleTimestamp = rxdocGovTalk.createElement("GatewayTimestamp")
    
    ' Children are appended in a fixed sequence: Class, Qualifier, Function, CorrelationID,
    ' Transformation, GatewayTest, and optionally GatewayTimestamp.
    rxeleHeader.appendChild(xeleMessageDetails)
  
    xeleClass.appendChild(xtxtClass)
    xeleMessageDetails.appendChild(xeleClass)
  
    xeleQualifier.appendChild(xtxtQualifier)
    xeleMessageDetails.appendChild(xeleQualifier)
  
    xeleFunctionType.appendChild(xtxtFunctionType)
    xeleMessageDetails.appendChild(xeleFunctionType)
  
    xeleMessageDetails.appendChild(xeleCorrelationId)
  
    xeleTransformation.appendChild(xtxtTransformation)
    xeleMessageDetails.appendChild(xeleTransformation)
  
    xeleGatewayTest.appendChild(xtxtGatewayTest)
    xeleMessageDetails.appendChild(xeleGatewayTest)
  
    ' The empty GatewayTimestamp element is included for every FBIType except qgFBI_RTI_EAS. For
    ' example, an EAS submission ends MessageDetails at GatewayTest, while an FPS submission ends
    ' it with an empty GatewayTimestamp.
    If mobjData.FBIType <> modEnums.qgFBIType.qgFBI_RTI_EAS Then
      xeleMessageDetails.appendChild(xeleTimestamp)
    End If
    
    BuildMessageDetails = True
  
  ErrExit:
    Exit Function

  ErrHandler:
    With Err()
      If .Source = My.Application.Info.AssemblyName Then
        .Source = mstr_MODULE_NAME & ".BuildMessageDetails"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  
  End Function

  ''' <summary>
  ''' Builds SenderDetails &gt; IDAuthentication &gt; SenderID and Authentication (Method, Role,
  ''' Value) under Header, plus an optional EmailAddress.
  ''' </summary>
  Private Function BuildSenderDetails(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleHeader As IXMLDOMElement) As Boolean
  
    Dim xeleSenderDetails As IXMLDOMElement
    Dim xeleIDAuthentication As IXMLDOMElement
    Dim xeleSenderID As IXMLDOMElement
    Dim xtxtSenderID As IXMLDOMText
    Dim xeleAuthentication As IXMLDOMElement
    Dim xeleAuthenicationMethod As IXMLDOMElement
    Dim xtxtAuthenicationMethod As IXMLDOMText
    Dim xeleAuthenicationRole As IXMLDOMElement
    Dim xtxtAuthenicationRole As IXMLDOMText
    Dim xeleAuthenicationValue As IXMLDOMElement
    Dim xtxtAuthenicationValue As IXMLDOMText
    Dim xeleEmailAddress As IXMLDOMElement
    Dim xtxtEmailAddress As IXMLDOMText
    Dim strAuthMethodReturn As String
    Dim strAuthRoleReturn As String
    
    strAuthMethodReturn = ""
    strAuthRoleReturn = ""
  
    On Error GoTo ErrHandler

    xeleSenderDetails = rxdocGovTalk.createElement("SenderDetails")

    xeleIDAuthentication = rxdocGovTalk.createElement("IDAuthentication")

    xeleSenderID = rxdocGovTalk.createElement("SenderID")
    xtxtSenderID = rxdocGovTalk.createTextNode(mobjData.AuthSenderId)
  
    xeleAuthentication = rxdocGovTalk.createElement("Authentication")

    xeleAuthenicationMethod = rxdocGovTalk.createElement("Method")
    ConvertEnumToString(qgDetailsType.qgAuthMethod, mobjData.AuthMethod, strAuthMethodReturn)
    xtxtAuthenicationMethod = rxdocGovTalk.createTextNode(strAuthMethodReturn)
  
    xeleAuthenicationRole = rxdocGovTalk.createElement("Role")
    ConvertEnumToString(qgDetailsType.qgAuthRole, mobjData.AuthRole, strAuthRoleReturn)
    xtxtAuthenicationRole = rxdocGovTalk.createTextNode(strAuthRoleReturn)
  
    xeleAuthenicationValue = rxdocGovTalk.createElement("Value")
    xtxtAuthenicationValue = rxdocGovTalk.createTextNode(mobjData.AuthValue)
  
    ' When the address is empty, the else branch builds an element and text named "A". The test
    ' further down uses the same Len check and never attaches those nodes, so an empty address
    ' produces no element at all.
    If Len(mobjData.EmailAddress) > 0 Then
      xeleEmailAddress = rxdocGovTalk.createElement("EmailAddress")
      xtxtEmailAddress = rxdocGovTalk.createTextNode(mobjData.EmailAddress)
    Else
      xeleEmailAddress = rxdocGovTalk.createElement("A")
      xtxtEmailAddress = rxdocGovTalk.createTextNode("A")
    End If
    
    rxeleHeader.appendChild(xeleSenderDetails)
    xeleSenderDetails.appendChild(xeleIDAuthentication)
  
    xeleSenderID.appendChild(xtxtSenderID)
    xeleIDAuthentication.appendChild(xeleSenderID)
    ' Authentication is attached to IDAuthentication before its children exist. Its Method, Role
    ' and Value children are appended next, in that order.
    xeleIDAuthentication.appendChild(xeleAuthentication)
  
    xeleAuthenicationMethod.appendChild(xtxtAuthenicationMethod)
    xeleAuthentication.appendChild(xeleAuthenicationMethod)
  
    xeleAuthenicationRole.appendChild(xtxtAuthenicationRole)
    xeleAuthentication.appendChild(xeleAuthenicationRole)
  
    xeleAuthenicationValue.appendChild(xtxtAuthenicationValue)
    xeleAuthentication.appendChild(xeleAuthenicationValue)
  
    ' The email address field should only be placed on the XML if a valid email address has been entered
    If Len(mobjData.EmailAddress) > 0 Then
      xeleEmailAddress.appendChild(xtxtEmailAddress)
      xeleSenderDetails.appendChild(xeleEmailAddress)
    End If
  
    BuildSenderDetails = True
  
  ErrExit:
    Exit Function

  ErrHandler:
    With Err()
      If .Source = My.Application.Info.AssemblyName Then
        .Source = mstr_MODULE_NAME & ".BuildSenderDetails"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  
  End Function

  ''' <summary>
  ''' rxeleGovTalkDetails is an output: the new GovTalkDetails element is returned through it so
  ''' BuildChannelRouting can append ChannelRouting after TargetDetails.
  ''' </summary>
  Private Function BuildGovTalkDetails(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleRoot As IXMLDOMElement, ByRef rxeleGovTalkDetails As IXMLDOMElement) As Boolean
  
    On Error GoTo ErrHandler
  
    Dim xeleKeys As IXMLDOMElement
    Dim xeleKey As IXMLDOMElement
    Dim xeleKey2 As IXMLDOMElement
    Dim xeleTargetDetails As IXMLDOMElement
    Dim xeleOrganisation As IXMLDOMElement
    Dim xtxtTaxOfficeNumber As IXMLDOMText
    Dim xtxtReference As IXMLDOMText
    Dim xtxtOrganisation As IXMLDOMText

    rxeleGovTalkDetails = rxdocGovTalk.createElement("GovTalkDetails")
    xeleKeys = rxdocGovTalk.createElement("Keys")
  
    xeleKey = rxdocGovTalk.createElement("Key")
    xtxtTaxOfficeNumber = rxdocGovTalk.createTextNode(mobjData.TaxOfficeNumber)
    ' Both Key elements share one name and differ only in the Type attribute. They are appended in
    ' the order TaxOfficeNumber, then TaxOfficeReference.
    xeleKey.setAttribute("Type", "TaxOfficeNumber")
  
    xeleKey2 = rxdocGovTalk.createElement("Key")
    xtxtReference = rxdocGovTalk.createTextNode(mobjData.TaxOfficeReference)
    xeleKey2.setAttribute("Type", "TaxOfficeReference")
  
    xeleTargetDetails = rxdocGovTalk.createElement("TargetDetails")
    xeleOrganisation = rxdocGovTalk.createElement("Organisation")
    xtxtOrganisation = rxdocGovTalk.createTextNode(mobjData.Organisation)
  
    ' This is appended to the root after EnvelopeVersion and Header, so GovTalkDetails is the
    ' root's third child at this point.
    rxeleRoot.appendChild(rxeleGovTalkDetails)
    rxeleGovTalkDetails.appendChild(xeleKeys)
  
    xeleKey.appendChild(xtxtTaxOfficeNumber)
    xeleKeys.appendChild(xeleKey)
  
    xeleKey2.appendChild(xtxtReference)
    xeleKeys.appendChild(xeleKey2)
  
    rxeleGovTalkDetails.appendChild(xeleTargetDetails)
    xeleOrganisation.appendChild(xtxtOrganisation)
    xeleTargetDetails.appendChild(xeleOrganisation)

    BuildGovTalkDetails = True
  
  ErrExit:
    Exit Function

  ErrHandler:
    With Err()
      If .Source = My.Application.Info.AssemblyName Then
        .Source = mstr_MODULE_NAME & ".BuildGovTalkDetails"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  
  End Function

  ''' <summary>
  ''' Adds ChannelRouting with a Channel holding URI, Product and Version, and optionally a
  ''' Timestamp placed beside Channel rather than inside it.
  ''' </summary>
  Private Function BuildChannelRouting(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleGovTalkDetails As IXMLDOMElement) As Boolean
  
    On Error GoTo ErrHandler
  
    Dim xeleChannelRouting As IXMLDOMElement
    Dim xeleChannel As IXMLDOMElement
    Dim xeleURI As IXMLDOMElement
    Dim xeleProduct As IXMLDOMElement
    Dim xeleVersion As IXMLDOMElement
    Dim xeleTimestamp As IXMLDOMElement
    Dim xtxtURI As IXMLDOMText
    Dim xtxtProduct As IXMLDOMText
    Dim xtxtVersion As IXMLDOMText
    Dim xtxtTimestamp As IXMLDOMText

    xeleChannelRouting = rxdocGovTalk.createElement("ChannelRouting")
    xeleChannel = rxdocGovTalk.createElement("Channel")

    xeleURI = rxdocGovTalk.createElement("URI")
    xtxtURI = rxdocGovTalk.createTextNode(mobjData.ChannelURI)
  
    xeleProduct = rxdocGovTalk.createElement("Product")
    xtxtProduct = rxdocGovTalk.createTextNode(mobjData.ChannelProduct)
  
    xeleVersion = rxdocGovTalk.createElement("Version")
    xtxtVersion = rxdocGovTalk.createTextNode(mobjData.ChannelVersion)
  
    xeleTimestamp = rxdocGovTalk.createElement("Timestamp")
  
    ' The Or chain is parenthesised, so the TimeStamp check applies to all nine types. VB's Or and
    ' And do not short-circuit, so every comparison is evaluated and FBIType is read each time.
    If (mobjData.FBIType = modEnums.qgFBIType.qgFBIP451 _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBIP453 _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBIP46 _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBIP46expat _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EAS _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBI_RTI_FPS _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EPS _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBI_RTI_NVR _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBIP46Pension) _
    And mobjData.TimeStamp <> "" Then
      xtxtTimestamp = rxdocGovTalk.createTextNode(mobjData.TimeStamp)
    Else
      ' This placeholder text is used only when the condition fails, and in that case the repeated
      ' test below leaves the Timestamp element unattached.
      xtxtTimestamp = rxdocGovTalk.createTextNode("A")
    End If
  
    rxeleGovTalkDetails.appendChild(xeleChannelRouting)
    xeleChannelRouting.appendChild(xeleChannel)
  
    xeleURI.appendChild(xtxtURI)
    xeleChannel.appendChild(xeleURI)
  
    xeleProduct.appendChild(xtxtProduct)
    xeleChannel.appendChild(xeleProduct)
  
    xeleVersion.appendChild(xtxtVersion)
    xeleChannel.appendChild(xeleVersion)
  
    ' This must stay identical to the test above, which decides what text the Timestamp holds. For
    ' example, qgFBI_RTI_FPS with TimeStamp "" fails both tests and emits no Timestamp, while the
    ' same type with a non-empty TimeStamp emits it.
    If (mobjData.FBIType = modEnums.qgFBIType.qgFBIP451 _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBIP453 _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBIP46 _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBIP46expat _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EAS _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBI_RTI_FPS _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EPS _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBI_RTI_NVR _
    Or mobjData.FBIType = modEnums.qgFBIType.qgFBIP46Pension) _
    And mobjData.TimeStamp <> "" Then
      xeleTimestamp.appendChild(xtxtTimestamp)
      xeleChannelRouting.appendChild(xeleTimestamp)
    End If
  
    BuildChannelRouting = True
  
  ErrExit:
    Exit Function

  ErrHandler:
    With Err()
      If .Source = My.Application.Info.AssemblyName Then
        .Source = mstr_MODULE_NAME & ".BuildChannelRouting"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  
  End Function

  ''' <summary>
  ''' This is the public entry point. It has no error handler of its own, so an error raised by the
  ''' build reaches the caller with Source already set to the failing helper. It returns True only
  ''' when the build completes, handing back the document and root by reference.
  ''' </summary>
  Public Function Initialise(ByRef robjData As Object, ByRef rxeleRoot As IXMLDOMElement, ByRef rxdocGovTalk As DOMDocument30) As Boolean

    ' The data object must be stored before the build, since every Build helper reads mobjData. A
    ' second call replaces it and builds a fresh document.
    mobjData = robjData
  
    'We need to find the XML header information and save it.
    rxdocGovTalk = BuildXMLHeader(rxeleRoot)

    Initialise = True
    
  End Function

  ''' <summary>
  ''' Maps a detail category plus an enum value to the text the envelope expects. For example,
  ''' qgAuthMethod with qgAuthMethodMD5 sets rstrReturn to "MD5", and qgQualifier with
  ''' qgQualifierPoll sets it to "poll".
  ''' </summary>
  Private Function ConvertEnumToString(ByVal vlngENUMType As Integer, ByVal vlngEnumValue As Integer, ByRef rstrReturn As String) As Boolean
  
    On Error GoTo ErrHandler

    ' An unmatched category or value leaves rstrReturn as the caller supplied it, and the function
    ' still returns True.
    Select Case vlngENUMType
    
      Case qgDetailsType.qgQualifier
        Select Case vlngEnumValue
          Case qgMessageQualifier.qgQualifierRequest
            rstrReturn = "request"
          Case qgMessageQualifier.qgQualifierAcknowledgement
            rstrReturn = "acknowledgement"
          Case qgMessageQualifier.qgQualifierError
            rstrReturn = "error"
          Case qgMessageQualifier.qgQualifierPoll
            rstrReturn = "poll"
          Case qgMessageQualifier.qgQualifierResponse
            rstrReturn = "response"
        End Select
     
      Case qgDetailsType.qgFunctionType
        Select Case vlngEnumValue
          Case qgMessageFunction.qgFunctionAdd
            rstrReturn = "add"
          Case qgMessageFunction.qgFunctionDelete
            rstrReturn = "delete"
          Case qgMessageFunction.qgFunctionList
            rstrReturn = "list"
          Case qgMessageFunction.qgFunctionRead
            rstrReturn = "read"
          Case qgMessageFunction.qgFunctionSubmit
            rstrReturn = "submit"
        End Select
      
      Case qgDetailsType.qgTransformation
        Select Case vlngEnumValue
          Case qgTransformationType.qgTransformationHTML
            rstrReturn = "HTML"
          Case qgTransformationType.qgTransformationText
            rstrReturn = "text"
          Case qgTransformationType.qgTransformationXML
            rstrReturn = "XML"
        End Select
      
      Case qgDetailsType.qgGatewayTest
        Select Case vlngEnumValue
          Case qgGatewayTestType.qgGatewayTestYes
            rstrReturn = "yes"
          Case qgGatewayTestType.qgGatewayTestNo
            rstrReturn = "no"
        End Select
      
      Case qgDetailsType.qgAuthRole
        Select Case vlngEnumValue
          Case qgAuthRoleType.qgAuthRoleIntermediary
            rstrReturn = "intermediary"
          Case qgAuthRoleType.qgAuthRolePrincipal
            rstrReturn = "principal"
          Case qgAuthRoleType.qgAuthRoleWitness
            rstrReturn = "witness"
        End Select
      
      ' The output casing varies by value: most values are lower case, but "HTML", "XML", "MD5"
      ' and "W3Csigned" keep their mixed case exactly as written here.
      Case qgDetailsType.qgAuthMethod
        Select Case vlngEnumValue
          Case qgAuthMethodType.qgAuthMethodClear
            rstrReturn = "clear"
          Case qgAuthMethodType.qgAuthMethodMD5
            rstrReturn = "MD5"
          Case qgAuthMethodType.qgAuthMethodW3C
            rstrReturn = "W3Csigned"
        End Select
       
    End Select
  
    ConvertEnumToString = True
  
  ErrExit:
    Exit Function

  ErrHandler:
    With Err()
      If .Source = My.Application.Info.AssemblyName Then
        .Source = mstr_MODULE_NAME & ".ConvertEnumToString"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
    
  End Function

End Class
