Option Strict Off
Option Explicit On
''' <summary>
''' Pairs an outgoing message with the response received for it.
''' </summary>
Friend Class clsRequest
	
	Private mobjMessage As clsMessage
	
	Private mobjResponse As clsResponse
	
	Public Property Message() As clsMessage
		Get
			Message = mobjMessage
		End Get
		Set(ByVal Value As clsMessage)
			
			mobjMessage = Value
			
		End Set
	End Property
	
	Public Property Response() As clsResponse
		Get
			Response = mobjResponse
		End Get
		Set(ByVal Value As clsResponse)
			
			mobjResponse = Value
			
		End Set
	End Property
	
	Public Property XML() As String
		Get
			On Error GoTo checkerr
			'UPGRADE_WARNING: Couldn't resolve default property of object XML(). Click for more: 'ms-help://MS.VSCC.v18/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			XML = mobjMessage.XML
			
			Exit Property
			
' Before any XML is assigned, or if reading fails, this returns an empty string.
checkerr: 
			
			' Startup condition - no xml defined.  Return null string
			XML = ""
			
		End Get
		Set(ByVal Value As String)
			
			On Error GoTo showerror
			
			' Setting XML replaces the message object, so earlier references from Message no
			' longer follow this request.
			mobjMessage = New clsMessage
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mobjMessage.XML. Click for more: 'ms-help://MS.VSCC.v18/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mobjMessage.XML = Value
			
			Exit Property
showerror: 
			
			' Parse errors go back to the caller rather than being recorded as a state.
			Err.Raise(Err.Number, Err.Source, Err.Description)
			
		End Set
	End Property
	
	Private Sub Class_Terminate_Renamed()
		
		mobjMessage = Nothing
		mobjResponse = Nothing
		
		Exit Sub
		
	End Sub
End Class
