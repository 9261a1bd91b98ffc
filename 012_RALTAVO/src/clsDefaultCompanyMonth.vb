' Holds one company's month period as plain values: identifiers, month number, start and end
' dates, pay date and an SSP recovery flag. Each property reads or writes its private field
' directly, with no checks.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices


<System.Runtime.InteropServices.ProgId("clsDefaultCompanyMonth_NET.clsDefaultCompanyMonth")> Public Class clsDefaultCompanyMonth
	
	'local variable(s) to hold property value(s)
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyMonth"
	
	''' <summary>
	''' Integer fields start at 0 and Date fields at Date.MinValue until they are set.
	''' </summary>
	Private mlngPKDefaultCompanyMonth As Integer
	Private mlngFKCompany As Integer
	Private mlngMonthNumber As Integer
	Private mdtmMonthStartDate As Date
	''' <summary>
	''' Setters store any value given, and the start, end and pay dates are never compared with one
	''' another.
	''' </summary>
	Private mdtmMonthEndDate As Date
	Private mdtmPayDate As Date
	''' <summary>
	''' Boolean flag that stays False until it is set.
	''' </summary>
	Private mblnSSPRecoveryDue As Boolean
	
	
	Public Property PKDefaultCompanyMonth() As Integer
		Get
			PKDefaultCompanyMonth = mlngPKDefaultCompanyMonth
		End Get
		Set(ByVal Value As Integer)
			mlngPKDefaultCompanyMonth = Value
		End Set
	End Property
	
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property
	
	Public Property MonthNumber() As Integer
		Get
			MonthNumber = mlngMonthNumber
		End Get
		Set(ByVal Value As Integer)
			mlngMonthNumber = Value
		End Set
	End Property
	
	Public Property MonthStartDate() As Date
		Get
			MonthStartDate = mdtmMonthStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmMonthStartDate = Value
		End Set
	End Property
	
	Public Property MonthEndDate() As Date
		Get
			MonthEndDate = mdtmMonthEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmMonthEndDate = Value
		End Set
	End Property
	
	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set(ByVal Value As Date)
			mdtmPayDate = Value
		End Set
	End Property
	
	Public Property SSPRecoveryDue() As Boolean
		Get
			SSPRecoveryDue = mblnSSPRecoveryDue
		End Get
		Set(ByVal Value As Boolean)
			mblnSSPRecoveryDue = Value
		End Set
	End Property
End Class
