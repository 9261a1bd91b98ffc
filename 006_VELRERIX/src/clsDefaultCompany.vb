' Keeps an employer's default payroll settings in memory as one record of private fields. Each
' field is exposed through a Get/Set property pair that reads or writes only that field. Data
' enters through the setters and leaves through the getters. No property calls another, so
' properties may be set and read in any order, and the object never derives one value from
' another. Option Explicit On requires every variable to be declared. Option Strict Off would
' allow implicit narrowing in this file, but each setter and getter here moves a value of its
' field's own type, so none takes place.
Option Strict Off
Option Explicit On

Imports System


''' <summary>
''' Holds one employer's default settings. Every property stores and returns its field unchanged,
''' with no range check, no cross-check and no change notice. Until a value is set, numbers read 0,
''' flags read False, strings read Nothing and dates read the Date default (DateTime.MinValue).
''' </summary>
Public Class clsDefaultCompany
	
	''' <summary>
	''' Private to this class and fixed at compile time, so it holds the class name as text that
	''' only code inside the class can read.
	''' </summary>
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompany"
	
	'local copy of properties
	Private mlngPKDefaultCompany As Long
	''' <summary>
	''' Key fields are 64-bit Long. Nothing here checks that the key exists. The period classes hold
	''' FKCompany as a 32-bit Integer, so copying a key above Integer.MaxValue into them raises
	''' OverflowException.
	''' </summary>
	Private mlngFKBankAccount As Long
	''' <summary>
	''' The pay frequency key is stored apart from the per-frequency dates and postponements.
	''' Changing it neither fills nor clears any of those eight dates or four postponement values.
	''' </summary>
	Private mlngFKLUPayFrequency As Long
	''' <summary>
	''' The BACS file format key is separate from ShowBACSHeader and BACSListDates, and all three
	''' are set and read independently.
	''' </summary>
	Private mlngFKLUBACSFileFormat As Long
	''' <summary>
	''' The CHAPS file format key is not tied to CHAPSAdviceIndicator, so either can be set without
	''' the other.
	''' </summary>
	Private mlngFKLUCHAPSFileFormat As Long
	''' <summary>
	''' Like every key field here, this reads 0 both on a new instance and after an explicit
	''' assignment of 0. The object therefore cannot show whether a contact key was ever set.
	''' </summary>
	Private mlngFKContact As Long
	''' <summary>
	''' The payslip report key is not checked against any of the payslip print flags below; each is
	''' stored on its own.
	''' </summary>
	Private mlngFKPayslipReport As Long
	''' <summary>
	''' The tax district is kept twice, as this text and as FKTaxDistrict. Setting one never updates
	''' the other, so callers must keep the two in step.
	''' </summary>
	Private mstrTaxDistrict As String
	''' <summary>
	''' Free text stored as given. A caller may assign Nothing, and a reader then gets Nothing back
	''' rather than text.
	''' </summary>
	Private mstrAccountOffice As String
	''' <summary>
	''' Boolean fields need no initializer. Because a new instance starts at False, a flag that was
	''' explicitly set to False cannot be told apart from one whose setter was never called.
	''' </summary>
	Private mblnShowBACSHeader As Boolean
	''' <summary>
	''' A coded number whose meaning is not defined in this class. Nothing here maps it to a
	''' calculation or limits its range.
	''' </summary>
	Private mlngNICMethod As Long
	Private mblnSERelief As Boolean
	''' <summary>
	''' SchemeType and FKLUPensionSchemeType are two separate Longs. Setting one leaves the other
	''' unchanged, so code reading both must not assume they agree.
	''' </summary>
	Private mlngSchemeType As Long
	''' <summary>
	''' DisplayForenames and ForenamesOnPayslip are separate flags, and both, either or neither may
	''' be True at once.
	''' </summary>
	Private mblnDisplayForenames As Boolean
	''' <summary>
	''' A length held as a Long. A .NET method taking an Integer length, such as String.PadLeft,
	''' needs a narrowing conversion. Because Visual Basic checks integer overflow by default, that
	''' conversion throws OverflowException above 2,147,483,647.
	''' </summary>
	Private mlngStaffNoLength As Long
	''' <summary>
	''' Another coded Long with no meaning defined here; the class neither maps nor limits it.
	''' </summary>
	Private mlngCalculationType As Long
	''' <summary>
	''' Rounding is a binary Double. No rounding is applied in this class; the value is only stored.
	''' </summary>
	Private mdblRounding As Double
	''' <summary>
	''' PayifNoHours is independent of StdHours and NormalHoursWorked. It may be True while StdHours
	''' is 0 or any other value.
	''' </summary>
	Private mblnPayifNoHours As Boolean
	Private mblnSinglePayslipPerPage As Boolean
	Private mblnForenamesOnPayslip As Boolean
	Private mblnShowPayMethod As Boolean
	Private mblnPrintZeroNetPay As Boolean
	Private mblnPrintSecurityPayslipBoxes As Boolean
	Private mblnPrintSalutation As Boolean
	''' <summary>
	''' SuppressTitles and PrintSalutation are not exclusive. Both may be True, and nothing here
	''' settles which one takes effect.
	''' </summary>
	Private mblnSuppressTitles As Boolean
	''' <summary>
	''' ShowHolidayPay, ShowHolidayCredits and HolidayHours are three independent flags, and none of
	''' them is tied to HolsAllowance.
	''' </summary>
	Private mblnShowHolidayPay As Boolean
	Private mblnShowHolidayCredits As Boolean
	Private mblnShowEmployersPension As Boolean
	Private mblnPageThrowSections As Boolean
	''' <summary>
	''' Field and property both spell the word as "Supress". A search for "Suppress" finds
	''' SuppressTitles and SuppressTitleShading but not this flag.
	''' </summary>
	Private mblnSupressSupercededP11 As Boolean
	Private mblnSuppressTitleShading As Boolean
	Private mblnShowEeCostIRRem As Boolean
	Private mblnShowAddressOnPayrollLabels As Boolean
	''' <summary>
	''' CalcAuditNINetRebate and OnePageCalcAuditReport are stored separately; setting either leaves
	''' the other as it was.
	''' </summary>
	Private mblnCalcAuditNINetRebate As Boolean
	''' <summary>
	''' GLCode and CompanyGLCode are separate fields. Neither is built from the other or from the
	''' segment lengths and positions below.
	''' </summary>
	Private mstrGLCode As String
	''' <summary>
	''' The segment lengths and positions are independent numbers. Nothing here checks that a
	''' segment lies inside GLCode or that segments do not overlap, so any change to one must be
	''' matched by hand.
	''' </summary>
	Private mlngGLCodeCompanyLength As Long
	''' <summary>
	''' Each length pairs by name with a position below, for example GLCodeDivisionLength with
	''' GLCodeDivisionPosition. The pairing is only by name, and no member here uses the two
	''' together.
	''' </summary>
	Private mlngGLCodeDivisionLength As Long
	Private mlngGLCodeDepartmentLength As Long
	Private mlngGLCodeLocationLength As Long
	Private mlngGLCodeEventLength As Long
	''' <summary>
	''' Positions start at 0 on a new instance. This class does not fix whether they count from 0 or
	''' 1, so a reader must match the convention of the code that fills them.
	''' </summary>
	Private mlngGLCodeCompanyPosition As Long
	Private mlngGLCodeDivisionPosition As Long
	Private mlngGLCodeDepartmentPosition As Long
	Private mlngGLCodeLocationPosition As Long
	Private mlngGLCodeEventPosition As Long
	''' <summary>
	''' Each pay frequency has a payslip date and a period end date. No order between them is
	''' enforced, and an unset date reads as DateTime.MinValue, which callers must tell apart from a
	''' real date.
	''' </summary>
	Private mdtmFirstWeeklyPayslipDate As Date
	''' <summary>
	''' Period end dates are held apart from the payslip dates above. A period end date before its
	''' payslip date is stored the same way as one after it.
	''' </summary>
	Private mdtmFirstWeeklyPayPeriodEndDate As Date
	Private mdtmFirstTwoWeeklyPayslipDate As Date
	Private mdtmFirstTwoWeeklyPayPeriodEndDate As Date
	Private mdtmFirstFourWeeklyPayslipDate As Date
	Private mdtmFirstFourWeeklyPayPeriodEndDate As Date
	Private mdtmFirstMonthlyPayslipDate As Date
	Private mdtmFirstMonthlyPayPeriodEndDate As Date
	Private mlngFKTaxDistrict As Long
	Private mstrCompanyGLCode As String
	''' <summary>
	''' These three scheduling numbers are plain Longs with no range check. Any Long, including 0 or
	''' a negative, is accepted.
	''' </summary>
	Private mlngDateOfEachMonth As Long
	''' <summary>
	''' WeekNumberOfMonth, DateOfEachMonth and DayOfWeek are stored independently, and setting one
	''' does not clear the others. A caller choosing a scheduling rule must decide which of them
	''' applies.
	''' </summary>
	Private mlngWeekNumberOfMonth As Long
	Private mlngDayOfWeek As Long
	Private mblnCHAPSAdviceIndicator As Boolean
	Private mblnYTDIRRem As Boolean
	Private mblnWindowedOHPZ1 As Boolean
	Private mblnBACSListDates As Boolean
	Private mblnShowERNI As Boolean
	''' <summary>
	''' Held as a whole-number Long, so no fractional adjustment can be stored here.
	''' </summary>
	Private mlngBasicPayAdjustment As Long
	Private mblnThreePartP45Stat As Boolean
	Private mblnExcludeOnHold As Boolean
	Private mblnDEOFormat As Boolean
	Private mblnEmailPayslipToEmp As Boolean
	''' <summary>
	''' Salaried and IrregularPayment are not exclusive, and a record may carry both as True.
	''' </summary>
	Private mblnSalaried As Boolean
	Private mblnIrregularPayment As Boolean
	''' <summary>
	''' Normal hours are held as String, while StdHours is a Double. No conversion happens between
	''' them here.
	''' </summary>
	Private mstrNormalHoursWorked As String
	Private mblnHolidayHours As Boolean
	''' <summary>
	''' The holiday allowance, pay rate and standard hours are Doubles. They are stored exactly as
	''' assigned.
	''' </summary>
	Private mdblHolsAllowance As Double
	''' <summary>
	''' The payment method key is independent of ShowPayMethod. The flag may be True while the key
	''' is still 0.
	''' </summary>
	Private mlngFKLUPaymentMethod As Long
	''' <summary>
	''' PayRate and StdHours are not multiplied or otherwise combined here. Any pay figure built
	''' from them is computed by callers.
	''' </summary>
	Private mdblPayRate As Double
	Private mdblStdHours As Double
	Private mlngFKLUPensionSchemeType As Long
	''' <summary>
	''' These six reporting flags, from FreeOfTaxPayments to P11DDue, are stored separately, with no
	''' rule linking them to each other.
	''' </summary>
	Private mblnFreeOfTaxPayments As Boolean
	Private mblnExpensesorBenefits As Boolean
	Private mblnEmpOutOfUK As Boolean
	Private mblnEmpPaidtoThirdParty As Boolean
	Private mblnServicePayments As Boolean
	Private mblnP11DDue As Boolean
	''' <summary>
	''' The NI code key starts at 0 and is not checked against NICMethod.
	''' </summary>
	Private mlngFKLUNICode As Long
	''' <summary>
	''' The quarterly flag and the HMRCPayment number are separate; setting HMRCPaymentQuarterly
	''' does not change HMRCPayment.
	''' </summary>
	Private mblnHMRCPaymentQuarterly As Boolean
	''' <summary>
	''' Two quarterly report texts are kept side by side, one for pay direct and one not. Nothing
	''' here picks one by PayDirect, so both are held whatever that flag says.
	''' </summary>
	Private mstrQuarterlyRptTextPayDirect As String
	Private mstrQuarterlyRptTextNotPD As String
    Private mblnPayDirect As Boolean
    ''' <summary>
    ''' There is one postponement value per pay frequency. They are independent of FKLUPayFrequency
    ''' and of each other, so the one that applies is chosen outside this class.
    ''' </summary>
    Private mlngWeeklyPostponement As Long
    Private mlngTwoWeeklyPostponement As Long
    Private mlngFourWeeklyPostponement As Long
    Private mlngMonthlyPostponement As Long
    ''' <summary>
    ''' AnnualTaxMonth accepts any Long, so 13 or 0 is stored as readily as 1 to 12.
    ''' </summary>
    Private mlngAnnualTaxMonth As Long
    Private mlngHMRCPayment As Long
    Private mblnOnePageCalcAuditReport As Boolean
    ''' <summary>
    ''' Like the other keys, FKSection reads 0 until assigned and is not checked against any other
    ''' field.
    ''' </summary>
    Private mlngFKSection As Long
    ''' <summary>
    ''' The effective date option is a coded Long with no meaning defined in this class.
    ''' </summary>
    Private mlngEffectiveDateOption As Long
    ''' <summary>
    ''' The employee and company e-mail texts are separate subject and message pairs. They are
    ''' Nothing until set, so callers building a message must allow for that.
    ''' </summary>
    Private mstrEmailSubject As String
    Private mstrEmailMessage As String
    Private mstrCompanyEmailSubject As String
    Private mstrCompanyEmailMessage As String
    ''' <summary>
    ''' The four letter texts are independent strings held by reference. Because .NET strings cannot
    ''' be changed in place, nothing a caller does to a string afterwards alters what is held here.
    ''' </summary>
    Private mstrAutoEnrolmentLetter As String
    Private mstrAutoEnrolmentInsert As String
    Private mstrNonEnrolmentLetter As String
    Private mstrPostponementLetter As String
    ''' <summary>
    ''' This setting is held as a plain Long, so any Long value is accepted.
    ''' </summary>
    Private mlngenmMonthlyPayslipDateSetting As Long

	
    ''' <summary>
    ''' The record key reads 0 until assigned. Callers must treat 0 as "no key" themselves.
    ''' </summary>
    Public Property PKDefaultCompany() As Long
        Get
            ' Assigning to the property's own name inside Get sets its return value, and reaching
            ' End Get returns it. Most getters in this class use the same idiom.
            PKDefaultCompany = mlngPKDefaultCompany
        End Get
        Set(ByVal Value As Long)
            ' The setter stores Value without comparing it to the old one, so assigning the
            ' current value again changes nothing and raises no event.
            mlngPKDefaultCompany = Value
        End Set
    End Property

	Public Property FKBankAccount() As Long
        Get
            ' Long is a value type, so the caller receives its own copy. Changing that copy never
            ' changes the stored key.
            FKBankAccount = mlngFKBankAccount
        End Get
        Set(ByVal Value As Long)
            mlngFKBankAccount = Value
        End Set
    End Property

    Public Property FKLUPayFrequency() As Long
        Get
            ' Reads back exactly the Long stored by the setter. Nothing here converts the key into
            ' a frequency or checks it against a lookup.
            FKLUPayFrequency = mlngFKLUPayFrequency
        End Get
        Set(ByVal Value As Long)
            mlngFKLUPayFrequency = Value
        End Set
    End Property

    Public Property FKLUBACSFileFormat() As Long
        Get
            FKLUBACSFileFormat = mlngFKLUBACSFileFormat
        End Get
        Set(ByVal Value As Long)
            mlngFKLUBACSFileFormat = Value
        End Set
    End Property

    Public Property FKLUCHAPSFileFormat() As Long
        Get
            FKLUCHAPSFileFormat = mlngFKLUCHAPSFileFormat
        End Get
        Set(ByVal Value As Long)
            mlngFKLUCHAPSFileFormat = Value
        End Set
    End Property

    Public Property FKContact() As Long
        Get
            FKContact = mlngFKContact
        End Get
        Set(ByVal Value As Long)
            mlngFKContact = Value
        End Set
    End Property

    Public Property FKPayslipReport() As Long
        Get
            FKPayslipReport = mlngFKPayslipReport
        End Get
        Set(ByVal Value As Long)
            mlngFKPayslipReport = Value
        End Set
    End Property

    Public Property TaxDistrict() As String
        Get
            ' May return Nothing on a new instance. Len(TaxDistrict) yields 0 for Nothing, but
            ' TaxDistrict.Length would throw NullReferenceException, so readers must choose their
            ' test with care.
            TaxDistrict = mstrTaxDistrict
        End Get
        Set(ByVal Value As String)
            mstrTaxDistrict = Value
        End Set
    End Property

    Public Property AccountOffice() As String
        Get
            ' AccountOffice is not derived from TaxDistrict or FKTaxDistrict; all three are set
            ' separately.
            AccountOffice = mstrAccountOffice
        End Get
        Set(ByVal Value As String)
            mstrAccountOffice = Value
        End Set
    End Property

    Public Property ShowBACSHeader() As Boolean
        Get
            ShowBACSHeader = mblnShowBACSHeader
        End Get
        Set(ByVal Value As Boolean)
            mblnShowBACSHeader = Value
        End Set
    End Property

    Public Property NICMethod() As Long
        Get
            ' Returns the stored code unchanged. Since no meaning is defined here, a caller
            ' switching on it must handle any unexpected value, including the 0 of a new instance.
            NICMethod = mlngNICMethod
        End Get
        Set(ByVal Value As Long)
            mlngNICMethod = Value
        End Set
    End Property

    Public Property SERelief() As Boolean
        Get
            SERelief = mblnSERelief
        End Get
        Set(ByVal Value As Boolean)
            mblnSERelief = Value
        End Set
    End Property

    Public Property SchemeType() As Long
        Get
            SchemeType = mlngSchemeType
        End Get
        Set(ByVal Value As Long)
            mlngSchemeType = Value
        End Set
    End Property

    Public Property DisplayForenames() As Boolean
        Get
            DisplayForenames = mblnDisplayForenames
        End Get
        Set(ByVal Value As Boolean)
            mblnDisplayForenames = Value
        End Set
    End Property

    Public Property StaffNoLength() As Long
        Get
            ' A negative length is returned as stored. Passing it to String.PadLeft would raise
            ' ArgumentOutOfRangeException in the reader.
            StaffNoLength = mlngStaffNoLength
        End Get
        Set(ByVal Value As Long)
            mlngStaffNoLength = Value
        End Set
    End Property

    Public Property CalculationType() As Long
        Get
            CalculationType = mlngCalculationType
        End Get
        Set(ByVal Value As Long)
            mlngCalculationType = Value
        End Set
    End Property

    ''' <summary>
    ''' Any Double is accepted, including 0 and negatives.
    ''' </summary>
    Public Property Rounding() As Double
        Get
            ' Double.NaN and the infinities are also accepted. NaN compares unequal to every
            ' value, itself included, so a test such as Rounding = 0 returns False for it.
            Rounding = mdblRounding
        End Get
        Set(ByVal Value As Double)
            mdblRounding = Value
        End Set
    End Property

    Public Property PayifNoHours() As Boolean
        Get
            PayifNoHours = mblnPayifNoHours
        End Get
        Set(ByVal Value As Boolean)
            mblnPayifNoHours = Value
        End Set
    End Property

    Public Property SinglePayslipPerPage() As Boolean
        Get
            SinglePayslipPerPage = mblnSinglePayslipPerPage
        End Get
        Set(ByVal Value As Boolean)
            mblnSinglePayslipPerPage = Value
        End Set
    End Property

    Public Property ForenamesOnPayslip() As Boolean
        Get
            ForenamesOnPayslip = mblnForenamesOnPayslip
        End Get
        Set(ByVal Value As Boolean)
            mblnForenamesOnPayslip = Value
        End Set
    End Property

    Public Property ShowPayMethod() As Boolean
        Get
            ShowPayMethod = mblnShowPayMethod
        End Get
        Set(ByVal Value As Boolean)
            mblnShowPayMethod = Value
        End Set
    End Property

    Public Property PrintZeroNetPay() As Boolean
        Get
            PrintZeroNetPay = mblnPrintZeroNetPay
        End Get
        Set(ByVal Value As Boolean)
            mblnPrintZeroNetPay = Value
        End Set
    End Property

    Public Property PrintSecurityPayslipBoxes() As Boolean
        Get
            PrintSecurityPayslipBoxes = mblnPrintSecurityPayslipBoxes
        End Get
        Set(ByVal Value As Boolean)
            mblnPrintSecurityPayslipBoxes = Value
        End Set
    End Property

    Public Property PrintSalutation() As Boolean
        Get
            PrintSalutation = mblnPrintSalutation
        End Get
        Set(ByVal Value As Boolean)
            mblnPrintSalutation = Value
        End Set
    End Property

    Public Property SuppressTitles() As Boolean
        Get
            SuppressTitles = mblnSuppressTitles
        End Get
        Set(ByVal Value As Boolean)
            mblnSuppressTitles = Value
        End Set
    End Property

    Public Property ShowHolidayPay() As Boolean
        Get
            ShowHolidayPay = mblnShowHolidayPay
        End Get
        Set(ByVal Value As Boolean)
            mblnShowHolidayPay = Value
        End Set
    End Property

    Public Property ShowHolidayCredits() As Boolean
        Get
            ShowHolidayCredits = mblnShowHolidayCredits
        End Get
        Set(ByVal Value As Boolean)
            mblnShowHolidayCredits = Value
        End Set
    End Property

    Public Property ShowEmployersPension() As Boolean
        Get
            ShowEmployersPension = mblnShowEmployersPension
        End Get
        Set(ByVal Value As Boolean)
            mblnShowEmployersPension = Value
        End Set
    End Property

    Public Property PageThrowSections() As Boolean
        Get
            PageThrowSections = mblnPageThrowSections
        End Get
        Set(ByVal Value As Boolean)
            mblnPageThrowSections = Value
        End Set
    End Property

    Public Property SupressSupercededP11() As Boolean
        Get
            SupressSupercededP11 = mblnSupressSupercededP11
        End Get
        Set(ByVal Value As Boolean)
            mblnSupressSupercededP11 = Value
        End Set
    End Property

    Public Property SuppressTitleShading() As Boolean
        Get
            SuppressTitleShading = mblnSuppressTitleShading
        End Get
        Set(ByVal Value As Boolean)
            mblnSuppressTitleShading = Value
        End Set
    End Property

    Public Property ShowEeCostIRRem() As Boolean
        Get
            ShowEeCostIRRem = mblnShowEeCostIRRem
        End Get
        Set(ByVal Value As Boolean)
            mblnShowEeCostIRRem = Value
        End Set
    End Property

    Public Property ShowAddressOnPayrollLabels() As Boolean
        Get
            ShowAddressOnPayrollLabels = mblnShowAddressOnPayrollLabels
        End Get
        Set(ByVal Value As Boolean)
            mblnShowAddressOnPayrollLabels = Value
        End Set
    End Property

    Public Property CalcAuditNINetRebate() As Boolean
        Get
            CalcAuditNINetRebate = mblnCalcAuditNINetRebate
        End Get
        Set(ByVal Value As Boolean)
            mblnCalcAuditNINetRebate = Value
        End Set
    End Property

    Public Property GLCode() As String
        Get
            ' GLCode is returned whole, and any split into segments happens in callers. For
            ' example, String.Substring with a start of 5 and a length of 4 needs characters up to
            ' index 8, so on an eight-character code it throws ArgumentOutOfRangeException.
            GLCode = mstrGLCode
        End Get
        Set(ByVal Value As String)
            mstrGLCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Any Long is accepted. Lengths and positions are not checked against each other or against
    ''' the length of GLCode.
    ''' </summary>
    Public Property GLCodeCompanyLength() As Long
        Get
            GLCodeCompanyLength = mlngGLCodeCompanyLength
        End Get
        Set(ByVal Value As Long)
            mlngGLCodeCompanyLength = Value
        End Set
    End Property

    Public Property GLCodeDivisionLength() As Long
        Get
            GLCodeDivisionLength = mlngGLCodeDivisionLength
        End Get
        Set(ByVal Value As Long)
            mlngGLCodeDivisionLength = Value
        End Set
    End Property

    Public Property GLCodeDepartmentLength() As Long
        Get
            GLCodeDepartmentLength = mlngGLCodeDepartmentLength
        End Get
        Set(ByVal Value As Long)
            mlngGLCodeDepartmentLength = Value
        End Set
    End Property

    Public Property GLCodeLocationLength() As Long
        Get
            GLCodeLocationLength = mlngGLCodeLocationLength
        End Get
        Set(ByVal Value As Long)
            mlngGLCodeLocationLength = Value
        End Set
    End Property

    Public Property GLCodeEventLength() As Long
        Get
            GLCodeEventLength = mlngGLCodeEventLength
        End Get
        Set(ByVal Value As Long)
            mlngGLCodeEventLength = Value
        End Set
    End Property

    Public Property GLCodeCompanyPosition() As Long
        Get
            ' Every segment's position and length read 0 on a new instance. A reader cannot tell
            ' an unconfigured segment from one deliberately set to zero.
            GLCodeCompanyPosition = mlngGLCodeCompanyPosition
        End Get
        Set(ByVal Value As Long)
            mlngGLCodeCompanyPosition = Value
        End Set
    End Property

    Public Property GLCodeDivisionPosition() As Long
        Get
            GLCodeDivisionPosition = mlngGLCodeDivisionPosition
        End Get
        Set(ByVal Value As Long)
            mlngGLCodeDivisionPosition = Value
        End Set
    End Property

    Public Property GLCodeDepartmentPosition() As Long
        Get
            GLCodeDepartmentPosition = mlngGLCodeDepartmentPosition
        End Get
        Set(ByVal Value As Long)
            mlngGLCodeDepartmentPosition = Value
        End Set
    End Property

    Public Property GLCodeLocationPosition() As Long
        Get
            GLCodeLocationPosition = mlngGLCodeLocationPosition
        End Get
        Set(ByVal Value As Long)
            mlngGLCodeLocationPosition = Value
        End Set
    End Property

    Public Property GLCodeEventPosition() As Long
        Get
            GLCodeEventPosition = mlngGLCodeEventPosition
        End Get
        Set(ByVal Value As Long)
            mlngGLCodeEventPosition = Value
        End Set
    End Property


    ''' <summary>
    ''' The payslip date and the period end date for the same frequency are set separately. Changing
    ''' one leaves the other as it was.
    ''' </summary>
    Public Property FirstWeeklyPayslipDate() As Date
        Get
            ' Date values keep their time of day. A payslip date stored at 09:00 and a period end
            ' date at 00:00 on the same day compare unequal, so callers comparing days should use
            ' the Date part.
            FirstWeeklyPayslipDate = mdtmFirstWeeklyPayslipDate
        End Get
        Set(ByVal Value As Date)
            mdtmFirstWeeklyPayslipDate = Value
        End Set
    End Property

    Public Property FirstWeeklyPayPeriodEndDate() As Date
        Get
            ' On a new instance, Date.Compare(FirstWeeklyPayPeriodEndDate, Date.MinValue) returns
            ' 0, which gives callers one way to detect an unset date.
            FirstWeeklyPayPeriodEndDate = mdtmFirstWeeklyPayPeriodEndDate
        End Get
        Set(ByVal Value As Date)
            mdtmFirstWeeklyPayPeriodEndDate = Value
        End Set
    End Property

    Public Property FirstTwoWeeklyPayslipDate() As Date
        Get
            FirstTwoWeeklyPayslipDate = mdtmFirstTwoWeeklyPayslipDate
        End Get
        Set(ByVal Value As Date)
            mdtmFirstTwoWeeklyPayslipDate = Value
        End Set
    End Property

    Public Property FirstTwoWeeklyPayPeriodEndDate() As Date
        Get
            FirstTwoWeeklyPayPeriodEndDate = mdtmFirstTwoWeeklyPayPeriodEndDate
        End Get
        Set(ByVal Value As Date)
            mdtmFirstTwoWeeklyPayPeriodEndDate = Value
        End Set
    End Property

    Public Property FirstFourWeeklyPayslipDate() As Date
        Get
            FirstFourWeeklyPayslipDate = mdtmFirstFourWeeklyPayslipDate
        End Get
        Set(ByVal Value As Date)
            mdtmFirstFourWeeklyPayslipDate = Value
        End Set
    End Property

    Public Property FirstFourWeeklyPayPeriodEndDate() As Date
        Get
            FirstFourWeeklyPayPeriodEndDate = mdtmFirstFourWeeklyPayPeriodEndDate
        End Get
        Set(ByVal Value As Date)
            mdtmFirstFourWeeklyPayPeriodEndDate = Value
        End Set
    End Property

    Public Property FirstMonthlyPayslipDate() As Date
        Get
            ' The monthly payslip date is stored apart from enmMonthlyPayslipDateSetting, and
            ' changing that setting does not move this date.
            FirstMonthlyPayslipDate = mdtmFirstMonthlyPayslipDate
        End Get
        Set(ByVal Value As Date)
            mdtmFirstMonthlyPayslipDate = Value
        End Set
    End Property

    Public Property FirstMonthlyPayPeriodEndDate() As Date
        Get
            FirstMonthlyPayPeriodEndDate = mdtmFirstMonthlyPayPeriodEndDate
        End Get
        Set(ByVal Value As Date)
            mdtmFirstMonthlyPayPeriodEndDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this key does not change the TaxDistrict text, and setting the text does not change
    ''' this key.
    ''' </summary>
    Public Property FKTaxDistrict() As Long
        Get
            FKTaxDistrict = mlngFKTaxDistrict
        End Get
        Set(ByVal Value As Long)
            mlngFKTaxDistrict = Value
        End Set
    End Property

    ''' <summary>
    ''' This is distinct from GLCode. Reading one never returns the other.
    ''' </summary>
    Public Property CompanyGLCode() As String
        Get
            CompanyGLCode = mstrCompanyGLCode
        End Get
        Set(ByVal Value As String)
            mstrCompanyGLCode = Value
        End Set
    End Property

    Public Property DateOfEachMonth() As Long
        Get
            ' Any Long is returned. A stored 31 used with February makes New Date(year, 2, 31)
            ' throw ArgumentOutOfRangeException, while DateSerial(year, 2, 31) rolls the date
            ' forward into March.
            DateOfEachMonth = mlngDateOfEachMonth
        End Get
        Set(ByVal Value As Long)
            mlngDateOfEachMonth = Value
        End Set
    End Property

    Public Property WeekNumberOfMonth() As Long
        Get
            ' Returns whatever Long was stored, so 9 or -1 come back as readily as 2.
            WeekNumberOfMonth = mlngWeekNumberOfMonth
        End Get
        Set(ByVal Value As Long)
            mlngWeekNumberOfMonth = Value
        End Set
    End Property

    ''' <summary>
    ''' Inside this class the name DayOfWeek means this property. The System.DayOfWeek enumeration
    ''' must be written in full here, even with Imports System.
    ''' </summary>
    Public Property DayOfWeek() As Long
        Get
            ' CLng(System.DayOfWeek.Monday) stores 1 here, with Sunday 0 and Saturday 6. A stored
            ' 7 passed back through CType to System.DayOfWeek gives an enum value with no named
            ' member rather than an error.
            DayOfWeek = mlngDayOfWeek
        End Get
        Set(ByVal Value As Long)
            mlngDayOfWeek = Value
        End Set
    End Property

    Public Property CHAPSAdviceIndicator() As Boolean
        Get
            CHAPSAdviceIndicator = mblnCHAPSAdviceIndicator
        End Get
        Set(ByVal Value As Boolean)
            mblnCHAPSAdviceIndicator = Value
        End Set
    End Property

    Public Property YTDIRRem() As Boolean
        Get
            YTDIRRem = mblnYTDIRRem
        End Get
        Set(ByVal Value As Boolean)
            mblnYTDIRRem = Value
        End Set
    End Property

    Public Property WindowedOHPZ1() As Boolean
        Get
            WindowedOHPZ1 = mblnWindowedOHPZ1
        End Get
        Set(ByVal Value As Boolean)
            mblnWindowedOHPZ1 = Value
        End Set
    End Property

    Public Property BACSListDates() As Boolean
        Get
            BACSListDates = mblnBACSListDates
        End Get
        Set(ByVal Value As Boolean)
            mblnBACSListDates = Value
        End Set
    End Property

    Public Property ShowERNI() As Boolean
        Get
            ShowERNI = mblnShowERNI
        End Get
        Set(ByVal Value As Boolean)
            mblnShowERNI = Value
        End Set
    End Property

    Public Property BasicPayAdjustment() As Long
        Get
            ' If the caller's file has Option Strict Off, a Double assigned here is rounded to the
            ' nearest even whole number on conversion. For example, 2.5 becomes 2 and 3.5 becomes
            ' 4.
            BasicPayAdjustment = mlngBasicPayAdjustment
        End Get
        Set(ByVal Value As Long)
            mlngBasicPayAdjustment = Value
        End Set
    End Property

    Public Property ThreePartP45Stat() As Boolean
        Get
            ThreePartP45Stat = mblnThreePartP45Stat
        End Get
        Set(ByVal Value As Boolean)
            mblnThreePartP45Stat = Value
        End Set
    End Property

    Public Property ExcludeOnHold() As Boolean
        Get
            ExcludeOnHold = mblnExcludeOnHold
        End Get
        Set(ByVal Value As Boolean)
            mblnExcludeOnHold = Value
        End Set
    End Property

    Public Property DEOFormat() As Boolean
        Get
            DEOFormat = mblnDEOFormat
        End Get
        Set(ByVal Value As Boolean)
            mblnDEOFormat = Value
        End Set
    End Property

    Public Property EmailPayslipToEmp() As Boolean
        Get
            ' EmailPayslipToEmp does not require EmailSubject or EmailMessage to be set. The flag
            ' may be True while both are still Nothing.
            EmailPayslipToEmp = mblnEmailPayslipToEmp
        End Get
        Set(ByVal Value As Boolean)
            mblnEmailPayslipToEmp = Value
        End Set
    End Property

    Public Property Salaried() As Boolean
        Get
            Salaried = mblnSalaried
        End Get
        Set(ByVal Value As Boolean)
            mblnSalaried = Value
        End Set
    End Property

    Public Property IrregularPayment() As Boolean
        Get
            IrregularPayment = mblnIrregularPayment
        End Get
        Set(ByVal Value As Boolean)
            mblnIrregularPayment = Value
        End Set
    End Property

    ''' <summary>
    ''' The value is free text, so a reader expecting a number must parse it. Nothing or non-numeric
    ''' text will fail there, not here.
    ''' </summary>
    Public Property NormalHoursWorked() As String
        Get
            ' Parsing this text with Double.Parse uses the current culture's decimal separator.
            ' The same stored text can therefore read as different numbers on machines with
            ' different regional settings.
            NormalHoursWorked = mstrNormalHoursWorked
        End Get
        Set(ByVal Value As String)
            mstrNormalHoursWorked = Value
        End Set
    End Property

    Public Property HolidayHours() As Boolean
        Get
            HolidayHours = mblnHolidayHours
        End Get
        Set(ByVal Value As Boolean)
            mblnHolidayHours = Value
        End Set
    End Property

    Public Property HolsAllowance() As Double
        Get
            ' HolsAllowance has no unit fixed here and is returned exactly as stored, fractions
            ' included.
            HolsAllowance = mdblHolsAllowance
        End Get
        Set(ByVal Value As Double)
            mdblHolsAllowance = Value
        End Set
    End Property

    Public Property FKLUPaymentMethod() As Long
        Get
            FKLUPaymentMethod = mlngFKLUPaymentMethod
        End Get
        Set(ByVal Value As Long)
            mlngFKLUPaymentMethod = Value
        End Set
    End Property

    Public Property PayRate() As Double
        Get
            ' A rate such as 0.1 has no exact binary form, so 0.1 + 0.2 built from stored Doubles
            ' gives 0.30000000000000004 rather than 0.3.
            PayRate = mdblPayRate
        End Get
        Set(ByVal Value As Double)
            mdblPayRate = Value
        End Set
    End Property

    Public Property StdHours() As Double
        Get
            ' StdHours is returned as a number, unlike NormalHoursWorked. Code reading both should
            ' not expect CDbl(NormalHoursWorked) to equal StdHours.
            StdHours = mdblStdHours
        End Get
        Set(ByVal Value As Double)
            mdblStdHours = Value
        End Set
    End Property

    Public Property FKLUPensionSchemeType() As Long
        Get
            FKLUPensionSchemeType = mlngFKLUPensionSchemeType
        End Get
        Set(ByVal Value As Long)
            mlngFKLUPensionSchemeType = Value
        End Set
    End Property

    Public Property FreeOfTaxPayments() As Boolean
        Get
            FreeOfTaxPayments = mblnFreeOfTaxPayments
        End Get
        Set(ByVal Value As Boolean)
            mblnFreeOfTaxPayments = Value
        End Set
    End Property

    Public Property ExpensesorBenefits() As Boolean
        Get
            ExpensesorBenefits = mblnExpensesorBenefits
        End Get
        Set(ByVal Value As Boolean)
            mblnExpensesorBenefits = Value
        End Set
    End Property

    Public Property EmpOutOfUK() As Boolean
        Get
            EmpOutOfUK = mblnEmpOutOfUK
        End Get
        Set(ByVal Value As Boolean)
            mblnEmpOutOfUK = Value
        End Set
    End Property

    Public Property EmpPaidtoThirdParty() As Boolean
        Get
            EmpPaidtoThirdParty = mblnEmpPaidtoThirdParty
        End Get
        Set(ByVal Value As Boolean)
            mblnEmpPaidtoThirdParty = Value
        End Set
    End Property

    Public Property ServicePayments() As Boolean
        Get
            ServicePayments = mblnServicePayments
        End Get
        Set(ByVal Value As Boolean)
            mblnServicePayments = Value
        End Set
    End Property

    Public Property P11DDue() As Boolean
        Get
            P11DDue = mblnP11DDue
        End Get
        Set(ByVal Value As Boolean)
            mblnP11DDue = Value
        End Set
    End Property

    Public Property FKLUNICode() As Long
        Get
            FKLUNICode = mlngFKLUNICode
        End Get
        Set(ByVal Value As Long)
            mlngFKLUNICode = Value
        End Set
    End Property

    Public Property HMRCPaymentQuarterly() As Boolean
        Get
            HMRCPaymentQuarterly = mblnHMRCPaymentQuarterly
        End Get
        Set(ByVal Value As Boolean)
            mblnHMRCPaymentQuarterly = Value
        End Set
    End Property

    Public Property QuarterlyRptTextPayDirect() As String
        Get
            QuarterlyRptTextPayDirect = mstrQuarterlyRptTextPayDirect
        End Get
        Set(ByVal Value As String)
            ' Returned as stored, Nothing included. The & operator joins Nothing without error,
            ' but calling a String method on it throws NullReferenceException.
            mstrQuarterlyRptTextPayDirect = Value
        End Set
    End Property

    Public Property QuarterlyRptTextNotPD() As String
        Get
            QuarterlyRptTextNotPD = mstrQuarterlyRptTextNotPD
        End Get
        Set(ByVal Value As String)
            mstrQuarterlyRptTextNotPD = Value
        End Set
    End Property


    Public Property PayDirect() As Boolean
        Get
            PayDirect = mblnPayDirect
        End Get
        Set(ByVal Value As Boolean)
            ' PayDirect only reads back its own field. It does not switch which quarterly text the
            ' getters above return.
            mblnPayDirect = Value
        End Set
    End Property

    ''' <summary>
    ''' Any Long is accepted. The value for one frequency never affects the values for the others.
    ''' </summary>
    Public Property WeeklyPostponement() As Long
        Get
            ' Reads back the weekly value only, even when FKLUPayFrequency names another
            ' frequency.
            WeeklyPostponement = mlngWeeklyPostponement
        End Get
        Set(ByVal Value As Long)
            mlngWeeklyPostponement = Value
        End Set
    End Property

    Public Property TwoWeeklyPostponement() As Long
        Get
            TwoWeeklyPostponement = mlngTwoWeeklyPostponement
        End Get
        Set(ByVal Value As Long)
            mlngTwoWeeklyPostponement = Value
        End Set
    End Property

    Public Property FourWeeklyPostponement() As Long
        Get
            FourWeeklyPostponement = mlngFourWeeklyPostponement
        End Get
        Set(ByVal Value As Long)
            mlngFourWeeklyPostponement = Value
        End Set
    End Property

    Public Property MonthlyPostponement() As Long
        Get
            MonthlyPostponement = mlngMonthlyPostponement
        End Get
        Set(ByVal Value As Long)
            mlngMonthlyPostponement = Value
        End Set
    End Property

    Public Property AnnualTaxMonth() As Long
        Get
            ' Returned unchanged. Passing 0 or 13 to New Date(year, AnnualTaxMonth, 1) would throw
            ' ArgumentOutOfRangeException.
            AnnualTaxMonth = mlngAnnualTaxMonth
        End Get
        Set(ByVal Value As Long)
            mlngAnnualTaxMonth = Value
        End Set
    End Property

    Public Property HMRCPayment() As Long
        Get
            ' HMRCPayment is a Long, so no fraction of a currency unit can be held in it.
            HMRCPayment = mlngHMRCPayment
        End Get
        Set(ByVal Value As Long)
            mlngHMRCPayment = Value
        End Set
    End Property

    Public Property OnePageCalcAuditReport() As Boolean
        Get
            OnePageCalcAuditReport = mblnOnePageCalcAuditReport
        End Get
        Set(ByVal Value As Boolean)
            mblnOnePageCalcAuditReport = Value
        End Set
    End Property

    Public Property FKSection() As Long
        Get
            FKSection = mlngFKSection
        End Get
        Set(ByVal Value As Long)
            mlngFKSection = Value
        End Set
    End Property

    Public Property EffectiveDateOption() As Long
        Get
            EffectiveDateOption = mlngEffectiveDateOption
        End Get
        Set(ByVal Value As Long)
            mlngEffectiveDateOption = Value
        End Set
    End Property

    ''' <summary>
    ''' This subject and the message below are stored as given, with no length or content check.
    ''' </summary>
    Public Property EmailSubject() As String
        Get
            EmailSubject = mstrEmailSubject
        End Get
        Set(ByVal Value As String)
            mstrEmailSubject = Value
        End Set
    End Property

    Public Property EmailMessage() As String
        Get
            ' Strings are immutable, so a caller cannot change the returned message in place.
            ' Replacing it requires the setter.
            EmailMessage = mstrEmailMessage
        End Get
        Set(ByVal Value As String)
            mstrEmailMessage = Value
        End Set
    End Property

    Public Property CompanyEmailSubject() As String
        Get
            ' The company e-mail texts are held apart from the employee ones; setting
            ' CompanyEmailSubject never fills EmailSubject.
            CompanyEmailSubject = mstrCompanyEmailSubject
        End Get
        Set(ByVal Value As String)
            mstrCompanyEmailSubject = Value
        End Set
    End Property

    Public Property CompanyEmailMessage() As String
        Get
            CompanyEmailMessage = mstrCompanyEmailMessage
        End Get
        Set(ByVal Value As String)
            mstrCompanyEmailMessage = Value
        End Set
    End Property

    ''' <summary>
    ''' Return here has the same effect as assigning to the property name in the other getters.
    ''' </summary>
    Public Property AutoEnrolmentLetter() As String
        Get
            Return mstrAutoEnrolmentLetter
        End Get
        Set(ByVal Value As String)
            mstrAutoEnrolmentLetter = Value
        End Set
    End Property

    Public Property AutoEnrolmentInsert() As String
        Get
            Return mstrAutoEnrolmentInsert
        End Get
        Set(ByVal Value As String)
            mstrAutoEnrolmentInsert = Value
        End Set
    End Property

    Public Property NonEnrolmentLetter() As String
        Get
            Return mstrNonEnrolmentLetter
        End Get
        Set(ByVal Value As String)
            mstrNonEnrolmentLetter = Value
        End Set
    End Property

    Public Property PostponementLetter() As String
        Get
            ' PostponementLetter is not linked to the four postponement Longs. Setting those
            ' neither chooses nor changes this letter text.
            Return mstrPostponementLetter
        End Get
        Set(ByVal Value As String)
            mstrPostponementLetter = Value
        End Set
    End Property

    ''' <summary>
    ''' Any Long is accepted. Nothing checks it against a fixed set of values.
    ''' </summary>
    Public Property enmMonthlyPayslipDateSetting() As Long
        Get
            ' Converting the stored number to an enum with CType never fails for an unknown value;
            ' the result is an enum value with no named member. A Select Case on it therefore
            ' needs a Case Else.
            enmMonthlyPayslipDateSetting = mlngenmMonthlyPayslipDateSetting
        End Get
        Set(ByVal Value As Long)
            mlngenmMonthlyPayslipDateSetting = Value
        End Set
    End Property
End Class
