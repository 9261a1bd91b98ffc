''' <summary>
''' Holds one employee's details for a record built around a start date and tax code, not pay
''' figures. It has no pay, tax or to-date amounts, so RoundDecimalPlaces is never called here. It
''' shares with clsP453 the name, address, tax office, tax code in use, job title, Director and
''' StudentLoanIndicator fields, and adds an integer P46Class. Title and DOB are the only properties
''' that change their values; everything else is stored and returned as given. Properties are
''' independent and can be set in any order; unset strings read back as Nothing and unset numbers as
''' 0.
''' </summary>
Class clsP46

    Private Const mstr_MODULE_NAME As String = "clsP46"

    Private mstrTitle As String
    Private mstrForename1 As String
    Private mstrForename2 As String
    Private mstrSurname As String
    Private mstrDOB As String
    Private mstrSex As String
    Private mstrNINO As String
    Private mstrWkNo As String
    Private mlngPKEmployee As Integer
    Private mstrEmployeeAddressLine1 As String
    Private mstrEmployeeAddressLine2 As String
    Private mstrEmployeeAddressLine3 As String
    Private mstrEmployeeAddressLine4 As String
    Private mstrEmployeePostcode As String
    Private mstrEmployeeCountry As String
    ''' <summary>
    ''' Only the current employment's W1M1 indicator exists here; there is no previous indicator as
    ''' in clsP453.
    ''' </summary>
    Private mlngThisEmpW1M1Indicator As GovW1M1Ind
    Private mstrThisEmpWeek53Indicator As String

    Private mstrWeekMonthType As String
    Private mstrCompanyName As String
    Private mstrPeriodWM As String
    ''' <summary>
    ''' The start date is kept as text; unlike DOB, it is neither parsed nor reformatted.
    ''' </summary>
    Private mstrStartDate As String
    ''' <summary>
    ''' The only tax code held on this record; there is no final or leaving code.
    ''' </summary>
    Private mstrTaxCodeInUse As String

    Private blnStudentLoanIndicator As Boolean
    Private mstrTaxOfficeNumber As String
    Private mstrTaxOfficeRef As String
    Private mstrJobTitle As String
    Private mblnStudentLoanIndicator As Boolean
    ''' <summary>
    ''' Holds any Integer. Nothing here limits its range, and it is 0 until set.
    ''' </summary>
    Private mlngP46Class As Integer
    Private mblnDirector As Boolean

    Public Property Director() As Boolean
        Get
            Director = mblnDirector
        End Get
        Set(ByVal Value As Boolean)
            mblnDirector = Value
        End Set
    End Property
    Public Property P46Class() As Integer
        Get
            P46Class = mlngP46Class
        End Get
        Set(ByVal Value As Integer)
            ' Stored without validation; any check on allowed classes has to happen before this
            ' setter is called.
            mlngP46Class = Value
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
            ' Only the exact text "(None)" clears the title; any other text goes through the
            ' clean-up below.
            If Value = "(None)" Then
                mstrTitle = ""
            Else
                ' Dots are replaced by spaces, the ends are trimmed, and the result is cut to 35
                ' characters, so "Ms." is stored as "Ms".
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
            ' Returns the stored text through FormatString with a "yyyy-mm-dd" pattern, not the
            ' text exactly as set.
            DOB = FormatString(mstrDOB, "yyyy-mm-dd")
        End Get
        Set(ByVal Value As String)
            ' CDate must parse Value, or it raises an error and the stored date stays as it was. A
            ' value equal to 1 January 1800 is stored as an empty string, and any other date is
            ' kept as the caller's text.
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
            ' Stored unchanged; its default is the GovW1M1Ind value 0.
            mlngThisEmpW1M1Indicator = Value
        End Set
    End Property

End Class
