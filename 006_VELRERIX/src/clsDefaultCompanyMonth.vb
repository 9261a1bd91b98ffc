' Carries one record of two integer keys, a month number, three dates and one Boolean flag, laid
' out like the four-week record but with the extra flag. Each property is a plain read or write of
' its private field with no checks or derived values. Keeping MonthStartDate, MonthEndDate and
' PayDate in order, and MonthNumber in range, is left to whatever code fills the object.
Option Strict Off
Option Explicit On

Imports System


''' <summary>
''' As with the four-week record, the ProgId string is the name COM callers use to create this
''' class.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyMonth_NET.clsDefaultCompanyMonth")> Public Class clsDefaultCompanyMonth
	
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyMonth"
	
	'local copy of properties
	Private mlngPKDefaultCompanyMonth As Integer
	Private mlngFKCompany As Integer
	Private mlngMonthNumber As Integer
	Private mdtmMonthStartDate As Date
	Private mdtmMonthEndDate As Date
	Private mdtmPayDate As Date
	''' <summary>
	''' This stays False until set, because a Boolean field starts at its default, and nothing here
	''' derives it from the dates.
	''' </summary>
	Private mblnSSPRecoveryDue As Boolean
	
    Public Property PKDefaultCompanyMonth() As Integer
        Get
            PKDefaultCompanyMonth = mlngPKDefaultCompanyMonth
        End Get
        Set(ByVal Value As Integer)
            mlngPKDefaultCompanyMonth = Value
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

    Public Property SSPRecoveryDue() As Boolean
        Get
            SSPRecoveryDue = mblnSSPRecoveryDue
        End Get
        Set(ByVal Value As Boolean)
            mblnSSPRecoveryDue = Value
        End Set
    End Property
End Class
