' Holds the values for a GovTalk message envelope and turns them into an MSXML DOM document. A
' caller sets the properties, then calls BuildXMLHeader, which creates the document and runs the
' other Build methods in a fixed order. BuildHeader makes the root and Header elements,
' BuildMessageDetails and BuildSenderDetails fill Header, BuildGovTalkDetails adds GovTalkDetails
' under the root, and BuildChannelRouting fills that element. Elements pass between the steps
' through ByRef parameters, and the serialized text is kept in XML. Every Build method that can
' fail re-raises its errors, renaming the source of those raised within this assembly.
Option Strict Off
Option Explicit On

Friend Class clsGovTalkData
  ''' <summary>
  ''' Prefix the error handlers join to the method name, e.g. "clsGovTalkMessage.BuildHeader", when
  ''' an error's Source is this assembly's name.
  ''' </summary>
  Private Const mstr_MODULE_NAME As String = "clsGovTalkMessage"
  
  Private mstrEnvelopeVersion As String
  Private mstrMessageClass    As String
  ''' <summary>
  ''' The enum-typed fields are turned into element text by ConvertEnumToString in the builders;
  ''' their numeric values are not written.
  ''' </summary>
  Private mlngMessageQualifier As GovMsgQualifier
  Private mlngMessageFunction  As GovMsgFunction
  Private mlngTransformation  As GovMsgTransformation
  ''' <summary>
  ''' Written into the GatewayTest element as its decimal text, e.g. 1 becomes "1".
  ''' </summary>
  Private mlngGatewayTest     As Integer
  Private mdatGatewayTimestamp As Date
  ''' <summary>
  ''' An empty address means no EmailAddress element is emitted at all.
  ''' </summary>
  Private mstrEmailAddress    As String
  Private mstrTaxOfficeNumber As String
  Private mstrTaxOfficeReference As String
  Private mstrOrganisation    As String
  Private mstrChannelURI      As String
  Private mstrChannelProduct  As String
  Private mstrChannelVersion  As String
  Private mstrAuthSenderId    As String
  Private mlngAuthMethod      As GovMsgMethod
  Private mlngAuthRole        As GovMsgRole
  Private mstrAuthValue       As String
  ''' <summary>
  ''' Set by BuildXMLHeader only after a build succeeds, so a failed build leaves the previous value
  ''' in place.
  ''' </summary>
  Private mstrXML             As String
  Private mlngFBIType         As qgFBIType
  Private mstrTimeStamp       As String
  
  Public Property FBIType() As qgFBIType
    Get
      FBIType = mlngFBIType
    End Get
    Set(iValue As qgFBIType)
      mlngFBIType = iValue
    End Set
  End Property
  
  Public Property XML() As String
    Get
      XML = mstrXML
    End Get
    Set(iValue As String)
      mstrXML = iValue
    End Set
  End Property
  
  Public Property MessageQualifier() As GovMsgQualifier
    Get
      MessageQualifier = mlngMessageQualifier
    End Get
    Set(iValue As GovMsgQualifier)
      mlngMessageQualifier = iValue
    End Set
  End Property
  
  Public Property MessageFunction() As GovMsgFunction
    Get
      MessageFunction = mlngMessageFunction
    End Get
    Set(iValue As GovMsgFunction)
      mlngMessageFunction = iValue
    End Set
  End Property
  
  ''' <summary>
  ''' Exposed as Integer while the field is an enum; with Option Strict Off the value converts
  ''' implicitly and no range check is made.
  ''' </summary>
  Public Property Transformation() As Integer
    Get
      Transformation = mlngTransformation
    End Get
    Set(iValue As Integer)
      mlngTransformation = iValue
    End Set
  End Property
  
  ''' <summary>
  ''' Becomes the text of EnvelopeVersion, the first child of the root element.
  ''' </summary>
  Public Property EnvelopeVersion() As String
    Get
      EnvelopeVersion = mstrEnvelopeVersion
    End Get
    Set(iValue As String)
      mstrEnvelopeVersion = iValue
    End Set
  End Property
  
  Public Property MessageClass() As String
    Get
      MessageClass = mstrMessageClass
    End Get
    Set(iValue As String)
      mstrMessageClass = iValue
    End Set
  End Property
  
  Public Property EmailAddress() As String
    Get
      EmailAddress = mstrEmailAddress
    End Get
    Set(iValue As String)
      mstrEmailAddress = iValue
    End Set
  End Property
  
  Public Property TimeStamp() As String
    Get
      TimeStamp = mstrTimeStamp
    End Get
    Set(iValue As String)
      mstrTimeStamp = iValue
    End Set
  End Property
  
  ''' <summary>
  ''' Written as the first Key under Keys, tagged Type="TaxOfficeNumber".
  ''' </summary>
  Public Property TaxOfficeNumber() As String
    Get
      TaxOfficeNumber = mstrTaxOfficeNumber
    End Get
    Set(iValue As String)
      mstrTaxOfficeNumber = iValue
    End Set
  End Property
  
  ''' <summary>
  ''' Written as the second Key under Keys, tagged Type="TaxOfficeReference".
  ''' </summary>
  Public Property TaxOfficeReference() As String
    Get
      TaxOfficeReference = mstrTaxOfficeReference
    End Get
    Set(iValue As String)
      mstrTaxOfficeReference = iValue
    End Set
  End Property
  
  ''' <summary>
  ''' Becomes the text of Organisation inside TargetDetails.
  ''' </summary>
  Public Property Organisation() As String
    Get
      Organisation = mstrOrganisation
    End Get
    Set(iValue As String)
      mstrOrganisation = iValue
    End Set
  End Property
  
  ''' <summary>
  ''' ChannelURI, ChannelProduct and ChannelVersion fill URI, Product and Version, in that order,
  ''' under ChannelRouting/Channel.
  ''' </summary>
  Public Property ChannelURI() As String
    Get
      ChannelURI = mstrChannelURI
    End Get
    Set(iValue As String)
      mstrChannelURI = iValue
    End Set
  End Property
  
  Public Property ChannelProduct() As String
    Get
      ChannelProduct = mstrChannelProduct
    End Get
    Set(iValue As String)
      mstrChannelProduct = iValue
    End Set
  End Property
  
  Public Property ChannelVersion() As String
    Get
      ChannelVersion = mstrChannelVersion
    End Get
    Set(iValue As String)
      mstrChannelVersion = iValue
    End Set
  End Property
  
  Public Property AuthSenderId() As String
    Get
      AuthSenderId = mstrAuthSenderId
    End Get
    Set(iValue As String)
      mstrAuthSenderId = iValue
    End Set
  End Property
  
  Public Property AuthValue() As String
    Get
      AuthValue = mstrAuthValue
    End Get
    Set(iValue As String)
      mstrAuthValue = iValue
    End Set
  End Property
  
  ''' <summary>
  ''' Same implicit Integer-to-enum conversion as Transformation, with no range check.
  ''' </summary>
  Public Property AuthMethod() As Integer
    Get
      AuthMethod = mlngAuthMethod
    End Get
    Set(iValue As Integer)
      mlngAuthMethod = iValue
    End Set
  End Property
  
  ''' <summary>
  ''' Same implicit Integer-to-enum conversion as Transformation, with no range check.
  ''' </summary>
  Public Property AuthRole() As Integer
    Get
      AuthRole = mlngAuthRole
    End Get
    Set(iValue As Integer)
      mlngAuthRole = iValue
    End Set
  End Property
  
  Public Property GatewayTest() As Integer
    Get
      GatewayTest = mlngGatewayTest
    End Get
    Set(iValue As Integer)
      mlngGatewayTest = iValue
    End Set
  End Property
  
  Public Property GatewayTimestamp() As Date
    Get
      GatewayTimestamp = mdatGatewayTimestamp
    End Get
    Set(iValue As Date)
      mdatGatewayTimestamp = iValue
    End Set
  End Property
  
  ''' <summary>
  ''' rxeleRoot is ByRef because BuildHeader replaces it with the new GovTalkMessage element, so
  ''' after the call the caller holds the root. Returns the built document, or raises on failure.
  ''' </summary>
  Public Function BuildXMLHeader(ByRef rxeleRoot As MSXML2.IXMLDOMElement) As MSXML2.DOMDocument30
    Dim xdocGovTalk As MSXML2.DOMDocument30
    Dim xeleHeader As MSXML2.IXMLDOMElement
    Dim xeleGovTalkDetails As MSXML2.IXMLDOMElement
    
    ' Both are assigned through ByRef parameters, by BuildHeader and BuildGovTalkDetails, before
    ' any later step reads them.
    xeleHeader = Nothing
    xeleGovTalkDetails = Nothing
    
    On Error GoTo ErrHandler
    
    ' The calls below must keep their order. BuildHeader creates the root and Header that the next
    ' two steps fill. BuildGovTalkDetails appends to the root after Header. BuildChannelRouting
    ' needs the GovTalkDetails element it returns.
    xdocGovTalk = New MSXML2.DOMDocument30
    ' Each call gets a fresh document; parsing is not validated and whitespace is kept.
    xdocGovTalk.validateOnParse = False
    xdocGovTalk.preserveWhiteSpace = True
    
    'Build Header
    Call BuildHeader(xdocGovTalk, rxeleRoot, xeleHeader)
    
    'Build Message Details
    Call Me.BuildMessageDetails(xdocGovTalk, xeleHeader)
    
    'Build Sender Details
    Call Me.BuildSenderDetails(xdocGovTalk, xeleHeader)
    
    'Build GovTalk Details
    Call Me.BuildGovTalkDetails(xdocGovTalk, rxeleRoot, xeleGovTalkDetails)
    
    'Build Channel Routing
    Call Me.BuildChannelRouting(xdocGovTalk, xeleGovTalkDetails)
    
    ' Serialized only after all five steps succeed; the text includes the XML declaration added by
    ' BuildHeader.
    Me.XML = xdocGovTalk.xml
    
    ' The document is returned as an object; later edits to it do not update XML, which was
    ' captured above.
    BuildXMLHeader = xdocGovTalk
    
    Exit Function
    
ErrHandler:
    ' Errors whose Source is this assembly's name get the module and method name instead. Errors
    ' from other components, such as MSXML, keep their own source. Number and description pass
    ' through unchanged.
    Select Case Err.Source
      Case My.Application.Info.AssemblyName
        Err.Source = (mstr_MODULE_NAME & ".BuildXMLHeader")
    End Select
    
    ' Because the handler always re-raises, failure reaches the caller as an error, never as a
    ' False result.
    Err.Raise(Err.Number, Err.Source, Err.Description)
End Function

''' <summary>
''' Overwrites the caller's rxeleRoot and rxeleHeader with new elements, so any values passed in are
''' discarded; returns True or raises.
''' </summary>
Public Function BuildHeader(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                            ByRef rxeleRoot As MSXML2.IXMLDOMElement, _
                            ByRef rxeleHeader As MSXML2.IXMLDOMElement) As Boolean

  Dim xstrHeaderXML             As String
  Dim xeleEnvelopeVersion       As MSXML2.IXMLDOMElement
  Dim xpiVersion                As MSXML2.IXMLDOMProcessingInstruction
  Dim xnodEnvelopeVersion       As MSXML2.IXMLDOMText
  
  On Error GoTo ErrHandler
  
  ' Declaration for version 1.0 and UTF-8; it has to come before the root element in the document.
  xpiVersion = rxdocGovTalk.createProcessingInstruction("xml", "version=""1.0"" encoding=""UTF-8""")
  ' On a new empty document childNodes.item(0) is Nothing, and a DOM insertBefore with a null
  ' reference appends. This makes the declaration the first node.
  rxdocGovTalk.insertBefore(xpiVersion, rxdocGovTalk.childNodes.item(0))
  
  'Root Element
  rxeleRoot = rxdocGovTalk.createElement("GovTalkMessage")
  rxeleRoot.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/EOY/06-07/1")
  
  'Envelope Version
  xeleEnvelopeVersion = rxdocGovTalk.createElement("EnvelopeVersion")
  ' An empty EnvelopeVersion still produces the element, just with empty text.
  xnodEnvelopeVersion = rxdocGovTalk.createTextNode(EnvelopeVersion)
  
  'Header
  rxeleHeader = rxdocGovTalk.createElement("Header")
  
  ' This append order makes the output read: declaration, GovTalkMessage, EnvelopeVersion, then
  ' Header. GovTalkDetails is appended later by BuildGovTalkDetails and so lands after Header.
  rxdocGovTalk.appendChild(rxeleRoot)
  rxeleRoot.appendChild(xeleEnvelopeVersion)
  xeleEnvelopeVersion.appendChild(xnodEnvelopeVersion)
  rxeleRoot.appendChild(rxeleHeader)
  
  BuildHeader = True
  
  Exit Function
  
ErrHandler:
    Select Case Err.Source
    Case My.Application.Info.AssemblyName
    Err.Source = (mstr_MODULE_NAME & ".BuildHeader")
  End Select
  
  Err.Raise(Err.Number, Err.Source, Err.Description)
End Function

''' <summary>
''' Fills a MessageDetails element under the Header from BuildHeader. Header must already be
''' attached to the document for these nodes to appear in the serialized output.
''' </summary>
Public Function BuildMessageDetails(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                    ByRef rxeleHeader As MSXML2.IXMLDOMElement) As Boolean

  Dim xeleClass         As MSXML2.IXMLDOMElement
  Dim xeleFunction      As MSXML2.IXMLDOMElement
  Dim xeleQualifier     As MSXML2.IXMLDOMElement
  Dim xeleCorrelationId As MSXML2.IXMLDOMElement
  Dim xeleMsgDetails    As MSXML2.IXMLDOMElement
  Dim xeleTransformation As MSXML2.IXMLDOMElement
  Dim xeleTestsuiteText As MSXML2.IXMLDOMElement
  Dim xeleGateTest      As MSXML2.IXMLDOMElement
  Dim xnodClass         As MSXML2.IXMLDOMText
  Dim xnodFunction      As MSXML2.IXMLDOMText
  Dim xnodQualifier     As MSXML2.IXMLDOMText
  Dim xnodGateTest      As MSXML2.IXMLDOMText
  Dim xnodTransformation As MSXML2.IXMLDOMText
  Dim xstrQualifier    As String
  Dim xstrFunction     As String
  Dim xstrTransformation  As String
  
  On Error GoTo ErrHandler
  
  ' Start as empty strings; each is filled through the ByRef third argument of
  ' ConvertEnumToString.
  xstrQualifier = ""
  xstrFunction = ""
  xstrTransformation = ""
    
  'Message Details
  xeleMsgDetails = rxdocGovTalk.createElement("MessageDetails")
  
  'Class
  xeleClass = rxdocGovTalk.createElement("Class")
  xnodClass = rxdocGovTalk.createTextNode(Me.MessageClass)
  
  'Qualifier
  xeleQualifier = rxdocGovTalk.createElement("Qualifier")
  ' The enum kind tells ConvertEnumToString which mapping to use; the same pattern repeats for
  ' Function and Transformation.
  Call ConvertEnumToString(GovEnumTypes.GovEnumTypesMsgQualifier, Me.MessageQualifier, xstrQualifier)
  xnodQualifier = rxdocGovTalk.createTextNode(xstrQualifier)
  
  'Function
  xeleFunction = rxdocGovTalk.createElement("Function")
  Call ConvertEnumToString(GovEnumTypes.GovEnumTypesMsgFunction, Me.MessageFunction, xstrFunction)
  xnodFunction = rxdocGovTalk.createTextNode(xstrFunction)
  
  'CorrelationId
  xeleCorrelationId = rxdocGovTalk.createElement("CorrelationID")
  
  'Transformation
  xeleTransformation = rxdocGovTalk.createElement("Transformation")
  ' The Integer Transformation property is passed where an enum value is expected, relying on
  ' Option Strict Off.
  Call ConvertEnumToString(GovEnumTypes.GovEnumTypesTransformation, Me.Transformation, xstrTransformation)
  xnodTransformation = rxdocGovTalk.createTextNode(xstrTransformation)
  
  'GatewayTest
  xeleGateTest = rxdocGovTalk.createElement("GatewayTest")
  ' GatewayTest is an Integer; with Option Strict Off it converts implicitly to its decimal
  ' string, e.g. 0 gives "0".
  xnodGateTest = rxdocGovTalk.createTextNode(Me.GatewayTest)
  
  'GatewayTimestamp
  xeleTestsuiteText = rxdocGovTalk.createElement("GatewayTimestamp")
   
  'Add Message Elements
  rxeleHeader.appendChild(xeleMsgDetails)
  ' The append order sets the output order: Class, Qualifier, Function, CorrelationID,
  ' Transformation, GatewayTest, GatewayTimestamp. CorrelationID and GatewayTimestamp get no text
  ' node and serialize as empty elements.
  xeleClass.appendChild(xnodClass)
  xeleMsgDetails.appendChild(xeleClass)
  xeleQualifier.appendChild(xnodQualifier)
  xeleMsgDetails.appendChild(xeleQualifier)
  xeleFunction.appendChild(xnodFunction)
  xeleMsgDetails.appendChild(xeleFunction)
  xeleMsgDetails.appendChild(xeleCorrelationId)
  xeleTransformation.appendChild(xnodTransformation)
  xeleMsgDetails.appendChild(xeleTransformation)
  xeleGateTest.appendChild(xnodGateTest)
  xeleMsgDetails.appendChild(xeleGateTest)
  xeleMsgDetails.appendChild(xeleTestsuiteText)
  
  BuildMessageDetails = True
  
  Exit Function
  
ErrHandler:
  Select Case Err.Source
  Case My.Application.Info.AssemblyName
    Err.Source = (mstr_MODULE_NAME & ".BuildMessageDetails")
  End Select
  
  Err.Raise(Err.Number, Err.Source, Err.Description)
End Function
''' <summary>
''' Builds SenderDetails, holding IDAuthentication (SenderID, then Authentication with Method, Role
''' and Value) and an optional EmailAddress after it.
''' </summary>
Public Function BuildSenderDetails(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                   ByRef rxeleHeader As MSXML2.IXMLDOMElement) As Boolean

  Dim xeleSenderId      As MSXML2.IXMLDOMElement
  Dim xeleAuthentication As MSXML2.IXMLDOMElement
  Dim xeleAuth          As MSXML2.IXMLDOMElement
  Dim xeleMethod        As MSXML2.IXMLDOMElement
  Dim xeleRole          As MSXML2.IXMLDOMElement
  Dim xeleValue         As MSXML2.IXMLDOMElement
  Dim xeleEmailAddress  As MSXML2.IXMLDOMElement
  
  Dim xnodSenderId      As MSXML2.IXMLDOMText
  Dim xnodMethod        As MSXML2.IXMLDOMText
  Dim xnodRole          As MSXML2.IXMLDOMText
  Dim xnodValue         As MSXML2.IXMLDOMText
  Dim xnodEmailAddress  As MSXML2.IXMLDOMText
  
  Dim xeleSender        As MSXML2.IXMLDOMElement
  
  Dim xstrMethod               As String
  Dim xstrRole           As String
  
  ' These stay Nothing when EmailAddress is empty. Both uses below sit behind the same length
  ' test, so they are never dereferenced while Nothing.
  xnodEmailAddress = Nothing
  xeleEmailAddress = Nothing
  
  On Error GoTo ErrHandler
  
  xstrRole = ""
  xstrMethod = ""

  'Sender Details
  xeleSender = rxdocGovTalk.createElement("SenderDetails")
   
  'ID Authentication
  xeleAuthentication = rxdocGovTalk.createElement("IDAuthentication")
  
  xeleSenderId = rxdocGovTalk.createElement("SenderID")
  xnodSenderId = rxdocGovTalk.createTextNode(Me.AuthSenderId)
  
  xeleAuth = rxdocGovTalk.createElement("Authentication")
  
  'Method
  xeleMethod = rxdocGovTalk.createElement("Method")
  Call ConvertEnumToString(GovEnumTypes.GovEnumTypesAuthMethod, Me.AuthMethod, xstrMethod)
  xnodMethod = rxdocGovTalk.createTextNode(xstrMethod)
         
  'Role
  xeleRole = rxdocGovTalk.createElement("Role")
  Call ConvertEnumToString(GovEnumTypes.GovEnumTypesAuthRole, Me.AuthRole, xstrRole)
  xnodRole = rxdocGovTalk.createTextNode(xstrRole)
      
  'Value
  xeleValue = rxdocGovTalk.createElement("Value")
  ' AuthValue is written as given, with no conversion.
  xnodValue = rxdocGovTalk.createTextNode(Me.AuthValue)
  
  'Email Address
  If Len(Me.EmailAddress) > 0 Then
    xeleEmailAddress = rxdocGovTalk.createElement("EmailAddress")
    xnodEmailAddress = rxdocGovTalk.createTextNode(Me.EmailAddress)
  End If
  
  'Add Sender Elements
  rxeleHeader.appendChild(xeleSender)
  ' MessageDetails was appended to Header first, so SenderDetails follows it.
  xeleSender.appendChild(xeleAuthentication)
  xeleSenderId.appendChild(xnodSenderId)
  xeleAuthentication.appendChild(xeleSenderId)
  xeleAuthentication.appendChild(xeleAuth)
  xeleMethod.appendChild(xnodMethod)
  xeleAuth.appendChild(xeleMethod)
  xeleRole.appendChild(xnodRole)
  xeleAuth.appendChild(xeleRole)
  xeleValue.appendChild(xnodValue)
  xeleAuth.appendChild(xeleValue)
  ' Repeats the length test from above. The two tests must stay in step, because the email nodes
  ' only exist when the first test passed.
  If Len(Me.EmailAddress) > 0 Then
    xeleEmailAddress.appendChild(xnodEmailAddress)
    xeleSender.appendChild(xeleEmailAddress)
  End If
  
  BuildSenderDetails = True
  
  Exit Function
  
ErrHandler:
  Select Case Err.Source
  Case My.Application.Info.AssemblyName
    Err.Source = (mstr_MODULE_NAME & ".BuildSenderDetails")
  End Select
  
  Err.Raise(Err.Number, Err.Source, Err.Description)
End Function
''' <summary>
''' rxeleGovTalkDetails is returned ByRef so BuildChannelRouting can add to it. The element is
''' appended to the root after EnvelopeVersion and Header.
''' </summary>
Public Function BuildGovTalkDetails(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                    ByRef rxeleRoot As MSXML2.IXMLDOMElement, _
                                    ByRef rxeleGovTalkDetails As MSXML2.IXMLDOMElement) As Boolean

  Dim xeleKeys            As MSXML2.IXMLDOMElement
  Dim xeleKey1              As MSXML2.IXMLDOMElement
  Dim xeleKey2             As MSXML2.IXMLDOMElement
  Dim xeleOrg             As MSXML2.IXMLDOMElement
  Dim xeleTarget          As MSXML2.IXMLDOMElement
  Dim xnodKey             As MSXML2.IXMLDOMText
  Dim xnodKey2            As MSXML2.IXMLDOMText
  Dim xnodOrg             As MSXML2.IXMLDOMText
    
  'GovTalk Details
  On Error GoTo ErrHandler
    
  rxeleGovTalkDetails = rxdocGovTalk.createElement("GovTalkDetails")
  
  'Keys
  xeleKeys = rxdocGovTalk.createElement("Keys")
  
  'Key
  xeleKey1 = rxdocGovTalk.createElement("Key")
  xnodKey = rxdocGovTalk.createTextNode(Me.TaxOfficeNumber)
  ' Both keys share the Key tag and differ only by their Type attribute; the order of the appends
  ' below puts the number key first.
  xeleKey1.setAttribute("Type", "TaxOfficeNumber")
  
  xeleKey2 = rxdocGovTalk.createElement("Key")
  xnodKey2 = rxdocGovTalk.createTextNode(Me.TaxOfficeReference)
  xeleKey2.setAttribute("Type", "TaxOfficeReference")
  
  xeleTarget = rxdocGovTalk.createElement("TargetDetails")
  xeleOrg = rxdocGovTalk.createElement("Organisation")
  xnodOrg = rxdocGovTalk.createTextNode(Me.Organisation)
  
  'Add GovTalk Details
  rxeleRoot.appendChild(rxeleGovTalkDetails)
  ' Output order under GovTalkDetails is Keys, then TargetDetails; ChannelRouting is appended
  ' after both by the next step.
  rxeleGovTalkDetails.appendChild(xeleKeys)
  xeleKey1.appendChild(xnodKey)
  xeleKeys.appendChild(xeleKey1)
  xeleKey2.appendChild(xnodKey2)
  xeleKeys.appendChild(xeleKey2)
  rxeleGovTalkDetails.appendChild(xeleTarget)
  xeleOrg.appendChild(xnodOrg)
  xeleTarget.appendChild(xeleOrg)
        
  BuildGovTalkDetails = True
  
  Exit Function
  
ErrHandler:
  Select Case Err.Source
  Case My.Application.Info.AssemblyName
    Err.Source = (mstr_MODULE_NAME & ".BuildGovTalkDetails")
  End Select
  
  Err.Raise(Err.Number, Err.Source, Err.Description)
End Function
''' <summary>
''' Needs the GovTalkDetails element set by BuildGovTalkDetails. Produces ChannelRouting containing
''' Channel, with URI, Product and Version as its children.
''' </summary>
Public Function BuildChannelRouting(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                    ByRef rxeleGovTalkDetails As MSXML2.IXMLDOMElement) As Boolean

  Dim xeleChanRouting   As MSXML2.IXMLDOMElement
  Dim xeleChan          As MSXML2.IXMLDOMElement
  Dim xeleURI           As MSXML2.IXMLDOMElement
  Dim xeleProduct       As MSXML2.IXMLDOMElement
  Dim xeleVersion       As MSXML2.IXMLDOMElement
  Dim xnodURI           As MSXML2.IXMLDOMText
  Dim xnodProduct       As MSXML2.IXMLDOMText
  Dim xnodVersion       As MSXML2.IXMLDOMText
  
  On Error GoTo ErrHandler
    
  'Channel Routing
  xeleChanRouting = rxdocGovTalk.createElement("ChannelRouting")
  
  'Channel
  xeleChan = rxdocGovTalk.createElement("Channel")
  xeleURI = rxdocGovTalk.createElement("URI")
  xnodURI = rxdocGovTalk.createTextNode(Me.ChannelURI)
  xeleProduct = rxdocGovTalk.createElement("Product")
  xnodProduct = rxdocGovTalk.createTextNode(Me.ChannelProduct)
  xeleVersion = rxdocGovTalk.createElement("Version")
  xnodVersion = rxdocGovTalk.createTextNode(Me.ChannelVersion)
  
  'Add Channel Details
  rxeleGovTalkDetails.appendChild(xeleChanRouting)
  xeleChanRouting.appendChild(xeleChan)
  xeleURI.appendChild(xnodURI)
  xeleChan.appendChild(xeleURI)
  xeleProduct.appendChild(xnodProduct)
  xeleChan.appendChild(xeleProduct)
  xeleVersion.appendChild(xnodVersion)
  xeleChan.appendChild(xeleVersion)
  
  BuildChannelRouting = True
  
  Exit Function
  
ErrHandler:
  Select Case Err.Source
  Case My.Application.Info.AssemblyName
    Err.Source = (mstr_MODULE_NAME & ".BuildChannelRouting")
  End Select
  
  Err.Raise(Err.Number, Err.Source, Err.Description)
End Function
''' <summary>
''' Returns True without adding anything to the document. BuildXMLHeader does not call it, so the
''' built message has no Body element.
''' </summary>
Public Function BuildBody(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                           ByRef rxeleRoot As MSXML2.IXMLDOMElement) As Boolean

  BuildBody = True
End Function

End Class
