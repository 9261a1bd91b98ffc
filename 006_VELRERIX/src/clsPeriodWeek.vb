' Holds one period-week row as plain properties over private fields. clsPeriodWeeks.Add creates
' instances whose values stay at their defaults until a caller sets them.
Option Strict On
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsPeriodWeek_NET.clsPeriodWeek")> Public Class clsPeriodWeek

	Const mstr_MODULE_NAME As String = "clsPeriodWeek"

	Private mlngPKPeriodWeek As Integer 'int
	Private mlngFKLUTaxYear As Integer 'int
	''' <summary>
	''' Integers start at 0 until set, so a zero key or week number can mean the value was never
	''' assigned.
	''' </summary>
	Private mlngWeekNumber As Integer 'int
	''' <summary>
	''' No check ties the start, end and pay dates together, and an unset date holds DateTime's
	''' default of 1 January of year 1.
	''' </summary>
	Private mdtmWeekStartDate As DateTime 'datetime
	Private mdtmWeekEndDate As DateTime 'datetime
	Private mdtmPayDate As DateTime 'datetime


	Public Property PKPeriodWeek() As Integer
		Get
			PKPeriodWeek = mlngPKPeriodWeek
		End Get
		Set(ByVal Value As Integer)
			mlngPKPeriodWeek = Value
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

	Public Property WeekNumber() As Integer
		Get
			WeekNumber = mlngWeekNumber
		End Get
		Set(ByVal Value As Integer)
			mlngWeekNumber = Value
		End Set
	End Property

	Public Property WeekStartDate() As DateTime
		Get
			WeekStartDate = mdtmWeekStartDate
		End Get
		Set(ByVal Value As DateTime)
			mdtmWeekStartDate = Value
		End Set
	End Property

	Public Property WeekEndDate() As DateTime
		Get
			WeekEndDate = mdtmWeekEndDate
		End Get
		Set(ByVal Value As DateTime)
			mdtmWeekEndDate = Value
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
