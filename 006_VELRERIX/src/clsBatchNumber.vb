' Holds a key, a batch number and a default path string, each behind a property that reads or
' writes one field with no checks or side effects.
Imports System.Runtime.InteropServices

<ProgId("clsBatchNumber_NET.clsBatchNumber")> _
Public Class clsBatchNumber
	
	'## CONSTANTS
	Const mstr_MODULE_NAME As String = "clsBatchNumber"
	
	'## MEMBER VARIABLES
	Private mlngPKBatchNumber As Integer
	''' <summary>
	''' An Integer, so the batch number goes up to 2,147,483,647. Nothing here increments it or
	''' stops it from going negative.
	''' </summary>
	Private mlngBatchNumber As Integer
	Private mstrDefaultPath As String
	
	'##MODULE_ID
	
	'## CLASS METHODS
	
	Public Property PKBatchNumber() As Integer
		Get
			'## PKBatchNumber getter
			PKBatchNumber = mlngPKBatchNumber
		End Get
		Set(Value As Integer)
			'## PKBatchNumber setter
			mlngPKBatchNumber = Value
		End Set
	End Property
	
	Public Property BatchNumber() As Integer
		Get
			'## BatchNumber getter
			BatchNumber = mlngBatchNumber
		End Get
		Set(Value As Integer)
			'## BatchNumber setter
			mlngBatchNumber = Value
		End Set
	End Property
	
	Public Property DefaultPath() As String
		Get
			'## DefaultPath getter
			DefaultPath = mstrDefaultPath
		End Get
		Set(Value As String)
			'## DefaultPath setter
			mstrDefaultPath = Value
		End Set
	End Property
End Class
