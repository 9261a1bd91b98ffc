' Holds one tax credit record as nine read/write properties, each storing its value as given;
' clsTaxCredits.Add creates and stores instances.
Option Explicit On


<System.Runtime.InteropServices.ProgId("clsTaxCredit_NET.clsTaxCredit")> Public Class clsTaxCredit
	Private Const mstr_MODULE_NAME As String = "clsTaxCredit"
	Private mlngPKTaxCredit As Integer
	Private mlngFKEmployee As Integer
	''' <summary>
	''' TaxCreditType is a bare Integer; no enumeration or range restricts the values it takes.
	''' </summary>
	Private mlngTaxCreditType As Integer
	''' <summary>
	''' The start, stop and end dates are stored separately with no ordering check, and any one left
	''' unset reads as Date.MinValue.
	''' </summary>
	Private mdtmStartDate As Date
	Private mdtmStopDate As Date
	Private mdtmEndDate As Date
	''' <summary>
	''' DayRate, AwardValue and AmountPaidLastTaxYear are independent Doubles. Nothing here computes
	''' one from another or from the dates, so any relation between them is left to callers.
	''' </summary>
	Private mdblDayRate As Double
	Private mdblAwardValue As Double
	Private mdblAmountPaidLastTaxYear As Double
	
	Public Property PKTaxCredit() As Integer
		Get
			PKTaxCredit = mlngPKTaxCredit
		End Get
		Set(ByVal Value As Integer)
			mlngPKTaxCredit = Value
		End Set
	End Property
	
	Public Property FKEmployee() As Integer
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngFKEmployee = Value
		End Set
	End Property
	
	Public Property TaxCreditType() As Integer
		Get
			TaxCreditType = mlngTaxCreditType
		End Get
		Set(ByVal Value As Integer)
			mlngTaxCreditType = Value
		End Set
	End Property
	
	Public Property StartDate() As Date
		Get
			StartDate = mdtmStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmStartDate = Value
		End Set
	End Property
	
	Public Property StopDate() As Date
		Get
			StopDate = mdtmStopDate
		End Get
		Set(ByVal Value As Date)
			mdtmStopDate = Value
		End Set
	End Property
	
	Public Property EndDate() As Date
		Get
			EndDate = mdtmEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmEndDate = Value
		End Set
	End Property
	
	Public Property DayRate() As Double
		Get
			DayRate = mdblDayRate
		End Get
		Set(ByVal Value As Double)
			mdblDayRate = Value
		End Set
	End Property
	
	Public Property AwardValue() As Double
		Get
			AwardValue = mdblAwardValue
		End Get
		Set(ByVal Value As Double)
			mdblAwardValue = Value
		End Set
	End Property
	
	Public Property AmountPaidLastTaxYear() As Double
		Get
			AmountPaidLastTaxYear = mdblAmountPaidLastTaxYear
		End Get
		Set(ByVal Value As Double)
			mdblAmountPaidLastTaxYear = Value
		End Set
	End Property
	
End Class
