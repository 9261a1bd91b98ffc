Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' One payroll status lookup row; properties store values without checks.
''' </summary>
Public Class clsLUPayrollStatus
	
	''' <summary>
	''' Long is 64-bit, so keys beyond the Integer range fit here.
	''' </summary>
	Private mlngPKLUPayrollStatus As Long
	Private mlngSortOrder As Long 'local copy
	Private mblnModifiable As Boolean 'local copy
	Private mstrPayrollStatus As String 'local copy
	Private mlngenm As Long 'local copy

	Private Const mstr_MODULE_NAME As String = "clsLUPayrollStatus"
	
	Public Property PKLUPayrollStatus() As Long
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.PKLUPayrollStatus
			PKLUPayrollStatus = mlngPKLUPayrollStatus
		End Get
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.PKLUPayrollStatus = 5
			mlngPKLUPayrollStatus = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' Stored as given; nothing keeps sort values unique or in sequence.
	''' </summary>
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
	''' Under Option Strict Off, assigning 5 stores True and assigning 0 stores False.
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
	''' Free text, Nothing until assigned.
	''' </summary>
	Public Property PayrollStatus() As String
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.PayrollStatus
			PayrollStatus = mstrPayrollStatus
		End Get
		Set(ByVal Value As String)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.PayrollStatus = 5
			mstrPayrollStatus = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' A Long store with no range check.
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
