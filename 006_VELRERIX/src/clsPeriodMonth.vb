' Holds one period-month row as plain properties over private fields, with no validation and no
' link between them. clsPeriodMonths.Add hands out new instances with every value at its default.
' Option Strict On makes this file reject implicit narrowing conversions.
Option Strict On
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsPeriodMonth_NET.clsPeriodMonth")> Public Class clsPeriodMonth

	Const mstr_MODULE_NAME As String = "clsPeriodMonth"

	Private mlngPKPeriodMonth As Integer 'int
	Private mlngFKLUTaxYear As Integer 'int
	Private mlngMonthNumber As Integer 'int
	''' <summary>
	''' Until set, each date holds DateTime's default, midnight on 1 January of year 1, and nothing
	''' checks that the start comes before the end or where the pay date falls.
	''' </summary>
	Private mdtmMonthStartDate As DateTime 'datetime
	Private mdtmMonthEndDate As DateTime 'datetime
	Private mdtmPayDate As DateTime 'datetime


	Public Property PKPeriodMonth() As Integer
		Get
			PKPeriodMonth = mlngPKPeriodMonth
		End Get
		Set(ByVal Value As Integer)
			mlngPKPeriodMonth = Value
		End Set
	End Property

	Public Property FKLUTaxYear() As Integer
		Get
			FKLUTaxYear = mlngFKLUTaxYear
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUTaxYear = Value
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

	Public Property MonthStartDate() As DateTime
		Get
			MonthStartDate = mdtmMonthStartDate
		End Get
		Set(ByVal Value As DateTime)
			mdtmMonthStartDate = Value
		End Set
	End Property

	Public Property MonthEndDate() As DateTime
		Get
			MonthEndDate = mdtmMonthEndDate
		End Get
		Set(ByVal Value As DateTime)
			mdtmMonthEndDate = Value
		End Set
	End Property

	Public Property PayDate() As DateTime
		Get
			PayDate = mdtmPayDate
		End Get
		Set(ByVal Value As DateTime)
			mdtmPayDate = Value
		End Set
	End Property

End Class
