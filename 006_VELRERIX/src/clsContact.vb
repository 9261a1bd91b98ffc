''' <summary>
''' Holds one contact's details as a plain set of read/write properties, with no methods or
''' behaviour of its own. Each getter returns its private backing field and each setter stores the
''' given value as passed, with no validation, trimming or change notification, so whatever a caller
''' sets is exactly what later reads return. Until set, Long fields read 0, Boolean fields False,
''' and String and ADODB.Stream fields Nothing, so callers reading strings should allow for Nothing
''' as well as an empty string. No property depends on another, so they can be set in any order.
''' </summary>
Public Class clsContact
    
    Private Const mstr_MODULE_NAME As String = "clsContact"
    
    ''' <summary>
    ''' Long in VB.NET is 64-bit, so this and the other Long fields accept values up to
    ''' 9,223,372,036,854,775,807; clsCustomer keeps PKCustomer and FKCompany as 32-bit Integer, so
    ''' a value above 2,147,483,647 copied from here into either raises an overflow error.
    ''' </summary>
    Private mlngPKContact As Long
    ''' <summary>
    ''' Held as a bare number: nothing here resolves it to text or checks it against a list, and an
    ''' unset value reads 0.
    ''' </summary>
    Private mlngFKLUTitle As Long
    Private mstrSurname As String
    Private mstrForename As String
    ''' <summary>
    ''' Address, type text and preferred flag are stored independently, so setting the address
    ''' leaves the other two untouched and the flag can be True while the address is still Nothing.
    ''' </summary>
    Private mstrEmail As String
    Private mstrEmailType As String
    ''' <summary>
    ''' EmailPreferred, TelephonePreferred and FaxPreferred are three independent Booleans; nothing
    ''' makes them exclusive, so two or all three can be True at once, or none, and a caller needing
    ''' one channel must choose for itself.
    ''' </summary>
    Private mblnEmailPreferred As Boolean
    ''' <summary>
    ''' The telephone group matches the fax group field for field: number, mobile flag, type,
    ''' preferred flag and extension.
    ''' </summary>
    Private mstrTelephoneNumber As String
    Private mblnTelephoneMobile As Boolean
    Private mstrTelephoneType As String
    Private mblnTelephonePreferred As Boolean
    ''' <summary>
    ''' The extension is its own string and is never appended to the number here, so the number
    ''' reads the same whether or not an extension is set.
    ''' </summary>
    Private mstrTelephoneExtension As String
    Private mstrFaxNumber As String
    Private mblnFaxMobile As Boolean
    Private mstrFaxType As String
    Private mblnFaxPreferred As Boolean
    Private mstrFaxExtension As String
    ''' <summary>
    ''' A plain flag, False by default; no other field changes when it is set.
    ''' </summary>
    Private mblnBureau As Boolean
    Private mstrCompanyName As String
    ''' <summary>
    ''' Kept as a String, so leading zeros and spacing survive exactly as given.
    ''' </summary>
    Private mstrBacsNo As String
    ''' <summary>
    ''' Four free-form address lines, then postcode and country; none is required, and Address2 can
    ''' hold text while Address1 is Nothing.
    ''' </summary>
    Private mstrAddress1 As String
    Private mstrAddress2 As String
    Private mstrAddress3 As String
    Private mstrAddress4 As String
    Private mstrPostcode As String
    Private mstrCountry As String
    ''' <summary>
    ''' The location text and the stream in mimgLogo are separate: setting one never loads, clears
    ''' or updates the other, so they can describe different images.
    ''' </summary>
    Private mstrLogoLocation As String
    Private mstrWebsite As String
    Private mstrWorkTimes As String
    Private mstrSignature As String
    Private mstrFooter As String
    ''' <summary>
    ''' Holds an object reference, not a copy, so reading or seeking the stream moves its Position
    ''' for every holder of the same object.
    ''' </summary>
    Private mimgLogo As ADODB.Stream
    ''' <summary>
    ''' Two subject/message pairs are kept, one plain and one prefixed Company; nothing here picks
    ''' between them or fills one from the other.
    ''' </summary>
    Private mstrEmailSubject As String
    Private mstrEmailMessage As String
    Private mstrCompanyEmailSubject As String
    Private mstrCompanyEmailMessage As String
    ''' <summary>
    ''' Prefix and suffix are strings kept exactly as given, including empty or Nothing, and this
    ''' class never joins them to the seed.
    ''' </summary>
    Private mstrInvoicePrefix As String
    Private mstrInvoiceSuffix As String
    Private mlngInvoiceNumberSeed As Long
    ''' <summary>
    ''' Both numbers are Strings, so letters, spaces and leading zeros are preserved as entered.
    ''' </summary>
    Private mstrCompaniesHouseNumber As String
    Private mstrVATNo As String
    Private mstrInvoicePaymentMessage As String
    Private mstrInvoiceFooter As String
    ''' <summary>
    ''' As with PKContact, 0 is both the default and a value a caller can set, so 0 alone cannot
    ''' show whether this was ever assigned.
    ''' </summary>
    Private mlngFKPriceList As Long
    ''' <summary>
    ''' The invoice logo pair works like the main logo pair: location text and stream are
    ''' independent of each other and of LogoLocation and mimgLogo.
    ''' </summary>
    Private mstrInvoiceLogoLocation As String
    Private mimgInvoiceLogo As ADODB.Stream
    
    ''' <summary>
    ''' Assigning to the property's own name inside Get sets the value handed back at End Get, as
    ''' Return would; every property below follows this pattern.
    ''' </summary>
    Public Property PKContact() As Long
        
        Get
            
            PKContact = mlngPKContact
            
        End Get
        
        Set(ByVal vlngNewValue As Long)
            
            mlngPKContact = vlngNewValue
            
        End Set
        
    End Property
    
    Public Property FKLUTitle() As Long
        
        Get
            
            FKLUTitle = mlngFKLUTitle
            
        End Get
        
        Set(ByVal vlngNewValue As Long)
            
            mlngFKLUTitle = vlngNewValue
            
        End Set
        
    End Property
    
    ''' <summary>
    ''' Surname and Forename are separate and never combined here; an unset one reads Nothing.
    ''' </summary>
    Public Property Surname() As String
        
        Get
            
            Surname = mstrSurname
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrSurname = vstrNewValue
            
        End Set
        
    End Property
    
    Public Property Forename() As String
        
        Get
            
            Forename = mstrForename
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrForename = vstrNewValue
            
        End Set
        
    End Property

    Public Property Email() As String
        
        Get
            
            Email = mstrEmail
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrEmail = vstrNewValue
            
        End Set
        
    End Property
    
    Public Property EmailType() As String
        
        Get
            
            EmailType = mstrEmailType
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrEmailType = vstrNewValue
            
        End Set
        
    End Property
    
    Public Property EmailPreferred() As Boolean
        
        Get
            
            EmailPreferred = mblnEmailPreferred
            
        End Get
        
        Set(ByVal vblnNewValue As Boolean)
            
            mblnEmailPreferred = vblnNewValue
            
        End Set
        
    End Property

    ''' <summary>
    ''' A String, so any formatting, spaces or a leading plus sign or zero are kept; no digits are
    ''' checked.
    ''' </summary>
    Public Property TelephoneNumber() As String
        
        Get
            
            TelephoneNumber = mstrTelephoneNumber
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrTelephoneNumber = vstrNewValue
            
        End Set
        
    End Property
    
    ''' <summary>
    ''' The mobile flag and the number are stored apart, so the flag is not derived from the
    ''' number's digits.
    ''' </summary>
    Public Property TelephoneMobile() As Boolean
        
        Get
            
            TelephoneMobile = mblnTelephoneMobile
            
        End Get
        
        Set(ByVal vblnNewValue As Boolean)
            
            mblnTelephoneMobile = vblnNewValue
            
        End Set
        
    End Property

    Public Property TelephoneType() As String
        
        Get
            
            TelephoneType = mstrTelephoneType
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrTelephoneType = vstrNewValue
            
        End Set
        
    End Property
    
    Public Property TelephonePreferred() As Boolean
        
        Get
            
            TelephonePreferred = mblnTelephonePreferred
            
        End Get
        
        Set(ByVal vblnNewValue As Boolean)
            
            mblnTelephonePreferred = vblnNewValue
            
        End Set
        
    End Property

    Public Property TelephoneExtension() As String
        
        Get
            
            TelephoneExtension = mstrTelephoneExtension
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrTelephoneExtension = vstrNewValue
            
        End Set
        
    End Property

    Public Property FaxNumber() As String
        
        Get
            
            FaxNumber = mstrFaxNumber
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrFaxNumber = vstrNewValue
            
        End Set
        
    End Property

    Public Property FaxMobile() As Boolean
        
        Get
            
            FaxMobile = mblnFaxMobile
            
        End Get
        
        Set(ByVal vblnNewValue As Boolean)
            
            mblnFaxMobile = vblnNewValue
            
        End Set
        
    End Property

    Public Property FaxType() As String
        
        Get
            
            FaxType = mstrFaxType
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrFaxType = vstrNewValue
            
        End Set
        
    End Property
    
    Public Property FaxPreferred() As Boolean
        
        Get
            
            FaxPreferred = mblnFaxPreferred
            
        End Get
        
        Set(ByVal vblnNewValue As Boolean)
            
            mblnFaxPreferred = vblnNewValue
            
        End Set
        
    End Property

    Public Property FaxExtension() As String
        
        Get
            
            FaxExtension = mstrFaxExtension
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrFaxExtension = vstrNewValue
            
        End Set
        
    End Property

    Public Property Bureau() As Boolean
        
        Get
            
            Bureau = mblnBureau
            
        End Get
        
        Set(ByVal vblnNewValue As Boolean)
            
            mblnBureau = vblnNewValue
            
        End Set
        
    End Property
    
    ''' <summary>
    ''' Kept independently of Bureau; the flag neither requires nor clears a company name.
    ''' </summary>
    Public Property CompanyName() As String
        
        Get
            
            CompanyName = mstrCompanyName
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrCompanyName = vstrNewValue
            
        End Set
        
    End Property
    
    Public Property BacsNo() As String
        
        Get
            
            BacsNo = mstrBacsNo
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrBacsNo = vstrNewValue
            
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
    
    Public Property Postcode() As String
        
        Get
            
            Postcode = mstrPostcode
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrPostcode = vstrNewValue
            
        End Set
        
    End Property

    ''' <summary>
    ''' Free text; no code list or normalisation is applied.
    ''' </summary>
    Public Property Country() As String
        
        Get
            
            Country = mstrCountry
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrCountry = vstrNewValue
            
        End Set
        
    End Property

    Public Property LogoLocation() As String
        
        Get
            
            LogoLocation = mstrLogoLocation
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrLogoLocation = vstrNewValue
            
        End Set
        
    End Property

    Public Property Website() As String
        
        Get
            
            Website = mstrWebsite
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrWebsite = vstrNewValue
            
        End Set
        
    End Property

    Public Property WorkTimes() As String
        
        Get
            
            WorkTimes = mstrWorkTimes
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrWorkTimes = vstrNewValue
            
        End Set
        
    End Property

    Public Property Signature() As String
        
        Get
            
            Signature = mstrSignature
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrSignature = vstrNewValue
            
        End Set
        
    End Property

    ''' <summary>
    ''' Signature and Footer are independent strings; setting one leaves the other as it was.
    ''' </summary>
    Public Property Footer() As String
        
        Get
            
            Footer = mstrFooter
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrFooter = vstrNewValue
            
        End Set
        
    End Property
    
    ''' <summary>
    ''' Plain assignment copies the reference, so after the setter runs the caller and this object
    ''' share one stream, and assigning Nothing drops only this object's reference without closing
    ''' the stream.
    ''' </summary>
    Public Property Logo() As ADODB.Stream
        
        Get
            
            Logo = mimgLogo
            
        End Get
        
        Set(ByVal vimgNewValue As ADODB.Stream)
            
            mimgLogo = vimgNewValue
            
        End Set
        
    End Property

    Public Property EmailSubject() As String
        
        Get
            
            EmailSubject = mstrEmailSubject
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrEmailSubject = vstrNewValue
            
        End Set
        
    End Property

    Public Property EmailMessage() As String
        
        Get
            
            EmailMessage = mstrEmailMessage
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrEmailMessage = vstrNewValue
            
        End Set
        
    End Property
    
    Public Property CompanyEmailSubject() As String
        
        Get
            
            CompanyEmailSubject = mstrCompanyEmailSubject
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrCompanyEmailSubject = vstrNewValue
            
        End Set
        
    End Property

    Public Property CompanyEmailMessage() As String
        
        Get
            
            CompanyEmailMessage = mstrCompanyEmailMessage
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrCompanyEmailMessage = vstrNewValue
            
        End Set
        
    End Property
    
    Public Property InvoicePrefix() As String
        
        Get
            
            InvoicePrefix = mstrInvoicePrefix
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrInvoicePrefix = vstrNewValue
            
        End Set
        
    End Property
    
    Public Property InvoiceSuffix() As String
        
        Get
            
            InvoiceSuffix = mstrInvoiceSuffix
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrInvoiceSuffix = vstrNewValue
            
        End Set
        
    End Property
    
    ''' <summary>
    ''' Returns whatever was last set; reading it any number of times gives the same value, since
    ''' nothing here advances it.
    ''' </summary>
    Public Property InvoiceNumberSeed() As Long
        
        Get
            
            InvoiceNumberSeed = mlngInvoiceNumberSeed
            
        End Get
        
        Set(ByVal vlngNewValue As Long)
            
            mlngInvoiceNumberSeed = vlngNewValue
            
        End Set
        
    End Property

    Public Property CompaniesHouseNumber() As String
        
        Get
            
            CompaniesHouseNumber = mstrCompaniesHouseNumber
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrCompaniesHouseNumber = vstrNewValue
            
        End Set
        
    End Property

    Public Property VATNo() As String
        
        Get
            
            VATNo = mstrVATNo
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrVATNo = vstrNewValue
            
        End Set
        
    End Property

    Public Property InvoicePaymentMessage() As String
        
        Get
            
            InvoicePaymentMessage = mstrInvoicePaymentMessage
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrInvoicePaymentMessage = vstrNewValue
            
        End Set
        
    End Property

    ''' <summary>
    ''' Separate from Footer; setting either one leaves the other as it was.
    ''' </summary>
    Public Property InvoiceFooter() As String
        
        Get
            
            InvoiceFooter = mstrInvoiceFooter
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrInvoiceFooter = vstrNewValue
            
        End Set
        
    End Property
    
    ''' <summary>
    ''' Stored and returned unchanged; no price list is looked up or loaded when it is set.
    ''' </summary>
    Public Property FKPriceList() As Long
        
        Get
            
            FKPriceList = mlngFKPriceList
            
        End Get
        
        Set(ByVal vlngNewValue As Long)
            
            mlngFKPriceList = vlngNewValue
            
        End Set
        
    End Property

    Public Property InvoiceLogoLocation() As String
        
        Get
            
            InvoiceLogoLocation = mstrInvoiceLogoLocation
            
        End Get
        
        Set(ByVal vstrNewValue As String)
            
            mstrInvoiceLogoLocation = vstrNewValue
            
        End Set
        
    End Property
    
    ''' <summary>
    ''' Shares the caller's stream exactly as Logo does, yet is a separate field, so setting
    ''' InvoiceLogo leaves Logo unchanged and vice versa.
    ''' </summary>
    Public Property InvoiceLogo() As ADODB.Stream
        
        Get
            
            InvoiceLogo = mimgInvoiceLogo
            
        End Get
        
        Set(ByVal vimgNewValue As ADODB.Stream)
            
            mimgInvoiceLogo = vimgNewValue
            
        End Set
        
    End Property

End Class
