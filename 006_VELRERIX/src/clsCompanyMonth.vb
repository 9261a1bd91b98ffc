' Stores one numbered month's data as plain fields: two Integer keys, a month number, three Date
' values and a Boolean flag. clsCompanyMonths.Add creates an instance with the Integers at 0, the
' Dates at the Date default and the flag False. The caller then sets each property, and the
' setters store values as given, with no checks.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

<System.Runtime.InteropServices.ProgId("clsCompanyMonth_NET.clsCompanyMonth")> Public Class clsCompanyMonth
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyMonth"
	
	Private mlngPKCompanyMonth As Integer
	Private mlngFKCompany As Integer
	''' <summary>
	''' Any Integer is kept, so 0, 13 or -1 are stored unchanged; no range is enforced.
	''' </summary>
	Private mlngMonthNumber As Integer
	''' <summary>
	''' No setter compares the dates, so a start later than the end, or a pay date outside that
	''' span, is kept as set.
	''' </summary>
	Private mdtmMonthStartDate As Date
	Private mdtmMonthEndDate As Date
	Private mdtmPayDate As Date
    Private mblnSSPRecoveryDue As Boolean

	Public Property PKCompanyMonth() As Integer
		Get
			PKCompanyMonth = mlngPKCompanyMonth
		End Get
		Set(value As Integer)
			mlngPKCompanyMonth = value
		End Set
	End Property
	
	
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(value As Integer)
			mlngFKCompany = value
		End Set
	End Property
	
	Public Property MonthNumber() As Integer
		Get
			MonthNumber = mlngMonthNumber
		End Get
		Set(value As Integer)
			mlngMonthNumber = value
		End Set
	End Property
	
	Public Property MonthStartDate() As Date
		Get
			MonthStartDate = mdtmMonthStartDate
		End Get
		Set(value As Date)
			mdtmMonthStartDate = value
		End Set
	End Property
	
   Public Property MonthEndDate() As Date
      Get
         MonthEndDate = mdtmMonthEndDate
      End Get
      Set(value As Date)
         mdtmMonthEndDate = value
      End Set
   End Property
	
	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set(value As Date)
			mdtmPayDate = value
		End Set
	End Property

   Public Property SSPRecoveryDue() As Boolean
      Get
         SSPRecoveryDue = mblnSSPRecoveryDue
      End Get
      Set(value As Boolean)
         mblnSSPRecoveryDue = value
      End Set
   End Property
End Class
