''' <summary>
''' Holds one invoice as plain fields behind read/write properties: numbering text, VAT, discount
''' and total amounts, a set of dates, Long codes for status, send method and type, and user keys
''' for approval, sending, payment and cancellation. Nothing is computed or checked, so VAT,
''' TotalGross and TotalNet stay whatever the caller stores; they do not follow VATRate or
''' DiscountAmount. Date fields hold Date.MinValue until set. clsInvoices.Add creates each instance
''' inside its Collection. clsInvoiceDetail rows refer back to an invoice through an Integer
''' FKInvoice, while PKInvoice here is a Long.
''' </summary>
Public Class clsInvoice

  Private Const mstr_MODULE_NAME As String = "clsInvoice"

  Private mlngPKInvoice As Long
  Private mstrInvoiceNumber As String
  Private mdblVATRate As Double
  Private mdblVAT As Double
  Private mdblDiscountAmount As Double
  Private mdblTotalGross As Double
  Private mdblTotalNet As Double
  Private mdtmInvoiceDate As Date
  Private mdtmPaymentDueDate As Date
  Private mdtmDateSent As Date
  Private mlngenmStatus As Long
  Private mlngenmSendMethod As Long
  Private mlngenmInvoiceType As Long
  Private mstrInvoiceMessage As String
  Private mstrCreditedInvoiceNumber As String
  Private mlngFKCompany As Long
  Private mstrInvoicePrefix As String
  Private mstrInvoiceSuffix As String
  Private mlngFKUserApproved As Long
  Private mlngFKUserSent As Long
  Private mlngFKUserCancelled As Long
  Private mdtmApproved As Date
  Private mdtmSent As Date
  Private mdtmPaid As Date
  Private mdtmCancelled As Date
  Private mlngFKUserPaid As Long
  Private mdtmDateCreated As Date
  ''' <summary>
  ''' The older invoice's customer, amendment, draft and pay-period fields, which clsQTACBL's invoice
  ''' query parameters and recordset copy still read and write.
  ''' </summary>
  Private mlngFKCustomer As Long
  Private mblnInvoiceAmended As Boolean
  Private mlngDraftType As Long
  Private mlngPayPeriod As Long
  Private mlngPayPeriodEnd As Long

  Property PKInvoice() As Long
    Get
      PKInvoice = mlngPKInvoice
    End Get
    Set(ByVal Value As Long)
      mlngPKInvoice = Value
    End Set
  End Property

  Property InvoiceNumber() As String
    Get
      InvoiceNumber = mstrInvoiceNumber
    End Get
    Set(ByVal Value As String)
      mstrInvoiceNumber = Value
    End Set
  End Property

  Property VATRate() As Double
    Get
      VATRate = mdblVATRate
    End Get
    Set(ByVal Value As Double)
      mdblVATRate = Value
    End Set
  End Property

  Property VAT() As Double
    Get
      VAT = mdblVAT
    End Get
    Set(ByVal Value As Double)
      mdblVAT = Value
    End Set
  End Property

  Property DiscountAmount() As Double
    Get
      DiscountAmount = mdblDiscountAmount
    End Get
    Set(ByVal Value As Double)
      mdblDiscountAmount = Value
    End Set
  End Property

  Property TotalGross() As Double
    Get
      TotalGross = mdblTotalGross
    End Get
    Set(ByVal Value As Double)
      mdblTotalGross = Value
    End Set
  End Property

  Property TotalNet() As Double
    Get
      TotalNet = mdblTotalNet
    End Get
    Set(ByVal Value As Double)
      mdblTotalNet = Value
    End Set
  End Property

  Property InvoiceDate() As Date
    Get
      InvoiceDate = mdtmInvoiceDate
    End Get
    Set(ByVal Value As Date)
      mdtmInvoiceDate = Value
    End Set
  End Property

  Property PaymentDueDate() As Date
    Get
      PaymentDueDate = mdtmPaymentDueDate
    End Get
    Set(ByVal Value As Date)
      mdtmPaymentDueDate = Value
    End Set
  End Property

  Property DateSent() As Date
    Get
      DateSent = mdtmDateSent
    End Get
    Set(ByVal Value As Date)
      mdtmDateSent = Value
    End Set
  End Property

  Property enmStatus() As Long
    Get
      enmStatus = mlngenmStatus
    End Get
    Set(ByVal Value As Long)
      mlngenmStatus = Value
    End Set
  End Property

  Property enmSendMethod() As Long
    Get
      enmSendMethod = mlngenmSendMethod
    End Get
    Set(ByVal Value As Long)
      mlngenmSendMethod = Value
    End Set
  End Property

  Property enmInvoiceType() As Long
    Get
      enmInvoiceType = mlngenmInvoiceType
    End Get
    Set(ByVal Value As Long)
      mlngenmInvoiceType = Value
    End Set
  End Property

  Property InvoiceMessage() As String
    Get
      InvoiceMessage = mstrInvoiceMessage
    End Get
    Set(ByVal Value As String)
      mstrInvoiceMessage = Value
    End Set
  End Property

  Property CreditedInvoiceNumber() As String
    Get
      CreditedInvoiceNumber = mstrCreditedInvoiceNumber
    End Get
    Set(ByVal Value As String)
      mstrCreditedInvoiceNumber = Value
    End Set
  End Property

  Property FKCompany() As Long
    Get
      FKCompany = mlngFKCompany
    End Get
    Set(ByVal Value As Long)
      mlngFKCompany = Value
    End Set
  End Property

  Property InvoicePrefix() As String
    Get
      InvoicePrefix = mstrInvoicePrefix
    End Get
    Set(ByVal Value As String)
      mstrInvoicePrefix = Value
    End Set
  End Property

  Property InvoiceSuffix() As String
    Get
      InvoiceSuffix = mstrInvoiceSuffix
    End Get
    Set(ByVal Value As String)
      mstrInvoiceSuffix = Value
    End Set
  End Property

  Property FKUserApproved() As Long
    Get
      FKUserApproved = mlngFKUserApproved
    End Get
    Set(ByVal Value As Long)
      mlngFKUserApproved = Value
    End Set
  End Property

  Property FKUserSent() As Long
    Get
      FKUserSent = mlngFKUserSent
    End Get
    Set(ByVal Value As Long)
      mlngFKUserSent = Value
    End Set
  End Property

  Property FKUserCancelled() As Long
    Get
      FKUserCancelled = mlngFKUserCancelled
    End Get
    Set(ByVal Value As Long)
      mlngFKUserCancelled = Value
    End Set
  End Property

  Property Approved() As Date
    Get
      Approved = mdtmApproved
    End Get
    Set(ByVal Value As Date)
      mdtmApproved = Value
    End Set
  End Property

  Property Sent() As Date
    Get
      Sent = mdtmSent
    End Get
    Set(ByVal Value As Date)
      mdtmSent = Value
    End Set
  End Property

  Property Paid() As Date
    Get
      Paid = mdtmPaid
    End Get
    Set(ByVal Value As Date)
      mdtmPaid = Value
    End Set
  End Property

  Property Cancelled() As Date
    Get
      Cancelled = mdtmCancelled
    End Get
    Set(ByVal Value As Date)
      mdtmCancelled = Value
    End Set
  End Property

  Property FKUserPaid() As Long
    Get
      FKUserPaid = mlngFKUserPaid
    End Get
    Set(ByVal Value As Long)
      mlngFKUserPaid = Value
    End Set
  End Property

  Property DateCreated() As Date
    Get
      DateCreated = mdtmDateCreated
    End Get
    Set(ByVal Value As Date)
      mdtmDateCreated = Value
    End Set
  End Property

  Property FKCustomer() As Long
    Get
      FKCustomer = mlngFKCustomer
    End Get
    Set(ByVal Value As Long)
      mlngFKCustomer = Value
    End Set
  End Property

  Property InvoiceAmended() As Boolean
    Get
      InvoiceAmended = mblnInvoiceAmended
    End Get
    Set(ByVal Value As Boolean)
      mblnInvoiceAmended = Value
    End Set
  End Property

  Property DraftType() As Long
    Get
      DraftType = mlngDraftType
    End Get
    Set(ByVal Value As Long)
      mlngDraftType = Value
    End Set
  End Property

  Property PayPeriod() As Long
    Get
      PayPeriod = mlngPayPeriod
    End Get
    Set(ByVal Value As Long)
      mlngPayPeriod = Value
    End Set
  End Property

  Property PayPeriodEnd() As Long
    Get
      PayPeriodEnd = mlngPayPeriodEnd
    End Get
    Set(ByVal Value As Long)
      mlngPayPeriodEnd = Value
    End Set
  End Property
End Class
