' Holds one payroll status lookup entry: a key, a sort position, a modifiable flag, the status
' text and an enm value. Each property is a plain get and set over its private field, so any value
' is accepted, including Nothing for the text. The Long fields are 64-bit and start at 0.
Imports System.Data.SqlClient
Public Class clsLUPayrollStatus
	
	Private Const mstr_MODULE_NAME As String = "clsLUPayrollStatus"
	
	Private mlngPKLUPayrollStatus As Long
	Private mlngSortOrder As Long
	Private mblnModifiable As Boolean
	Private mstrPayrollStatus As String
	Private mlngenm As Long
	
	Public Property PKLUPayrollStatus() As Long
		Get
			PKLUPayrollStatus = mlngPKLUPayrollStatus
		End Get
		Set(ByVal Value As Long)
			mlngPKLUPayrollStatus = Value
		End Set
	End Property
	
	Public Property SortOrder() As Long
		Get
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal Value As Long)
			mlngSortOrder = Value
		End Set
	End Property
	
	Public Property Modifiable() As Boolean
		Get
			Modifiable = mblnModifiable
		End Get
		Set(ByVal Value As Boolean)
			mblnModifiable = Value
		End Set
	End Property
	
	Public Property PayrollStatus() As String
		Get
			PayrollStatus = mstrPayrollStatus
		End Get
		Set(ByVal Value As String)
			mstrPayrollStatus = Value
		End Set
	End Property
	
	Public Property enm() As Long
		Get
			enm = mlngenm
		End Get
		Set(ByVal Value As Long)
			mlngenm = Value
		End Set
	End Property
End Class
