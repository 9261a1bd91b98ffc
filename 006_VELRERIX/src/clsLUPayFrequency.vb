Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' One pay frequency lookup row; every property stores its value without validation.
''' </summary>
Public Class clsLUPayFrequency
	
	''' <summary>
	''' Long is 64-bit in Visual Basic, so these keys hold wider values than the Integer keys of
	''' clsLUBank.
	''' </summary>
	Private mlngPKLUPayFrequency As Long
	Private mlngSortOrder As Long 'local copy
	Private mblnModifiable As Boolean 'local copy
	Private mstrPayFrequency As String 'local copy
	Private mlngenm As Long 'local copy

	Private Const mstr_MODULE_NAME As String = "clsLUPayFrequency"
	

	Public Property PKLUPayFrequency() As Long
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.PKLUPayFrequency
			PKLUPayFrequency = mlngPKLUPayFrequency
		End Get
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.PKLUPayFrequency = 5
			mlngPKLUPayFrequency = Value
		End Set
	End Property
	
	
	
	Public Property SortOrder() As Long
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.SortOrder
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.SortOrder = 5
			mlngSortOrder = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' Under Option Strict Off a numeric assignment converts: 0 gives False, 5 gives True.
	''' </summary>
	Public Property Modifiable() As Boolean
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.Modifiable
			Modifiable = mblnModifiable
		End Get
		Set(ByVal Value As Boolean)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.Modifiable = 5
			mblnModifiable = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' Stays Nothing until assigned.
	''' </summary>
	Public Property PayFrequency() As String
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.PayFrequency
			PayFrequency = mstrPayFrequency
		End Get
		Set(ByVal Value As String)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.PayFrequency = 5
			mstrPayFrequency = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' enm is a Long store like the key; no range is checked.
	''' </summary>
	Public Property enm() As Long
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.enm
			enm = mlngenm
		End Get
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.enm = 5
			mlngenm = Value
		End Set
	End Property
	
End Class
