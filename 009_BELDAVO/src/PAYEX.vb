' Holds the inputs, reference tables and results of a pay calculation as public fields on a
' COM-visible class, so the class's members share one set of per-run state. Most fields are typed
' Object and start as Nothing. A subset is wrapped by typed properties that convert on every read,
' which Option Strict Off allows. Decimal money properties cross the COM boundary as CURRENCY. Two
' properties do more than store a value: PAYErr refreshes PAYErrDescription through
' GetPAYEDLLErrorDescription on each read and write, and PayTaxNIC_VB6 parses its string into the
' field behind PayTaxNIC.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Runtime.InteropServices

<ComClass(PAYEX.ClassId, PAYEX.InterfaceId, PAYEX.EventsId)>
Partial Public Class PAYEX

#Region "COM GUIDs"
    ''' <summary>
    ''' ComClass takes the class, interface and events identifiers from these three constants, so
    ''' COM registrations and compiled COM clients find the type by them; changing any one makes
    ''' existing clients and registrations no longer match this class.
    ''' </summary>
    Public Const ClassId As String = "6d6646f6-1aa9-45f6-b451-e64649110640"
    Public Const InterfaceId As String = "72156400-7ef5-4d10-9ec1-b48e84fd9954"
    Public Const EventsId As String = "9ece9147-a0d7-4230-8f2e-111e0305fbd6"
#End Region

    'Class Module containing public properties and methods for PAYEX.

    Private Const mlng_CURRENT_TAX_YEAR As Integer = 2017
    ''' <summary>
    ''' Public Const values are copied into .NET callers at compile time, so a change here needs
    ''' those callers rebuilt. The value pairs with mlng_CURRENT_TAX_YEAR: 2017 plus the last two
    ''' digits of 2018 gives "1718", the same suffix as the namespace BELDAVO.
    ''' </summary>
    Public Const mstr_CURRENT_TAX_YEARS As String = "1718"

    ''' <summary>
    ''' Together with mlng_CURRENT_TAX_YEAR this bounds a span of seven years counted inclusively,
    ''' 2011 through 2017.
    ''' </summary>
    Private Const mlng_EARLIEST_TAX_YEAR As Integer = 2011

    '18.3.0 Cater for Single User Multi User password break up

    Private Const mlng_PAYEDLL_PRODUCT_NO_SINGLE_USER As Integer = 8003
    Private Const mlng_PAYEDLL_PRODUCT_NO_MULTI_USER As Integer = 8004

    ''' <summary>
    ''' The uplift values are strings, so any comparison with them is textual: "55" equals only
    ''' "55", not "055" or the number 55.
    ''' </summary>
    Private Const gstr_TaxCodeUpliftM As String = "55"
    Private Const gstr_TaxCodeUpliftN As String = "45"
    ''' <summary>
    ''' "(None)" is visible label text, not an empty string, so a test for an empty or Nothing value
    ''' will not match it.
    ''' </summary>
    Private Const gstr_TaxCodeUpliftNone As String = "(None)"
    Private Const gstr_TaxCodeL As String = "L"
    Private Const gstr_TaxCodeM As String = "M"
    Private Const gstr_TaxCodeN As String = "N"
    ''' <summary>
    ''' This is also display text, compared as a whole string, so a change in case or spacing makes
    ''' it a different value.
    ''' </summary>
    Private Const gstr_AllOtherTaxCodes As String = "All other codes"

    ''' <summary>
    ''' Each typed property in this class stores into a public Object field like this one. An unset
    ''' field is Nothing, and the getter's conversion turns Nothing into 0. Because the field is
    ''' public, code can store a value of any type in it directly; a value that cannot convert to
    ''' Decimal makes the getter throw InvalidCastException.
    ''' </summary>
    Public mdecTaxableBenefitTP As Object
    ''' <summary>
    ''' With the MarshalAs Currency attribute, COM callers exchange this value as CURRENCY, a 64-bit
    ''' fixed-point type with four decimal places, rather than as a COM DECIMAL.
    ''' </summary>
    Public Property TaxableBenefitTP As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ' Assigning to the property name sets the return value, and the Object-to-Decimal
            ' conversion happens here at run time; under Option Strict On this line would not
            ' compile.
            TaxableBenefitTP = mdecTaxableBenefitTP
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> value As Decimal)
            mdecTaxableBenefitTP = value
        End Set
    End Property
    ''' <summary>
    ''' The setter boxes the Decimal into the Object field, so code that reads mdecBFTaxableBenefit
    ''' directly gets an Object holding a Decimal, not a typed value.
    ''' </summary>
    Public mdecBFTaxableBenefit As Object
    Public Property BFTaxableBenefit As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            BFTaxableBenefit = mdecBFTaxableBenefit
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> value As Decimal)
            mdecBFTaxableBenefit = value
        End Set
    End Property
    ''' <summary>
    ''' Same storage and conversion as the two properties above; an unset value reads as 0.
    ''' </summary>
    Public mdecCFTaxableBenefit As Object
    Public Property CFTaxableBenefit As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            CFTaxableBenefit = mdecCFTaxableBenefit
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> value As Decimal)
            mdecCFTaxableBenefit = value
        End Set
    End Property

    ''' <summary>
    ''' In VB.NET Long is a 64-bit integer, so COM callers see a 64-bit value here, not a 32-bit
    ''' one.
    ''' </summary>
    Public mlngAEPayFrequency As Object
    Public Property AEPayFrequency() As Long
        Get
            AEPayFrequency = mlngAEPayFrequency
        End Get
        Set(ByVal Value As Long)
            mlngAEPayFrequency = Value
        End Set
    End Property

    ''' <summary>
    ''' Boolean fields held as Object read as False while still Nothing, so "never set" and "set to
    ''' False" look the same through the property.
    ''' </summary>
    Public mblnGrossUpableAddition As Object
    Public Property GrossUpableAddition() As Boolean
        Get
            GrossUpableAddition = mblnGrossUpableAddition
        End Get
        Set(ByVal Value As Boolean)
            mblnGrossUpableAddition = Value
        End Set
    End Property

    ''' <summary>
    ''' Same Object-backed Boolean pattern: the getter returns False until a value is stored.
    ''' </summary>
    Public mblnNISecondaryThresholdGreaterThanPrimaryThreshold As Object
    Public Property NISecondaryThresholdGreaterThanPrimaryThreshold() As Boolean
        Get
            NISecondaryThresholdGreaterThanPrimaryThreshold = mblnNISecondaryThresholdGreaterThanPrimaryThreshold
        End Get
        Set(ByVal Value As Boolean)
            mblnNISecondaryThresholdGreaterThanPrimaryThreshold = Value
        End Set
    End Property

    Public mblnNITableMethod As Object
    Public Property NITableMethod() As Boolean
        Get
            NITableMethod = mblnNITableMethod
        End Get
        Set(ByVal Value As Boolean)
            mblnNITableMethod = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike its neighbours, this backing field is typed Boolean, so it starts as False, can never
    ''' hold Nothing, and its getter does no run-time conversion.
    ''' </summary>
    Public mblbERPensionablePayAdjustedByQEThresholds As Boolean
    Public Property ERPensionablePayAdjustedByQEThresholds() As Boolean
        Get
            ERPensionablePayAdjustedByQEThresholds = mblbERPensionablePayAdjustedByQEThresholds
        End Get
        Set(ByVal Value As Boolean)
            mblbERPensionablePayAdjustedByQEThresholds = Value
        End Set
    End Property

    ''' <summary>
    ''' Typed Boolean like the field above; it is independent of it, so the employer and employee
    ''' settings must each be set.
    ''' </summary>
    Public mblbEEPensionablePayAdjustedByQEThresholds As Boolean
    Public Property EEPensionablePayAdjustedByQEThresholds() As Boolean
        Get
            EEPensionablePayAdjustedByQEThresholds = mblbEEPensionablePayAdjustedByQEThresholds
        End Get
        Set(ByVal Value As Boolean)
            mblbEEPensionablePayAdjustedByQEThresholds = Value
        End Set
    End Property

    ''' <summary>
    ''' The LET threshold comes in seven separate fields, one per frequency (Annually, Weekly,
    ''' Monthly, 2Weekly, 4Weekly, Quarterly, Biannually). Nothing here derives one from another, so
    ''' each must be stored on its own, and any left unset reads as 0.
    ''' </summary>
    Public mdblWorkplacePensionQualEarnLETAnnually As Object
    Public Property WorkplacePensionQualEarnLETAnnually() As Double
        Get
            WorkplacePensionQualEarnLETAnnually = mdblWorkplacePensionQualEarnLETAnnually
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnLETAnnually = Value
        End Set
    End Property

    Public mdblWorkplacePensionQualEarnLETWeekly As Object
    Public Property WorkplacePensionQualEarnLETWeekly() As Double
        Get
            WorkplacePensionQualEarnLETWeekly = mdblWorkplacePensionQualEarnLETWeekly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnLETWeekly = Value
        End Set
    End Property

    Public mdblWorkplacePensionQualEarnLETMonthly As Object
    Public Property WorkplacePensionQualEarnLETMonthly() As Double
        Get
            WorkplacePensionQualEarnLETMonthly = mdblWorkplacePensionQualEarnLETMonthly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnLETMonthly = Value
        End Set
    End Property

    Public mdblWorkplacePensionQualEarnLET2Weekly As Object
    Public Property WorkplacePensionQualEarnLET2Weekly() As Double
        Get
            WorkplacePensionQualEarnLET2Weekly = mdblWorkplacePensionQualEarnLET2Weekly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnLET2Weekly = Value
        End Set
    End Property

    Public mdblWorkplacePensionQualEarnLET4Weekly As Object
    Public Property WorkplacePensionQualEarnLET4Weekly() As Double
        Get
            WorkplacePensionQualEarnLET4Weekly = mdblWorkplacePensionQualEarnLET4Weekly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnLET4Weekly = Value
        End Set
    End Property

    Public mdblWorkplacePensionQualEarnLETQuarterly As Object
    Public Property WorkplacePensionQualEarnLETQuarterly() As Double
        Get
            WorkplacePensionQualEarnLETQuarterly = mdblWorkplacePensionQualEarnLETQuarterly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnLETQuarterly = Value
        End Set
    End Property

    Public mdblWorkplacePensionQualEarnLETBiannually As Object
    Public Property WorkplacePensionQualEarnLETBiannually() As Double
        Get
            WorkplacePensionQualEarnLETBiannually = mdblWorkplacePensionQualEarnLETBiannually
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnLETBiannually = Value
        End Set
    End Property

    ''' <summary>
    ''' The UET thresholds follow the same seven-frequency layout as the LET ones, with no link
    ''' between the two sets, so nothing here checks that a UET value is above its LET counterpart.
    ''' </summary>
    Public mdblWorkplacePensionQualEarnUETAnnually As Object
    Public Property WorkplacePensionQualEarnUETAnnually() As Double
        Get
            WorkplacePensionQualEarnUETAnnually = mdblWorkplacePensionQualEarnUETAnnually
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnUETAnnually = Value
        End Set
    End Property

    Public mdblWorkplacePensionQualEarnUETWeekly As Object
    Public Property WorkplacePensionQualEarnUETWeekly() As Double
        Get
            WorkplacePensionQualEarnUETWeekly = mdblWorkplacePensionQualEarnUETWeekly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnUETWeekly = Value
        End Set
    End Property

    Public mdblWorkplacePensionQualEarnUETMonthly As Object
    Public Property WorkplacePensionQualEarnUETMonthly() As Double
        Get
            WorkplacePensionQualEarnUETMonthly = mdblWorkplacePensionQualEarnUETMonthly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnUETMonthly = Value
        End Set
    End Property

    Public mdblWorkplacePensionQualEarnUET2Weekly As Object
    Public Property WorkplacePensionQualEarnUET2Weekly() As Double
        Get
            WorkplacePensionQualEarnUET2Weekly = mdblWorkplacePensionQualEarnUET2Weekly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnUET2Weekly = Value
        End Set
    End Property

    Public mdblWorkplacePensionQualEarnUET4Weekly As Object
    Public Property WorkplacePensionQualEarnUET4Weekly() As Double
        Get
            WorkplacePensionQualEarnUET4Weekly = mdblWorkplacePensionQualEarnUET4Weekly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnUET4Weekly = Value
        End Set
    End Property

    Public mdblWorkplacePensionQualEarnUETQuarterly As Object
    Public Property WorkplacePensionQualEarnUETQuarterly() As Double
        Get
            WorkplacePensionQualEarnUETQuarterly = mdblWorkplacePensionQualEarnUETQuarterly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnUETQuarterly = Value
        End Set
    End Property

    Public mdblWorkplacePensionQualEarnUETBiannually As Object
    Public Property WorkplacePensionQualEarnUETBiannually() As Double
        Get
            WorkplacePensionQualEarnUETBiannually = mdblWorkplacePensionQualEarnUETBiannually
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionQualEarnUETBiannually = Value
        End Set
    End Property

    ''' <summary>
    ''' The auto-enrolment triggers are a third independent seven-frequency set; each reads 0 until
    ''' stored.
    ''' </summary>
    Public mdblWorkplacePensionAutoEnroleTriggerAnnually As Object
    Public Property WorkplacePensionAutoEnroleTriggerAnnually() As Double
        Get
            WorkplacePensionAutoEnroleTriggerAnnually = mdblWorkplacePensionAutoEnroleTriggerAnnually
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionAutoEnroleTriggerAnnually = Value
        End Set
    End Property

    Public mdblWorkplacePensionAutoEnroleTriggerWeekly As Object
    Public Property WorkplacePensionAutoEnroleTriggerWeekly() As Double
        Get
            WorkplacePensionAutoEnroleTriggerWeekly = mdblWorkplacePensionAutoEnroleTriggerWeekly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionAutoEnroleTriggerWeekly = Value
        End Set
    End Property

    Public mdblWorkplacePensionAutoEnroleTriggerMonthly As Object
    Public Property WorkplacePensionAutoEnroleTriggerMonthly() As Double
        Get
            WorkplacePensionAutoEnroleTriggerMonthly = mdblWorkplacePensionAutoEnroleTriggerMonthly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionAutoEnroleTriggerMonthly = Value
        End Set
    End Property

    Public mdblWorkplacePensionAutoEnroleTrigger2Weekly As Object
    Public Property WorkplacePensionAutoEnroleTrigger2Weekly() As Double
        Get
            WorkplacePensionAutoEnroleTrigger2Weekly = mdblWorkplacePensionAutoEnroleTrigger2Weekly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionAutoEnroleTrigger2Weekly = Value
        End Set
    End Property

    Public mdblWorkplacePensionAutoEnroleTrigger4Weekly As Object
    Public Property WorkplacePensionAutoEnroleTrigger4Weekly() As Double
        Get
            WorkplacePensionAutoEnroleTrigger4Weekly = mdblWorkplacePensionAutoEnroleTrigger4Weekly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionAutoEnroleTrigger4Weekly = Value
        End Set
    End Property

    Public mdblWorkplacePensionAutoEnroleTriggerQuarterly As Object
    Public Property WorkplacePensionAutoEnroleTriggerQuarterly() As Double
        Get
            WorkplacePensionAutoEnroleTriggerQuarterly = mdblWorkplacePensionAutoEnroleTriggerQuarterly
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionAutoEnroleTriggerQuarterly = Value
        End Set
    End Property

    Public mdblWorkplacePensionAutoEnroleTriggerBiannually As Object
    Public Property WorkplacePensionAutoEnroleTriggerBiannually() As Double
        Get
            WorkplacePensionAutoEnroleTriggerBiannually = mdblWorkplacePensionAutoEnroleTriggerBiannually
        End Get
        Set(ByVal Value As Double)
            mdblWorkplacePensionAutoEnroleTriggerBiannually = Value
        End Set
    End Property

    ''' <summary>
    ''' For String properties an unset Object field converts to Nothing, not to an empty string, so
    ''' callers should test for both.
    ''' </summary>
    Public mstrPIN As Object
    Public Property PIN() As String
        Get
            PIN = mstrPIN
        End Get
        Set(ByVal Value As String)
            mstrPIN = Value
        End Set
    End Property

    ''' <summary>
    ''' Short holds 16-bit values from -32768 to 32767; a larger value fails when it is converted to
    ''' Short before it reaches the setter.
    ''' </summary>
    Public mshoTaxYear As Object
    Public Property TaxYear() As Short
        Get
            TaxYear = mshoTaxYear
        End Get
        Set(ByVal Value As Short)
            mshoTaxYear = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as free text; no check on its value is made here.
    ''' </summary>
    Public mstrPayFreq As Object
    Public Property PayFreq() As String
        Get
            PayFreq = mstrPayFreq
        End Get
        Set(ByVal Value As String)
            mstrPayFreq = Value
        End Set
    End Property

    ''' <summary>
    ''' The property and its field keep these names as declared; COM clients see the property by the
    ''' name mblnNISingleWeekCalc.
    ''' </summary>
    Public mblnmblnNISingleWeekCalc As Object
    Public Property mblnNISingleWeekCalc() As Boolean
        Get
            mblnNISingleWeekCalc = mblnmblnNISingleWeekCalc
        End Get
        Set(ByVal Value As Boolean)
            mblnmblnNISingleWeekCalc = Value
        End Set
    End Property

    ''' <summary>
    ''' Reading or writing PAYErr also rewrites PAYErrDescription, so the code and its description
    ''' stay paired whenever PAYErr is used.
    ''' </summary>
    Public mshoPAYErr As Object
    Public Property PAYErr() As Short
        Get
            PAYErr = mshoPAYErr
            ' The return value is set first, then the description is refreshed from the stored
            ' code. CInt turns a Nothing field into 0, so a read before any error is stored still
            ' asks for the description of code 0.
            PAYErrDescription = GetPAYEDLLErrorDescription(CInt(mshoPAYErr))
        End Get
        Set(ByVal Value As Short)
            mshoPAYErr = Value
            ' The code is stored before the description is computed, so the description always
            ' matches the value just written.
            PAYErrDescription = GetPAYEDLLErrorDescription(CInt(mshoPAYErr))
        End Set
    End Property

    ''' <summary>
    ''' A value written straight to PAYErrDescription or this field lasts only until the next read
    ''' or write of PAYErr, which replaces it.
    ''' </summary>
    Public mstrPAYErrDescription As String
    Public Property PAYErrDescription() As String
        Get
            PAYErrDescription = mstrPAYErrDescription
        End Get
        Set(ByVal Value As String)
            mstrPAYErrDescription = Value
        End Set
    End Property

    Public mstrTaxCode As Object
    Public Property TaxCode() As String
        Get
            TaxCode = mstrTaxCode
        End Get
        Set(ByVal Value As String)
            mstrTaxCode = Value
        End Set
    End Property

    ''' <summary>
    ''' TaxBasis and TaxWM are plain Short values with no range check here; any 16-bit number is
    ''' accepted.
    ''' </summary>
    Public mshoTaxBasis As Object
    Public Property TaxBasis() As Short
        Get
            TaxBasis = mshoTaxBasis
        End Get
        Set(ByVal Value As Short)
            mshoTaxBasis = Value
        End Set
    End Property

    Public mshoTaxWM As Object
    Public Property TaxWM() As Short
        Get
            TaxWM = mshoTaxWM
        End Get
        Set(ByVal Value As Short)
            mshoTaxWM = Value
        End Set
    End Property

    ''' <summary>
    ''' PayDate is a Short, so it holds a number, not a Date value.
    ''' </summary>
    Public mshoPayDate As Object
    Public Property PayDate() As Short
        Get
            PayDate = mshoPayDate
        End Get
        Set(ByVal Value As Short)
            mshoPayDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Money input marshalled as CURRENCY; unset, it reads as 0 through the Object-to-Decimal
    ''' conversion.
    ''' </summary>
    Public mdecBasicPay As Object
    Public Property BasicPay As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            BasicPay = mdecBasicPay
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> value As Decimal)
            mdecBasicPay = value
        End Set
    End Property

    Public mdecPayTaxNIC As Object
    Public Property PayTaxNIC As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            PayTaxNIC = mdecPayTaxNIC
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> value As Decimal)
            mdecPayTaxNIC = value
        End Set
    End Property
    Private _money As Decimal

    ''' <summary>
    ''' The string field and mdecPayTaxNIC stay in step only when this setter is used: writing
    ''' PayTaxNIC directly leaves this string holding its older text.
    ''' </summary>
    Public mstrPayTaxNIC_VB6 As Object
    Public Property PayTaxNIC_VB6 As String
        Get
            ' The getter returns the stored text as given, not a value formatted from
            ' mdecPayTaxNIC.
            PayTaxNIC_VB6 = mstrPayTaxNIC_VB6

        End Get
        Set(value As String)
            mstrPayTaxNIC_VB6 = value
            ' CDec parses using the current culture, so "123.45" gives 123.45 where "." is the
            ' decimal separator. An empty or non-numeric string throws InvalidCastException after
            ' the string has already been stored in mstrPayTaxNIC_VB6.
            mdecPayTaxNIC = CDec(value)
        End Set
    End Property

    ''' <summary>
    ''' The four pay properties split pay by the same two flags in every combination (TaxNIC,
    ''' TaxNoNIC, NoTaxNIC, NoTaxNoNIC); each is stored on its own with no total kept here.
    ''' </summary>
    Public mdecPayTaxNoNIC As Object
    Public Property PayTaxNoNIC As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            PayTaxNoNIC = mdecPayTaxNoNIC
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> value As Decimal)
            mdecPayTaxNoNIC = value
        End Set
    End Property
    Public mdecPayNoTaxNIC As Object
    Public Property PayNoTaxNIC As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            PayNoTaxNIC = mdecPayNoTaxNIC
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> value As Decimal)
            mdecPayNoTaxNIC = value
        End Set
    End Property
    Public mdecPayNoTaxNoNIC As Object
    Public Property PayNoTaxNoNIC As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            PayNoTaxNoNIC = mdecPayNoTaxNoNIC
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> value As Decimal)
            mdecPayNoTaxNoNIC = value
        End Set
    End Property
    ''' <summary>
    ''' The three EePens properties share the Currency pattern; mdecEePens4 has a field only, with
    ''' no property.
    ''' </summary>
    Public mdecEePens1 As Object
    Public Property EePens1 As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            EePens1 = mdecEePens1
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> value As Decimal)
            mdecEePens1 = value
        End Set
    End Property
    Public mdecEePens2 As Object
    Public Property EePens2 As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            EePens2 = mdecEePens2
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> value As Decimal)
            mdecEePens2 = value
        End Set
    End Property
    Public mdecEePens3 As Object
    Public Property EePens3 As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            EePens3 = mdecEePens3
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> value As Decimal)
            mdecEePens3 = value
        End Set
    End Property

    ''' <summary>
    ''' Double rather than Decimal, with no Currency marshalling, so this value is binary floating
    ''' point and can carry fractions that Decimal properties would hold exactly.
    ''' </summary>
    Public mdblAVCGovPenContribution As Object
    Public Property AVCGovPenContribution As Double
        Get
            AVCGovPenContribution = mdblAVCGovPenContribution
        End Get
        Set(value As Double)
            mdblAVCGovPenContribution = value
        End Set
    End Property

    Public mdblEePens3GovPenContribution As Object
    Public Property EePens3GovPenContribution As Double
        Get
            EePens3GovPenContribution = mdblEePens3GovPenContribution
        End Get
        Set(value As Double)
            mdblEePens3GovPenContribution = value
        End Set
    End Property

    ''' <summary>
    ''' Fields from here on have no property; code reads and writes them directly, and each Object
    ''' field starts as Nothing until assigned.
    ''' </summary>
    Public mdecEePens4 As Object
    Public mdecErPens1 As Object
    Public mdecErPens2 As Object
    Public mdecErPens3 As Object
    Public mdecDedTaxNIC As Object
    Public mdecDedTaxNoNIC As Object
    Public mdecDedNoTaxNIC As Object
    Public mdecDedNoTaxNoNIC As Object
    ''' <summary>
    ''' The brought-forward totals are separate fields with nothing here tying them to the
    ''' carried-forward ones declared below.
    ''' </summary>
    Public mdecBFPayTD As Object
    Public mdecBFTaxPaid As Object
    Public mdecBFTaxDue As Object
    Public mdecBFKTax As Object
    Public mshoZeroRebate As Object
    Public mdblPayonOtherNICodeForDirector As Object
    Public mdblPayonOtherNICodeForDirectorYTD As Object
    Public mblnSecondDirectorNICode As Object
    Public mblnDirectorWithMoreThan2NICodes As Object
    ''' <summary>
    ''' The BF earnings bands are Double, while the matching current-period bands further down are
    ''' Object fields named with mdec.
    ''' </summary>
    Public mdblBFUP2LELEarn As Object
    Public mdblBFLEL2ETEarn As Object
    Public mdblBFET2UELEarn As Object
    Public mdblBFET2UAPEarn As Object
    Public mdblBFUAP2UELEarn As Object
    Public mdblBFAboveUEL As Object
    Public mdblBFLEL2SecTEarn As Object
    Public mdblBFSecT2PriTEarn As Object
    Public mdblBFPriT2UAPEarn As Object
    Public mdblBFLEL2PriTEarn As Object
    Public mdblBFPriT2SecTEarn As Object
    Public mdblBFSecT2UAPEarn As Object
    Public mdblBFSecT2UELEarn As Object
    ''' <summary>
    ''' Carried-forward and to-date results, all starting as Nothing until a value is assigned.
    ''' </summary>
    Public mdecCFPayTD As Object
    Public mdecFreePayTD As Object
    Public mdecAddPayTD As Object
    Public mdecTaxPayTD As Object
    Public mdecTaxDueTD As Object
    Public mdecKTaxDue As Object
    Public mdecKRegLimit As Object
    Public mdecTaxTP As Object
    Public mdecSRITTaxTP As Object
    Public mdecSRITTaxTD As Object
    Public mdecRestOfUKTaxTP As Object
    Public mdecRestOfUKTaxTD As Object
    Public mdecCFKTax As Object
    Public mdecCFTaxPaid As Object

    Public mdecRebateHeld As Object
    ''' <summary>
    ''' VB array bounds are upper indices, so (5) allocates six elements, 0 through 5. These arrays
    ''' exist from construction filled with zeros, never Nothing, though a public field can still be
    ''' reassigned to another array.
    ''' </summary>
    Public mdecTaxSplit(5) As Decimal
    Public mdecSRITTaxSplit(5) As Decimal
    Public mdecRestOfUKTaxSplit(5) As Decimal
    Public mstrEmergencyTaxCode As Object
    ''' <summary>
    ''' Five band slots, indices 0 through 4, against six slots in each rate array below.
    ''' </summary>
    Public mintTaxBand(4) As Integer
    Public mintSTaxBand(4) As Integer
    ''' <summary>
    ''' Six rate slots each for the main, S, SRIT and RestOfUK sets; all start at 0.0.
    ''' </summary>
    Public mdblTaxRate(5) As Double
    Public mdblSTaxRate(5) As Double
    Public mdblSRITRate(5) As Double
    Public mdblRestOfUKRate(5) As Double
    Public mshoGpointer As Object
    Public mdblMaxRate As Object
    Public mshoRebLimit As Object
    Public mdblSCRate As Object
    Public mdblSCIRate As Object
    ''' <summary>
    ''' Three pension pay fields plus a week count; all untyped and Nothing until assigned.
    ''' </summary>
    Public mdecPensPay As Object
    Public mdecPensPay2 As Object
    Public mdecPensPay3 As Object
    Public mshoPensWks As Object
    Public mstrPens1Scheme As Object
    ''' <summary>
    ''' The Pens1 to Pens3 fields pair a contribution amount with a percentage field for employee
    ''' and employer, but only Pens1 has limit and pays fields.
    ''' </summary>
    Public mdecPens1EeCont As Object
    Public mshoPens1EePerc As Object
    Public mdecPens1ErCont As Object
    Public mshoPens1ErPerc As Object
    Public mshoPens1EeLimits As Object
    Public mshoPens1ErLimits As Object
    Public mshoPens1ErPays As Object
    Public mstrPens2Scheme As Object
    Public mdecPens2EeCont As Object
    Public mshoPens2EePerc As Object
    Public mdecPens2ErCont As Object
    Public mshoPens2ErPerc As Object
    Public mstrPens3Scheme As Object
    Public mdecPens3EeCont As Object
    Public mdecPens4EeCont As Object
    Public mshoPens4EePerc As Object
    Public mshoPens3EePerc As Object
    Public mdecPens3ErCont As Object
    Public mshoPens3ErPerc As Object
    ''' <summary>
    ''' The scheme option flags repeat per scheme with suffixes 1 to 3; flags with the same suffix
    ''' belong to the same scheme.
    ''' </summary>
    Public mblnEeGrossLessBasicRateTax1 As Object
    Public mblnErGrossLessBasicRateTax1 As Object
    Public mblnEeCalcBetweenLELandUAP1 As Object
    Public mblnErCalcBetweenLELandUAP1 As Object
    Public mblnEeCalcBetweenLELandUEL1 As Object
    Public mblnErCalcBetweenLELandUEL1 As Object
    Public mblnEeGrossLessBasicRateTax2 As Object
    Public mblnErGrossLessBasicRateTax2 As Object
    Public mblnEeCalcBetweenLELandUAP2 As Object
    Public mblnErCalcBetweenLELandUAP2 As Object
    Public mblnEeCalcBetweenLELandUEL2 As Object
    Public mblnErCalcBetweenLELandUEL2 As Object
    ''' <summary>
    ''' The AE lower-and-upper flags exist only for scheme 3.
    ''' </summary>
    Public mblnEECalcAELowerAndUpper3 As Object
    Public mblnERCalcAELowerAndUpper3 As Object
    Public mblnEeGrossLessBasicRateTax3 As Object
    Public mblnErGrossLessBasicRateTax3 As Object
    Public mblnEeCalcBetweenLELandUAP3 As Object
    Public mblnErCalcBetweenLELandUAP3 As Object
    Public mblnEeCalcBetweenLELandUEL3 As Object
    Public mblnErCalcBetweenLELandUEL3 As Object
    Public mblnEeCalcAboveLEL1 As Object
    Public mblnErCalcAboveLEL1 As Object
    Public mblnEeCalcAboveLEL2 As Object
    Public mblnErCalcAboveLEL2 As Object
    Public mblnEeCalcAboveLEL3 As Object
    Public mblnErCalcAboveLEL3 As Object
    ''' <summary>
    ''' Separate Ee and Er pensionable-pay values per scheme, with a fourth employee value and no
    ''' fourth employer one.
    ''' </summary>
    Public mdblEePensPay1 As Object
    Public mdblErPensPay1 As Object
    Public mdblEePensPay2 As Object
    Public mdblErPensPay2 As Object
    Public mdblEePensPay3 As Object
    Public mdblErPensPay3 As Object
    Public mdblEePensPay4 As Object

    'Added for V 16.3.5.
    Public mlngenmNetPayArrangementPens3 As qgPensionCalculationOperation
    Public mintCompanySchemeType As Object
    Public mdecEeRebate As Object
    Public mdecErRebate As Object
    Public mstrNICalc As Object
    Public mstrNICode As Object
    Public mshoNIContOut As Object
    Public mshoAPP As Object
    Public mshoPayWks As Object
    Public mshoDirector As Object
    Public mshoDirDate As Object
    Public mdecBFNIPayTD As Object
    Public mdecBFNIEE As Object
    Public mshoSLoanInd As Object
    ''' <summary>
    ''' Current-period earnings per band, paired by name with the BF band fields declared above.
    ''' </summary>
    Public mdecUP2LELEarn As Object
    Public mdecLEL2EeTEarn As Object
    Public mdecEeT2ErTEarn As Object
    Public mdecErT2UELEarn As Object
    Public mdecET2UAPEarn As Object
    Public mdecUAP2UELEarn As Object
    Public mdecLEL2SecTEarn As Object
    Public mdecSecT2PriTEarn As Object
    Public mdecPriT2UAPEarn As Object
    Public mdecLEL2PriTEarn As Object
    Public mdecPriT2SecTEarn As Object
    Public mdecSecT2UAPEarn As Object
    Public mdecSecT2UELEarn As Object
    Public mdecAboveUEL As Object
    ''' <summary>
    ''' NI result fields, Nothing until assigned.
    ''' </summary>
    Public mdecTotNI As Object
    Public mdecNIEE As Object
    Public mdecNIEENet As Object
    Public mdecNIEEPaid As Object
    Public mdecNIER As Object
    Public mdecNIERNet As Object
    Public mdecNIERAboveUEL As Object
    Public mdecNIEEUptoUEL As Object
    Public mdecNIEEAboveUEL As Object
    Public mdecNIEeRebate As Object
    Public mdecNIEeRebateBeforeAdjustment As Object
    Public mdecNIErRebate As Object
    Public mdecNIErRebateBeforeAdjustment As Object
    Public mdecNIEEuptoUAP As Object
    Public mdecNIEEUAPtoUEL As Object
    Public mdecNIERuptoUAP As Object
    Public mdecNIERUAPtoUEL As Object
    Public mdecNIEeRebatePaidToEr As Object
    Public mdecSLoanDedn As Object
    Public mshoTableM As Object
    Public mshoTableW As Object
    ''' <summary>
    ''' Nine band slots each, indices 0 through 8, for the M, W and A sets.
    ''' </summary>
    Public mintNICBandM(8) As Integer
    Public mintNICBandW(8) As Integer
    Public mintNICBandA(8) As Integer
    ''' <summary>
    ''' A two-dimensional table of 17 rows by 34 columns, indices 0 to 16 and 0 to 33, so 578
    ''' Doubles, all 0.0 at construction.
    ''' </summary>
    Public mdblNICRates(16, 33) As Double
    ''' <summary>
    ''' Statutory payment parameters, each an untyped field set before use; unset ones are Nothing.
    ''' </summary>
    Public mdecSSPEarnThresh As Object
    Public mdecSSPWklyRate As Object
    Public mdecSSPReimburseThresh As Object
    Public mdecSSPReclaimRate As Object
    Public mintSSPPIWLinkDays As Object
    Public mintSSPWaitingDays As Object
    Public mintSSPMaxWeeksSSPPayable As Object
    Public mdecSSPWklyRateLastYear As Object
    Public mintSSPMaxKITDays As Object
    Public mintSAPPriorWeeksofEmployment As Object
    Public mdecSAPHigher As Object
    Public mdecSAPLower As Object
    Public mintSAPWeeksatHigherRate As Object
    Public mintSAPWeeksatStandardRate As Object
    Public mintSAPWeeksatStandardRate2 As Object
    ''' <summary>
    ''' The EWC LaterThan values are Object fields named as strings, separate from the numeric SAP
    ''' and SMP parameters.
    ''' </summary>
    Public mstrSAPEWCLaterThan As Object
    Public mintSAPMaxKITDays As Object
    Public mintSPPPriorWeeksofEmployment As Object
    Public mdecSPPHigher As Object
    Public mdecSPPLower As Object
    Public mintSPPWeeksatHigherRate As Object
    Public mintSPPWeeksatStandardRate As Object
    Public mintSPPMaxKITDays As Object
    Public mintASPPPriorWeeksofEmployment As Object
    Public mdecASPPHigher As Object
    Public mdecASPPLower As Object
    Public mintASPPWeeksatHigherRate As Object
    Public mintASPPWeeksatStandardRate As Object
    Public mintASPPMaxKITDays As Object
    Public mintOSPPPriorWeeksofEmployment As Object
    Public mdecOSPPHigher As Object
    Public mdecOSPPLower As Object
    Public mintOSPPWeeksatHigherRate As Object
    Public mintOSPPWeeksatStandardRate As Object
    Public mintOSPPMaxKITDays As Object
    Public mintSPPAPriorWeeksofEmployment As Object
    Public mdecSPPAHigher As Object
    Public mdecSPPALower As Object
    Public mintSPPAWeeksatHigherRate As Object
    Public mintSPPAWeeksatStandardRate As Object
    Public mintSPPAMaxKITDays As Object
    Public mdecSMPHigher As Object
    Public mdecSMPLower As Object
    Public mdecSMPSERReclaim As Object
    Public mdecSMPSERNIComp As Object
    Public mdecSMPNoSERReclaim As Object
    Public mdecSMPNoSERNIComp As Object
    Public mintSMPPriorWeeksofEmployment As Object
    Public mintSMPWeeksatHigherRate As Object
    Public mintSMPWeeksatStandardRate As Object
    Public mintSMPWeeksatStandardRate2 As Object
    Public mstrSMPEWCLaterThan As Object
    Public mintSMPMaxKITDays As Object
    ''' <summary>
    ''' Typed Integer, so it starts at 0 rather than Nothing.
    ''' </summary>
    Public mintStudentLoanPlanType As Integer
    ''' <summary>
    ''' Thresholds and rates exist for Plan1 and Plan2 only.
    ''' </summary>
    Public mdecSLoanAnnualThreshPlan1 As Object
    Public mdecSLoanAnnualThreshPlan2 As Object
    Public mdecSLoanRecoveryRatePlan1 As Object
    Public mdecSLoanRecoveryRatePlan2 As Object
    ''' <summary>
    ''' Rate fields split PreOct and PostOct, plus separate age-band fields, each set independently.
    ''' </summary>
    Public mdecNMWAPreOct As Object
    Public mdecNMW1821PreOct As Object
    Public mdecNMW1617PreOct As Object
    Public mdecNMWAPostOct As Object
    Public mdecNMW1821PostOct As Object
    Public mdecNMW1617PostOct As Object
    Public mdecNMWApprenticePreOct As Object
    Public mdecNMWApprenticePostOct As Object
    Public mdecNLW As Object
    Public mdecNMWAge25andOlder As Object
    Public mdecNMWAge21to24 As Object
    Public mdecNMWAge18to20 As Object
    Public mdecNMWAgeUnder18 As Object
    Public mdecNMWAgeApprentice As Object
    Public mdecNLWPreOct As Object
    Public mdecNLWPostOct As Object
    ''' <summary>
    ''' Net pay and target net pay sit side by side with the N2G adjustment and count fields, all
    ''' untyped and Nothing until assigned.
    ''' </summary>
    Public mdecNetPay As Object
    Public mdecNICErHol As Object
    Public mdecTargetNetPay As Object
    Public mshoAdjPens As Object
    Public mdecN2GPayAdj As Object
    Public mshoN2GCnt As Object

    ''' <summary>
    ''' Shared parental pay parameters, following the same untyped layout as the other statutory
    ''' payment fields.
    ''' </summary>
    Public mintSharedParentalPayPriorWeeksofEmployment As Object
    Public mdecSharedParentalPayHigher As Object
    Public mdecSharedParentalPayLower As Object
    Public mintSharedParentalPayWeeksatHigherRate As Object
    Public mintSharedParentalPayWeeksatStandardRate As Object
    Public mintSharedParentalPayMaxSplitDays As Object
    ''' <summary>
    ''' Private, so outside code cannot reach it; as a String it starts as Nothing.
    ''' </summary>
    Private mvarMessage As String

End Class
