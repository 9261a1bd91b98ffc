''' <summary>
''' Holds one employee's details for a single record. It shares most of clsP451's fields, with
''' LeavingDate in place of ThisEmpEndDate, and adds a start date, tax office number and reference,
''' three separate tax codes, a job title, a previous W1M1 indicator, a NoPayUntilApril flag and a
''' numeric P11Figure. clsP453s creates or appends instances and keeps them in its Collection,
''' optionally keyed by string. As in clsP451, Title, DOB and the four pay and tax amounts are
''' normalised when set, and DOB is reformatted when read. No setter reads another field, so
''' properties can be set in any order.
''' </summary>
Class clsP453

    Private Const mstr_MODULE_NAME As String = "clsP453"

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
    ''' The current and previous W1M1 indicators are kept apart. Nothing here derives one from the
    ''' other, and both start at the GovW1M1Ind value 0.
    ''' </summary>
    Private mlngThisEmpW1M1Indicator As GovW1M1Ind
    Private mlngPrevEmpW1M1Indicator As GovW1M1Ind
    ''' <summary>
    ''' FinalTaxCode, TaxCodeInUse and TaxCodeAtLeaving are three independent strings; setting one
    ''' never changes the others.
    ''' </summary>
    Private mstrFinalTaxCode As String

    ''' <summary>
    ''' LeavingDate and StartDate are stored as the text supplied, with none of the CDate check or
    ''' formatting that DOB applies.
    ''' </summary>
    Private mstrLeavingDate As String
    Private mstrThisEmpTax As String
    Private mstrThisEmpPay As String
    Private mblnDeceasedIndicator As Boolean
    Private mstrWeekMonthType As String
    Private mstrCompanyName As String
    Private mstrPeriodWM As String
    Private mstrStartDate As String
    Private mstrTaxCodeInUse As String
    Private blnStudentLoanIndicator As Boolean
    ''' <summary>
    ''' Tax office number and reference are separate strings, stored and returned unchanged.
    ''' </summary>
    Private mstrTaxOfficeNumber As String
    Private mstrTaxOfficeRef As String
    Private mstrTaxCodeAtLeaving As String
    Private mstrJobTitle As String
    ''' <summary>
    ''' Backing field that the StudentLoanIndicator property reads and writes.
    ''' </summary>
    Private mblnStudentLoanIndicator As Boolean
    Private mblnDirector As Boolean
    ''' <summary>
    ''' P11Figure is the only amount typed as Double. Unlike the string amounts, it is stored
    ''' without RoundDecimalPlaces, so it keeps every digit the caller passes.
    ''' </summary>
    Private mdblP11Figure As Double
    ''' <summary>
    ''' NoPayUntilApril defaults to False and is stored as given.
    ''' </summary>
    Private mblnNoPayUntilApril As Boolean

    Public Property NoPayUntilApril() As Boolean
        Get
            NoPayUntilApril = mblnNoPayUntilApril
        End Get
        Set(ByVal value As Boolean)
            mblnNoPayUntilApril = value
        End Set
    End Property
    Public Property Director() As Boolean
        Get
            Director = mblnDirector
        End Get
        Set(ByVal Value As Boolean)
            mblnDirector = Value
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
    Public Property TaxCodeAtLeaving() As String
        Get
            TaxCodeAtLeaving = mstrTaxCodeAtLeaving
        End Get
        Set(ByVal Value As String)
            mstrTaxCodeAtLeaving = Value
        End Set
    End Property
    Public Property TaxOfficeRef() As String
        Get
            TaxOfficeRef = mstrTaxOfficeRef
        End Get
        Set(ByVal Value As String)
            mstrTaxOfficeRef = Value
        End Set
    End Property
    Public Property TaxOfficeNumber() As String
        Get
            TaxOfficeNumber = mstrTaxOfficeNumber
        End Get
        Set(ByVal Value As String)
            mstrTaxOfficeNumber = Value
        End Set
    End Property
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
    Public Property StartDate() As String
        Get
            StartDate = mstrStartDate
        End Get
        Set(ByVal Value As String)
            mstrStartDate = Value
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
            ' Goes through RoundDecimalPlaces, as ThisEmpTax here and ThisEmpPay in clsP451 do,
            ' so pay and tax in this record hold the same number of decimal places.
            mstrThisEmpPay = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property ThisEmpTax() As String
        Get
            ThisEmpTax = mstrThisEmpTax
        End Get
        Set(ByVal Value As String)
            ' Goes through the same RoundDecimalPlaces call with 2 as ThisEmpPay, so the text read
            ' back is that function's result.
            mstrThisEmpTax = RoundDecimalPlaces(Value, 2)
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
            ' Only the exact text "(None)" becomes an empty string, and it bypasses the trimming
            ' below.
            If Value = "(None)" Then
                mstrTitle = ""
            Else
                ' This is the same clean-up as clsP451.Title. For example, "Mrs.." becomes "Mrs  "
                ' and then "Mrs" after Trim, and anything past 35 characters is dropped.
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
            ' The reading side formats through FormatString with "yyyy-mm-dd", while the writing
            ' side keeps the raw text.
            DOB = FormatString(mstrDOB, "yyyy-mm-dd")
        End Get
        Set(ByVal Value As String)
            ' "01/01/1800", once parsed by CDate, equals #1/1/1800# and is stored as "". Text that
            ' CDate cannot parse raises an error before anything is stored.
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
    Public Property PrevEmpW1M1Indicator() As GovW1M1Ind
        Get
            PrevEmpW1M1Indicator = mlngPrevEmpW1M1Indicator
        End Get
        Set(ByVal Value As GovW1M1Ind)
            ' Stored as given, with no check against ThisEmpW1M1Indicator.
            mlngPrevEmpW1M1Indicator = Value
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
            ' Both to-date totals go through RoundDecimalPlaces with 2, as ThisEmpPay and
            ' ThisEmpTax do.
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
    Public Property P11Figure() As Double
        Get
            P11Figure = mdblP11Figure
        End Get
        Set(ByVal Value As Double)
            ' Stored exactly as passed; it has no rounding and no link to TotalPayToDate or
            ' ThisEmpPay.
            mdblP11Figure = Value
        End Set
    End Property


End Class
