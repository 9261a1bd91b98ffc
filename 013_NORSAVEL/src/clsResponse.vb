' Holds the outcome of one submission sent to the Gateway: the HTTP status code and text, a
' SubmissionState, a readable reason and the parsed clsMessage. Callers set HTTPStatus first and
' then load the reply body through XML or ResponseText. Either path creates a fresh clsMessage and
' runs Validate, which sets State and StateText from the status and the message fields. Errors
' raised while loading or checking are caught and turned into SS_ERROR with a text, so failures
' show up in State rather than as exceptions.
Option Strict Off
Option Explicit On
Imports TelreNia1718
Imports GalneRen1718

Friend Class clsResponse
	
	Private Const ENVELOPE_VERSION As String = "2.0"
	
	Private mstrStatusCode As String
	
	Private mstrStatusText As String
	
	Private mState As SubmissionState
	
	Private mstrStateText As String
	
	Private mobjMessage As clsMessage
	
	Public Property State() As SubmissionState
		Get
			State = mState
		End Get
		Set(ByVal Value As SubmissionState)
			
			mState = Value
			
		End Set
	End Property
	
	Public Property HTTPStatus() As String
		Get
			HTTPStatus = mstrStatusCode
		End Get
		Set(ByVal Value As String)
			
			mstrStatusCode = Value
			
		End Set
	End Property
	
	Public Property HTTPStatusText() As String
		Get
			HTTPStatusText = mstrStatusText
		End Get
		Set(ByVal Value As String)
			
			mstrStatusText = Value
			
		End Set
	End Property
	
	Public Property StateText() As String
		Get
			StateText = mstrStateText
		End Get
		Set(ByVal Value As String)
			
			mstrStateText = Value
			
		End Set
	End Property
	
	Public Property XML() As String
		Get
			On Error GoTo CheckForError
			'UPGRADE_WARNING: Couldn't resolve default property of object XML(). Click for more: 'ms-help://MS.VSCC.v18/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			XML = mobjMessage.XML
			Exit Property
			
CheckForError: 
			
			' Reading XML before a usable message is loaded gives an empty string instead of an
			' error. Validate relies on this to detect a body that could not be parsed.
			XML = ""
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo setInvalidData
			
			mobjMessage = New clsMessage
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mobjMessage.XML. Click for more: 'ms-help://MS.VSCC.v18/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mobjMessage.XML = Value
			
			' Must run after the new message is stored, because Validate reads the XML and the
			' fields of mobjMessage.
			Validate()
			
			Exit Property
			
setInvalidData: 
			
			State = SubmissionState.SS_ERROR
			
			' Separates an empty reply from one that failed to parse, so StateText tells the two
			' cases apart.
			If Value = "" Then
				mstrStateText = "No data returned from Gateway."
			Else
				mstrStateText = "The data returned from Gateway could not be parsed - it may not be XML.  Check the HTTP response code for errors."
			End If
			
		End Set
	End Property
	
	''' <summary>
	''' Parameterised write-only property: the body text is passed as the argument and the format as
	''' the assigned value, as in ResponseText(body) = format.
	''' </summary>
	Public WriteOnly Property ResponseText(ByVal data As String) As clsMessage.MessageTransmissionFormat
		Set(ByVal Value As clsMessage.MessageTransmissionFormat)
			
			On Error GoTo setInvalidData
			
			mobjMessage = New clsMessage
			
			mobjMessage.TransmissionFormat = Value
			mobjMessage.MsgText = data
			
			Validate()
			
			Exit Property
			
setInvalidData: 
			
			State = SubmissionState.SS_ERROR
			
			If data = "" Then
				mstrStateText = "No data returned from Gateway."
			Else
				mstrStateText = "The data returned from Gateway could not be parsed - it may not be XML.  Check the HTTP response code for errors."
			End If
			
		End Set
	End Property
	
	Public Property Message() As clsMessage
		Get
			Message = mobjMessage
		End Get
		Set(ByVal Value As clsMessage)
			
			mobjMessage = Value
			
		End Set
	End Property
	
	Private Sub Validate()
		
		On Error GoTo setInvalidData
		
		' Any status other than exactly "200", including an unset status, stops validation here
		' with SS_ERROR. This is why HTTPStatus must be set before the body is loaded.
		If HTTPStatus <> "200" Then
			
			State = SubmissionState.SS_ERROR
			mstrStateText = "An HTTP error occurred when transmitting the message."
			Exit Sub
			
		End If
		
		Dim strXML As String
		
		strXML = Me.XML
		' Once a body is present, State moves to SS_PROCESSING. Each later check can only change
		' it to SS_ERROR, so a reply that passes every check leaves it at SS_PROCESSING.
		State = SubmissionState.SS_PROCESSING
		
		If strXML = "" Then
			
			State = SubmissionState.SS_ERROR
			mstrStateText = "Could not parse data returned from gateway."
			
			Exit Sub
			
		End If
		
		If mobjMessage.EnvelopeVersion <> ENVELOPE_VERSION Then
		End If
		
		' An "error" qualifier carries the Gateway's own code and text, which are joined into
		' StateText; a code of 1001 with text Bad gives "1001: Bad".
		If mobjMessage.MsgQualifier = "" Then
			
			State = SubmissionState.SS_ERROR
			mstrStateText = "Message Qualifier is missing."
			Exit Sub
			
		ElseIf mobjMessage.MsgQualifier = "error" Then 
			
			State = SubmissionState.SS_ERROR
			mstrStateText = mobjMessage.ErrorCode & ": " & mobjMessage.ErrorText
			Exit Sub
			
		End If
		
		If mobjMessage.MsgFunction = "" Then
			
			State = SubmissionState.SS_ERROR
			mstrStateText = "Message Function is missing."
			Exit Sub
			
		ElseIf mobjMessage.MsgFunction <> "list" Then 
			
			' Every function other than "list" must carry a correlation ID.
			If mobjMessage.CorrelationID = "" Then
				
				State = SubmissionState.SS_ERROR
				mstrStateText = "Correlation ID is missing."
				Exit Sub
				
			End If
		End If
		
		If mobjMessage.MsgFunction <> "list" Then
			' List msgs do not return a poll interval
			If Not (mobjMessage.PollInterval > 0) Then
				State = SubmissionState.SS_ERROR
				mstrStateText = "PollInterval is either missing or invalid."
			End If
		End If
		Exit Sub
		
setInvalidData: 
		
		State = SubmissionState.SS_ERROR
		mstrStateText = "Could not parse the data returned from Gateway."
		
	End Sub
	
	Private Sub Class_Initialize_Renamed()
		
		' A new response starts in SS_INIT with an empty message, so Message is not Nothing before
		' any reply is loaded.
		mState = SubmissionState.SS_INIT
		mobjMessage = New clsMessage
		Exit Sub
		
	End Sub
	
	Public Sub New()
		Class_Initialize_Renamed()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		
		mobjMessage = Nothing
		Exit Sub
		
	End Sub
End Class
