' Holds one invoice line as Integer keys, a description and a Double amount behind plain
' read/write properties, with no checks or calculations. clsInvoiceDetails.Add creates each
' instance inside its Collection and returns it for filling.
Imports System.Runtime.InteropServices

<ProgId("clsInvoiceDetail_NET.clsInvoiceDetail")> _
  Public Class clsInvoiceDetail

  Private Const mstr_MODULE_NAME As String = "clsInvoiceDetail"

  ''' <summary>
  ''' Keys here are 32-bit Integer, while clsInvoice keeps PKInvoice as a 64-bit Long. Copying a
  ''' PKInvoice above Integer.MaxValue into FKInvoice raises an overflow error.
  ''' </summary>
  Private mlngPKInvoiceDetail As Integer
  Private mlngFKInvoice As Integer
  Private mstrDescription As String
  Private mdblAmount As Double
  Private mlngFKEmployee As Integer
  Private mlngFKAdditionDeduction As Integer
  Private mlngFKBillingRate As Integer
  Private mlngFKPayAdditionDeduction As Integer
  Private mlngPayPeriod As Integer

  Property PKInvoiceDetail() As Integer
    Get
      PKInvoiceDetail = mlngPKInvoiceDetail
    End Get
    Set(ByVal Value As Integer)
      mlngPKInvoiceDetail = Value
    End Set
  End Property

  Property FKInvoice() As Integer
    Get
      FKInvoice = mlngFKInvoice
    End Get
    Set(ByVal Value As Integer)
      mlngFKInvoice = Value
    End Set
  End Property

  Property Description() As String
    Get
      Description = mstrDescription
    End Get
    Set(ByVal Value As String)
      mstrDescription = Value
    End Set
  End Property

  Property Amount() As Double
    Get
      Amount = mdblAmount
    End Get
    Set(ByVal Value As Double)
      ' Any Double, negative included, is stored unchanged, and clsInvoice's totals are not
      ' recalculated when a line amount changes.
      mdblAmount = Value
    End Set
  End Property

  Property FKEmployee() As Integer
    Get
      FKEmployee = mlngFKEmployee
    End Get
    Set(ByVal Value As Integer)
      mlngFKEmployee = Value
    End Set
  End Property

  Property FKAdditionDeduction() As Integer
    Get
      FKAdditionDeduction = mlngFKAdditionDeduction
    End Get
    Set(ByVal Value As Integer)
      mlngFKAdditionDeduction = Value
    End Set
  End Property

  Property FKBillingRate() As Integer
    Get
      FKBillingRate = mlngFKBillingRate
    End Get
    Set(ByVal Value As Integer)
      mlngFKBillingRate = Value
    End Set
  End Property

  Property FKPayAdditionDeduction() As Integer
    Get
      FKPayAdditionDeduction = mlngFKPayAdditionDeduction
    End Get
    Set(ByVal Value As Integer)
      mlngFKPayAdditionDeduction = Value
    End Set
  End Property

  Property PayPeriod() As Integer
    Get
      PayPeriod = mlngPayPeriod
    End Get
    Set(ByVal Value As Integer)
      ' PayPeriod is an Integer here but a Long on clsInvoice, so the same overflow rule for large
      ' values applies when copying between them.
      mlngPayPeriod = Value
    End Set
  End Property
End Class
