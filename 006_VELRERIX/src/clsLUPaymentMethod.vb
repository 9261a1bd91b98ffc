Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' One payment method lookup row, with plain stores and no checks.
''' </summary>
Public Class clsLUPaymentMethod
	
	''' <summary>
	''' Long here is 64-bit; a value from a 32-bit Integer field widens without loss.
	''' </summary>
	Private mlngPKLUPaymentMethod As Long
	Private mlngSortOrder As Long 'local copy
	Private mblnModifiable As Boolean 'local copy
	Private mstrPaymentMethod As String 'local copy
	Private mlngenm As Long 'local copy

	Private Const mstr_MODULE_NAME As String = "clsLUPaymentMethod"
	
	
	Public Property PKLUPaymentMethod() As Long
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.PKLUPaymentMethod
			PKLUPaymentMethod = mlngPKLUPaymentMethod
		End Get
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.PKLUPaymentMethod = 5
			mlngPKLUPaymentMethod = Value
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
	''' With Option Strict Off, 0 converts to False and any other number, like 5, to True.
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
	''' Starts as Nothing, not an empty string, until set.
	''' </summary>
	Public Property PaymentMethod() As String
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.PaymentMethod
			PaymentMethod = mstrPaymentMethod
		End Get
		Set(ByVal Value As String)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.PaymentMethod = 5
			mstrPaymentMethod = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' Stored as given; no range is checked.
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
