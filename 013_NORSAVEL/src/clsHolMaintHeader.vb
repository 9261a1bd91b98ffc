''' <summary>
''' Holds a set of header values as plain properties: company, department, division and location
''' names, DailyHourly, PayFrequency, EntitlementEntered, MaxCF and the CFAllowed flag. Each
''' property reads and writes only its own private field, with no validation or conversion.
''' </summary>
Friend Class clsHolMaintHeader

    Private mstrCompanyName         As String
    Private mstrDepartment          As String
    Private mstrDivision            As String
    Private mstrLocation            As String
    ''' <summary>
    ''' Kept as free text; the class does not restrict its values.
    ''' </summary>
    Private mstrDailyHourly         As String
    Private mstrPayFrequency        As String
    Private mstrEntitlementEntered  As String
    ''' <summary>
    ''' Stored as text, not a number, so any parsing is left to callers.
    ''' </summary>
    Private mstrMaxCF               As String
    ''' <summary>
    ''' Independent of MaxCF; setting one never changes the other.
    ''' </summary>
    Private mblnCFAllowed           As Boolean
    
    Public Property CompanyName() As String
        Get
            CompanyName = mstrCompanyName
        End Get
        Set(iValue As String)
            mstrCompanyName = iValue
        End Set
    End Property

    Public Property Department() As String
        Get
            Department = mstrDepartment
        End Get
        Set(iValue As String)
            mstrDepartment = iValue
        End Set
    End Property

    Public Property Division() As String
        Get
            Division = mstrDivision
        End Get
        Set(iValue As String)
            mstrDivision = iValue
        End Set
    End Property

    Public Property Location() As String
        Get
            Location = mstrLocation
        End Get
        Set(iValue As String)
            mstrLocation = iValue
        End Set
    End Property

    Public Property DailyHourly() As String
        Get
            DailyHourly = mstrDailyHourly
        End Get
        Set(iValue As String)
            mstrDailyHourly = iValue
        End Set
    End Property

    Public Property PayFrequency() As String
        Get
            PayFrequency = mstrPayFrequency
        End Get
        Set(iValue As String)
            mstrPayFrequency = iValue
        End Set
    End Property

    Public Property EntitlementEntered() As String
        Get
            EntitlementEntered = mstrEntitlementEntered
        End Get
        Set(iValue As String)
            mstrEntitlementEntered = iValue
        End Set
    End Property

    Public Property MaxCF() As String
        Get
            MaxCF = mstrMaxCF
        End Get
        Set(iValue As String)
            mstrMaxCF = iValue
        End Set
    End Property

    Public Property CFAllowed() As Boolean
        Get
            CFAllowed = mblnCFAllowed
        End Get
        Set(iValue As Boolean)
            mblnCFAllowed = iValue
        End Set
    End Property

End Class
