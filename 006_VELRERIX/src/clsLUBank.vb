Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' Holds one bank lookup row. Every property is a plain store with no checks; strings stay Nothing
''' until assigned and numbers start at 0.
''' </summary>
<Runtime.InteropServices.ProgId("clsLUBank_NET.clsLUBank")> Public Class clsLUBank

	'local variable(s) to hold property value(s)
	Private mlngPKLUBank As Integer 'local copy
	Private mlngSortOrder As Integer 'local copy
	Private mblnModifiable As Boolean 'local copy
	Private mstrBankName As String 'local copy
	Private mstrBankSortCode As String 'local copy
	Private mstrBankBranch As String 'local copy

	Private Const mstr_MODULE_NAME As String = "clsLuBank"

	Public Property PKLUBank() As Integer
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.PKLUBank
			PKLUBank = mlngPKLUBank
		End Get
		Set(ByVal Value As Integer)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.PKLUBank = 5
			mlngPKLUBank = Value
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
	''' With Option Strict Off, a numeric assignment converts to Boolean: 0 gives False and any
	''' other value, such as 5, gives True.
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


	Public Property BankName() As String
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.BankName
			BankName = mstrBankName
		End Get
		Set(ByVal Value As String)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.BankName = 5
			mstrBankName = Value
		End Set
	End Property


	''' <summary>
	''' The sort code is kept as text, so leading zeros survive; no format or length is checked.
	''' </summary>
	Public Property BankSortCode() As String
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.BankSortCode
			BankSortCode = mstrBankSortCode
		End Get
		Set(ByVal Value As String)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.BankSortCode = 5
			mstrBankSortCode = Value
		End Set
	End Property


	Public Property BankBranch() As String
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.BankBranch
			BankBranch = mstrBankBranch
		End Get
		Set(ByVal Value As String)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.BankBranch = 5
			mstrBankBranch = Value
		End Set
	End Property


End Class
