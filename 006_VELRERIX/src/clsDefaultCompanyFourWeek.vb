' Carries one record of two integer keys, a week number and three dates, and does nothing beyond
' storing them. Each property reads or writes its own private field directly and checks nothing,
' so a zero key, a negative week number or a start date later than the end date is kept exactly as
' assigned.
Option Strict Off
Option Explicit On

Imports System


''' <summary>
''' The ProgId attribute gives COM clients the registered name used to create this class, so
''' changing that string changes how such callers find it.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompanyFourWeek_NET.clsDefaultCompanyFourWeek")> Public Class clsDefaultCompanyFourWeek
	
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanyFourWeek"
	
	
	'local copy of properties
	Private mlngPKDefaultCompanyFourWeek As Integer
	Private mlngFKCompany As Integer
	Private mlngWeekNumber As Integer
	''' <summary>
	''' Until assigned, the date fields hold the default Date value and the integers hold 0, which
	''' callers cannot tell apart from a stored value.
	''' </summary>
	Private mdtmWeekStartDate As Date
	Private mdtmWeekEndDate As Date
	Private mdtmPayDate As Date
	
	    Public Property PKDefaultCompanyFourWeek() As Integer
        Get
            PKDefaultCompanyFourWeek = mlngPKDefaultCompanyFourWeek
        End Get
        Set(ByVal Value As Integer)
            mlngPKDefaultCompanyFourWeek = Value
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
