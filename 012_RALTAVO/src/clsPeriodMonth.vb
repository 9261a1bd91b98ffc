' Holds one month of a tax year (a key, a tax-year key, a month number, and start, end and pay
' dates), each behind a read/write property that returns or overwrites its field without checks.
' clsPeriodMonths.Add creates instances with no arguments, so callers set these values after
' adding.
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' The ProgId attribute from System.Runtime.InteropServices gives COM clients the name to create
''' this class by.
''' </summary>
<ProgId("clsPeriodMonth_NET.clsPeriodMonth")> Public Class clsPeriodMonth
	'------------------------------------------------------------------------------------------------------------
	'   Constants

	Const mstr_MODULE_NAME As String = "clsPeriodMonth"

	'----------------------------------------------------------------------------------------
	'module level variable declarations

	Dim mlngPKPeriodMonth As Integer
	''' <summary>
	''' Despite the mlng prefix these are 32-bit Integer fields, starting at 0.
	''' </summary>
	Dim mlngFKLUTaxYear As Integer
	Dim mlngMonthNumber As Integer
	''' <summary>
	''' Unset dates read back as Date.MinValue, and nothing keeps the start before the end or the
	''' pay date inside that range.
	''' </summary>
	Dim mdtmMonthStartDate As Date
	Dim mdtmMonthEndDate As Date
	Dim mdtmPayDate As Date
	'----------------------------------------------------------------------------------------
	'class level property declarations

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

	''' <summary>
	''' MonthNumber accepts any Integer; no range is enforced here.
	''' </summary>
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

    '----------------------------------------------------------------------------------------

End Class
