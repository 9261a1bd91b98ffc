' Carries a company's week number, keys and three dates as plain read/write properties with no
' validation. clsDefaultCompanyWeeks.Add creates the instances, and the caller then fills them in.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyWeek_NET.clsDefaultCompanyWeek")> Public Class clsDefaultCompanyWeek
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyWeek"
	
	'local variable(s) to hold property values
	
	Private mlngPKDefaultCompanyWeek As Integer
    Public Property PKDefaultCompanyWeek() As Integer
        Get
            PKDefaultCompanyWeek = mlngPKDefaultCompanyWeek
        End Get
        Set(ByVal Value As Integer)
            mlngPKDefaultCompanyWeek = Value
        End Set
    End Property
    Private mlngFKCompany As Integer
    Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal Value As Integer)
            mlngFKCompany = Value
        End Set
    End Property
    ''' <summary>
    ''' WeekNumber accepts any Integer, including 0 or negative values; no range is enforced here.
    ''' </summary>
    Private mlngWeekNumber As Integer
    Public Property WeekNumber() As Integer
        Get
            WeekNumber = mlngWeekNumber
        End Get
        Set(ByVal Value As Integer)
            mlngWeekNumber = Value
        End Set
    End Property
    Private mdtmWeekStartDate As Date
    Public Property WeekStartDate() As Date
        Get
            WeekStartDate = mdtmWeekStartDate
        End Get
        Set(ByVal Value As Date)
            mdtmWeekStartDate = Value
        End Set
    End Property
    Private mdtmWeekEndDate As Date
    Public Property WeekEndDate() As Date
        Get
            WeekEndDate = mdtmWeekEndDate
        End Get
        Set(ByVal Value As Date)
            mdtmWeekEndDate = Value
        End Set
    End Property
    ''' <summary>
    ''' PayDate is stored independently of WeekStartDate and WeekEndDate. Because Date is a value
    ''' type, any date left unset reads as Date.MinValue rather than Nothing.
    ''' </summary>
    Private mdtmPayDate As Date
    Public Property PayDate() As Date
        Get
            PayDate = mdtmPayDate
        End Get
        Set(ByVal Value As Date)
            mdtmPayDate = Value
        End Set
    End Property
End Class
