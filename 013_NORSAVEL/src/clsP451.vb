''' <summary>
''' Holds one employee's details for a single record as plain fields behind read/write properties,
''' with no logic beyond normalising a few values as they are set. Instances are created by
''' clsP451s.Add, or passed to clsP451s.Append, which keeps them in a Collection that can be keyed
''' by string. Most setters store their value unchanged. Title, DOB and the four pay and tax amounts
''' change the value on the way in, and DOB also reformats it on the way out. No setter reads
''' another field, so properties can be set in any order, and an unset string property reads back as
''' Nothing.
''' </summary>
Class clsP451

    Private Const mstr_MODULE_NAME As String = "clsP451"

    Private mstrTitle As String
    Private mstrForename1 As String
    Private mstrForename2 As String
    Private mstrSurname As String
    Private mstrDOB As String
    Private mstrSex As String
    Private mstrNINO As String
    Private mstrWkNo As String
    Private mstrTotalPayToDate As String
    Private mstrTotalTaxToDate As String

    Private mlngPKEmployee As Integer

    Private mstrEmployeeAddressLine1 As String
    Private mstrEmployeeAddressLine2 As String
    Private mstrEmployeeAddressLine3 As String
    Private mstrEmployeeAddressLine4 As String
    Private mstrEmployeePostcode As String
    Private mstrEmployeeCountry As String

    ''' <summary>
    ''' Typed with the GovW1M1Ind enumeration rather than as a string, so until ThisEmpW1M1Indicator
    ''' is set it holds that enumeration's value 0.
    ''' </summary>
    Private mlngThisEmpW1M1Indicator As GovW1M1Ind
    Private mstrThisEmpWeek53Indicator As String

    Private mstrFinalTaxCode As String

    ''' <summary>
    ''' End date, pay and tax for this employment are all held as strings; the end date is kept as
    ''' supplied, with none of the parsing DOB does.
    ''' </summary>
    Private mstrThisEmpEndDate As String
    Private mstrThisEmpTax As String
    Private mstrThisEmpPay As String
    Private mblnDeceasedIndicator As Boolean
    Private mstrWeekMonthType As String
    Private mstrCompanyName As String
    Private mstrPeriodWM As String
    ''' <summary>
    ''' Director, DeceasedIndicator and StudentLoanIndicator default to False until set.
    ''' </summary>
    Private mblnDirector As Boolean
    Private mblnStudentLoanIndicator As Boolean
    
    Public Property Director() As Boolean
        Get
            Director = mblnDirector
        End Get
        Set(ByVal Value As Boolean)
            mblnDirector = Value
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
    Public Property CompanyName() As String
        Get
            CompanyName = mstrCompanyName
        End Get
        Set(ByVal pstrCompanyName As String)
            mstrCompanyName = pstrCompanyName
        End Set
    End Property
    Public Property WeekMonthType() As String
        Get
            WeekMonthType = mstrWeekMonthType
        End Get
        Set(ByVal pstrWeekMonthType As String)
            mstrWeekMonthType = pstrWeekMonthType
        End Set
    End Property
    Public Property DeceasedIndicator() As Boolean
        Get
            DeceasedIndicator = mblnDeceasedIndicator
        End Get
        Set(ByVal pblnDeceasedIndicator As Boolean)
            mblnDeceasedIndicator = pblnDeceasedIndicator
        End Set
    End Property
    Public Property ThisEmpPay() As String
        Get
            ThisEmpPay = mstrThisEmpPay
        End Get
        Set(ByVal Value As String)
            ' The value goes through RoundDecimalPlaces with 2 before it is stored, so the getter
            ' returns that function's result rather than the caller's text; ThisEmpTax,
            ' TotalPayToDate and TotalTaxToDate do the same.
            mstrThisEmpPay = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property ThisEmpTax() As String
        Get
            ThisEmpTax = mstrThisEmpTax
        End Get
        Set(ByVal Value As String)
            mstrThisEmpTax = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property ThisEmpEndDate() As String
        Get
            ThisEmpEndDate = mstrThisEmpEndDate
        End Get
        Set(ByVal Value As String)
            mstrThisEmpEndDate = Value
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
    Public Property Title() As String
        Get
            Title = mstrTitle
        End Get
        Set(ByVal Value As String)
            ' Only the exact text "(None)" is turned into an empty string, and it skips the
            ' clean-up below.
            If Value = "(None)" Then
                mstrTitle = ""
            Else
                ' Dots become spaces before trimming, so a trailing dot disappears: "Mr." becomes
                ' "Mr " and then "Mr". An inner dot leaves a space: "Dr.J" becomes "Dr J". The
                ' result is then cut to its first 35 characters, and because Value is ByVal the
                ' caller's variable is unchanged.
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
            ' Returns the stored text passed through FormatString with a "yyyy-mm-dd" pattern, so
            ' the value read back need not match the text that was set.
            DOB = FormatString(mstrDOB, "yyyy-mm-dd")
        End Get
        Set(ByVal Value As String)
            ' CDate must be able to parse Value under the current culture; if it cannot, it raises
            ' an error and mstrDOB keeps its previous value. A date equal to 1 January 1800 is
            ' stored as an empty string. Any other parseable date is stored as the original text,
            ' not as the parsed Date.
            If CDate(Value) = #1/1/1800# Then Value = ""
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
    Public Property WkNo() As String
        Get
            WkNo = mstrWkNo
        End Get
        Set(ByVal Value As String)
            mstrWkNo = Value
        End Set
    End Property
    Public Property ThisEmpW1M1Indicator() As GovW1M1Ind
        Get
            ThisEmpW1M1Indicator = mlngThisEmpW1M1Indicator
        End Get
        Set(ByVal Value As GovW1M1Ind)
            mlngThisEmpW1M1Indicator = Value
        End Set
    End Property
    Public Property FinalTaxCode() As String
        Get
            FinalTaxCode = mstrFinalTaxCode
        End Get
        Set(ByVal Value As String)
            mstrFinalTaxCode = Value
        End Set
    End Property
    Public Property TotalPayToDate() As String
        Get
            TotalPayToDate = mstrTotalPayToDate
        End Get
        Set(ByVal Value As String)
            ' The to-date totals are also held as strings and go through RoundDecimalPlaces with
            ' 2, just like the ThisEmp amounts.
            mstrTotalPayToDate = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property TotalTaxToDate() As String
        Get
            TotalTaxToDate = mstrTotalTaxToDate
        End Get
        Set(ByVal Value As String)
            mstrTotalTaxToDate = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    ''' <summary>
    ''' Stored unchanged, with no link to any amount or other flag.
    ''' </summary>
    Public Property StudentLoanIndicator() As Boolean
        Get
            StudentLoanIndicator = mblnStudentLoanIndicator
        End Get
        Set(ByVal Value As Boolean)
            mblnStudentLoanIndicator = Value
        End Set
    End Property
End Class
