' Holds one company's extension settings in memory: two keys, two Long pay settings, a long run of
' Boolean report selections, a Double contractor UTR, two more Longs and a last group of Boolean
' list flags. Each property reads and writes exactly one private field, and no property reads or
' changes another, so the object's whole state is those fields and they can be set in any order.
' Nothing here loads, saves or validates the values; callers fill the object through the setters
' and read it back through the getters. Option Strict Off lets code in this file use implicit
' narrowing conversions and late binding.
Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports ADODB
Imports NORSAVELDA

''' <summary>
''' One company's choice of reports to print, plus a few numeric settings. Every setter stores the
''' value as given, with no checks or side effects. COM clients create the class by its ProgId.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsCompanyExtension")> Public Class clsCompanyExtension
    '---------------------------------------------------------------------------------------
    ' Module : clsCompanyExtension
    ' DateTime : 23/09/2016 09:02
    ' Purpose : Data class for table tblCompanyExtension
    '---------------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsCompanyExtension"

    ''' <summary>
    ''' PKCompanyExtension and FKCompany are 64-bit Long and stay zero until set. Nothing here
    ''' checks that FKCompany refers to an existing company, or that a company has only one
    ''' extension.
    ''' </summary>
    Private mlngPKCompanyExtension As Long
    ''' <summary>
    ''' Assigning PKCompanyExtension does not generate or reserve a key, so two objects can hold the
    ''' same key and nothing in this class notices.
    ''' </summary>
    Private mlngFKCompany As Long
    ''' <summary>
    ''' AutoRepPayFreq and AutoRepPayPeriod are plain Longs with no range check. Nothing here ties
    ''' the period to the frequency.
    ''' </summary>
    Private mlngAutoRepPayFreq As Long
    ''' <summary>
    ''' Zero in either field cannot be told apart from a value never set, because zero is also where
    ''' each field starts; a caller that needs to know whether a value was set has to track that
    ''' itself.
    ''' </summary>
    Private mlngAutoRepPayPeriod As Long
    ''' <summary>
    ''' Every report flag starts False, so an object fresh from clsCompanyExtensions.Add selects no
    ''' reports until each wanted one is set.
    ''' </summary>
    Private mblnPayslip As Boolean
    ''' <summary>
    ''' The order of the flags here has no effect on behaviour; a new flag can go anywhere, as long
    ''' as it gets its own field and property pair.
    ''' </summary>
    Private mblnCalculationAudit As Boolean
    Private mblnEeDetailedAEOs As Boolean
    Private mblnEeDecBalances As Boolean
    ''' <summary>
    ''' EeP11NIC, EeP11Tax and EeP11Combo are three separate fields, so setting EeP11Combo to True
    ''' neither sets nor clears the NIC or Tax flag, and all three can be True at once.
    ''' </summary>
    Private mblnEeP11NIC As Boolean
    Private mblnEeP11Tax As Boolean
    Private mblnEeP11Combo As Boolean
    ''' <summary>
    ''' Absence by date and absence by type are stored independently, so both can be True, or both
    ''' False, at the same time.
    ''' </summary>
    Private mblnEeAbsenceByDate As Boolean
    Private mblnEeAbsenceByType As Boolean
    ''' <summary>
    ''' Each report flag and its YTD flag are separate fields. Setting one leaves the other
    ''' unchanged, so callers must set both when both are wanted.
    ''' </summary>
    Private mblnStatutoryYTD As Boolean
    Private mblnTaxYTD As Boolean
    Private mblnNIYTD As Boolean
    Private mblnStudentLoanYTD As Boolean
    Private mblnIRRemittance As Boolean
    Private mblnIRRemittanceYTD As Boolean
    Private mblnAddDedAnalysis As Boolean
    Private mblnAddDedAnalysisYTD As Boolean
    Private mblnPayrollSummary As Boolean
    Private mblnPayrollSummaryYTD As Boolean
    Private mblnCompDivDepLocTotals As Boolean
    Private mblnCompDivDepLocTotalsYTD As Boolean
    Private mblnPensionSummary As Boolean
    Private mblnPensionSummaryYTD As Boolean
    Private mblnPensionDetails As Boolean
    Private mblnPensionDetailsYTD As Boolean
    Private mblnPaymentSummary As Boolean
    ''' <summary>
    ''' AbsenceByPayPeriod pairs with the YTD field below it in name only; setting one leaves the
    ''' other as it was.
    ''' </summary>
    Private mblnAbsenceByPayPeriod As Boolean
    Private mblnAbsenceByPayPeriodYTD As Boolean
    Private mblnCoinAnalysis As Boolean
    Private mblnCashReceiptList As Boolean
    Private mblnAverageHours As Boolean
    Private mblnHolidayCredits As Boolean
    ''' <summary>
    ''' DetailedHolidayCredits does not depend on HolidayCredits, so either one can be True while
    ''' the other is False.
    ''' </summary>
    Private mblnDetailedHolidayCredits As Boolean
    Private mblnBACSAuthorisation As Boolean
    Private mblnDepartmentalCosting As Boolean
    ''' <summary>
    ''' DepartmentalCostingTotals can be True while DepartmentalCosting is False; nothing here links
    ''' the two.
    ''' </summary>
    Private mblnDepartmentalCostingTotals As Boolean
    Private mblnEeCostReport As Boolean
    ''' <summary>
    ''' PensionYTDSummary is its own field, apart from PensionSummaryYTD, and the two do not track
    ''' each other.
    ''' </summary>
    Private mblnPensionYTDSummary As Boolean
    Private mblnReconcilliationReport As Boolean
    Private mblnPayslipSummary As Boolean
    Private mblnEeAddressList As Boolean
    ''' <summary>
    ''' A Double keeps whole numbers up to 2^53 exact, but it cannot keep leading zeros or any
    ''' non-digit characters.
    ''' </summary>
    Private mdblContractorUTR As Double
    ''' <summary>
    ''' NextCISDue and Costings are plain Longs, unlike the Boolean flags around them, and nothing
    ''' here limits their range.
    ''' </summary>
    Private mlngNextCISDue As Long
    ''' <summary>
    ''' Costings holds any Long, and nothing here keeps it consistent with the DepartmentalCosting
    ''' or DepartmentalCostingTotals flags.
    ''' </summary>
    Private mlngCostings As Long
    ''' <summary>
    ''' These later flags also start False, and each is stored with no link to any other flag.
    ''' </summary>
    Private mblnShowRetainedHolidayPay As Boolean
    Private mblnBACSListDates As Boolean
    Private mblnEmployeeList As Boolean
    Private mblnChequeList As Boolean
    ''' <summary>
    ''' BACSListDates can be True while BACSList is False, because each is its own field with no
    ''' link to the other.
    ''' </summary>
    Private mblnBACSList As Boolean
    Private mblnEmployeeDetailList As Boolean
    Private mblnAEOSummary As Boolean
    Private mblnAutopayList As Boolean

    ''' <summary>
    ''' Late-bound and COM callers bind to these property names at run time, so renaming one can
    ''' break them without a compile error.
    ''' </summary>
    Property PKCompanyExtension() As Long
        Get
            ' Assigning to the property name inside Get sets the value the Get returns when it
            ' reaches End Get; every getter in this class uses this form and has no other exit.
            PKCompanyExtension = mlngPKCompanyExtension
        End Get
        Set(ByVal lngNewValue As Long)
            ' Any Long is accepted, including zero and negative numbers, and the getter returns
            ' exactly what was stored, so a set followed by a get always gives back the same
            ' value.
            mlngPKCompanyExtension = lngNewValue
        End Set
    End Property

    ''' <summary>
    ''' This property has no access keyword, so it is Public by default, like every other property
    ''' in the class; that default is what makes it reachable by callers outside the class.
    ''' </summary>
    Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal lngNewValue As Long)
            mlngFKCompany = lngNewValue
        End Set
    End Property

    ''' <summary>
    ''' AutoRepPayFreq and AutoRepPayPeriod can be set in either order, since neither setter looks
    ''' at the other field; setting the period first and the frequency second leaves the same state
    ''' as the reverse.
    ''' </summary>
    Property AutoRepPayFreq() As Long
        Get
            AutoRepPayFreq = mlngAutoRepPayFreq
        End Get
        Set(ByVal lngNewValue As Long)
            ' A late-bound caller that passes a fractional number has it converted to Long before
            ' this setter runs, rounding half to even, so 2.5 stores 2 and 3.5 stores 4; a value
            ' outside the Long range raises OverflowException and leaves the field unchanged.
            mlngAutoRepPayFreq = lngNewValue
        End Set
    End Property

    Property AutoRepPayPeriod() As Long
        Get
            AutoRepPayPeriod = mlngAutoRepPayPeriod
        End Get
        Set(ByVal lngNewValue As Long)
            mlngAutoRepPayPeriod = lngNewValue
        End Set
    End Property

    Property Payslip() As Boolean
        Get
            Payslip = mblnPayslip
        End Get
        Set(ByVal NewValue As Boolean)
            ' A late-bound caller that passes a number has it converted to Boolean first, so 0
            ' stores False and any other value, such as -1 or 2, stores True.
            mblnPayslip = NewValue
        End Set
    End Property

    Property CalculationAudit() As Boolean
        Get
            CalculationAudit = mblnCalculationAudit
        End Get
        Set(ByVal NewValue As Boolean)
            mblnCalculationAudit = NewValue
        End Set
    End Property

    Property EeDetailedAEOs() As Boolean
        Get
            EeDetailedAEOs = mblnEeDetailedAEOs
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEeDetailedAEOs = NewValue
        End Set
    End Property

    Property EeDecBalances() As Boolean
        Get
            EeDecBalances = mblnEeDecBalances
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEeDecBalances = NewValue
        End Set
    End Property

    Property EeP11NIC() As Boolean
        Get
            EeP11NIC = mblnEeP11NIC
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEeP11NIC = NewValue
        End Set
    End Property

    Property EeP11Tax() As Boolean
        Get
            EeP11Tax = mblnEeP11Tax
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEeP11Tax = NewValue
        End Set
    End Property

    Property EeP11Combo() As Boolean
        Get
            EeP11Combo = mblnEeP11Combo
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEeP11Combo = NewValue
        End Set
    End Property

    Property EeAbsenceByDate() As Boolean
        Get
            EeAbsenceByDate = mblnEeAbsenceByDate
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEeAbsenceByDate = NewValue
        End Set
    End Property

    Property EeAbsenceByType() As Boolean
        Get
            EeAbsenceByType = mblnEeAbsenceByType
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEeAbsenceByType = NewValue
        End Set
    End Property

    ''' <summary>
    ''' StatutoryYTD, TaxYTD, NIYTD and StudentLoanYTD have no non-YTD partner flag in this class,
    ''' so each is read and written entirely on its own.
    ''' </summary>
    Property StatutoryYTD() As Boolean
        Get
            StatutoryYTD = mblnStatutoryYTD
        End Get
        Set(ByVal NewValue As Boolean)
            mblnStatutoryYTD = NewValue
        End Set
    End Property

    Property TaxYTD() As Boolean
        Get
            TaxYTD = mblnTaxYTD
        End Get
        Set(ByVal NewValue As Boolean)
            mblnTaxYTD = NewValue
        End Set
    End Property

    Property NIYTD() As Boolean
        Get
            NIYTD = mblnNIYTD
        End Get
        Set(ByVal NewValue As Boolean)
            mblnNIYTD = NewValue
        End Set
    End Property

    Property StudentLoanYTD() As Boolean
        Get
            StudentLoanYTD = mblnStudentLoanYTD
        End Get
        Set(ByVal NewValue As Boolean)
            mblnStudentLoanYTD = NewValue
        End Set
    End Property

    ''' <summary>
    ''' IRRemittance and IRRemittanceYTD are separate fields, so a caller that wants both reports
    ''' must set both properties.
    ''' </summary>
    Property IRRemittance() As Boolean
        Get
            IRRemittance = mblnIRRemittance
        End Get
        Set(ByVal NewValue As Boolean)
            mblnIRRemittance = NewValue
        End Set
    End Property

    Property IRRemittanceYTD() As Boolean
        Get
            IRRemittanceYTD = mblnIRRemittanceYTD
        End Get
        Set(ByVal NewValue As Boolean)
            mblnIRRemittanceYTD = NewValue
        End Set
    End Property

    Property AddDedAnalysis() As Boolean
        Get
            AddDedAnalysis = mblnAddDedAnalysis
        End Get
        Set(ByVal NewValue As Boolean)
            mblnAddDedAnalysis = NewValue
        End Set
    End Property

    Property AddDedAnalysisYTD() As Boolean
        Get
            AddDedAnalysisYTD = mblnAddDedAnalysisYTD
        End Get
        Set(ByVal NewValue As Boolean)
            mblnAddDedAnalysisYTD = NewValue
        End Set
    End Property

    ''' <summary>
    ''' PayrollSummary and PayrollSummaryYTD are separate fields, so setting the summary flag leaves
    ''' the YTD flag at whatever it held before.
    ''' </summary>
    Property PayrollSummary() As Boolean
        Get
            PayrollSummary = mblnPayrollSummary
        End Get
        Set(ByVal NewValue As Boolean)
            mblnPayrollSummary = NewValue
        End Set
    End Property

    Property PayrollSummaryYTD() As Boolean
        Get
            PayrollSummaryYTD = mblnPayrollSummaryYTD
        End Get
        Set(ByVal NewValue As Boolean)
            mblnPayrollSummaryYTD = NewValue
        End Set
    End Property

    Property CompDivDepLocTotals() As Boolean
        Get
            CompDivDepLocTotals = mblnCompDivDepLocTotals
        End Get
        Set(ByVal NewValue As Boolean)
            mblnCompDivDepLocTotals = NewValue
        End Set
    End Property

    Property CompDivDepLocTotalsYTD() As Boolean
        Get
            CompDivDepLocTotalsYTD = mblnCompDivDepLocTotalsYTD
        End Get
        Set(ByVal NewValue As Boolean)
            mblnCompDivDepLocTotalsYTD = NewValue
        End Set
    End Property

    Property PensionSummary() As Boolean
        Get
            PensionSummary = mblnPensionSummary
        End Get
        Set(ByVal NewValue As Boolean)
            mblnPensionSummary = NewValue
        End Set
    End Property

    Property PensionSummaryYTD() As Boolean
        Get
            PensionSummaryYTD = mblnPensionSummaryYTD
        End Get
        Set(ByVal NewValue As Boolean)
            mblnPensionSummaryYTD = NewValue
        End Set
    End Property

    Property PensionDetails() As Boolean
        Get
            PensionDetails = mblnPensionDetails
        End Get
        Set(ByVal NewValue As Boolean)
            mblnPensionDetails = NewValue
        End Set
    End Property

    Property PensionDetailsYTD() As Boolean
        Get
            PensionDetailsYTD = mblnPensionDetailsYTD
        End Get
        Set(ByVal NewValue As Boolean)
            mblnPensionDetailsYTD = NewValue
        End Set
    End Property

    ''' <summary>
    ''' PaymentSummary has no YTD partner, unlike the payroll and pension summaries around it, so
    ''' there is only this one flag to set.
    ''' </summary>
    Property PaymentSummary() As Boolean
        Get
            PaymentSummary = mblnPaymentSummary
        End Get
        Set(ByVal NewValue As Boolean)
            mblnPaymentSummary = NewValue
        End Set
    End Property

    Property AbsenceByPayPeriod() As Boolean
        Get
            AbsenceByPayPeriod = mblnAbsenceByPayPeriod
        End Get
        Set(ByVal NewValue As Boolean)
            mblnAbsenceByPayPeriod = NewValue
        End Set
    End Property

    Property AbsenceByPayPeriodYTD() As Boolean
        Get
            AbsenceByPayPeriodYTD = mblnAbsenceByPayPeriodYTD
        End Get
        Set(ByVal NewValue As Boolean)
            mblnAbsenceByPayPeriodYTD = NewValue
        End Set
    End Property

    ''' <summary>
    ''' CoinAnalysis and CashReceiptList are stored independently, so either can be chosen without
    ''' the other.
    ''' </summary>
    Property CoinAnalysis() As Boolean
        Get
            CoinAnalysis = mblnCoinAnalysis
        End Get
        Set(ByVal NewValue As Boolean)
            mblnCoinAnalysis = NewValue
        End Set
    End Property

    Property CashReceiptList() As Boolean
        Get
            CashReceiptList = mblnCashReceiptList
        End Get
        Set(ByVal NewValue As Boolean)
            mblnCashReceiptList = NewValue
        End Set
    End Property

    Property AverageHours() As Boolean
        Get
            AverageHours = mblnAverageHours
        End Get
        Set(ByVal NewValue As Boolean)
            mblnAverageHours = NewValue
        End Set
    End Property

    Property HolidayCredits() As Boolean
        Get
            HolidayCredits = mblnHolidayCredits
        End Get
        Set(ByVal NewValue As Boolean)
            mblnHolidayCredits = NewValue
        End Set
    End Property

    Property DetailedHolidayCredits() As Boolean
        Get
            DetailedHolidayCredits = mblnDetailedHolidayCredits
        End Get
        Set(ByVal NewValue As Boolean)
            mblnDetailedHolidayCredits = NewValue
        End Set
    End Property

    ''' <summary>
    ''' BACSAuthorisation is stored apart from BACSList and BACSListDates, and setting it changes
    ''' neither of them.
    ''' </summary>
    Property BACSAuthorisation() As Boolean
        Get
            BACSAuthorisation = mblnBACSAuthorisation
        End Get
        Set(ByVal NewValue As Boolean)
            mblnBACSAuthorisation = NewValue
        End Set
    End Property

    Property DepartmentalCosting() As Boolean
        Get
            DepartmentalCosting = mblnDepartmentalCosting
        End Get
        Set(ByVal NewValue As Boolean)
            mblnDepartmentalCosting = NewValue
        End Set
    End Property

    Property DepartmentalCostingTotals() As Boolean
        Get
            DepartmentalCostingTotals = mblnDepartmentalCostingTotals
        End Get
        Set(ByVal NewValue As Boolean)
            mblnDepartmentalCostingTotals = NewValue
        End Set
    End Property

    Property EeCostReport() As Boolean
        Get
            EeCostReport = mblnEeCostReport
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEeCostReport = NewValue
        End Set
    End Property

    Property PensionYTDSummary() As Boolean
        Get
            PensionYTDSummary = mblnPensionYTDSummary
        End Get
        Set(ByVal NewValue As Boolean)
            mblnPensionYTDSummary = NewValue
        End Set
    End Property

    Property ReconcilliationReport() As Boolean
        Get
            ReconcilliationReport = mblnReconcilliationReport
        End Get
        Set(ByVal NewValue As Boolean)
            mblnReconcilliationReport = NewValue
        End Set
    End Property

    Property PayslipSummary() As Boolean
        Get
            PayslipSummary = mblnPayslipSummary
        End Get
        Set(ByVal NewValue As Boolean)
            mblnPayslipSummary = NewValue
        End Set
    End Property

    Property EeAddressList() As Boolean
        Get
            EeAddressList = mblnEeAddressList
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEeAddressList = NewValue
        End Set
    End Property

    ''' <summary>
    ''' A late-bound caller that passes a string has it parsed to Double before this setter runs, so
    ''' "0123" arrives as 123, and a string that is not a number raises InvalidCastException before
    ''' anything is stored.
    ''' </summary>
    Property ContractorUTR() As Double
        Get
            ContractorUTR = mdblContractorUTR
        End Get
        Set(ByVal dblNewValue As Double)
            ' The Double is stored as given, fractions included; nothing here rounds it to a whole
            ' number, so 12.5 round-trips as 12.5.
            mdblContractorUTR = dblNewValue
        End Set
    End Property

    ''' <summary>
    ''' NextCISDue is stored as a Long, not a Date, and nothing here converts it either way, so
    ''' callers decide what the number means.
    ''' </summary>
    Property NextCISDue() As Long
        Get
            NextCISDue = mlngNextCISDue
        End Get
        Set(ByVal lngNewValue As Long)
            mlngNextCISDue = lngNewValue
        End Set
    End Property

    Property Costings() As Long
        Get
            Costings = mlngCostings
        End Get
        Set(ByVal lngNewValue As Long)
            ' Costings is stored exactly as passed, with no range check; 0, negative numbers and
            ' Long.MaxValue all round-trip unchanged.
            mlngCostings = lngNewValue
        End Set
    End Property

    ''' <summary>
    ''' ShowRetainedHolidayPay is independent of HolidayCredits and DetailedHolidayCredits; none of
    ''' these three setters touches the other two fields.
    ''' </summary>
    Property ShowRetainedHolidayPay() As Boolean
        Get
            ShowRetainedHolidayPay = mblnShowRetainedHolidayPay
        End Get
        Set(ByVal NewValue As Boolean)
            mblnShowRetainedHolidayPay = NewValue
        End Set
    End Property

    Property BACSListDates() As Boolean
        Get
            BACSListDates = mblnBACSListDates
        End Get
        Set(ByVal NewValue As Boolean)
            mblnBACSListDates = NewValue
        End Set
    End Property

    ''' <summary>
    ''' EmployeeList, EmployeeDetailList and EeAddressList are three separate flags, so choosing the
    ''' detail list does not choose the plain list or the address list.
    ''' </summary>
    Property EmployeeList() As Boolean
        Get
            EmployeeList = mblnEmployeeList
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEmployeeList = NewValue
        End Set
    End Property

    Property ChequeList() As Boolean
        Get
            ChequeList = mblnChequeList
        End Get
        Set(ByVal NewValue As Boolean)
            mblnChequeList = NewValue
        End Set
    End Property

    Property BACSList() As Boolean
        Get
            BACSList = mblnBACSList
        End Get
        Set(ByVal NewValue As Boolean)
            mblnBACSList = NewValue
        End Set
    End Property

    Property EmployeeDetailList() As Boolean
        Get
            EmployeeDetailList = mblnEmployeeDetailList
        End Get
        Set(ByVal NewValue As Boolean)
            mblnEmployeeDetailList = NewValue
        End Set
    End Property

    ''' <summary>
    ''' AEOSummary is stored apart from EeDetailedAEOs, so the summary and the detailed report can
    ''' each be on or off regardless of the other.
    ''' </summary>
    Property AEOSummary() As Boolean
        Get
            AEOSummary = mblnAEOSummary
        End Get
        Set(ByVal NewValue As Boolean)
            mblnAEOSummary = NewValue
        End Set
    End Property

    ''' <summary>
    ''' A new setting follows the same pattern: add a private field and a matching property. Callers
    ''' that never set it then read False or zero, because that is where a new field starts.
    ''' </summary>
    Property AutopayList() As Boolean
        Get
            AutopayList = mblnAutopayList
        End Get
        Set(ByVal NewValue As Boolean)
            mblnAutopayList = NewValue
        End Set
    End Property


End Class
