' A plain data holder for one week record with two integer keys, a week number and three dates;
' each property reads or writes its own private field with no checks, and clsCompanyWeeks.Add
' creates empty instances for callers to fill in.
Option Strict Off
Option Explicit On
''' <summary>
''' The ProgId attribute gives the class this name for COM clients that create it by ProgId.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyWeek_NET.clsCompanyWeek")> _
Public Class clsCompanyWeek

Const mstr_MODULE_NAME As String = "clsCompanyWeek"


''' <summary>
''' Until set, the integer fields read as 0 and the date fields as Date's default value.
''' </summary>
Private mlngPKCompanyWeek As Integer
Private mlngFKCompany As Integer
Private mlngWeekNumber As Integer
Private mdtmWeekStartDate As Date
Private mdtmWeekEndDate As Date
Private mdtmPayDate As Date

Public Property PKCompanyWeek() As Integer
    Get
        PKCompanyWeek = mlngPKCompanyWeek
    End Get
    Set(ByVal lngPKCompanyWeek As Integer)
        mlngPKCompanyWeek = lngPKCompanyWeek
    End Set
End Property

Public Property FKCompany() As Integer
    Get
        FKCompany = mlngFKCompany
    End Get
    Set(ByVal lngFKCompany As Integer)
        mlngFKCompany = lngFKCompany
    End Set
End Property

Public Property WeekNumber() As Integer
    Get
        WeekNumber = mlngWeekNumber
    End Get
    Set(ByVal lngWeekNumber As Integer)
        mlngWeekNumber = lngWeekNumber
    End Set
End Property

''' <summary>
''' Start, end and pay dates are stored independently, so nothing enforces their order.
''' </summary>
Public Property WeekStartDate() As Date
    Get
        WeekStartDate = mdtmWeekStartDate
    End Get
    Set(ByVal dtmWeekStartDate As Date)
        mdtmWeekStartDate = dtmWeekStartDate
    End Set
End Property

Public Property WeekEndDate() As Date
    Get
        WeekEndDate = mdtmWeekEndDate
    End Get
    Set(ByVal dtmWeekEndDate As Date)
        mdtmWeekEndDate = dtmWeekEndDate
    End Set
End Property

Public Property PayDate() As Date
    Get
        PayDate = mdtmPayDate
    End Get
    Set(ByVal dtmPayDate As Date)
        mdtmPayDate = dtmPayDate
    End Set
End Property

End Class
