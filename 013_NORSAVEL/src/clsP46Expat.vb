''' <summary>
''' Carries one expat record's personal, address, employment and tax details in private fields
''' behind read/write properties, and has no other methods. Most setters store the value unchanged
''' and most getters return it as stored, so the object only moves data from whatever fills it to
''' whatever reads it. Title and DOB are the exceptions. Title cleans its text on the way in. DOB
''' turns a sentinel date into an empty value on the way in, and passes the stored text through
''' FormatString on every read. Instances are created or taken in by clsP46Expats, through its Add
''' or Append method.
''' </summary>
Friend Class clsP46Expat

    Private Const mstr_MODULE_NAME As String = "clsP46ExPat"

    Private mstrTitle As String
    Private mstrForename1 As String
    Private mstrForename2 As String
    Private mstrSurname As String
    Private mstrDOB As String
    Private mstrSex As String
    Private mstrNINO As String
    Private mstrStatement As String
    ''' <summary>
    ''' Integer key of the employee this record belongs to; it stays 0 until PKEmployee is set.
    ''' </summary>
    Private mlngPKEmployee As Integer
    ''' <summary>
    ''' The address is held as four free-text lines plus a separate postcode and country; unlike
    ''' Title, none of these is trimmed or checked when set.
    ''' </summary>
    Private mstrEmployeeAddressLine1 As String
    Private mstrEmployeeAddressLine2 As String
    Private mstrEmployeeAddressLine3 As String
    Private mstrEmployeeAddressLine4 As String
    Private mstrEmployeePostcode As String
    Private mstrEmployeeCountry As String
    Private mstrCompanyName As String
    ''' <summary>
    ''' Like the other Boolean flags in this class, this reads False until its property is set.
    ''' </summary>
    Private mblnEEAOrCommonwealth As Boolean
    Private mstrWkNo As String
    Private mstrJobTitle As String
    Private strStartDate As String
    Private mblnEPM6Scheme As Boolean
    Private mstrTaxCodeInUse As String
    Private mblnStudentLoanIndicator As Boolean
    Private mstrStartDate As String
    ''' <summary>
    ''' Stored as a GovW1M1Ind and handed back unchanged; this class never inspects the value.
    ''' </summary>
    Private mlngThisEmpW1M1Indicator As GovW1M1Ind

    Public Property StudentLoanIndicator() As Boolean
        Get
            StudentLoanIndicator = mblnStudentLoanIndicator
        End Get
        Set(ByVal Value As Boolean)
            mblnStudentLoanIndicator = Value
        End Set
    End Property

    Public Property TaxCodeInUse() As String
        Get
            TaxCodeInUse = mstrTaxCodeInUse
        End Get
        Set(ByVal Value As String)
            mstrTaxCodeInUse = Value
        End Set
    End Property

    Public Property EPM6Scheme() As Boolean
        Get
            EPM6Scheme = mblnEPM6Scheme
        End Get
        Set(ByVal Value As Boolean)
            mblnEPM6Scheme = Value
        End Set
    End Property

    Public Property StartDate() As String
        Get
            StartDate = mstrStartDate
        End Get
        Set(ByVal Value As String)
            mstrStartDate = Value
        End Set
    End Property

    Public Property JobTitle() As String
        Get
            JobTitle = mstrJobTitle
        End Get
        Set(ByVal Value As String)
            mstrJobTitle = Value
        End Set
    End Property

    Public Property WkNo() As String

        Get
            WkNo = mstrWkNo

        End Get

        Set(ByVal Value As String)

            mstrWkNo = Value

        End Set

    End Property

    Public Property EEAOrCommonwealth() As Boolean

        Get
            EEAOrCommonwealth = mblnEEAOrCommonwealth
        End Get

        Set(ByVal Value As Boolean)

            mblnEEAOrCommonwealth = Value

        End Set

    End Property

    Public Property Title() As String
        Get
            Title = mstrTitle
        End Get

        Set(ByVal Value As String)

            ' The literal "(None)" is mapped to an empty title instead of being stored as text.
            If Value = "(None)" Then

                mstrTitle = ""

            Else


                ' Any other input has every dot replaced by a space, is trimmed, and is then cut
                ' to its first 35 characters. For example, "Mr." becomes "Mr " and then "Mr", and
                ' "Dr.J" becomes "Dr J". The cut happens after trimming, so if character 35 is a
                ' space, the stored title ends in that space.
                Value = Left(Trim(Replace(Value, ".", " ")), 35)
                mstrTitle = Value
            End If

        End Set
    End Property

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
            ' The getter does not return the raw field: each read passes the stored text to
            ' FormatString with a year-month-day pattern, so what was set and what is read back
            ' can differ.
            DOB = FormatString(mstrDOB, "yyyy-mm-dd")
        End Get

        Set(ByVal Value As String)

            ' CDate must be able to parse Value, so an empty or non-date string raises a
            ' conversion error here and the earlier DOB stays in place. A value equal to 1 January
            ' 1800 is replaced by an empty string, so that date is never kept as a birth date.
            If CDate(Value) = #1/1/1800# Then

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

    Public Property NINO() As String
        Get
            NINO = mstrNINO
        End Get

        Set(ByVal Value As String)

            mstrNINO = Value

        End Set
    End Property

    Public Property CompanyName() As String
        Get
            CompanyName = mstrCompanyName
        End Get

        Set(ByVal Value As String)

            mstrCompanyName = Value

        End Set
    End Property

    Public Property EmployeePostcode() As String
        Get
            EmployeePostcode = mstrEmployeePostcode
        End Get

        Set(ByVal Value As String)

            mstrEmployeePostcode = Value

        End Set
    End Property

    Public Property EmployeeCountry() As String
        Get
            EmployeeCountry = mstrEmployeeCountry
        End Get

        Set(ByVal Value As String)

            mstrEmployeeCountry = Value

        End Set
    End Property

    Public Property EmployeeAddressLine4() As String
        Get
            EmployeeAddressLine4 = mstrEmployeeAddressLine4
        End Get

        Set(ByVal Value As String)

            mstrEmployeeAddressLine4 = Value

        End Set
    End Property

    Public Property EmployeeAddressLine3() As String
        Get
            EmployeeAddressLine3 = mstrEmployeeAddressLine3
        End Get

        Set(ByVal Value As String)

            mstrEmployeeAddressLine3 = Value

        End Set
    End Property

    Public Property EmployeeAddressLine2() As String
        Get
            EmployeeAddressLine2 = mstrEmployeeAddressLine2
        End Get

        Set(ByVal Value As String)

            mstrEmployeeAddressLine2 = Value

        End Set
    End Property

    Public Property EmployeeAddressLine1() As String
        Get
            EmployeeAddressLine1 = mstrEmployeeAddressLine1
        End Get

        Set(ByVal Value As String)

            mstrEmployeeAddressLine1 = Value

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

    Public Property Statement() As String
        Get
            Statement = mstrStatement
        End Get

        Set(ByVal Value As String)

            mstrStatement = Value

        End Set
    End Property

    Public Property ThisEmpW1M1Indicator() As GovW1M1Ind
        Get
            ThisEmpW1M1Indicator = mlngThisEmpW1M1Indicator
        End Get

        Set(ByVal value As GovW1M1Ind)
            mlngThisEmpW1M1Indicator = value
        End Set
    End Property

End Class
