' Holds one invoice header as plain values: keys, number, dates, an amended flag, a draft type,
' three totals and a pay period range, each read and written through its own property with no
' checks. TotalNet, TotalVAT and InvoiceTotal are stored separately, so nothing here keeps
' InvoiceTotal equal to the other two added together. clsInvoices.Add creates these objects and
' returns them for the caller to fill.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
<ProgId("clsInvoice_NET.clsInvoice")> Public Class clsInvoice
	
    '--- Start of property variable declarations --------------------------
    Const mstr_MODULE_NAME As String = "clsInvoice"
    
    ''' <summary>
    ''' Despite the mlng prefix, these fields are 32-bit Integer. Under Option Strict Off, assigning
    ''' a Long above 2147483647 to their properties compiles but raises OverflowException at run
    ''' time.
    ''' </summary>
    Private mlngPKInvoice As Integer
    Private mlngFKCompany As Integer
    Private mlngFKCustomer As Integer
    Private mlngInvoiceNumber As Integer
    ''' <summary>
    ''' Date fields hold Date.MinValue until set. In VB, comparing a Date with Nothing tests for
    ''' that same default value.
    ''' </summary>
    Private mdtmInvoiceDate As Date
    ''' <summary>
    ''' The flag reads False both when it was never set and when it was explicitly cleared, so it
    ''' cannot show whether it was ever assigned.
    ''' </summary>
    Private mblnInvoiceAmended As Boolean
    Private mlngDraftType As Integer
    Private mdblTotalNet As Double
    Private mdblTotalVAT As Double
    Private mdblInvoiceTotal As Double
    ''' <summary>
    ''' PayPeriod and PayPeriodEnd are independent, and the class does not require PayPeriodEnd to
    ''' be at least PayPeriod.
    ''' </summary>
    Private mlngPayPeriod As Integer
    Private mdtmDateCreated As Date
    Private mlngPayPeriodEnd As Integer
    '--- End of property variable declarations ----------------------------
	
    '--- Start of property variable definitions ---------------------------
    Public Property PKInvoice() As Integer
        Get
            PKInvoice = mlngPKInvoice
        End Get
        Set(ByVal Value As Integer)
            mlngPKInvoice = Value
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

    Public Property FKCustomer() As Integer
        Get
            FKCustomer = mlngFKCustomer
        End Get
        Set(ByVal Value As Integer)
            mlngFKCustomer = Value
        End Set
    End Property

    Public Property InvoiceNumber() As Integer
        Get
            InvoiceNumber = mlngInvoiceNumber
        End Get
        Set(ByVal Value As Integer)
            mlngInvoiceNumber = Value
        End Set
    End Property

    Public Property InvoiceDate() As Date
        Get
            InvoiceDate = mdtmInvoiceDate
        End Get
        Set(ByVal Value As Date)
            mdtmInvoiceDate = Value
        End Set
    End Property

    Public Property InvoiceAmended() As Boolean
        Get
            InvoiceAmended = mblnInvoiceAmended
        End Get
        Set(ByVal Value As Boolean)
            mblnInvoiceAmended = Value
        End Set
    End Property

    Public Property DraftType() As Integer
        Get
            DraftType = mlngDraftType
        End Get
        Set(ByVal Value As Integer)
            mlngDraftType = Value
        End Set
    End Property

    Public Property TotalNet() As Double
        Get
            TotalNet = mdblTotalNet
        End Get
        Set(ByVal Value As Double)
            mdblTotalNet = Value
        End Set
    End Property

    Public Property TotalVAT() As Double
        Get
            TotalVAT = mdblTotalVAT
        End Get
        Set(ByVal Value As Double)
            mdblTotalVAT = Value
        End Set
    End Property

    Public Property InvoiceTotal() As Double
        Get
            InvoiceTotal = mdblInvoiceTotal
        End Get
        Set(ByVal Value As Double)
            mdblInvoiceTotal = Value
        End Set
    End Property

    Public Property PayPeriod() As Integer
        Get
            PayPeriod = mlngPayPeriod
        End Get
        Set(ByVal Value As Integer)
            mlngPayPeriod = Value
        End Set
    End Property

    Public Property DateCreated() As Date
        Get
            DateCreated = mdtmDateCreated
        End Get
        Set(ByVal Value As Date)
            mdtmDateCreated = Value
        End Set
    End Property

    Public Property PayPeriodEnd() As Integer
        Get
            PayPeriodEnd = mlngPayPeriodEnd
        End Get
        Set(ByVal Value As Integer)
            mlngPayPeriodEnd = Value
        End Set
    End Property
End Class
