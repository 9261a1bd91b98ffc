' Holds one pay record in memory as a set of independent values. Each value sits in its own
' private field and is exposed by a public property whose Get returns that field and whose Set
' stores the given value unchanged. No member reads or writes any field but its own, so properties
' can be set in any order, the last write wins, and this class keeps no total, balance or flag in
' step with another. Option Strict Off lets callers assign values of other types, which are
' converted at the moment of assignment and may round or throw there. A new instance starts with
' every field at its type's default, and because this is a class, every variable that refers to
' one instance reads and writes the same fields.
Option Strict Off
Option Explicit On


''' <summary>
''' Holds one employee's pay record for a period as plain stored values. No setter validates, rounds
''' or recalculates anything, so related figures stay consistent only if the caller sets each one.
''' Unset members read as 0, False, Nothing for strings and Date.MinValue for dates.
''' </summary>
Public Class clsPay
	
	Private Const mstr_MODULE_NAME As String = "clsPay"
	
	''' <summary>
	''' Because Option Strict is Off, a caller may assign a String to any numeric or Date property
	''' here. "12" converts to 12, while "abc" throws InvalidCastException at the assignment, not
	''' later.
	''' </summary>
	Private mlngPKPay As Long
	''' <summary>
	''' Long here is 64-bit, so an Integer assigned to any key widens without loss. A Double or
	''' Decimal outside the Long range throws OverflowException at the assignment instead of
	''' wrapping.
	''' </summary>
	Private mlngFKEmployee As Long
	Private mlngFKDivision As Long
    Private mlngFKDepartment As Long
    Private mlngFKLocation As Long
    Private mlngFKLUTaxYear As Long
	Private mlngFKLUPayFrequency As Long
    Private mlngFKLUNICode As Long
    Private mlngFKLUPaymentMethod As Long
    ''' <summary>
    ''' Boolean fields start False. Under Option Strict Off a number assigned to one stores False
    ''' for 0 and True for any other value. A String converts only if it parses as a Boolean or a
    ''' number, so "True" and "1" give True, while "yes" throws InvalidCastException.
    ''' </summary>
    Private mblnQPayMode As Boolean
    Private mlngTaxWM As Long
    Private mlngPayWM As Long
    Private mdtmPayDate As Date
	''' <summary>
	''' String fields start as Nothing rather than an empty string, and each of them keeps whatever
	''' reference or text was last assigned.
	''' </summary>
	Private mstrTaxCode As String
    Private mblnCumulativeTaxBasis As Boolean
    Private mblnDirector As Boolean
    Private mdtmDirectorDate As Date
    ''' <summary>
    ''' Money is held as Double, which is inexact: 0.1 + 0.2 gives 0.30000000000000004. Round
    ''' amounts to pence before comparing them with = or summing them into totals.
    ''' </summary>
    Private mdblBFNIEarnings As Double
    ''' <summary>
    ''' A NaN stored in any Double here compares unequal to everything, itself included, so a test
    ''' such as NetPay = NetPay is False for it. Check such values with Double.IsNaN before
    ''' arithmetic or totals.
    ''' </summary>
    Private mdblBFNIGrs As Double
    Private mdblBFSSP As Double
    Private mdblBFSMP As Double
    Private mdblBFSPP As Double
    Private mdblBFSAP As Double
    Private mdblBFSLoan As Double
    Private mdblBFWFTC As Double
    Private mdblP45GP As Double
    Private mdblP45Tax As Double
	Private mdblBFGP As Double
	Private mdblBFTax As Double
	Private mdblBFKTax As Double
    Private mdblBFRound As Double
	Private mdblBFHolsTaken As Double
	Private mdblBasicHrs As Double
	Private mdblBasicRate As Double
	Private mdblBasicPay As Double
    Private mdblProRataDaysWorked As Double
    Private mdblProRataDaysInPeriod As Double
    Private mlngSSPDays As Long
    Private mdblSSPAmount As Double
    Private mlngSSPStdDays As Long
    Private mlngSSPBasicAdj As Long
    Private mdblSSP As Double
	Private mdblSMP As Double
	Private mdblSPP As Double
	Private mdblSAP As Double
	Private mdblSMPReclaim As Double
    Private mdblHolDays As Double
    Private mblnCalculateStudentLoan As Boolean
    Private mdblSLoanDedn As Double
	Private mdblNICars As Double
	Private mdblTaxGrs As Double
	Private mdblNIEE As Double
	Private mdblNIER As Double
	Private mdblNITotal As Double
	Private mdblNIEeRebate As Double
    Private mdblNIErRebate As Double
    Private mdblTax As Double
    Private mdblNIEeRefund As Double
    Private mdblNIErRefund As Double
    Private mstrNIRefundNICode As String
    Private mdblNetPay As Double
	Private mdblPayForPeriod As Double
	Private mdblPayCF As Double
	Private mlngCFPeriods As Long
	Private mdblKTaxUnpaid As Double
	Private mdblGrossPay As Double
	Private mdblTaxCredits As Double
	Private mdblPensionDeductions As Double
	Private mdblOtherDeductions As Double
    Private mdblCFRound As Double
	Private mlngNoWksPay As Long
    Private mblnGrossToNet As Boolean
    Private mblnExactNICMethod As Boolean
	Private mlngPayStatus As Long
    Private mlngFKPayBackProcessFirst As Long
    Private mlngFKPayBackProcessPrevious As Long
    Private mlngFKPayBackProcessNext As Long
    Private mdtmCreationDate As Date
    Private mblnPrintAssistantRecord As Boolean
    Private mdblSPPReclaim As Double
    Private mdblSAPReclaim As Double
    Private mdblHolidayPayCredits As Double
    Private mblnReportsIgnore As Boolean
    Private mdblCFHolsTaken As Double
    Private mdblHolAllowance As Double
    Private mblnHolidayHours As Boolean
    Private mdblCFTotalFreePayTD As Double
    Private mdblCFTotalTaxablePayTD As Double
    Private mdblBFTaxGrs As Double
    Private mlngNIRecalcFromPeriod As Long
    Private mblnPayslipPrinted As Boolean
    Private mblnP11NIPrinted As Boolean
    Private mblnP11TaxPrinted As Boolean
    Private mblnP11ComboPrinted As Boolean
    Private mblnP45Printed As Boolean
    Private mblnFinalPayment As Boolean
    Private mstrPayslipMessage As String
    Private mlngChequeNumber As Long
    Private mdblBFGrossPay As Double
    Private mdblCFGrossPay As Double
    Private mdblOSPP As Double
    Private mdblOSPPReclaim As Double
    Private mdblBFOSPP As Double
    Private mblnDirectorsNIApplied As Boolean
    Private mlngFKRTILog As Long
    Private mstrBACSReference As String
    Private mdblQEPRP As Double
    Private mdblDedTaxNIC As Double
    Private mdblDedNoTaxNIC As Double
    Private mdblDedTaxNoNIC As Double
    Private mdblDedNoTaxNoNIC As Double
    Private mdblUKlessForiegnTaxDeduction As Double
    Private mblnForiegnTaxDeduction As Boolean
    Private mdblBFUKlessForiegnTaxDeduction As Double
    Private mdblBFForeignTax As Double
    Private mdblQualifyingEarnings As Double
    Private mlngLateSubmissionReason As Long
    Private mlngAEContZeroReason As Long
    Private mdblErNICSaving As Double
    Private mdblErNICReinvestment As Double
    Private mblnStarterInPeriod As Boolean
    Private mblnLeaverInPeriod As Boolean
    Private mdtmPRPStartDate As Date
    Private mdtmPRPEndDate As Date
    Private mdblSharedPL As Double
    Private mdblBFSharedPL As Double
    Private mdblSharedPLReclaim As Double
    Private mdtmDatePayslipEmailed As Date
    Private mlngWPKPay As Long
    Private mlngenmPortalRowStatus As Long
    Private mdtmUpdateContributionSubmissionsSent As Date
    Private mlngenmPRPDefinition As Long
    Private mdblPensionablePay As Double
    Private mlngenmContributionSubmissionMethod As Long
    Private mlngenmContributionSubmissionStatus As Long
    Private mlngWFKEmployee As Long
    Private mlngenmInvoiceStatus As Long
    Private mlngWFKPortalRegistration As Long
    Private mdblTaxableBenefitTP As Double
    Private mdblBFTaxableBenefit As Double
    Private mblnBroughtForward As Boolean
    
	
	''' <summary>
	''' Stays 0 until the caller assigns it; nothing in this class generates keys.
	''' </summary>
	Public Property PKPay() As Long
		Get
			' Assigning to the property name inside Get sets the value the getter returns. It
			' neither calls the setter nor recurses, and every getter in this class uses the same
			' form.
			PKPay = mlngPKPay
		End Get
		Set(ByVal Value As Long)
			' The argument is stored as passed. Zero and negative keys are kept just like positive
			' ones, and assigning 1.5 stores 2 because of the implicit conversion to Long.
			mlngPKPay = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Nothing in this class checks this key against PKPay or any other key, so the same employee
	''' key may appear on any number of instances.
	''' </summary>
	Public Property FKEmployee() As Long
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Long)
			mlngFKEmployee = Value
		End Set
	End Property

    ''' <summary>
    ''' FKDivision, FKDepartment and FKLocation are three separate Longs. Setting one leaves the
    ''' other two as they were, and nothing here checks that they agree with each other.
    ''' </summary>
    Public Property FKDivision() As Long
        Get
            FKDivision = mlngFKDivision
        End Get
        Set(ByVal Value As Long)
            mlngFKDivision = Value
        End Set
    End Property

    Public Property FKDepartment() As Long
        Get
            FKDepartment = mlngFKDepartment
        End Get
        Set(ByVal Value As Long)
            mlngFKDepartment = Value
        End Set
    End Property

    Public Property FKLocation() As Long
        Get
            FKLocation = mlngFKLocation
        End Get
        Set(ByVal Value As Long)
            mlngFKLocation = Value
        End Set
    End Property
	
	
	''' <summary>
	''' Set apart from PayDate, with no check between the two. Changing the pay date leaves this key
	''' as it was, and changing this key leaves the date unchanged.
	''' </summary>
	Public Property FKLUTaxYear() As Long
		Get
			FKLUTaxYear = mlngFKLUTaxYear
		End Get
		Set(ByVal Value As Long)
			mlngFKLUTaxYear = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Independent of TaxWM, PayWM and NoWksPay. A change of frequency recalculates none of those
	''' counts, so the caller must set them to match.
	''' </summary>
	Public Property FKLUPayFrequency() As Long
		Get
			FKLUPayFrequency = mlngFKLUPayFrequency
		End Get
		Set(ByVal Value As Long)
			mlngFKLUPayFrequency = Value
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

    Public Property FKLUPaymentMethod() As Long
        Get
            FKLUPaymentMethod = mlngFKLUPaymentMethod
        End Get
        Set(ByVal Value As Long)
            mlngFKLUPaymentMethod = Value
        End Set
    End Property
    
    
    ''' <summary>
    ''' Only stored here. Nothing in this class reads the flag, so switching it changes no amount,
    ''' date or other flag on the record.
    ''' </summary>
    Public Property QPayMode() As Boolean
        Get
            QPayMode = mblnQPayMode
        End Get
        Set(ByVal Value As Boolean)
            mblnQPayMode = Value
        End Set
    End Property
	
	
	''' <summary>
	''' TaxWM and PayWM are two separate Longs. Setting one leaves the other unchanged, so the two
	''' may hold different numbers on the same record.
	''' </summary>
	Public Property TaxWM() As Long
		Get
			TaxWM = mlngTaxWM
		End Get
		Set(ByVal Value As Long)
			mlngTaxWM = Value
		End Set
	End Property
	
	
	Public Property PayWM() As Long
		Get
			PayWM = mlngPayWM
		End Get
		Set(ByVal Value As Long)
			mlngPayWM = Value
		End Set
	End Property
	
	
	''' <summary>
	''' An unset date reads as Date.MinValue, which VB also treats as equal to Nothing in
	''' comparisons. Check for that value before using the date in period arithmetic.
	''' </summary>
	Public Property PayDate() As Date
		Get
			' Date is a value type, so this getter never returns Nothing. An unset field comes
			' back as Date.MinValue, and the check for that value has to be made by the reader.
			PayDate = mdtmPayDate
		End Get
		Set(ByVal Value As Date)
			mdtmPayDate = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Stored exactly as passed, with no trimming, case change or format check. Comparisons of tax
	''' codes must allow for that.
	''' </summary>
	Public Property TaxCode() As String
		Get
			' Returns Nothing until a value is assigned. Calling .Trim or .Length on the result
			' then throws NullReferenceException, while VB's Len gives 0 and Trim gives an empty
			' string for the same Nothing.
			TaxCode = mstrTaxCode
		End Get
		Set(ByVal Value As String)
			mstrTaxCode = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Only stored here, and no amount in this class depends on it. Switching the basis leaves
	''' BFTax, Tax and every to-date figure exactly as they were.
	''' </summary>
	Public Property CumulativeTaxBasis() As Boolean
		Get
			CumulativeTaxBasis = mblnCumulativeTaxBasis
		End Get
		Set(ByVal Value As Boolean)
			mblnCumulativeTaxBasis = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Setting True does not fill DirectorDate, which stays Date.MinValue until it is assigned, and
	''' it does not change DirectorsNIApplied either.
	''' </summary>
	Public Property Director() As Boolean
		Get
			Director = mblnDirector
		End Get
		Set(ByVal Value As Boolean)
			mblnDirector = Value
		End Set
	End Property
	
	''' <summary>
	''' Kept independently of Director. Clearing Director leaves any stored date in place.
	''' </summary>
	Public Property DirectorDate() As Date
		Get
			DirectorDate = mdtmDirectorDate
		End Get
		Set(ByVal Value As Date)
			mdtmDirectorDate = Value
		End Set
	End Property

    ''' <summary>
    ''' The BF members are plain stored totals. Nothing here adds the current period's figures to
    ''' them or produces the CF members from them.
    ''' </summary>
    Public Property BFNIEarnings() As Double
        Get
            BFNIEarnings = mdblBFNIEarnings
        End Get
        Set(ByVal Value As Double)
            mdblBFNIEarnings = Value
        End Set
    End Property

    ''' <summary>
    ''' BFNIGrs and BFNIEarnings are separate stored values. Neither is derived from the other, so
    ''' the two must be kept in agreement by whoever loads them.
    ''' </summary>
    Public Property BFNIGrs() As Double
        Get
            BFNIGrs = mdblBFNIGrs
        End Get
        Set(ByVal Value As Double)
            mdblBFNIGrs = Value
        End Set
    End Property

    Public Property BFSSP() As Double
        Get
            BFSSP = mdblBFSSP
        End Get
        Set(ByVal Value As Double)
            mdblBFSSP = Value
        End Set
    End Property

    Public Property BFSMP() As Double
        Get
            BFSMP = mdblBFSMP
        End Get
        Set(ByVal Value As Double)
            mdblBFSMP = Value
        End Set
    End Property

    Public Property BFSPP() As Double
        Get
            BFSPP = mdblBFSPP
        End Get
        Set(ByVal Value As Double)
            mdblBFSPP = Value
        End Set
    End Property

    Public Property BFSAP() As Double
        Get
            BFSAP = mdblBFSAP
        End Get
        Set(ByVal Value As Double)
            mdblBFSAP = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of SLoanDedn and CalculateStudentLoan. Changing the current deduction or the
    ''' flag leaves this brought-forward total unchanged.
    ''' </summary>
    Public Property BFSLoan() As Double
        Get
            BFSLoan = mdblBFSLoan
        End Get
        Set(ByVal Value As Double)
            mdblBFSLoan = Value
        End Set
    End Property

    Public Property BFWFTC() As Double
        Get
            BFWFTC = mdblBFWFTC
        End Get
        Set(ByVal Value As Double)
            mdblBFWFTC = Value
        End Set
    End Property

    ''' <summary>
    ''' P45GP and P45Tax are kept apart from BFGP and BFTax. Nothing here copies one pair into the
    ''' other or adds them together.
    ''' </summary>
    Public Property P45GP() As Double
        Get
            P45GP = mdblP45GP
        End Get
        Set(ByVal Value As Double)
            mdblP45GP = Value
        End Set
    End Property

    Public Property P45Tax() As Double
        Get
            P45Tax = mdblP45Tax
        End Get
        Set(ByVal Value As Double)
            mdblP45Tax = Value
        End Set
    End Property
	
	Public Property BFGP() As Double
		Get
			BFGP = mdblBFGP
		End Get
		Set(ByVal Value As Double)
			mdblBFGP = Value
		End Set
	End Property

    ''' <summary>
    ''' Accepts negative values as readily as positive ones. A brought-forward tax below zero is
    ''' stored unchanged and returned as given.
    ''' </summary>
    Public Property BFTax() As Double
        Get
            BFTax = mdblBFTax
        End Get
        Set(ByVal Value As Double)
            mdblBFTax = Value
        End Set
    End Property
	
	''' <summary>
	''' BFKTax and KTaxUnpaid are separate fields. Setting either leaves the other unchanged, and
	''' neither feeds into Tax.
	''' </summary>
	Public Property BFKTax() As Double
		Get
			BFKTax = mdblBFKTax
		End Get
		Set(ByVal Value As Double)
			mdblBFKTax = Value
		End Set
    End Property

    ''' <summary>
    ''' BFRound and CFRound are separate fields. Nothing here copies CFRound into BFRound or the
    ''' reverse, so a carried rounding amount appears in BFRound only when a caller puts it there.
    ''' </summary>
    Public Property BFRound() As Double
        Get
            BFRound = mdblBFRound
        End Get
        Set(ByVal Value As Double)
            mdblBFRound = Value
        End Set
    End Property

	''' <summary>
	''' A Double, so part days are kept. 0.5 and 0.25 are held exactly in binary, while 0.1 is not,
	''' which can make sums of day fractions differ slightly from the expected decimal total.
	''' </summary>
	Public Property BFHolsTaken() As Double
		Get
			BFHolsTaken = mdblBFHolsTaken
		End Get
		Set(ByVal Value As Double)
			mdblBFHolsTaken = Value
		End Set
	End Property

    ''' <summary>
    ''' BasicPay is not derived from BasicHrs and BasicRate. Setting 37.5 hours and a rate of 10
    ''' leaves BasicPay at whatever was last stored, not 375, until the caller assigns it.
    ''' </summary>
    Public Property BasicHrs() As Double
        Get
            BasicHrs = mdblBasicHrs
        End Get
        Set(ByVal Value As Double)
            mdblBasicHrs = Value
        End Set
    End Property

    ''' <summary>
    ''' When a String is assigned under Option Strict Off, it is parsed with the current culture.
    ''' "10,50" and "10.50" can therefore convert to different numbers, or throw, depending on the
    ''' machine's settings.
    ''' </summary>
    Public Property BasicRate() As Double
        Get
            BasicRate = mdblBasicRate
        End Get
        Set(ByVal Value As Double)
            mdblBasicRate = Value
        End Set
    End Property

	''' <summary>
	''' Separate from GrossPay as well. A change here does not move GrossPay, NetPay or any
	''' brought-forward total.
	''' </summary>
	Public Property BasicPay() As Double
		Get
			BasicPay = mdblBasicPay
		End Get
		Set(ByVal Value As Double)
			mdblBasicPay = Value
		End Set
	End Property

    ''' <summary>
    ''' No check keeps days worked within ProRataDaysInPeriod, and no check keeps either value at or
    ''' above zero.
    ''' </summary>
    Public Property ProRataDaysWorked() As Double
        Get
            ProRataDaysWorked = mdblProRataDaysWorked
        End Get
        Set(ByVal Value As Double)
            mdblProRataDaysWorked = Value
        End Set
    End Property

    ''' <summary>
    ''' The value is unchecked and may be zero. Double division by zero yields Infinity or NaN
    ''' instead of throwing, so any ratio built on this value must test for zero first.
    ''' </summary>
    Public Property ProRataDaysInPeriod() As Double
        Get
            ProRataDaysInPeriod = mdblProRataDaysInPeriod
        End Get
        Set(ByVal Value As Double)
            mdblProRataDaysInPeriod = Value
        End Set
    End Property

	''' <summary>
	''' The day counts in this class are whole Long values. Assigning 2.5 under Option Strict Off
	''' rounds half to even and stores 2, and 3.5 stores 4.
	''' </summary>
	Public Property SSPDays() As Long
		Get
			SSPDays = mlngSSPDays
		End Get
		Set(ByVal Value As Long)
			mlngSSPDays = Value
		End Set
	End Property
	
	
	''' <summary>
	''' A Double amount stored apart from the Long day counts around it. Setting the days does not
	''' scale this amount, and setting the amount does not change the days.
	''' </summary>
	Public Property SSPAmount() As Double
		Get
			SSPAmount = mdblSSPAmount
		End Get
		Set(ByVal Value As Double)
			mdblSSPAmount = Value
		End Set
	End Property
	
	
	''' <summary>
	''' SSPDays and SSPStdDays are compared by nothing here, so SSPDays may exceed SSPStdDays, or
	''' either may be negative, without any error.
	''' </summary>
	Public Property SSPStdDays() As Long
		Get
			SSPStdDays = mlngSSPStdDays
		End Get
		Set(ByVal Value As Long)
			mlngSSPStdDays = Value
		End Set
	End Property
	
	
	''' <summary>
	''' A Long, so fractions are lost on assignment. Under Option Strict Off, assigning 12.75 stores
	''' 13 and assigning -0.4 stores 0.
	''' </summary>
	Public Property SSPBasicAdj() As Long
		Get
			SSPBasicAdj = mlngSSPBasicAdj
		End Get
		Set(ByVal Value As Long)
			mlngSSPBasicAdj = Value
		End Set
    End Property

    ''' <summary>
    ''' Independent of SSPAmount, SSPDays, SSPStdDays and SSPBasicAdj. None of those setters
    ''' recalculates it, and setting it changes none of them.
    ''' </summary>
    Public Property SSP() As Double
        Get
            SSP = mdblSSP
        End Get
        Set(ByVal Value As Double)
            mdblSSP = Value
        End Set
    End Property

    ''' <summary>
    ''' SMP, SPP and SAP are each stored on their own. None of them is added into GrossPay or into
    ''' its brought-forward counterpart by this class.
    ''' </summary>
    Public Property SMP() As Double
        Get
            SMP = mdblSMP
        End Get
        Set(ByVal Value As Double)
            mdblSMP = Value
        End Set
    End Property

    Public Property SPP() As Double
        Get
            SPP = mdblSPP
        End Get
        Set(ByVal Value As Double)
            mdblSPP = Value
        End Set
    End Property

    Public Property SAP() As Double
        Get
            SAP = mdblSAP
        End Get
        Set(ByVal Value As Double)
            mdblSAP = Value
        End Set
    End Property

    ''' <summary>
    ''' Each reclaim amount is held apart from its payment (SMP, SPP, SAP, OSPP, SharedPL). Setting
    ''' a payment leaves its reclaim unchanged, so both must be assigned together.
    ''' </summary>
    Public Property SMPReclaim() As Double
        Get
            SMPReclaim = mdblSMPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblSMPReclaim = Value
        End Set
    End Property

	''' <summary>
	''' Independent of HolAllowance, BFHolsTaken and CFHolsTaken. Recording days taken this period
	''' reduces no allowance and carries nothing forward.
	''' </summary>
	Public Property HolDays() As Double
		Get
			HolDays = mdblHolDays
		End Get
		Set(ByVal Value As Double)
			mdblHolDays = Value
		End Set
    End Property

    ''' <summary>
    ''' A False flag does not clear SLoanDedn. Any stored deduction stays until it is set
    ''' explicitly.
    ''' </summary>
    Public Property CalculateStudentLoan() As Boolean
        Get
            CalculateStudentLoan = mblnCalculateStudentLoan
        End Get
        Set(ByVal Value As Boolean)
            mblnCalculateStudentLoan = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from BFSLoan. Setting a deduction here adds nothing to the brought-forward total,
    ''' and clearing it does not reverse an earlier addition.
    ''' </summary>
    Public Property SLoanDedn() As Double
        Get
            SLoanDedn = mdblSLoanDedn
        End Get
        Set(ByVal Value As Double)
            mdblSLoanDedn = Value
        End Set
    End Property

	
	''' <summary>
	''' Stored on its own and not added into TaxGrs, NIEE, NIER or GrossPay by this class.
	''' </summary>
	Public Property NICars() As Double
		Get
			NICars = mdblNICars
		End Get
		Set(ByVal Value As Double)
			mdblNICars = Value
		End Set
	End Property


    ''' <summary>
    ''' TaxGrs and BFTaxGrs are separate fields. The period figure is not summed into the
    ''' brought-forward one, and CFTotalTaxablePayTD is not worked out from either.
    ''' </summary>
    Public Property TaxGrs() As Double
        Get
            TaxGrs = mdblTaxGrs
        End Get
        Set(ByVal Value As Double)
            mdblTaxGrs = Value
        End Set
    End Property


	''' <summary>
	''' NIEE is stored apart from NIER and from the rebate and refund amounts. Setting a rebate or
	''' refund does not reduce this figure.
	''' </summary>
	Public Property NIEE() As Double
		Get
			NIEE = mdblNIEE
		End Get
		Set(ByVal Value As Double)
			mdblNIEE = Value
		End Set
    End Property

    Public Property NIER() As Double
        Get
            NIER = mdblNIER
        End Get
        Set(ByVal Value As Double)
            mdblNIER = Value
        End Set
    End Property


    ''' <summary>
    ''' Not computed from NIEE and NIER, so a caller that changes either must set this too. For
    ''' example, NIEE 50.00 and NIER 60.00 make NITotal 110.00 only once that total is assigned.
    ''' </summary>
    Public Property NITotal() As Double
        Get
            NITotal = mdblNITotal
        End Get
        Set(ByVal Value As Double)
            mdblNITotal = Value
        End Set
    End Property

    ''' <summary>
    ''' NIEeRebate and NIErRebate are each held on their own. A change to one leaves the other,
    ''' NIEE, NIER and NITotal unchanged.
    ''' </summary>
    Public Property NIEeRebate() As Double
        Get
            NIEeRebate = mdblNIEeRebate
        End Get
        Set(ByVal Value As Double)
            mdblNIEeRebate = Value
        End Set
    End Property
	
	Public Property NIErRebate() As Double
        Get
            NIErRebate = mdblNIErRebate
        End Get
        Set(ByVal Value As Double)
            mdblNIErRebate = Value
        End Set
    End Property

    Public Property Tax() As Double
        Get
            Tax = mdblTax
        End Get
        Set(ByVal Value As Double)
            mdblTax = Value
        End Set
    End Property

    ''' <summary>
    ''' The two refund amounts are separate from the rebates and from NIEE and NIER. A refund stored
    ''' here does not alter NetPay.
    ''' </summary>
    Public Property NIEeRefund() As Double
        Get
            NIEeRefund = mdblNIEeRefund
        End Get
        Set(ByVal Value As Double)
            mdblNIEeRefund = Value
        End Set
    End Property
	
	Public Property NIErRefund() As Double
        Get
            NIErRefund = mdblNIErRefund
        End Get
        Set(ByVal Value As Double)
            mdblNIErRefund = Value
        End Set
    End Property

    ''' <summary>
    ''' A String kept apart from the Long FKLUNICode. Nothing here converts between the two or
    ''' checks that they agree.
    ''' </summary>
    Public Property NIRefundNICode() As String
        Get
            NIRefundNICode = mstrNIRefundNICode
        End Get
        Set(ByVal Value As String)
            mstrNIRefundNICode = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given and not worked out from GrossPay, Tax, the NI members or the deduction
    ''' members. A change to any of those leaves NetPay at its last stored value.
    ''' </summary>
    Public Property NetPay() As Double
        Get
            NetPay = mdblNetPay
        End Get
        Set(ByVal Value As Double)
            mdblNetPay = Value
        End Set
    End Property

	''' <summary>
	''' PayForPeriod and PayCF are stored separately from GrossPay and NetPay. Changing any of them
	''' leaves the others as they were.
	''' </summary>
	Public Property PayForPeriod() As Double
		Get
			PayForPeriod = mdblPayForPeriod
		End Get
		Set(ByVal Value As Double)
			mdblPayForPeriod = Value
		End Set
    End Property

    Public Property PayCF() As Double
        Get
            PayCF = mdblPayCF
        End Get
        Set(ByVal Value As Double)
            mdblPayCF = Value
        End Set
    End Property

    ''' <summary>
    ''' Unchecked count; negative values are accepted.
    ''' </summary>
    Public Property CFPeriods() As Long
        Get
            ' A Long like the day counts, so a fractional number of periods assigned under Option
            ' Strict Off is rounded to a whole number at the assignment.
            CFPeriods = mlngCFPeriods
        End Get
        Set(ByVal Value As Long)
            mlngCFPeriods = Value
        End Set
    End Property

    Public Property KTaxUnpaid() As Double
        Get
            KTaxUnpaid = mdblKTaxUnpaid
        End Get
        Set(ByVal Value As Double)
            mdblKTaxUnpaid = Value
        End Set
    End Property

	''' <summary>
	''' Not the sum of BasicPay, SSP, SMP, SPP, SAP, OSPP, SharedPL or any other amount here. A
	''' fresh instance with BasicPay 375 still reads GrossPay as 0 until it is assigned.
	''' </summary>
	Public Property GrossPay() As Double
		Get
			GrossPay = mdblGrossPay
		End Get
		Set(ByVal Value As Double)
			mdblGrossPay = Value
		End Set
    End Property

	
	''' <summary>
	''' Stored only. Nothing in this class subtracts it from Tax or adds it to NetPay.
	''' </summary>
	Public Property TaxCredits() As Double
		Get
			TaxCredits = mdblTaxCredits
		End Get
		Set(ByVal Value As Double)
			mdblTaxCredits = Value
		End Set
    End Property

	
	''' <summary>
	''' PensionDeductions and OtherDeductions are two separate totals. Neither is included in the
	''' other or subtracted from NetPay by this class.
	''' </summary>
	Public Property PensionDeductions() As Double
		Get
			PensionDeductions = mdblPensionDeductions
		End Get
		Set(ByVal Value As Double)
			mdblPensionDeductions = Value
		End Set
    End Property


    Public Property OtherDeductions() As Double
        Get
            OtherDeductions = mdblOtherDeductions
        End Get
        Set(ByVal Value As Double)
            mdblOtherDeductions = Value
        End Set
    End Property


    Public Property CFRound() As Double
        Get
            CFRound = mdblCFRound
        End Get
        Set(ByVal Value As Double)
            mdblCFRound = Value
        End Set
    End Property
	
	
	''' <summary>
	''' A Long count, unchecked. Zero and negative values are stored, so a reader dividing by it
	''' must test for zero, because Long integer division by zero throws DivideByZeroException.
	''' </summary>
	Public Property NoWksPay() As Long
		Get
			NoWksPay = mlngNoWksPay
		End Get
		Set(ByVal Value As Long)
			mlngNoWksPay = Value
		End Set
	End Property


    ''' <summary>
    ''' Only stored here. Whether a record is treated as gross-to-net is decided outside this class,
    ''' and no field changes when the flag does.
    ''' </summary>
    Public Property GrossToNet() As Boolean
        Get
            GrossToNet = mblnGrossToNet
        End Get
        Set(ByVal Value As Boolean)
            mblnGrossToNet = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of every NI amount. Switching the method leaves NIEE, NIER and NITotal at their
    ''' stored values.
    ''' </summary>
    Public Property ExactNICMethod() As Boolean
        Get
            ExactNICMethod = mblnExactNICMethod
        End Get
        Set(ByVal Value As Boolean)
            mblnExactNICMethod = Value
        End Set
    End Property
	
	
	''' <summary>
	''' Any Long is accepted here; no set of valid status values is enforced.
	''' </summary>
	Public Property PayStatus() As Long
		Get
			PayStatus = mlngPayStatus
		End Get
		Set(ByVal Value As Long)
			mlngPayStatus = Value
		End Set
	End Property


    ''' <summary>
    ''' The three keys are set independently. Nothing here keeps First, Previous and Next in a
    ''' consistent chain or stops one from repeating another.
    ''' </summary>
    Public Property FKPayBackProcessFirst() As Long
        Get
            FKPayBackProcessFirst = mlngFKPayBackProcessFirst
        End Get
        Set(ByVal Value As Long)
            mlngFKPayBackProcessFirst = Value
        End Set
    End Property


    Public Property FKPayBackProcessPrevious() As Long
        Get
            FKPayBackProcessPrevious = mlngFKPayBackProcessPrevious
        End Get
        Set(ByVal Value As Long)
            mlngFKPayBackProcessPrevious = Value
        End Set
    End Property


    Public Property FKPayBackProcessNext() As Long
        Get
            FKPayBackProcessNext = mlngFKPayBackProcessNext
        End Get
        Set(ByVal Value As Long)
            mlngFKPayBackProcessNext = Value
        End Set
    End Property

	
	''' <summary>
	''' Not filled in on construction. It stays Date.MinValue unless the caller sets it.
	''' </summary>
	Public Property CreationDate() As Date
		Get
			CreationDate = mdtmCreationDate
		End Get
		Set(ByVal Value As Date)
			mdtmCreationDate = Value
		End Set
    End Property

    ''' <summary>
    ''' Stored only, and independent of the print flags further down. Setting it marks no document
    ''' as printed.
    ''' </summary>
    Public Property PrintAssistantRecord() As Boolean
        Get
            PrintAssistantRecord = mblnPrintAssistantRecord
        End Get
        Set(ByVal Value As Boolean)
            mblnPrintAssistantRecord = Value
        End Set
    End Property

    Public Property SPPReclaim() As Double
        Get
            SPPReclaim = mdblSPPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblSPPReclaim = Value
        End Set
    End Property


    Public Property SAPReclaim() As Double
        Get
            SAPReclaim = mdblSAPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblSAPReclaim = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from HolDays and GrossPay. A credit stored here is not added into any pay total
    ''' by this class.
    ''' </summary>
    Public Property HolidayPayCredits() As Double
        Get
            HolidayPayCredits = mdblHolidayPayCredits
        End Get
        Set(ByVal Value As Double)
            mdblHolidayPayCredits = Value
        End Set
    End Property

    ''' <summary>
    ''' Only a stored flag. Setting it True removes nothing from any total on this record and hides
    ''' nothing by itself.
    ''' </summary>
    Public Property ReportsIgnore() As Boolean
        Get
            ReportsIgnore = mblnReportsIgnore
        End Get
        Set(ByVal Value As Boolean)
            mblnReportsIgnore = Value
        End Set
    End Property

    Public Property CFHolsTaken() As Double
        Get
            CFHolsTaken = mdblCFHolsTaken
        End Get
        Set(ByVal Value As Double)
            mdblCFHolsTaken = Value
        End Set
    End Property

	''' <summary>
	''' The holiday figures are stored separately, and CFHolsTaken is not BFHolsTaken plus HolDays
	''' unless the caller makes it so. With 3 brought forward and 2 this period, a new instance
	''' still reads CFHolsTaken as 0 until it is assigned.
	''' </summary>
	Public Property HolAllowance() As Double
		Get
			HolAllowance = mdblHolAllowance
		End Get
		Set(ByVal Value As Double)
			mdblHolAllowance = Value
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

    ''' <summary>
    ''' CFTotalFreePayTD and CFTotalTaxablePayTD are independent of BFTaxGrs, TaxGrs and each other.
    ''' Neither carried total is worked out here.
    ''' </summary>
    Public Property CFTotalFreePayTD() As Double
        Get
            CFTotalFreePayTD = mdblCFTotalFreePayTD
        End Get
        Set(ByVal Value As Double)
            mdblCFTotalFreePayTD = Value
        End Set
    End Property

    Public Property CFTotalTaxablePayTD() As Double
        Get
            CFTotalTaxablePayTD = mdblCFTotalTaxablePayTD
        End Get
        Set(ByVal Value As Double)
            mdblCFTotalTaxablePayTD = Value
        End Set
    End Property

	Public Property BFTaxGrs() As Double
		Get
			BFTaxGrs = mdblBFTaxGrs
		End Get
		Set(ByVal Value As Double)
			mdblBFTaxGrs = Value
		End Set
    End Property

    ''' <summary>
    ''' An unchecked Long that starts at 0. Nothing here compares it with TaxWM, PayWM or any other
    ''' period number.
    ''' </summary>
    Public Property NIRecalcFromPeriod() As Long
        Get
            NIRecalcFromPeriod = mlngNIRecalcFromPeriod
        End Get
        Set(ByVal Value As Long)
            mlngNIRecalcFromPeriod = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Each print flag is independent. Setting one never sets or clears the others, and none of
    ''' them touches DatePayslipEmailed.
    ''' </summary>
    Public Property PayslipPrinted() As Boolean
        Get
            PayslipPrinted = mblnPayslipPrinted
        End Get
        Set(ByVal Value As Boolean)
            mblnPayslipPrinted = Value
        End Set
    End Property

    Public Property P11NIPrinted() As Boolean
        Get
            P11NIPrinted = mblnP11NIPrinted
        End Get
        Set(ByVal Value As Boolean)
            mblnP11NIPrinted = Value
        End Set
    End Property

    Public Property P11TaxPrinted() As Boolean
        Get
            P11TaxPrinted = mblnP11TaxPrinted
        End Get
        Set(ByVal Value As Boolean)
            mblnP11TaxPrinted = Value
        End Set
    End Property

    Public Property P11ComboPrinted() As Boolean
        Get
            P11ComboPrinted = mblnP11ComboPrinted
        End Get
        Set(ByVal Value As Boolean)
            mblnP11ComboPrinted = Value
        End Set
    End Property

    Public Property P45Printed() As Boolean
        Get
            P45Printed = mblnP45Printed
        End Get
        Set(ByVal Value As Boolean)
            mblnP45Printed = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of LeaverInPeriod and P45Printed. Setting this flag changes neither of them.
    ''' </summary>
    Public Property FinalPayment() As Boolean
        Get
            FinalPayment = mblnFinalPayment
        End Get
        Set(ByVal Value As Boolean)
            mblnFinalPayment = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until set, with no length limit beyond String's own. Line breaks and any other
    ''' characters are stored as given.
    ''' </summary>
    Public Property PayslipMessage() As String
        Get
            PayslipMessage = mstrPayslipMessage
        End Get
        Set(ByVal Value As String)
            mstrPayslipMessage = Value
        End Set
    End Property

    ''' <summary>
    ''' A Long, so leading zeros cannot be held. Assigning the String "00123" under Option Strict
    ''' Off stores 123, and reading it back gives 123.
    ''' </summary>
    Public Property ChequeNumber() As Long
        Get
            ChequeNumber = mlngChequeNumber
        End Get
        Set(ByVal Value As Long)
            mlngChequeNumber = Value
        End Set
    End Property
    
    ''' <summary>
    ''' BFGrossPay and BFGP are two separate fields. Nothing here ties them, so the two can hold
    ''' different amounts for the same record.
    ''' </summary>
    Public Property BFGrossPay() As Double
        Get
            BFGrossPay = mdblBFGrossPay
        End Get
        Set(ByVal Value As Double)
            mdblBFGrossPay = Value
        End Set
    End Property

    ''' <summary>
    ''' Not BFGrossPay plus GrossPay. With 1000 brought forward and 200 for the period, a new
    ''' instance still reads CFGrossPay as 0 until it is assigned.
    ''' </summary>
    Public Property CFGrossPay() As Double
        Get
            CFGrossPay = mdblCFGrossPay
        End Get
        Set(ByVal Value As Double)
            mdblCFGrossPay = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Stored apart from BFOSPP and OSPPReclaim. Setting this period's amount adds nothing to the
    ''' brought-forward total.
    ''' </summary>
    Public Property OSPP() As Double
        Get
            OSPP = mdblOSPP
        End Get
        Set(ByVal Value As Double)
            mdblOSPP = Value
        End Set
    End Property

    Public Property OSPPReclaim() As Double
        Get
            OSPPReclaim = mdblOSPPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblOSPPReclaim = Value
        End Set
    End Property

    Public Property BFOSPP() As Double
        Get
            BFOSPP = mdblBFOSPP
        End Get
        Set(ByVal Value As Double)
            mdblBFOSPP = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of Director and DirectorDate. Setting this flag neither requires nor changes
    ''' either of them.
    ''' </summary>
    Public Property DirectorsNIApplied() As Boolean
        Get
            DirectorsNIApplied = mblnDirectorsNIApplied
        End Get
        Set(ByVal Value As Boolean)
            mblnDirectorsNIApplied = Value
        End Set
    End Property

    ''' <summary>
    ''' Unchecked like the other keys, and stored apart from LateSubmissionReason and every other
    ''' field.
    ''' </summary>
    Public Property FKRTILog() As Long
        Get
            FKRTILog = mlngFKRTILog
        End Get
        Set(ByVal Value As Long)
            mlngFKRTILog = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given, with no length or character check.
    ''' </summary>
    Public Property BACSReference() As String
        Get
            BACSReference = mstrBACSReference
        End Get
        Set(ByVal Value As String)
            mstrBACSReference = Value
        End Set
    End Property

    Public Property QEPRP() As Double
        Get
            QEPRP = mdblQEPRP
        End Get
        Set(ByVal Value As Double)
            mdblQEPRP = Value
        End Set
    End Property

    ''' <summary>
    ''' The four deduction amounts are independent of OtherDeductions and PensionDeductions, and no
    ''' combined total is kept in step with them here.
    ''' </summary>
    Public Property DedTaxNIC() As Double
        Get
            DedTaxNIC = mdblDedTaxNIC
        End Get
        Set(ByVal Value As Double)
            mdblDedTaxNIC = Value
        End Set
    End Property

    Public Property DedNoTaxNIC() As Double
        Get
            DedNoTaxNIC = mdblDedNoTaxNIC
        End Get
        Set(ByVal Value As Double)
            mdblDedNoTaxNIC = Value
        End Set
    End Property

    Public Property DedTaxNoNIC() As Double
        Get
            DedTaxNoNIC = mdblDedTaxNoNIC
        End Get
        Set(ByVal Value As Double)
            mdblDedTaxNoNIC = Value
        End Set
    End Property

    Public Property DedNoTaxNoNIC() As Double
        Get
            DedNoTaxNoNIC = mdblDedNoTaxNoNIC
        End Get
        Set(ByVal Value As Double)
            mdblDedNoTaxNoNIC = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from the ForiegnTaxDeduction flag. Setting that flag to False does not zero this
    ''' amount.
    ''' </summary>
    Public Property UKlessForiegnTaxDeduction() As Double
        Get
            UKlessForiegnTaxDeduction = mdblUKlessForiegnTaxDeduction
        End Get
        Set(ByVal Value As Double)
            mdblUKlessForiegnTaxDeduction = Value
        End Set
    End Property

    ''' <summary>
    ''' Only a flag. Setting it True does not fill UKlessForiegnTaxDeduction or BFForeignTax, which
    ''' keep whatever amount was last stored.
    ''' </summary>
    Public Property ForiegnTaxDeduction() As Boolean
        Get
            ForiegnTaxDeduction = mblnForiegnTaxDeduction
        End Get
        Set(ByVal Value As Boolean)
            mblnForiegnTaxDeduction = Value
        End Set
    End Property

    ''' <summary>
    ''' BFUKlessForiegnTaxDeduction and BFForeignTax are separate brought-forward amounts. Neither
    ''' is derived from the other or from the period amount.
    ''' </summary>
    Public Property BFUKlessForiegnTaxDeduction() As Double
        Get
            BFUKlessForiegnTaxDeduction = mdblBFUKlessForiegnTaxDeduction
        End Get
        Set(ByVal Value As Double)
            mdblBFUKlessForiegnTaxDeduction = Value
        End Set
    End Property

    Public Property BFForeignTax() As Double
        Get
            BFForeignTax = mdblBFForeignTax
        End Get
        Set(ByVal Value As Double)
            mdblBFForeignTax = Value
        End Set
    End Property

    ''' <summary>
    ''' QualifyingEarnings, PensionablePay and QEPRP are stored separately. Setting one does not
    ''' recalculate the others.
    ''' </summary>
    Public Property QualifyingEarnings() As Double
        Get
            QualifyingEarnings = mdblQualifyingEarnings
        End Get
        Set(ByVal Value As Double)
            mdblQualifyingEarnings = Value
        End Set
    End Property

    ''' <summary>
    ''' A plain Long code. Any value is stored, and 0 remains until the caller assigns something
    ''' else.
    ''' </summary>
    Public Property LateSubmissionReason() As Long
        Get
            LateSubmissionReason = mlngLateSubmissionReason
        End Get
        Set(ByVal Value As Long)
            mlngLateSubmissionReason = Value
        End Set
    End Property

    ''' <summary>
    ''' A plain Long code with no link to QualifyingEarnings or PensionablePay. Setting a reason
    ''' changes no contribution figure.
    ''' </summary>
    Public Property AEContZeroReason() As Long
        Get
            AEContZeroReason = mlngAEContZeroReason
        End Get
        Set(ByVal Value As Long)
            mlngAEContZeroReason = Value
        End Set
    End Property

    ''' <summary>
    ''' ErNICSaving and ErNICReinvestment are independent of each other and of NIER.
    ''' </summary>
    Public Property ErNICSaving() As Double
        Get
            ErNICSaving = mdblErNICSaving
        End Get
        Set(ByVal Value As Double)
            mdblErNICSaving = Value
        End Set
    End Property

    Public Property ErNICReinvestment() As Double
        Get
            ErNICReinvestment = mdblErNICReinvestment
        End Get
        Set(ByVal Value As Double)
            mdblErNICReinvestment = Value
        End Set
    End Property

    ''' <summary>
    ''' StarterInPeriod and LeaverInPeriod may both be True at once; nothing here excludes that.
    ''' </summary>
    Public Property StarterInPeriod() As Boolean
        Get
            StarterInPeriod = mblnStarterInPeriod
        End Get
        Set(ByVal Value As Boolean)
            mblnStarterInPeriod = Value
        End Set
    End Property

    Public Property LeaverInPeriod() As Boolean
        Get
            LeaverInPeriod = mblnLeaverInPeriod
        End Get
        Set(ByVal Value As Boolean)
            mblnLeaverInPeriod = Value
        End Set
    End Property

    ''' <summary>
    ''' No check keeps PRPStartDate on or before PRPEndDate.
    ''' </summary>
    Public Property PRPStartDate() As Date
        Get
            PRPStartDate = mdtmPRPStartDate
        End Get
        Set(ByVal Value As Date)
            mdtmPRPStartDate = Value
        End Set
    End Property

    Public Property PRPEndDate() As Date
        Get
            PRPEndDate = mdtmPRPEndDate
        End Get
        Set(ByVal Value As Date)
            mdtmPRPEndDate = Value
        End Set
    End Property

    ''' <summary>
    ''' SharedPL, BFSharedPL and SharedPLReclaim are three separate amounts. Setting the period
    ''' figure updates neither of the others.
    ''' </summary>
    Public Property SharedPL() As Double
        Get
            SharedPL = mdblSharedPL
        End Get
        Set(ByVal Value As Double)
            mdblSharedPL = Value
        End Set
    End Property

    Public Property BFSharedPL() As Double
        Get
            BFSharedPL = mdblBFSharedPL
        End Get
        Set(ByVal Value As Double)
            mdblBFSharedPL = Value
        End Set
    End Property

    Public Property SharedPLReclaim() As Double
        Get
            SharedPLReclaim = mdblSharedPLReclaim
        End Get
        Set(ByVal Value As Double)
            mdblSharedPLReclaim = Value
        End Set
    End Property

    ''' <summary>
    ''' Date.MinValue until set, and an unset value tests equal to Nothing. Setting a date does not
    ''' set PayslipPrinted, and clearing PayslipPrinted leaves this date unchanged.
    ''' </summary>
    Public Property DatePayslipEmailed() As Date
        Get
            DatePayslipEmailed = mdtmDatePayslipEmailed
        End Get
        Set(ByVal Value As Date)
            mdtmDatePayslipEmailed = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored apart from PKPay and FKEmployee, and neither pair is copied to the other here.
    ''' </summary>
    Public Property WPKPay() As Long
        Get
            WPKPay = mlngWPKPay
        End Get
        Set(ByVal Value As Long)
            mlngWPKPay = Value
        End Set
    End Property

    ''' <summary>
    ''' The enm members are plain Long values, not enumeration types. Any number is accepted,
    ''' including ones that no enumeration defines.
    ''' </summary>
    Public Property enmPortalRowStatus() As Long
        Get
            enmPortalRowStatus = mlngenmPortalRowStatus
        End Get
        Set(ByVal Value As Long)
            mlngenmPortalRowStatus = Value
        End Set
    End Property

    ''' <summary>
    ''' A Date field that starts at Date.MinValue. A String assigned to it is parsed with the
    ''' current culture, so the same text can give a different day and month order on different
    ''' machines.
    ''' </summary>
    Public Property UpdateContributionSubmissionsSent() As Date
        Get
            UpdateContributionSubmissionsSent = mdtmUpdateContributionSubmissionsSent
        End Get
        Set(ByVal Value As Date)
            mdtmUpdateContributionSubmissionsSent = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of PRPStartDate and PRPEndDate. Changing the definition code moves neither date.
    ''' </summary>
    Public Property enmPRPDefinition() As Long
        Get
            enmPRPDefinition = mlngenmPRPDefinition
        End Get
        Set(ByVal Value As Long)
            mlngenmPRPDefinition = Value
        End Set
    End Property

    Public Property PensionablePay() As Double
        Get
            PensionablePay = mdblPensionablePay
        End Get
        Set(ByVal Value As Double)
            mdblPensionablePay = Value
        End Set
    End Property

    Public Property enmContributionSubmissionMethod() As Long
        Get
            enmContributionSubmissionMethod = mlngenmContributionSubmissionMethod
        End Get
        Set(ByVal Value As Long)
            mlngenmContributionSubmissionMethod = Value
        End Set
    End Property

    Public Property enmContributionSubmissionStatus() As Long
        Get
            enmContributionSubmissionStatus = mlngenmContributionSubmissionStatus
        End Get
        Set(ByVal Value As Long)
            mlngenmContributionSubmissionStatus = Value
        End Set
    End Property

    Public Property WFKEmployee() As Long
        Get
            WFKEmployee = mlngWFKEmployee
        End Get
        Set(ByVal Value As Long)
            mlngWFKEmployee = Value
        End Set
    End Property

    ''' <summary>
    ''' A plain Long like the other enm members. It is stored apart from enmPortalRowStatus and both
    ''' contribution submission codes.
    ''' </summary>
    Public Property enmInvoiceStatus() As Long
        Get
            enmInvoiceStatus = mlngenmInvoiceStatus
        End Get
        Set(ByVal Value As Long)
            mlngenmInvoiceStatus = Value
        End Set
    End Property

    Public Property WFKPortalRegistration() As Long
        Get
            WFKPortalRegistration = mlngWFKPortalRegistration
        End Get
        Set(ByVal Value As Long)
            mlngWFKPortalRegistration = Value
        End Set
    End Property

    ''' <summary>
    ''' TaxableBenefitTP and BFTaxableBenefit are separate. Neither is summed into the other, and
    ''' neither is added into TaxGrs.
    ''' </summary>
    Public Property TaxableBenefitTP() As Double
        Get
            TaxableBenefitTP = mdblTaxableBenefitTP
        End Get
        Set(ByVal Value As Double)
            mdblTaxableBenefitTP = Value
        End Set
    End Property

    Public Property BFTaxableBenefit() As Double
        Get
            BFTaxableBenefit = mdblBFTaxableBenefit
        End Get
        Set(ByVal Value As Double)
            mdblBFTaxableBenefit = Value
        End Set
    End Property

    ''' <summary>
    ''' Only a stored flag. Setting it True fills no BF field and copies no CF value into one.
    ''' </summary>
    Public Property BroughtForward() As Boolean
        Get
            BroughtForward = mblnBroughtForward
        End Get
        Set(ByVal Value As Boolean)
            mblnBroughtForward = Value
        End Set
    End Property


    ''' <summary>
    ''' Declared here beside its property rather than with the fields above, which makes no
    ''' difference to VB. It still starts at 0 on every new instance.
    ''' </summary>
    Private mlngenmReprocessingReason As Long
    Public Property enmReprocessingReason() As Long
        Get
            enmReprocessingReason = mlngenmReprocessingReason
        End Get
        Set(ByVal Value As Long)
            mlngenmReprocessingReason = Value
        End Set
    End Property


    ''' <summary>
    ''' Set apart from enmReprocessingReason. Either code may be stored without the other, and any
    ''' Long is accepted for both.
    ''' </summary>
    Private mlngenmReprocessingCharge As Long
    Public Property enmReprocessingCharge() As Long
        Get
            enmReprocessingCharge = mlngenmReprocessingCharge
        End Get
        Set(ByVal Value As Long)
            mlngenmReprocessingCharge = Value
        End Set
    End Property

    
End Class
