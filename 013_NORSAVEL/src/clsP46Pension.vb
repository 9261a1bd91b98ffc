''' <summary>
''' Carries one pension record in private fields behind read/write properties, and has no other
''' methods. It holds personal and address details, the employer, start and leaving details, tax
''' codes, and pay and tax figures. Most values are kept as text even when they hold amounts or
''' dates, and most pass through unchanged; P11Figure is the only Double. Three kinds of setter
''' change their input: Title cleans its text, DOB drops a sentinel date, and the two to-date totals
''' are rounded to two places by RoundDecimalPlaces. DOB is also reformatted on every read. Records
''' are created or taken in by clsP46Pensions, in the order they are added.
''' </summary>
Friend Class clsP46Pension

    Private Const mstr_MODULE_NAME As String = "clsP46Pension"

    Private mstrTitle As String
    Private mstrForename1 As String
    Private mstrForename2 As String
    Private mstrSurname As String
    Private mstrDOB As String
    Private mstrSex As String
    Private mstrNINO As String
    Private mlngPKEmployee As Integer
    Private mstrEmployeeAddressLine1 As String
    Private mstrEmployeeAddressLine2 As String
    Private mstrEmployeeAddressLine3 As String
    Private mstrEmployeeAddressLine4 As String
    Private mstrEmployeePostcode As String
    Private mstrEmployeeCountry As String
    Private mstrCompanyName As String
    Private mstrStartDate As String
    ''' <summary>
    ''' The leaving date and the tax code at leaving are kept beside the start date and the tax code
    ''' in use; the class stores both pairs separately and never checks one against the other.
    ''' </summary>
    Private mstrLeavingDate As String
    Private mstrTaxCodeInUse As String
    Private mstrTaxCodeAtLeaving As String
    Private mstrHMRCOfficeNumber As String
    Private mstrHMRCOfficeRef As String
    ''' <summary>
    ''' The annual pension is stored as text exactly as given; unlike the two to-date totals, it is
    ''' not rounded on entry.
    ''' </summary>
    Private mstrAnnualPension As String
    Private mstrWkNo As String
    ''' <summary>
    ''' This indicator and mlngPrevEmpW1M1Indicator below are two separate GovW1M1Ind values, one
    ''' for this employment and one for the previous employment; neither is read or compared inside
    ''' this class.
    ''' </summary>
    Private mlngThisEmpW1M1Indicator As GovW1M1Ind
    Private mstrWeekMonthType As String
    Private mstrTotalPayToDate As String
    Private mstrTotalTaxToDate As String
    ''' <summary>
    ''' The only numeric amount held as a Double; it is stored without rounding, unlike
    ''' TotalPayToDate and TotalTaxToDate.
    ''' </summary>
    Private mdblP11Figure As Double
    Private mblnBereaved As Boolean
    Private mlngPrevEmpW1M1Indicator As GovW1M1Ind
    Private mstrPeriodWM As String

    Public Property Bereaved() As Boolean
        Get
            Bereaved = mblnBereaved
        End Get
        Set(ByVal Value As Boolean)
            mblnBereaved = Value
        End Set
    End Property

    Public Property PeriodWM() As String
        Get
            PeriodWM = mstrPeriodWM
        End Get
        Set(ByVal Value As String)
            mstrPeriodWM = Value
        End Set
    End Property


    Public Property P11Figure() As Double
        Get
            P11Figure = mdblP11Figure
        End Get
        Set(ByVal Value As Double)
            mdblP11Figure = Value
        End Set
    End Property


    Public Property TotalPayToDate() As String
        Get
            TotalPayToDate = mstrTotalPayToDate
        End Get

        Set(ByVal Value As String)
            ' The value goes through RoundDecimalPlaces with 2 before it is stored, so the getter
            ' returns that rounded result, not the raw input. What happens to text that is not a
            ' number depends on RoundDecimalPlaces.
            mstrTotalPayToDate = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property TotalTaxToDate() As String
        Get
            TotalTaxToDate = mstrTotalTaxToDate
        End Get

        Set(ByVal Value As String)
            ' This uses the same two-place rounding as TotalPayToDate, so both to-date totals are
            ' stored at the same precision.
            mstrTotalTaxToDate = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property WeekMonthType() As String
        Get
            WeekMonthType = mstrWeekMonthType
        End Get

        Set(ByVal value As String)
            mstrWeekMonthType = value
        End Set
    End Property

    Public Property PrevEmpW1M1Indicator() As GovW1M1Ind
        Get
            PrevEmpW1M1Indicator = mlngPrevEmpW1M1Indicator
        End Get

        Set(ByVal value As GovW1M1Ind)
            mlngPrevEmpW1M1Indicator = value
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

    Public Property AnnualPension() As String
        Get
            AnnualPension = mstrAnnualPension
        End Get

        Set(ByVal Value As String)
            mstrAnnualPension = Value

        End Set
    End Property

    Public Property HMRCOfficeRef() As String
        Get
            HMRCOfficeRef = mstrHMRCOfficeRef
        End Get

        Set(ByVal Value As String)
            mstrHMRCOfficeRef = Value

        End Set
    End Property

    Public Property HMRCOfficeNumber() As String
        Get
            HMRCOfficeNumber = mstrHMRCOfficeNumber
        End Get

        Set(ByVal Value As String)
            mstrHMRCOfficeNumber = Value

        End Set
    End Property


    Public Property LeavingDate() As String
        Get
            LeavingDate = mstrLeavingDate
        End Get

        Set(ByVal Value As String)
            mstrLeavingDate = Value

        End Set
    End Property

    Public Property TaxCodeAtLeaving() As String
        Get
            TaxCodeAtLeaving = mstrTaxCodeAtLeaving
        End Get

        Set(ByVal Value As String)
            mstrTaxCodeAtLeaving = Value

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

    Public Property StartDate() As String
        Get
            StartDate = mstrStartDate
        End Get

        Set(ByVal Value As String)
            mstrStartDate = Value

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

    Public Property Title() As String
        Get
            Title = mstrTitle
        End Get

        Set(ByVal Value As String)

            ' The literal "(None)" becomes an empty title instead of being kept as text.
            If Value = "(None)" Then

                mstrTitle = ""

            Else


                ' Any other input has its dots turned into spaces, is trimmed, and is then cut to
                ' 35 characters. For example, "Mrs." becomes "Mrs " and then "Mrs". Trimming comes
                ' before the cut, so a space at position 35 survives as a trailing space.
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
            ' Each read formats the stored text through FormatString with a year-month-day pattern
            ' instead of returning the field as it was set.
            DOB = FormatString(mstrDOB, "yyyy-mm-dd")
        End Get

        Set(ByVal Value As String)

            ' CDate has to parse Value, so an empty or non-date string raises a conversion error
            ' here and the field keeps its earlier content. The date 1 January 1800 is stored as
            ' an empty string rather than as a birth date.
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

End Class
