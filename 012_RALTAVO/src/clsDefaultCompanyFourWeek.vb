Option Strict Off
Option Explicit On


''' <summary>
''' ProgId is the name COM clients use to create this class, so late-bound callers must use exactly
''' this string. Each instance is one period of the default four-weekly calendar.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyFourWeek_NET.clsDefaultCompanyFourWeek")> Public Class clsDefaultCompanyFourWeek
	
	'local variable(s) to hold property value(s)
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyFourWeek"
	
	''' <summary>
	''' Fields are 32-bit Integer despite the mlng prefix, so values beyond Integer range cannot be
	''' held.
	''' </summary>
	Private mlngPKDefaultCompanyFourWeek As Integer
	Private mlngFKCompany As Integer
	Private mlngWeekNumber As Integer
	Private mdtmWeekStartDate As Date
	Private mdtmWeekEndDate As Date
	Private mdtmPayDate As Date
	
	
	'Primary Key DefaultCompanyFourWeek
	Public Property PKDefaultCompanyFourWeek() As Integer
		Get
			PKDefaultCompanyFourWeek = mlngPKDefaultCompanyFourWeek
		End Get
		Set(ByVal Value As Integer)
			mlngPKDefaultCompanyFourWeek = Value
		End Set
	End Property
	
	'Default Company to which this week applies. Foreign Key to CustomerCompany
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property
	
	'Week Number
	Public Property WeekNumber() As Integer
		Get
			WeekNumber = mlngWeekNumber
		End Get
		Set(ByVal Value As Integer)
			mlngWeekNumber = Value
		End Set
	End Property
	
	'Date on which Week starts
	Public Property WeekStartDate() As Date
		Get
			WeekStartDate = mdtmWeekStartDate
		End Get
		Set(ByVal Value As Date)
			' No check that the start date falls on or before WeekEndDate or PayDate.
			mdtmWeekStartDate = Value
		End Set
	End Property
	
	'Date on which Four Weekly Pay Period ends
	Public Property WeekEndDate() As Date
		Get
			WeekEndDate = mdtmWeekEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmWeekEndDate = Value
		End Set
	End Property
	
	'Pay Date
	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set(ByVal Value As Date)
			mdtmPayDate = Value
		End Set
	End Property
	
End Class
