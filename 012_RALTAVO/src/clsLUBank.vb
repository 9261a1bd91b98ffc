Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' One bank row. Each property stores its value as given, with no format check.
''' </summary>
<ProgId("clsLUBank_NET.clsLUBank")> _
Public Class clsLUBank
	Private Const mstr_MODULE_NAME As String = "clsLuBank"


	''' <summary>
	''' Dim at class level makes these fields Private.
	''' </summary>
	Dim mlngPKLUBank As Integer
	Dim mlngSortOrder As Integer
	Dim mblnModifiable As Boolean
	Dim mstrBankName As String
	''' <summary>
	''' Kept as text, so leading zeros survive: as a number, 012345 would become 12345. No length or
	''' digit check is made.
	''' </summary>
	Dim mstrBankSortCode As String
	Dim mstrBankBranch As String

	Public Property PKLUBank() As Integer
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			PKLUBank = mlngPKLUBank
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUBank = Value
		End Set
	End Property

	Public Property SortOrder() As Integer
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal Value As Integer)
			mlngSortOrder = Value
		End Set
	End Property


	Public Property Modifiable() As Boolean
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			Modifiable = mblnModifiable
		End Get
		Set(ByVal Value As Boolean)
			mblnModifiable = Value
		End Set
	End Property


	Public Property BankName() As String
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			BankName = mstrBankName
		End Get
		Set(ByVal Value As String)
			mstrBankName = Value
		End Set
	End Property

	Public Property BankSortCode() As String
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			BankSortCode = mstrBankSortCode
		End Get
		Set(ByVal Value As String)
			mstrBankSortCode = Value
		End Set
	End Property

	Public Property BankBranch() As String
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			BankBranch = mstrBankBranch
		End Get
		Set(ByVal Value As String)
			mstrBankBranch = Value
		End Set
	End Property


End Class
