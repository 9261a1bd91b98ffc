''' <summary>
''' COM callers create this class by this ProgId; the properties store values unchecked.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBatchNumber_NET.clsBatchNumber")> _
Public Class clsBatchNumber
	Private Const mstr_MODULE_NAME As String = "clsBatchNumber"
	
	''' <summary>
	''' Integer is 32-bit; both numbers start at 0 and hold at most 2,147,483,647.
	''' </summary>
	Private mlngPKBatchNumber As Integer
	Private mlngBatchNumber As Integer
	''' <summary>
	''' Starts as Nothing, not an empty string, until set.
	''' </summary>
	Private mstrDefaultPath As String
	
	Property PKBatchNumber() As Integer
		' *************************************************
		' Name        : PKBatchNumber
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngPKBatchNumber Integer
		' *************************************************
		Get
			' Assign the property value
			PKBatchNumber = mlngPKBatchNumber
		End Get
		
		Set(ByVal Value As Integer)
			' Assign the property value
			mlngPKBatchNumber = Value
		End Set
	End Property
	
	''' <summary>
	''' No increment or range check happens here; the value is stored as given.
	''' </summary>
	Property BatchNumber() As Integer
		' *************************************************
		' Name        : BatchNumber
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngBatchNumber Integer
		' *************************************************
		Get
			' Assign the property value
			BatchNumber = mlngBatchNumber
		End Get
		
		Set(ByVal Value As Integer)
			' Assign the property value
			mlngBatchNumber = Value
		End Set
	End Property
	
	Property DefaultPath() As String
		' *************************************************
		' Name        : DefaultPath
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mstrDefaultPath String
		' *************************************************
		Get
			' Assign the property value
			DefaultPath = mstrDefaultPath
		End Get
		
		Set(ByVal Value As String)
			' Assign the property value
			mstrDefaultPath = Value
		End Set
	End Property
	
End Class
