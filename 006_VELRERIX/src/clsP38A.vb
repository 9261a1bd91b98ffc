' Holds one person's entry for a company: name, four address lines, postcode, country, NINumber,
' work type, start and end dates, total pay, a section string and a link number to a correlation
' record. Every field sits behind a read/write property with no checks, so values are kept exactly
' as set.
Option Explicit On
Imports ADODB
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
<ProgId("clsP38A_NET.clsP38A")> _
Public Class clsP38A

    Private Const mstr_MODULE_NAME As String = "clsP38A"

    ''' <summary>
    ''' Keys are 32-bit Integers. FKCompany and FKP38ACorrelationID are plain numbers, not object
    ''' references, so nothing here loads or validates the company or correlation record.
    ''' </summary>
    Private mlngPKP38A As Integer
    Private mlngFKCompany As Integer
    Private mstrSurname As String
    Private mstrForenames As String
    ''' <summary>
    ''' The address is four free-text lines plus Postcode and Country; no line is required and none
    ''' is trimmed or formatted.
    ''' </summary>
    Private mstrAddress1 As String
    Private mstrAddress2 As String
    Private mstrAddress3 As String
    Private mstrAddress4 As String
    Private mstrPostcode As String
    Private mstrCountry As String
    ''' <summary>
    ''' NINumber is stored as text with no format check, so any string, or Nothing, is accepted.
    ''' </summary>
    Private mstrNINumber As String
    Private mstrWorkType As String
    ''' <summary>
    ''' StartDate and EndDate start at Date's default and are not compared, so an EndDate before
    ''' StartDate is kept as given.
    ''' </summary>
    Private mdtmStartDate As Date
    Private mdtmEndDate As Date
    ''' <summary>
    ''' TotalPay is a Double, so amounts are binary floating point and held approximately.
    ''' </summary>
    Private mdblTotalPay As Double
    ''' <summary>
    ''' Section is free text; the class does not restrict its values.
    ''' </summary>
    Private mstrSection As String
    ''' <summary>
    ''' Matches the type of clsP38ACorrelationID.PKP38ACorrelationID, a 32-bit Integer, so the
    ''' number can be copied across without conversion.
    ''' </summary>
    Private mlngFKP38ACorrelationID As Integer

    Public Property PKP38A() As Integer
        Get
            PKP38A = mlngPKP38A
        End Get
        Set(ByVal Value As Integer)
            mlngPKP38A = Value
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

    Public Property Surname() As String
        Get
            Surname = mstrSurname
        End Get
        Set(ByVal Value As String)
            mstrSurname = Value
        End Set
    End Property

    Public Property Forenames() As String
        Get
            Forenames = mstrForenames
        End Get
        Set(ByVal Value As String)
            mstrForenames = Value
        End Set
    End Property

    Public Property Address1() As String
        Get
            Address1 = mstrAddress1
        End Get
        Set(ByVal Value As String)
            mstrAddress1 = Value
        End Set
    End Property

    Public Property Address2() As String
        Get
            Address2 = mstrAddress2
        End Get
        Set(ByVal Value As String)
            mstrAddress2 = Value
        End Set
    End Property

    Public Property Address3() As String
        Get
            Address3 = mstrAddress3
        End Get
        Set(ByVal Value As String)
            mstrAddress3 = Value
        End Set
    End Property

    Public Property Address4() As String
        Get
            Address4 = mstrAddress4
        End Get
        Set(ByVal Value As String)
            mstrAddress4 = Value
        End Set
    End Property

    Public Property Postcode() As String
        Get
            Postcode = mstrPostcode
        End Get
        Set(ByVal Value As String)
            mstrPostcode = Value
        End Set
    End Property

    Public Property Country() As String
        Get
            Country = mstrCountry
        End Get
        Set(ByVal Value As String)
            mstrCountry = Value
        End Set
    End Property

    Public Property NINumber() As String
        Get
            NINumber = mstrNINumber
        End Get
        Set(ByVal Value As String)
            mstrNINumber = Value
        End Set
    End Property

    Public Property WorkType() As String
        Get
            WorkType = mstrWorkType
        End Get
        Set(ByVal Value As String)
            mstrWorkType = Value
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            StartDate = mdtmStartDate
        End Get
        Set(ByVal Value As Date)
            mdtmStartDate = Value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            EndDate = mdtmEndDate
        End Get
        Set(ByVal Value As Date)
            mdtmEndDate = Value
        End Set
    End Property

    Public Property TotalPay() As Double
        Get
            TotalPay = mdblTotalPay
        End Get
        Set(ByVal Value As Double)
            mdblTotalPay = Value
        End Set
    End Property

    Public Property Section() As String
        Get
            Section = mstrSection
        End Get
        Set(ByVal Value As String)
            mstrSection = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this does not change the correlation object it names; the two are linked only by
    ''' equal numbers held elsewhere.
    ''' </summary>
    Public Property FKP38ACorrelationID() As Integer
        Get
            FKP38ACorrelationID = mlngFKP38ACorrelationID
        End Get
        Set(ByVal Value As Integer)
            mlngFKP38ACorrelationID = Value
        End Set
    End Property


End Class
