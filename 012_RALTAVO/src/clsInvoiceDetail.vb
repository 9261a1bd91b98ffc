' Holds one invoice line: its own key, the FKInvoice of the header it belongs to, a description,
' an amount and several further keys, each passed straight through its property. The link to a
' header is only the FKInvoice number, not a clsInvoice reference, so a line can be filled before
' or without its header. clsInvoiceDetails.Add creates these objects and returns them blank.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
<ProgId("clsInvoiceDetail_NET.clsInvoiceDetail")> Public Class clsInvoiceDetail

    '--- Start of property variable declarations -------------------------------------------
    Const mstr_MODULE_NAME As String = "clsInvoiceDetail"

    ''' <summary>
    ''' As in clsInvoice, the mlng fields are 32-bit Integer, so every key must fit the Integer
    ''' range.
    ''' </summary>
    Private mlngPKInvoiceDetail As Integer
    Private mlngFKInvoice As Integer
    ''' <summary>
    ''' Holds Nothing rather than an empty string until set.
    ''' </summary>
    Private mstrDescription As String
    ''' <summary>
    ''' There is no sign check, so negative values are stored unchanged. Setting Amount does not
    ''' update any clsInvoice total.
    ''' </summary>
    Private mdblAmount As Double
    Private mlngFKEmployee As Integer
    ''' <summary>
    ''' FKAdditionDeduction, FKBillingRate and FKPayAdditionDeduction can all be set on the same
    ''' line, because nothing enforces that only one of them is filled.
    ''' </summary>
    Private mlngFKAdditionDeduction As Integer
    Private mlngFKBillingRate As Integer
    Private mlngFKPayAdditionDeduction As Integer
    Private mlngPayPeriod As Integer
    '--- End of property variable declarations -------------------------------------------
	
    '--- Start of property variable definitions -------------------------------------------
    Public Property PKInvoiceDetail() As Integer
        Get
            PKInvoiceDetail = mlngPKInvoiceDetail
        End Get
        Set(ByVal Value As Integer)
            mlngPKInvoiceDetail = Value
        End Set
    End Property

    Public Property FKInvoice() As Integer
        Get
            FKInvoice = mlngFKInvoice
        End Get
        Set(ByVal Value As Integer)
            mlngFKInvoice = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Description = mstrDescription
        End Get
        Set(ByVal Value As String)
            mstrDescription = Value
        End Set
    End Property

    Public Property Amount() As Double
        Get
            Amount = mdblAmount
        End Get
        Set(ByVal Value As Double)
            mdblAmount = Value
        End Set
    End Property

    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngFKEmployee = Value
        End Set
    End Property

    Public Property FKAdditionDeduction() As Integer
        Get
            FKAdditionDeduction = mlngFKAdditionDeduction
        End Get
        Set(ByVal Value As Integer)
            mlngFKAdditionDeduction = Value
        End Set
    End Property

    Public Property FKBillingRate() As Integer
        Get
            FKBillingRate = mlngFKBillingRate
        End Get
        Set(ByVal Value As Integer)
            mlngFKBillingRate = Value
        End Set
    End Property

    Public Property FKPayAdditionDeduction() As Integer
        Get
            FKPayAdditionDeduction = mlngFKPayAdditionDeduction
        End Get
        Set(ByVal Value As Integer)
            mlngFKPayAdditionDeduction = Value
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

End Class
