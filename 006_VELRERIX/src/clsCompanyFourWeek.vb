' Holds one record's week number and its start, end and pay dates as plain fields. The six
' properties copy values into and out of private fields unchanged. Instances are created, and
' optionally keyed, by clsCompanyFourWeeks.Add.
Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports ADODB
Imports NORSAVELDA

<ProgId("clsCompanyFourWeek_NET.clsCompanyFourWeek")> Public Class clsCompanyFourWeek
    '---------------------------------------------------------------------------------------
    ' Module : clsCompanyFourWeek
    ' DateTime : 03/10/2013 09:50
    ' Purpose : Data class for table tblCompanyFourWeek
    '---------------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsCompanyFourWeek"

    ''' <summary>
    ''' Despite the mlng prefix, these fields are 32-bit Integer, unlike the Long keys in the other
    ''' data classes. With Option Strict Off, assigning a Long above 2,147,483,647 raises
    ''' OverflowException rather than being truncated.
    ''' </summary>
    Private mlngPKCompanyFourWeek As Integer
    Private mlngFKCompany As Integer
    Private mlngWeekNumber As Integer
    ''' <summary>
    ''' Date fields hold Date.MinValue until set. Nothing here checks that WeekStartDate comes
    ''' before WeekEndDate, or how PayDate relates to either.
    ''' </summary>
    Private mdtmWeekStartDate As Date
    Private mdtmWeekEndDate As Date
    Private mdtmPayDate As Date

    Property PKCompanyFourWeek() As Integer
        Get
            PKCompanyFourWeek = mlngPKCompanyFourWeek
        End Get
        Set(ByVal integerNewValue As Integer)
            mlngPKCompanyFourWeek = integerNewValue
        End Set
    End Property

    Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal integerNewValue As Integer)
            mlngFKCompany = integerNewValue
        End Set
    End Property

    ''' <summary>
    ''' WeekNumber accepts any Integer, including zero and negatives, because no range is enforced
    ''' here.
    ''' </summary>
    Property WeekNumber() As Integer
        Get
            WeekNumber = mlngWeekNumber
        End Get
        Set(ByVal integerNewValue As Integer)
            mlngWeekNumber = integerNewValue
        End Set
    End Property

    Property WeekStartDate() As Date
        Get
            WeekStartDate = mdtmWeekStartDate
        End Get
        Set(ByVal NewValue As Date)
            mdtmWeekStartDate = NewValue
        End Set
    End Property

    Property WeekEndDate() As Date
        Get
            WeekEndDate = mdtmWeekEndDate
        End Get
        Set(ByVal NewValue As Date)
            mdtmWeekEndDate = NewValue
        End Set
    End Property

    Property PayDate() As Date
        Get
            PayDate = mdtmPayDate
        End Get
        Set(ByVal NewValue As Date)
            mdtmPayDate = NewValue
        End Set
    End Property

End Class
