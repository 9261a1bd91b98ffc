''' <summary>
''' Holds one customer: an integer key, a code and name, four address lines and a postcode, a
''' purchase order number, special terms and a company key. Each property stores and returns its
''' private field with no checks, so any value is accepted, including Nothing.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCustomer_NET.clsCustomer")> Public Class clsCustomer

  Private Const mstr_MODULE_NAME As String = "clsCustomer"
  
#Region "Property Variables"
  ''' <summary>
  ''' Integer is 32-bit here, while the key fields of clsContact are 64-bit Long, so a value above
  ''' 2147483647 cannot be stored.
  ''' </summary>
  Private mlngPKCustomer As Integer
  ''' <summary>
  ''' CustomerCode is kept as a string, so leading zeros and letters survive; nothing here enforces
  ''' that codes are unique.
  ''' </summary>
  Private mstrCustomerCode As String
  Private mstrCustomerName As String
  Private mstrAddress1 As String
  Private mstrAddress2 As String
  Private mstrAddress3 As String
  Private mstrAddress4 As String
  Private mstrPostCode As String
  Private mstrPurchaseOrderNumber As String
  Private mstrSpecialTerms As String
  ''' <summary>
  ''' FKCompany is a plain number; nothing here checks that it refers to anything, and a new object
  ''' starts it at 0.
  ''' </summary>
  Private mlngFKCompany As Integer
#End Region

Public Property PKCustomer() As Integer
  Get
    PKCustomer = mlngPKCustomer
  End Get
  Set(ByVal vData As Integer)
    mlngPKCustomer = vData
  End Set
End Property
Public Property CustomerCode() As String
  Get
    CustomerCode = mstrCustomerCode
  End Get
  Set(ByVal vData As String)
    mstrCustomerCode = vData
  End Set
End Property
Public Property CustomerName() As String
  Get
    CustomerName = mstrCustomerName
  End Get
  Set(ByVal vData As String)
    mstrCustomerName = vData
  End Set
End Property
Public Property Address1() As String
  Get
    Address1 = mstrAddress1
  End Get
  Set(ByVal vData As String)
    mstrAddress1 = vData
  End Set
End Property
Public Property Address2() As String
  Get
    Address2 = mstrAddress2
  End Get
  Set(ByVal vData As String)
    mstrAddress2 = vData
  End Set
End Property
Public Property Address3() As String
  Get
    Address3 = mstrAddress3
  End Get
  Set(ByVal vData As String)
    mstrAddress3 = vData
  End Set
End Property
Public Property Address4() As String
  Get
    Address4 = mstrAddress4
  End Get
  Set(ByVal vData As String)
    mstrAddress4 = vData
  End Set
End Property
Public Property PostCode() As String
  Get
    PostCode = mstrPostCode
  End Get
  Set(ByVal vData As String)
    mstrPostCode = vData
  End Set
End Property
Public Property PurchaseOrderNumber() As String
  Get
    PurchaseOrderNumber = mstrPurchaseOrderNumber
  End Get
  Set(ByVal vData As String)
    mstrPurchaseOrderNumber = vData
  End Set
End Property
Public Property SpecialTerms() As String
  Get
    SpecialTerms = mstrSpecialTerms
  End Get
  Set(ByVal vData As String)
    mstrSpecialTerms = vData
  End Set
End Property
Public Property FKCompany() As Integer
  Get
    FKCompany = mlngFKCompany
  End Get
  Set(ByVal vData As Integer)
    mlngFKCompany = vData
  End Set
End Property

End Class
