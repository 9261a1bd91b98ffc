Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' One national insurance code lookup row; properties store values without checks, and strings
''' start as Nothing.
''' </summary>
<Runtime.InteropServices.ProgId("clsLUNICode_NET.clsLUNICode")> Public Class clsLUNICode

    Private mlngPKLUNICode As Integer
    Private mlngSortOrder As Integer 'local copy
    Private mblnModifiable As Boolean 'local copy
    Private mstrNICode As String 'local copy

	Private Const mstr_MODULE_NAME As String = "clsLUNICode"
	

	
	
	''' <summary>
	''' The key is only stored here; nothing checks that it is unique or nonzero.
	''' </summary>
	Public Property PKLUNICode() As Integer
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.PKLUNICode
			PKLUNICode = mlngPKLUNICode
		End Get
		Set(ByVal Value As Integer)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.PKLUNICode = 5
			mlngPKLUNICode = Value
		End Set
	End Property
	
	
	
	Public Property SortOrder() As Integer
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.SortOrder
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal Value As Integer)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.SortOrder = 5
			mlngSortOrder = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' With Option Strict Off, assigning 5 converts to True and 0 to False.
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
	''' NICode is free text; no length or format is enforced.
	''' </summary>
	Public Property NICode() As String
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.NICode
			NICode = mstrNICode
		End Get
		Set(ByVal Value As String)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.NICode = 5
			mstrNICode = Value
		End Set
	End Property
	
	
End Class
