' Holds one week of a tax year (a key, a tax-year key, a week number, and start, end and pay
' dates), each behind a read/write property that returns or overwrites its field without checks,
' so every value is whatever a caller last assigned.
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' The ProgId attribute from System.Runtime.InteropServices gives COM clients the name to create
''' this class by.
''' </summary>
<ProgId("clsPeriodWeek_NET.clsPeriodWeek")> Public Class clsPeriodWeek
	'------------------------------------------------------------------------------------------------------------
	'   Constants

	Const mstr_MODULE_NAME As String = "clsPeriodWeek"

	'----------------------------------------------------------------------------------------
	'module level variable declarations

	Dim mlngPKPeriodWeek As Integer
	''' <summary>
	''' Despite the mlng prefix these are 32-bit Integer fields, starting at 0.
	''' </summary>
	Dim mlngFKLUTaxYear As Integer
	Dim mlngWeekNumber As Integer
	''' <summary>
	''' Unset dates read back as Date.MinValue, and nothing keeps the start before the end or the
	''' pay date inside that range.
	''' </summary>
	Dim mdtmWeekStartDate As Date
	Dim mdtmWeekEndDate As Date
	Dim mdtmPayDate As Date
	'----------------------------------------------------------------------------------------
	'class level property declarations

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

	''' <summary>
	''' WeekNumber accepts any Integer; no range is enforced here.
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

    '----------------------------------------------------------------------------------------

End Class
