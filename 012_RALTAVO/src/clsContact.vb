' Holds one contact record as a plain set of fields: a numeric key and title reference, name,
' email, telephone and fax details with type, preferred and extension or mobile flags, a company
' address block, email and invoice wording, and a logo stream. Every property reads and writes its
' matching private field directly, with no validation, conversion or events. The object only
' carries data: clsContacts creates it blank in Add, and other code fills and reads it. The ADODB
' import supplies the Stream type used for the logo field.
Imports ADODB

Public Class clsContact

  Private Const mstr_MODULE_NAME As String = "clsContact"
  
#Region "Property Variables"
  ''' <summary>
  ''' Long is the 64-bit .NET type here; a new object starts this and the other Long fields at 0
  ''' until a caller sets them.
  ''' </summary>
  Private mlngPKContact As Long
  ''' <summary>
  ''' FKLUTitle and FKPriceList are plain numbers set by the caller; nothing here checks that they
  ''' refer to anything.
  ''' </summary>
  Private mlngFKLUTitle As Long
  ''' <summary>
  ''' String fields start as Nothing, not an empty string, so reading a property that was never set
  ''' returns Nothing, and the caller must allow for that before calling string methods on the
  ''' result.
  ''' </summary>
  Private mstrSurname As String
  Private mstrForename As String
  Private mstrEmail As String
  ''' <summary>
  ''' Type values are free strings and are not checked against any fixed list; nothing here keeps
  ''' the email, telephone and fax preferred flags exclusive, so all three may read True at once.
  ''' </summary>
  Private mstrEmailType As String
  ''' <summary>
  ''' Boolean fields start as False, so an unset preferred, mobile or bureau flag reads the same as
  ''' one that was deliberately cleared.
  ''' </summary>
  Private mblnEmailPreferred As Boolean
  Private mstrTelephoneNumber As String
  ''' <summary>
  ''' The mobile flags are stored separately from the type strings; no code here derives one from
  ''' the other or keeps them in step.
  ''' </summary>
  Private mblnTelephoneMobile As Boolean
  Private mstrTelephoneType As String
  Private mblnTelephonePreferred As Boolean
  ''' <summary>
  ''' Extensions are held as strings, so leading zeros and non-digit characters are kept exactly as
  ''' given.
  ''' </summary>
  Private mstrTelephoneExtension As String
  Private mstrFaxNumber As String
  Private mblnFaxMobile As Boolean
  Private mstrFaxType As String
  Private mblnFaxPreferred As Boolean
  Private mstrFaxExtension As String
  Private mblnBureau As Boolean
  Private mstrCompanyName As String
  ''' <summary>
  ''' Bank, company registration and VAT numbers are strings rather than numbers, so leading zeros
  ''' and spaces survive and no format check is made.
  ''' </summary>
  Private mstrBacsNo As String
  Private mstrAddress1 As String
  Private mstrAddress2 As String
  Private mstrAddress3 As String
  Private mstrAddress4 As String
  Private mstrPostcode As String
  Private mstrCountry As String
  ''' <summary>
  ''' LogoLocation and the Logo stream are independent; setting one does not load, clear or update
  ''' the other.
  ''' </summary>
  Private mstrLogoLocation As String
  Private mstrWebsite As String
  Private mstrWorkTimes As String
  Private mstrSignature As String
  Private mstrFooter As String
  ''' <summary>
  ''' The setter stores a reference to the caller's ADODB Stream object, so reading, closing or
  ''' repositioning that stream elsewhere changes what the Logo property returns.
  ''' </summary>
  Private mimgLogo As Stream
  Private mstrEmailSubject As String
  Private mstrEmailMessage As String
  Private mstrCompanyEmailSubject As String
  Private mstrCompanyEmailMessage As String
  Private mstrInvoicePrefix As String
  Private mstrInvoiceSuffix As String
  ''' <summary>
  ''' The seed is stored and returned unchanged; nothing here advances it or combines it with the
  ''' invoice prefix and suffix.
  ''' </summary>
  Private mlngInvoiceNumberSeed As Long
  Private mstrCompaniesHouseNumber As String
  Private mstrVATNo As String
  Private mstrInvoicePaymentMessage As String
  Private mstrInvoiceFooter As String
  Private mlngFKPriceList As Long
#End Region

''' <summary>
''' Every property follows this pattern: the Get assigns the field to the property name, which VB
''' returns as the result, and the Set copies vData straight into the field, so any value is
''' accepted, including Nothing or a negative key.
''' </summary>
Public Property PKContact() As Long
  Get
    PKContact = mlngPKContact
  End Get
  Set(ByVal vData As Long)
    mlngPKContact = vData
  End Set
End Property
Public Property FKLUTitle() As Long
  Get
    FKLUTitle = mlngFKLUTitle
  End Get
  Set(ByVal vData As Long)
    mlngFKLUTitle = vData
  End Set
End Property
Public Property Surname() As String
  Get
    Surname = mstrSurname
  End Get
  Set(ByVal vData As String)
    mstrSurname = vData
  End Set
End Property
Public Property Forename() As String
  Get
    Forename = mstrForename
  End Get
  Set(ByVal vData As String)
    mstrForename = vData
  End Set
End Property
Public Property Email() As String
  Get
    Email = mstrEmail
  End Get
  Set(ByVal vData As String)
    mstrEmail = vData
  End Set
End Property
Public Property EmailType() As String
  Get
    EmailType = mstrEmailType
  End Get
  Set(ByVal vData As String)
    mstrEmailType = vData
  End Set
End Property
Public Property EmailPreferred() As Boolean
  Get
    EmailPreferred = mblnEmailPreferred
  End Get
  Set(ByVal vData As Boolean)
    mblnEmailPreferred = vData
  End Set
End Property
Public Property TelephoneNumber() As String
  Get
    TelephoneNumber = mstrTelephoneNumber
  End Get
  Set(ByVal vData As String)
    mstrTelephoneNumber = vData
  End Set
End Property
Public Property TelephoneMobile() As Boolean
  Get
    TelephoneMobile = mblnTelephoneMobile
  End Get
  Set(ByVal vData As Boolean)
    mblnTelephoneMobile = vData
  End Set
End Property
Public Property TelephoneType() As String
  Get
    TelephoneType = mstrTelephoneType
  End Get
  Set(ByVal vData As String)
    mstrTelephoneType = vData
  End Set
End Property
Public Property TelephonePreferred() As Boolean
  Get
    TelephonePreferred = mblnTelephonePreferred
  End Get
  Set(ByVal vData As Boolean)
    mblnTelephonePreferred = vData
  End Set
End Property
Public Property TelephoneExtension() As String
  Get
    TelephoneExtension = mstrTelephoneExtension
  End Get
  Set(ByVal vData As String)
    mstrTelephoneExtension = vData
  End Set
End Property
Public Property FaxNumber() As String
  Get
    FaxNumber = mstrFaxNumber
  End Get
  Set(ByVal vData As String)
    mstrFaxNumber = vData
  End Set
End Property
Public Property FaxMobile() As Boolean
  Get
    FaxMobile = mblnFaxMobile
  End Get
  Set(ByVal vData As Boolean)
    mblnFaxMobile = vData
  End Set
End Property
Public Property FaxType() As String
  Get
    FaxType = mstrFaxType
  End Get
  Set(ByVal vData As String)
    mstrFaxType = vData
  End Set
End Property
Public Property FaxPreferred() As Boolean
  Get
    FaxPreferred = mblnFaxPreferred
  End Get
  Set(ByVal vData As Boolean)
    mblnFaxPreferred = vData
  End Set
End Property
Public Property FaxExtension() As String
  Get
    FaxExtension = mstrFaxExtension
  End Get
  Set(ByVal vData As String)
    mstrFaxExtension = vData
  End Set
End Property
Public Property Bureau() As Boolean
  Get
    Bureau = mblnBureau
  End Get
  Set(ByVal vData As Boolean)
    mblnBureau = vData
  End Set
End Property
Public Property CompanyName() As String
  Get
    CompanyName = mstrCompanyName
  End Get
  Set(ByVal vData As String)
    mstrCompanyName = vData
  End Set
End Property
Public Property BacsNo() As String
  Get
    BacsNo = mstrBacsNo
  End Get
  Set(ByVal vData As String)
    mstrBacsNo = vData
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
Public Property Postcode() As String
  Get
    Postcode = mstrPostcode
  End Get
  Set(ByVal vData As String)
    mstrPostcode = vData
  End Set
End Property
Public Property Country() As String
  Get
    Country = mstrCountry
  End Get
  Set(ByVal vData As String)
    mstrCountry = vData
  End Set
End Property
Public Property LogoLocation() As String
  Get
    LogoLocation = mstrLogoLocation
  End Get
  Set(ByVal vData As String)
    mstrLogoLocation = vData
  End Set
End Property
Public Property Website() As String
  Get
    Website = mstrWebsite
  End Get
  Set(ByVal vData As String)
    mstrWebsite = vData
  End Set
End Property
Public Property WorkTimes() As String
  Get
    WorkTimes = mstrWorkTimes
  End Get
  Set(ByVal vData As String)
    mstrWorkTimes = vData
  End Set
End Property
Public Property Signature() As String
  Get
    Signature = mstrSignature
  End Get
  Set(ByVal vData As String)
    mstrSignature = vData
  End Set
End Property
Public Property Footer() As String
  Get
    Footer = mstrFooter
  End Get
  Set(ByVal vData As String)
    mstrFooter = vData
  End Set
End Property
Public Property Logo() As Stream
  Get
    Logo = mimgLogo
  End Get
  Set(ByVal vData As Stream)
    mimgLogo = vData
  End Set
End Property
Public Property EmailSubject() As String
  Get
    EmailSubject = mstrEmailSubject
  End Get
  Set(ByVal vData As String)
    mstrEmailSubject = vData
  End Set
End Property
Public Property EmailMessage() As String
  Get
    EmailMessage = mstrEmailMessage
  End Get
  Set(ByVal vData As String)
    mstrEmailMessage = vData
  End Set
End Property
Public Property CompanyEmailSubject() As String
  Get
    CompanyEmailSubject = mstrCompanyEmailSubject
  End Get
  Set(ByVal vData As String)
    mstrCompanyEmailSubject = vData
  End Set
End Property
Public Property CompanyEmailMessage() As String
  Get
    CompanyEmailMessage = mstrCompanyEmailMessage
  End Get
  Set(ByVal vData As String)
    mstrCompanyEmailMessage = vData
  End Set
End Property
Public Property InvoicePrefix() As String
  Get
    InvoicePrefix = mstrInvoicePrefix
  End Get
  Set(ByVal vData As String)
    mstrInvoicePrefix = vData
  End Set
End Property
Public Property InvoiceSuffix() As String
  Get
    InvoiceSuffix = mstrInvoiceSuffix
  End Get
  Set(ByVal vData As String)
    mstrInvoiceSuffix = vData
  End Set
End Property
Public Property InvoiceNumberSeed() As Long
  Get
    InvoiceNumberSeed = mlngInvoiceNumberSeed
  End Get
  Set(ByVal vData As Long)
    mlngInvoiceNumberSeed = vData
  End Set
End Property
Public Property CompaniesHouseNumber() As String
  Get
    CompaniesHouseNumber = mstrCompaniesHouseNumber
  End Get
  Set(ByVal vData As String)
    mstrCompaniesHouseNumber = vData
  End Set
End Property
Public Property VATNo() As String
  Get
    VATNo = mstrVATNo
  End Get
  Set(ByVal vData As String)
    mstrVATNo = vData
  End Set
End Property
Public Property InvoicePaymentMessage() As String
  Get
    InvoicePaymentMessage = mstrInvoicePaymentMessage
  End Get
  Set(ByVal vData As String)
    mstrInvoicePaymentMessage = vData
  End Set
End Property
Public Property InvoiceFooter() As String
  Get
    InvoiceFooter = mstrInvoiceFooter
  End Get
  Set(ByVal vData As String)
    mstrInvoiceFooter = vData
  End Set
End Property
Public Property FKPriceList() As Long
  Get
    FKPriceList = mlngFKPriceList
  End Get
  Set(ByVal vData As Long)
    mlngFKPriceList = vData
  End Set
End Property
End Class
