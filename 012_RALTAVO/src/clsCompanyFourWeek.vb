Option Strict Off
Option Explicit On

''' <summary>
''' One week of a company's four-week pay calendar. Start, end and pay dates are not checked against
''' each other, and each is Date.MinValue until set.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyFourWeek_NET.clsCompanyFourWeek")> Public Class clsCompanyFourWeek

	Private Const mstr_MODULE_NAME As String = "clsCompanyFourWeek"

	'local variable(s) to hold property value(s)
	Private mlngPKCompanyFourWeek As Integer
	'local variable(s) to hold property value(s)
	Private mlngFKCompany As Integer
	'local variable(s) to hold property value(s)
	Private mlngWeekNumber As Integer
	'local variable(s) to hold property value(s)
	Private mdtmWeekStartDate As Date
	'local variable(s) to hold property value(s)
	Private mdtmWeekEndDate As Date
	'local variable(s) to hold property value(s)
	Private mdtmPayDate As Date

	Public Property PKCompanyFourWeek() As Integer
		Get
			PKCompanyFourWeek = mlngPKCompanyFourWeek
		End Get
		Set(ByVal Value As Integer)
			mlngPKCompanyFourWeek = Value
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

	''' <summary>
	''' Any Integer is accepted; nothing limits it to a range.
	''' </summary>
	Public Property WeekNumber() As Integer
		Get
			WeekNumber = mlngWeekNumber
		End Get
		Set(ByVal Value As Integer)
			mlngWeekNumber = Value
		End Set
	End Property

	Public Property WeekStartDate() As Date
		Get
			WeekStartDate = mdtmWeekStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmWeekStartDate = Value
		End Set
	End Property

	Public Property WeekEndDate() As Date
		Get
			WeekEndDate = mdtmWeekEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmWeekEndDate = Value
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
End Class
