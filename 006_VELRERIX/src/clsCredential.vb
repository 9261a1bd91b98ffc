''' <summary>
''' Holds one credential as three read/write properties, a Long key plus username and password
''' strings, each stored and returned exactly as set.
''' </summary>
<Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsCredential")> _
Public Class clsCredential
	
	Private Const mstr_MODULE_NAME As String = "clsCredential"
	
	Private mlngPKCredential As Long
	''' <summary>
	''' Username and password read Nothing, not an empty string, until set.
	''' </summary>
	Private mstrUsername As String
	Private mstrPassword As String

	Public Property PKCredential() As Long
		
		Get
			
			PKCredential = mlngPKCredential
			
		End Get
		
		Set(ByVal vlngNewValue As Long)
			
			mlngPKCredential = vlngNewValue
			
		End Set
		
	End Property
	
	Public Property Username() As String
		
		Get
			
			Username = mstrUsername
			
		End Get
		
		Set(ByVal vstrNewValue As String)
			
			mstrUsername = vstrNewValue
			
		End Set
		
	End Property
	
	Public Property Password() As String
		
		Get
			
			Password = mstrPassword
			
		End Get
		
		Set(ByVal vstrNewValue As String)
			
			mstrPassword = vstrNewValue
			
		End Set
		
	End Property

End Class
