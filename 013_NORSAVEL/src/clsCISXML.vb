''' <summary>
''' Holds one record's personal, address, business-type and identifier values as plain read/write
''' properties, with no behaviour beyond the accessors. Most setters store the value unchanged and
''' their getters return it as stored. Title and DOB are the exceptions: Title is normalised when
''' written, and DOB is reformatted when read. clsCISXMLs creates and keeps instances of this class
''' by key or position, and callers fill one in by setting properties and later read them back.
''' </summary>
Friend Class clsCISXML
    Private Const mstr_MODULE_NAME As String = "clsCISXML"

    ''' <summary>
    ''' String fields hold Nothing until their setter runs; Title and DOB are the only ones whose
    ''' value read back can differ from what the caller passed in.
    ''' </summary>
    Private mstrTitle As String
    Private mstrForename1 As String
    Private mstrForename2 As String
    Private mstrSurname As String
    Private mstrDOB As String
    Private mstrSex As String
    Private mstrNINO As String
    ''' <summary>
    ''' Integer key; reads 0 until set.
    ''' </summary>
    Private mlngPKEmployee As Integer
    Private mstrSubcontractorAddressLine1 As String
    Private mstrSubcontractorAddressLine2 As String
    Private mstrSubcontractorAddressLine3 As String
    Private mstrSubcontractorAddressLine4 As String
    Private mstrSubcontractorPostcode As String
    Private mstrSubcontractorCountry As String
    ''' <summary>
    ''' The UTR values are held as Double, so an unset one reads 0 and any leading zeros in the
    ''' source text cannot be kept.
    ''' </summary>
    Private mdblContractorUTR As Double
    Private mstrAccountOfficeRef As String
    ''' <summary>
    ''' Enum-typed fields hold the underlying value 0 until their setter runs.
    ''' </summary>
    Private mlngActionIndictator As qgAction
    Private mlngBusinessType As qgBusinessType
    Private mstrTradingName As String
    Private mstrWorksNo As String
    Private mstrCompanyReg As String
    Private mdblPartnershipUTR As Double
    Private mstrPartnerName As String
    Private mstrContactNumber As String
    Private mdblSubContractorUTR As Double

    Public Property SubContractorUTR() As Double
        Get
            SubContractorUTR = mdblSubContractorUTR
        End Get
        Set(ByVal Value As Double)
            mdblSubContractorUTR = Value
        End Set
    End Property
    Public Property ContactNumber() As String
        Get
            ContactNumber = mstrContactNumber
        End Get
        Set(ByVal Value As String)
            mstrContactNumber = Value
        End Set
    End Property
    Public Property PartnerName() As String
        Get
            PartnerName = mstrPartnerName
        End Get
        Set(ByVal Value As String)
            mstrPartnerName = Value
        End Set
    End Property
    Public Property PartnershipUTR() As Double
        Get
            PartnershipUTR = mdblPartnershipUTR
        End Get
        Set(ByVal Value As Double)
            mdblPartnershipUTR = Value
        End Set
    End Property

    Public Property CompanyReg() As String
        Get
            CompanyReg = mstrCompanyReg
        End Get
        Set(ByVal Value As String)
            mstrCompanyReg = Value
        End Set
    End Property

    Public Property WorksNo() As String
        Get
            WorksNo = mstrWorksNo
        End Get
        Set(ByVal Value As String)
            mstrWorksNo = Value
        End Set
    End Property

    Public Property TradingName() As String
        Get
            TradingName = mstrTradingName
        End Get
        Set(ByVal Value As String)
            mstrTradingName = Value
        End Set
    End Property

    Public Property BusinessType() As qgBusinessType
        Get
            BusinessType = mlngBusinessType
        End Get
        Set(ByVal Value As qgBusinessType)
            mlngBusinessType = Value
        End Set
    End Property

    Public Property ActionIndictator() As qgAction
        Get
            ActionIndictator = mlngActionIndictator
        End Get
        Set(ByVal Value As qgAction)
            mlngActionIndictator = Value
        End Set
    End Property
    Public Property AccountOfficeRef() As String
        Get
            AccountOfficeRef = mstrAccountOfficeRef
        End Get
        Set(ByVal Value As String)
            mstrAccountOfficeRef = Value
        End Set
    End Property
    Public Property ContractorUTR() As Double
        Get
            ContractorUTR = mdblContractorUTR
        End Get
        Set(ByVal Value As Double)
            mdblContractorUTR = Value
        End Set
    End Property
    Public Property SubcontractorPostcode() As String
        Get
            SubcontractorPostcode = mstrSubcontractorPostcode
        End Get
        Set(ByVal Value As String)
            mstrSubcontractorPostcode = Value
        End Set
    End Property
    Public Property SubcontractorCountry() As String
        Get
            SubcontractorCountry = mstrSubcontractorCountry
        End Get
        Set(ByVal Value As String)
            mstrSubcontractorCountry = Value
        End Set
    End Property
    Public Property SubcontractorAddressLine4() As String
        Get
            SubcontractorAddressLine4 = mstrSubcontractorAddressLine4
        End Get
        Set(ByVal Value As String)
            mstrSubcontractorAddressLine4 = Value
        End Set
    End Property
    Public Property SubcontractorAddressLine3() As String
        Get
            SubcontractorAddressLine3 = mstrSubcontractorAddressLine3
        End Get
        Set(ByVal Value As String)
            mstrSubcontractorAddressLine3 = Value
        End Set
    End Property
    Public Property SubcontractorAddressLine2() As String
        Get
            SubcontractorAddressLine2 = mstrSubcontractorAddressLine2
        End Get
        Set(ByVal Value As String)
            mstrSubcontractorAddressLine2 = Value
        End Set
    End Property
    Public Property SubcontractorAddressLine1() As String
        Get
            SubcontractorAddressLine1 = mstrSubcontractorAddressLine1
        End Get
        Set(ByVal Value As String)
            mstrSubcontractorAddressLine1 = Value
        End Set
    End Property
    Public Property PKEmployee() As Integer
        Get
            PKEmployee = mlngPKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngPKEmployee = Value
        End Set
    End Property

    Public Property Title() As String
        Get
            Title = mstrTitle
        End Get
        Set(ByVal Value As String)
            ' The literal "(None)" is mapped to an empty string rather than stored, so the getter
            ' then returns "" instead of the placeholder.
            If Value = "(None)" Then
                mstrTitle = ""
            Else
                ' Dots become spaces, outer spaces are trimmed and the result is cut to at most 4
                ' characters; e.g. "Mrs." becomes "Mrs " then "Mrs", "Prof." becomes "Prof", and
                ' inner spaces survive, so "Dr.Med" becomes "Dr M".
                Value = Left$(Trim(Replace(Value, ".", " ")), 4)
                mstrTitle = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Forename1, Forename2 and Surname are stored exactly as given, with no trimming or
    ''' shortening, unlike Title.
    ''' </summary>
    Public Property Forename1() As String
        Get
            Forename1 = mstrForename1
        End Get
        Set(ByVal Value As String)
            mstrForename1 = Value
        End Set
    End Property

    Public Property Forename2() As String
        Get
            Forename2 = mstrForename2
        End Get
        Set(ByVal Value As String)
            mstrForename2 = Value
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

    Public Property DOB() As String
        Get
            ' The getter does not return the raw stored text; it passes it through FormatString
            ' with the pattern "yyyy-mm-dd", so what is read back is shaped by that call,
            ' including when the stored value is empty.
            DOB = FormatString(mstrDOB, "yyyy-mm-dd")
        End Get
        Set(ByVal Value As String)
            ' Comparing the String with a Date literal makes VB convert the string to a Date for
            ' the test, so text that cannot be read as a date fails here instead of being stored;
            ' a value equal to 1/1/1800 is stored as an empty string.
            If Value = #1/1/1800# Then
                Value = ""
            End If
            mstrDOB = Value
        End Set
    End Property

    Public Property Sex() As String
        Get
            Sex = mstrSex
        End Get
        Set(ByVal Value As String)
            mstrSex = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored exactly as passed, with no format or case change.
    ''' </summary>
    Public Property NINO() As String
        Get
            NINO = mstrNINO
        End Get
        Set(ByVal Value As String)
            mstrNINO = Value
        End Set
    End Property

End Class
