' Holds one billing rate: PKBillingRate, FKCustomer, an hourly RatePerHour as a Double and a
' string RateCode, each behind a plain get/set property with no checks. clsBillingRates creates
' these and stores them.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsBillingRate_NET.clsBillingRate")> Public Class clsBillingRate
	
	'Local variable(s) to hold property value(s)
	Private mlngPKBillingRate As Integer 'local copy
	Private mlngFKCustomer As Integer 'local copy
	Private mdblRatePerHour As Double 'local copy
	Private mstrRateCode As String 'local copy
	
	Private Const mstr_MODULE_NAME As String = "clsBillingRate"
	
	Public Property PKBillingRate() As Integer
		Get
			PKBillingRate = mlngPKBillingRate
		End Get
		Set(ByVal Value As Integer)
			mlngPKBillingRate = Value
		End Set
	End Property
	
	
	Public Property FKCustomer() As Integer
		Get
			FKCustomer = mlngFKCustomer
		End Get
		Set(ByVal Value As Integer)
			mlngFKCustomer = Value
		End Set
	End Property
	
	
	Public Property RatePerHour() As Double
		Get
			RatePerHour = mdblRatePerHour
		End Get
		Set(ByVal Value As Double)
			mdblRatePerHour = Value
		End Set
	End Property
	
	Public Property RateCode() As String
		Get
			RateCode = mstrRateCode
		End Get
		Set(ByVal Value As String)
			mstrRateCode = Value
		End Set
	End Property
End Class
