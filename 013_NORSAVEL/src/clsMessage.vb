' Wraps one GovTalk XML message: the raw text is kept in mstrMessageText and parsed lazily by the
' private Document property into a cached MSXML DOM, which every named property reads or edits
' through a fixed XPath path. Setting XML or MsgText replaces the text, drops the cached DOM and
' parses at once, so later property calls see the new message. Getters fall back to "", 0 or
' Nothing when a path is missing, while setters report failures through
' modGeneric.DisplayErrorMessage. Edits live only in the DOM, so XML and GetMessageForTransmission
' show them but MsgText keeps returning the text as it was set.
Option Strict Off
Option Explicit On
Friend Class clsMessage
	' --------------------------------------------------------------------
	' IMPORTANT: These XPATH strings correspond to values in the GovTalk
	'						 Server Specification. Do not change unless
	'						 documentation change is issue.
	' --------------------------------------------------------------------

	Private Const mstr_MODULE_NAME As String = "clsMessage"
	
	' XML Message Qualifier
	Private Const XPATH_QUALIFIER As String = "/GovTalkMessage/Header/MessageDetails/Qualifier"
	
	' XML Message Function
	Private Const XPATH_FUNCTION As String = "/GovTalkMessage/Header/MessageDetails/Function"
	
	' XML Message Correlation ID
	Private Const XPATH_CORRELATIONID As String = "/GovTalkMessage/Header/MessageDetails/CorrelationID"
	
	''' <summary>
	''' Both error paths go through selectSingleNode, so when GovTalkErrors holds several Error
	''' elements only the first one's Number and Text are read.
	''' </summary>
	Private Const XPATH_ERROR_CODE As String = "/GovTalkMessage/GovTalkDetails/GovTalkErrors/Error/Number"
	Private Const XPATH_ERROR_TEXT As String = "/GovTalkMessage/GovTalkDetails/GovTalkErrors/Error/Text"
	
	' XML Message ResponseEndPoint and PollInterval
	Private Const XPATH_RESPONSEENDPOINT As String = "/GovTalkMessage/Header/MessageDetails/ResponseEndPoint"
	Private Const XPATH_ENVELOPE_VERSION As String = "/GovTalkMessage/EnvelopeVersion"
	Private Const XPATH_CLASS As String = "/GovTalkMessage/Header/MessageDetails/Class"
	Private Const XPATH_GATEWAYTEST As String = "/GovTalkMessage/Header/MessageDetails/GatewayTest"
	Private Const XPATH_TRANSFORMATION As String = "/GovTalkMessage/Header/MessageDetails/Transformation"
	''' <summary>
	''' Authentication Value and Method are siblings under one Authentication element, while
	''' SenderID sits one level up directly in IDAuthentication.
	''' </summary>
	Private Const XPATH_ROLEVALUE As String = "/GovTalkMessage/Header/SenderDetails/IDAuthentication/Authentication/Value"
	Private Const XPATH_SENDERID As String = "/GovTalkMessage/Header/SenderDetails/IDAuthentication/SenderID"
	Private Const XPATH_METHOD As String = "/GovTalkMessage/Header/SenderDetails/IDAuthentication/Authentication/Method"
	
	'Head of the keys
	Private Const XPATH_KEYS As String = "/GovTalkMessage/GovTalkDetails/Keys"
	
	'Message Details
	Private Const XPATH_GOVTALKDETAILS As String = "/GovTalkMessage/GovTalkDetails"
	
	''' <summary>
	''' Chooses what GetMessageForTransmission returns: FORMAT_XML and FORMAT_HTML both yield the
	''' serialized DOM, and FORMAT_TEXT yields an empty string.
	''' </summary>
	Public Enum MessageTransmissionFormat
		FORMAT_XML = 0
		FORMAT_HTML = 1
		FORMAT_TEXT = 2
	End Enum
	
	Private meTransmissionFormat As MessageTransmissionFormat
	
	''' <summary>
	''' Raw message text as last assigned through XML or MsgText; it is never rewritten when the
	''' setters below edit the DOM.
	''' </summary>
	Private mstrMessageText As String
	''' <summary>
	''' Cached parse of mstrMessageText; Nothing means the next read of Document parses the text
	''' again.
	''' </summary>
	Private mobjDocument As MSXML2.DOMDocument
	
	''' <summary>
	''' Runs from New, so every instance starts in FORMAT_XML with no DOM built until Document is
	''' first read.
	''' </summary>
	Private Sub Class_Initialize_Renamed()
		' XMLFormat should use to send document
		meTransmissionFormat = MessageTransmissionFormat.FORMAT_XML
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	
	Private Sub Class_Terminate_Renamed()
		mobjDocument = Nothing
	End Sub
	
	Public Property XML() As String
		Get
			
			On Error GoTo ErrLabel
			
			' Serializes the current DOM including any setter edits; if parsing failed Document
			' returns Nothing, this call raises and the getter gives "".
			XML = CType(Document, MSXML2.IXMLDOMDocument2).xml
			
			Exit Property
ErrLabel: 
			XML = ""
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo ErrLabel
			
			' The cache must be cleared before Document is read, otherwise the old DOM would be
			' returned and the new text ignored.
			mstrMessageText = Value
			mobjDocument = Nothing
			' force process mstrmessagetext
			Dim lobjDocument As MSXML2.DOMDocument30
			' Reading Document parses right away, so malformed XML is reported by Document's own
			' handler at assignment time rather than on a later property read.
			lobjDocument = Document
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.Value"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	
	
	Public Property MsgText() As String
		Get
			' Returns the stored text, not the DOM, so changes made through MsgQualifier and the
			' other setters are not visible here; read XML for those.
			MsgText = mstrMessageText
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo ErrLabel
			
			' Same sequence as the XML setter: store the text, drop the cached DOM, then force a
			' parse.
			mstrMessageText = Value
			mobjDocument = Nothing
			' force process mstrmessagetext
			Dim lobjDocument As MSXML2.DOMDocument30
			lobjDocument = Document
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.Value"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	
	''' <summary>
	''' Builds the DOM on first use from DecodeResponseText and keeps it in mobjDocument; every
	''' later read returns that same object, which is why setter edits persist between calls.
	''' </summary>
	Private ReadOnly Property Document() As MSXML2.DOMDocument30
		Get
			
			On Error GoTo ErrLabel
			
			If mobjDocument Is Nothing Then
				mobjDocument = New MSXML2.DOMDocument30
				With mobjDocument
					' A synchronous load makes loadXML's result and parseError final when checked;
					' with resolveExternals False, external DTDs and entities are not fetched
					' while loading.
					.async = False
					.validateOnParse = True
					.resolveExternals = False
					If Not .loadXML(DecodeResponseText) Then
						' A False result from loadXML becomes an error carrying the parser's
						' reason, which sends control to ErrLabel.
						Err.Raise(vbObjectError + 1, My.Application.Info.AssemblyName, "The specified XML cannot be parsed.: " & .parseError.reason)
					End If
				End With
			End If
			Document = mobjDocument
			
			Exit Property
ErrLabel: 
			' Discarding the partly built DOM makes the next read try the parse again; this read
			' returns Nothing, so callers that use it fail inside their own handlers.
			mobjDocument = Nothing
			With Err
				.Source = "clsMessage.Document"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Get
	End Property
	
	Public Property TransmissionFormat() As MessageTransmissionFormat
		Get
			TransmissionFormat = meTransmissionFormat
		End Get
		Set(ByVal Value As MessageTransmissionFormat)
			meTransmissionFormat = Value
		End Set
	End Property
	
	Public Property MsgQualifier() As String
		Get
			
			On Error GoTo ErrLabel
			
			' A missing Qualifier element gives "" from ElementText rather than raising.
			MsgQualifier = Me.ElementText(XPATH_QUALIFIER)
			
			Exit Property
ErrLabel: 
			MsgQualifier = ""
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_QUALIFIER)
			' Setters only change the text of an element that already exists: when the path
			' matches nothing, lobjNode is Nothing, this assignment raises, and the error is
			' displayed instead of a node being created.
			lobjNode.text = Value
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.MsgQualifier"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	
	Public Property MsgFunction() As String
		Get
			
			On Error GoTo ErrLabel
			
			MsgFunction = Me.ElementText(XPATH_FUNCTION)
			
			Exit Property
ErrLabel: 
			MsgFunction = ""
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_FUNCTION)
			lobjNode.text = Value
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.MsgFunction"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	
	Public Property Keys() As MSXML2.IXMLDOMNode
		Get
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			' Returns the live Keys node from the cached DOM, so changes made to it alter the
			' message directly; Nothing when the element is absent.
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_KEYS)
			Keys = lobjNode
			
			Exit Property
ErrLabel: 
			Keys = Nothing
			
		End Get
		Set(ByVal Value As MSXML2.IXMLDOMNode)
			
			On Error GoTo ErrLabel
			
			Dim lobjParentNode As MSXML2.IXMLDOMNode
			' If GovTalkDetails is missing, lobjParentNode is Nothing and the append or replace
			' below raises into ErrLabel.
			lobjParentNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_GOVTALKDETAILS)
			
			' Keys is looked up again here: with no existing Keys element, Value becomes the last
			' child of GovTalkDetails, otherwise it takes the old node's place.
			If Keys Is Nothing Then
				lobjParentNode.appendChild(Value)
			Else
				lobjParentNode.replaceChild(Value, Keys)
			End If
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.Keys"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	
	Public Property CorrelationID() As String
		Get
			
			On Error GoTo ErrLabel
			
			CorrelationID = Me.ElementText(XPATH_CORRELATIONID)
			
			Exit Property
ErrLabel: 
			CorrelationID = ""
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_CORRELATIONID)
			lobjNode.text = Value
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.CorrelationID"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	
	Public ReadOnly Property ErrorCode() As String
		Get
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			Dim lstrReturn As String
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_ERROR_CODE)
			' Reads the node directly rather than through ElementText, but a missing node still
			' ends in "" because .text on Nothing raises into ErrLabel.
			lstrReturn = lobjNode.text
			
			ErrorCode = lstrReturn
			Exit Property
ErrLabel: 
			ErrorCode = ""
			
		End Get
	End Property
	
	Public ReadOnly Property ErrorText() As String
		Get
			
			On Error GoTo ErrLabel
			
			ErrorText = Me.ElementText(XPATH_ERROR_TEXT)
			
			Exit Property
ErrLabel: 
			ErrorText = ""
			
		End Get
	End Property
	
	''' <summary>
	''' Read-only, so the version can only change by replacing the whole message text.
	''' </summary>
	Public ReadOnly Property EnvelopeVersion() As String
		Get
			
			On Error GoTo ErrLabel
			
			EnvelopeVersion = Me.ElementText(XPATH_ENVELOPE_VERSION)
			
			Exit Property
ErrLabel: 
			EnvelopeVersion = ""
			
		End Get
	End Property
	
	Public Property ResponseEndPoint() As String
		Get
			
			On Error GoTo ErrLabel
			
			ResponseEndPoint = Me.ElementText(XPATH_RESPONSEENDPOINT)
			
			Exit Property
ErrLabel: 
			ResponseEndPoint = ""
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_RESPONSEENDPOINT)
			lobjNode.text = Value
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.ResponseEndPoint"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	
	Public Property Class_Renamed() As String
		Get
			
			On Error GoTo ErrLabel
			
			Class_Renamed = Me.ElementText(XPATH_CLASS)
			
			Exit Property
ErrLabel: 
			Class_Renamed = ""
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_CLASS)
			lobjNode.text = Value
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.Class_Renamed"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	
	Public Property GatewayTest() As String
		Get
			
			On Error GoTo ErrLabel
			
			GatewayTest = Me.ElementText(XPATH_GATEWAYTEST)
			
			Exit Property
ErrLabel: 
			GatewayTest = ""
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_GATEWAYTEST)
			lobjNode.text = Value
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.GatewayTest"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	
	Public Property Transformation() As String
		Get
			
			On Error GoTo ErrLabel
			
			Transformation = Me.ElementText(XPATH_TRANSFORMATION)
			
			Exit Property
ErrLabel: 
			Transformation = ""
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_TRANSFORMATION)
			lobjNode.text = Value
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.Transformation"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	Public Property RoleValue() As String
		Get
			
			On Error GoTo ErrLabel
			
			RoleValue = Me.ElementText(XPATH_ROLEVALUE)
			
			Exit Property
ErrLabel: 
			RoleValue = ""
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_ROLEVALUE)
			lobjNode.text = Value
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.RoleValue"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	
	Public Property AuthenticationMethod() As String
		Get
			
			On Error GoTo ErrLabel
			
			AuthenticationMethod = Me.ElementText(XPATH_METHOD)
			
			Exit Property
ErrLabel: 
			AuthenticationMethod = ""
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_METHOD)
			lobjNode.text = Value
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.AuthenticationMethod"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	
	Public Property SenderID() As String
		Get
			
			On Error GoTo ErrLabel
			
			SenderID = Me.ElementText(XPATH_SENDERID)
			
			Exit Property
ErrLabel: 
			
			Me.RoleValue = "" ' Clear Roleindicator if there is no sender
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_SENDERID)
			lobjNode.text = Value
			
			Exit Property
ErrLabel: 
			With Err
				.Source = "clsMessage.SenderID"
				Call modGeneric.DisplayErrorMessage(Err)
			End With
			
		End Set
	End Property
	
	Public ReadOnly Property PollInterval() As Integer
		Get
			
			On Error GoTo ErrLabel
			
			Dim lngReturn As Integer
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			Dim lstrPollInterval As String
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(XPATH_RESPONSEENDPOINT)
			' PollInterval is an attribute of the ResponseEndPoint element; a missing element or
			' attribute makes .text raise and the result is 0.
			lstrPollInterval = lobjNode.attributes.getNamedItem("PollInterval").text
			' Val reads the leading number, so "10" gives 10 and 10 * 1000 = 10000 is returned;
			' text with no leading number gives 0.
			lngReturn = CInt(Val(lstrPollInterval))
			
			PollInterval = lngReturn * 1000
			Exit Property
ErrLabel: 
			PollInterval = 0
			
		End Get
	End Property
	
	' Return the text of the specified element
	Default Public ReadOnly Property ElementText(ByVal strQuery As String) As String
		Get
			
			On Error GoTo ErrLabel
			
			Dim lobjNode As MSXML2.IXMLDOMNode
			' strQuery is any XPath evaluated against the cached DOM; as the Default property it
			' can be written message(path), and only the first match is read.
			lobjNode = CType(Document, MSXML2.IXMLDOMDocument2).selectSingleNode(strQuery)
			' A missing element gives "" without raising; other failures, such as an invalid
			' XPath, also end in "" through ErrLabel.
			If lobjNode Is Nothing Then
				ElementText = ""
			Else
				ElementText = lobjNode.text
			End If
			
			Exit Property
ErrLabel: 
			' We expect errors to arise is elements are missing.
			' Take a look at the problem "Error EnvelopeVersion"
			ElementText = ""
			
		End Get
	End Property
	
	' replace + with %2B, / with %2F, = with %3D
	Public Function URLEncode(ByRef strSource As String)
		
		' Plus is replaced first; the inserted %2B, %2F and %3D contain none of the later targets,
		' so the order has no effect. Example: "a+b/c=" becomes "a%2Bb%2Fc%3D".
		URLEncode = Replace(Replace(Replace(strSource, "+", "%2B"), "/", "%2F"), "=", "%3D")
		
	End Function
	
	' replace %2B with +, %2F with /, %3D with =
	Public Function URLDecode(ByRef strSource As Object)
		
		' Converts the argument with CStr and applies the reverse replacements, so "a%2Bb%3D"
		' becomes "a+b=".
		URLDecode = Replace(Replace(Replace(CStr(strSource), "%2B", "+"), "%2F", "/"), "%3D", "=")
		
	End Function
	
	Private Function DecodeResponseText() As String
		
		On Error GoTo ErrLabel
		
		Dim strValue As String = "value="""
		Dim objDoc As New MSXML2.DOMDocument
		
		' Returns the stored text unchanged, so Document parses exactly what was passed to XML or
		' MsgText.
		DecodeResponseText = mstrMessageText
		
		Exit Function
ErrLabel: 
		
		DecodeResponseText = ""
		Exit Function
		
	End Function
	
	
	' Format a message for sending through the gateway
	Private Function EncodeRequestText() As String
		
		' Serializes the cached DOM; this is the same text the FORMAT_XML branch produces.
		Dim strResult As String = Document.xml
		
		EncodeRequestText = strResult
		
	End Function
	
	' Get the message for transmission in a format specific to the platform
	Public Function GetMessageForTransmission() As String
		
		On Error GoTo ErrLabel
		
		Dim lstrReturn As String = ""
		
		Select Case TransmissionFormat
			Case MessageTransmissionFormat.FORMAT_HTML
				
				GetMessageForTransmission = EncodeRequestText()
				
			Case MessageTransmissionFormat.FORMAT_XML
				' pass as xml doc
				GetMessageForTransmission = CType(Document, MSXML2.IXMLDOMDocument2).xml
				
			' FORMAT_TEXT and any value outside the enum return the empty lstrReturn.
			Case Else ' --- no change ---
				
				GetMessageForTransmission = lstrReturn
				
		End Select
		
		Exit Function
' Reached when Document is Nothing after a failed parse, including through EncodeRequestText,
' which has no handler of its own; the result is then "".
ErrLabel: 
		' We expect errors to arise is elements are missing.
		' Take a look at the problem "Error EnvelopeVersion"
		GetMessageForTransmission = ""
		
	End Function
End Class
