''' <summary>
''' Holds one customer record as plain read/write properties with no methods; each getter returns
''' its private field and each setter stores the value unchecked.
''' </summary>
<Runtime.InteropServices.ProgId("clsCustomer_NET.clsCustomer")> _
Public Class clsCustomer

	Private Const mstr_MODULE_NAME As String = "clsCustomer"

	''' <summary>
	''' Unlike the Long keys in clsContact, this and mlngFKCompany are 32-bit Integers despite the
	''' lng prefix, so they range from -2,147,483,648 to 2,147,483,647, and assigning a larger Long
	''' raises an overflow error.
	''' </summary>
	Private mlngPKCustomer As Integer
	''' <summary>
	''' Code and name are separate strings; nothing here ties one to the other or enforces
	''' uniqueness, and both read Nothing until set.
	''' </summary>
	Private mstrCustomerCode As String
	Private mstrCustomerName As String
	Private mstrAddress1 As String
	Private mstrAddress2 As String
	Private mstrAddress3 As String
    ''' <summary>
    ''' Address lines and PostCode are independent strings with no required order or format.
    ''' </summary>
    Private mstrAddress4 As String
    Private mstrPostCode As String
	''' <summary>
	''' Kept as a String, so an order reference with letters or leading zeros is stored as given.
	''' </summary>
	Private mstrPurchaseOrderNumber As String
    Private mstrSpecialTerms As String
    Private mlngFKCompany As Integer

    Public Property PKCustomer() As Integer
        Get
            PKCustomer = mlngPKCustomer
        End Get
        Set(ByVal vlngNewValue As Integer)
            mlngPKCustomer = vlngNewValue
        End Set
    End Property
    Public Property CustomerCode() As String
        Get
            CustomerCode = mstrCustomerCode
        End Get
        Set(ByVal vstrNewValue As String)
            mstrCustomerCode = vstrNewValue
        End Set
    End Property
    Public Property CustomerName() As String
        Get
            CustomerName = mstrCustomerName
        End Get
        Set(ByVal vstrNewValue As String)
            mstrCustomerName = vstrNewValue
        End Set
    End Property
    Public Property Address1() As String
        Get
            Address1 = mstrAddress1
        End Get
        Set(ByVal vstrNewValue As String)
            mstrAddress1 = vstrNewValue
        End Set
    End Property
    Public Property Address2() As String
        Get
            Address2 = mstrAddress2
        End Get
        Set(ByVal vstrNewValue As String)
            mstrAddress2 = vstrNewValue
        End Set
    End Property
    Public Property Address3() As String
        Get
            Address3 = mstrAddress3
        End Get
        Set(ByVal vstrNewValue As String)
            mstrAddress3 = vstrNewValue
        End Set
    End Property
    Public Property Address4() As String
        Get
            Address4 = mstrAddress4
        End Get
        Set(ByVal vstrNewValue As String)
            mstrAddress4 = vstrNewValue
        End Set
    End Property
    Public Property PostCode() As String
        Get
            PostCode = mstrPostCode
        End Get
        Set(ByVal vstrNewValue As String)
            mstrPostCode = vstrNewValue
        End Set
    End Property
    Public Property PurchaseOrderNumber() As String
        Get
            PurchaseOrderNumber = mstrPurchaseOrderNumber
        End Get
        Set(ByVal vstrNewValue As String)
            mstrPurchaseOrderNumber = vstrNewValue
        End Set
    End Property
    Public Property SpecialTerms() As String
        Get
            SpecialTerms = mstrSpecialTerms
        End Get
        Set(ByVal vstrNewValue As String)
            mstrSpecialTerms = vstrNewValue
        End Set
    End Property
    ''' <summary>
    ''' Shares the 32-bit range of PKCustomer; 0 is both its default and a settable value, so it
    ''' cannot by itself tell an unset link from one set to 0.
    ''' </summary>
    Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal vlngNewValue As Integer)
            mlngFKCompany = vlngNewValue
        End Set
    End Property
End Class
