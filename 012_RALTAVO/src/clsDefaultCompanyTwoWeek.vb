' Holds a company's two-week period values as plain read/write properties with no checks. The
' caller fills them in after clsDefaultCompanyTwoWeeks.Add creates the instance.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyTwoWeek_NET.clsDefaultCompanyTwoWeek")> Public Class clsDefaultCompanyTwoWeek
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyTwoWeek"
	
	
	'local variable(s) to hold property values
	
	Private mlngPKDefaultCompanyTwoWeek As Integer
    Public Property PKDefaultCompanyTwoWeek() As Integer
        Get
            PKDefaultCompanyTwoWeek = mlngPKDefaultCompanyTwoWeek
        End Get
        Set(ByVal Value As Integer)
            mlngPKDefaultCompanyTwoWeek = Value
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
    Private mlngWeekNumber As Integer
    Public Property WeekNumber() As Integer
        Get
            WeekNumber = mlngWeekNumber
        End Get
        Set(ByVal Value As Integer)
            mlngWeekNumber = Value
        End Set
    End Property
    ''' <summary>
    ''' Nothing ties the start, end and pay dates together: an end date earlier than the start is
    ''' stored as given. Any date never set reads as Date.MinValue.
    ''' </summary>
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
