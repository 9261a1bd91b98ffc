' Holds one CompanyMonth row: its own key, the owning company's key, a month number, start, end
' and pay dates, and the SSPRecoveryDue flag. Every property reads or writes its own field
' directly with no checks. clsCompanyMonths.Add returns a new instance whose Integers are 0, Dates
' are 1/1/0001 and flag is False until the caller sets them.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsCompanyMonth_NET.clsCompanyMonth")> Public Class clsCompanyMonth
	'
	' *** CLASS clsCompanyMonth
	' *** MODULE clsCompanyMonth
	' *** Description:
	' ***  This is a data class for the CompanyMonth table
	'

	Private Const mstr_MODULE_NAME As String = "clsCompanyMonth"

	' Table field member variables
	Private mlngPKCompanyMonth As Integer
	Private mlngFKCompany As Integer
	''' <summary>
	''' MonthNumber is stored apart from the dates; nothing keeps it consistent with MonthStartDate,
	''' or requires MonthStartDate to fall before MonthEndDate.
	''' </summary>
	Private mlngMonthNumber As Integer
	Private mdtmMonthStartDate As Date
	Private mdtmMonthEndDate As Date
	Private mdtmPayDate As Date
	''' <summary>
	''' A Boolean that is never set reads back False, so a new month shows no recovery due.
	''' </summary>
	Private mblnSSPRecoveryDue As Boolean

	' ****************************************************************
	' Table field property definitions, note the following
	' (1) they are all read write
	'
	
	Public Property PKCompanyMonth() As Integer
		Get
			PKCompanyMonth = mlngPKCompanyMonth
		End Get
		Set
			mlngPKCompanyMonth = value
		End Set
	End Property
	
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set
			mlngFKCompany = value
		End Set
	End Property
	
	Public Property MonthNumber() As Integer
		Get
			MonthNumber = mlngMonthNumber
		End Get
		Set
			mlngMonthNumber = value
		End Set
	End Property
	
	Public Property MonthStartDate() As Date
		Get
			MonthStartDate = mdtmMonthStartDate
		End Get
		Set
			mdtmMonthStartDate = value
		End Set
	End Property
	
	Public Property MonthEndDate() As Date
		Get
			MonthEndDate = mdtmMonthEndDate
		End Get
		Set
			mdtmMonthEndDate = value
		End Set
	End Property
	
	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set
			mdtmPayDate = value
		End Set
	End Property
	
	Public Property SSPRecoveryDue() As Boolean
		Get
			SSPRecoveryDue = mblnSSPRecoveryDue
		End Get
		Set
			mblnSSPRecoveryDue = value
		End Set
	End Property
End Class
