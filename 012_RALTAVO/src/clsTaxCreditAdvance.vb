' Holds one tax credit advance record as four properties that store values unchanged;
' clsTaxCreditAdvances.Add creates and stores instances.
Option Explicit On


<System.Runtime.InteropServices.ProgId("clsTaxCreditAdvance_NET.clsTaxCreditAdvance")> Public Class clsTaxCreditAdvance
	Private Const mstr_MODULE_NAME As String = "clsTaxCreditAdvance"
	Private mlngPKTaxCreditAdvance As Integer
	Private mlngFKCompany As Integer
	''' <summary>
	''' MonthNumber accepts any Integer, including 0 and negatives, because no range is checked; it
	''' reads 0 until set, as does the Double amount.
	''' </summary>
	Private mlngMonthNumber As Integer
	Private mdblTaxCreditAdvance As Double
	
	
	Public Property PKTaxCreditAdvance() As Integer
		Get
			PKTaxCreditAdvance = mlngPKTaxCreditAdvance
		End Get
		Set(ByVal Value As Integer)
			mlngPKTaxCreditAdvance = Value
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
	
	Public Property TaxCreditAdvance() As Double
		Get
			TaxCreditAdvance = mdblTaxCreditAdvance
		End Get
		Set(ByVal Value As Double)
			mdblTaxCreditAdvance = Value
		End Set
	End Property
End Class
