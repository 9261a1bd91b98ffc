' Stores one numbered period's data as plain fields: two Integer keys, a week number and three
' Date values, with getters and setters that hold values as given. Unlike clsCompanyMonth it
' carries no Boolean flag. Its Integers start at 0 and its Dates at the Date default until set.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

<System.Runtime.InteropServices.ProgId("clsCompanyTwoWeek_NET.clsCompanyTwoWeek")> Public Class clsCompanyTwoWeek
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyTwoWeek"
	
	Private mlngPKCompanyTwoWeek As Integer
	Private mlngFKCompany As Integer
	Private mlngWeekNumber As Integer
	Private mdtmWeekStartDate As Date
   Private mdtmWeekEndDate As Date
	Private mdtmPayDate As Date

	Public Property PKCompanyTwoWeek() As Integer
		Get
			PKCompanyTwoWeek = mlngPKCompanyTwoWeek
		End Get
		Set(value As Integer)
         mlngPKCompanyTwoWeek = value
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
	
	''' <summary>
	''' WeekNumber accepts any Integer; nothing ties it to the start or end date.
	''' </summary>
	Public Property WeekNumber() As Integer
		Get
			WeekNumber = mlngWeekNumber
		End Get
		Set(value As Integer)
         mlngWeekNumber = value
		End Set
   End Property
   
	
	
	''' <summary>
	''' The start, end and pay dates are set independently and never compared, so their order is
	''' whatever the caller supplies.
	''' </summary>
	Public Property WeekStartDate() As Date
      Get
         WeekStartDate = mdtmWeekStartDate
      End Get
      Set(value As Date)
      mdtmWeekStartDate = value
      End Set
   End Property
   
   
	
	Public Property WeekEndDate() As Date
      Get
         WeekEndDate = mdtmWeekEndDate
      End Get
      Set(value As Date)
      mdtmWeekEndDate = value
      End Set
   End Property
   
   
	
	Public Property PayDate() As Date
		Get
         PayDate = mdtmPayDate
		End Get
		Set(value As date)
         mdtmPayDate = value
      End Set
	End Property
	
	
End Class
