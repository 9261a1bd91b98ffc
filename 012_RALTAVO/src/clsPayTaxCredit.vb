' Holds one entry linking a pay record (FKPay) to a tax credit (FKTaxCredit), with days paid, a
' daily rate and a CF value. Every property is a plain read or write of one field with no derived
' values, and clsPayTaxCredits.Add creates these objects.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

''' <summary>
''' Registered for COM under its own clsPayTaxCredit_NET prefix.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayTaxCredit_NET.clsPayTaxCredit")> Public Class clsPayTaxCredit
	
	Private Const mstr_MODULE_NAME As String = "clsPayTaxCredit"
	
	Private mlngPKPayTaxCredit As Integer
	Private mlngFKPay As Integer
	''' <summary>
	''' FKTaxCredit and FKPay are Integer keys with no check that they refer to existing rows.
	''' </summary>
	Private mlngFKTaxCredit As Integer
	Private mlngDaysPaid As Integer
	''' <summary>
	''' DaysPaid and DailyRate are stored apart, and no total such as their product is worked out
	''' here.
	''' </summary>
	Private mdblDailyRate As Double
	''' <summary>
	''' CFValueToDate is stored as given; it is not derived from DaysPaid or DailyRate.
	''' </summary>
	Private mdblCFValueToDate As Double
	
	Public Property PKPayTaxCredit() As Integer
		Get 
			PKPayTaxCredit = mlngPKPayTaxCredit
		End Get
		Set(ByVal Value As Integer)
			mlngPKPayTaxCredit = Value
		End Set
	End Property
	
	Public Property FKPay() As Integer
		Get 
			FKPay = mlngFKPay
		End Get
		Set(ByVal Value As Integer)
			mlngFKPay = Value
		End Set
	End Property
	
	Public Property FKTaxCredit() As Integer
		Get 
			FKTaxCredit = mlngFKTaxCredit
		End Get
		Set(ByVal Value As Integer)
			mlngFKTaxCredit = Value
		End Set
	End Property
	
	Public Property DaysPaid() As Integer
		Get 
			DaysPaid = mlngDaysPaid
		End Get
		Set(ByVal Value As Integer)
			mlngDaysPaid = Value
		End Set
	End Property
	
	Public Property DailyRate() As Double
		Get 
			DailyRate = mdblDailyRate
		End Get
		Set(ByVal Value As Double)
			mdblDailyRate = Value
		End Set
	End Property
	
	Public Property CFValueToDate() As Double
		Get 
			CFValueToDate = mdblCFValueToDate
		End Get
		Set(ByVal Value As Double)
			mdblCFValueToDate = Value
		End Set
	End Property
End Class
