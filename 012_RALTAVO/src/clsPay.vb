' Holds the values of one pay record in typed private fields, each reached through a public
' read/write property whose getter returns the field and whose setter stores the incoming value
' unchanged. No property checks its input, derives one value from another or raises an event, so
' callers may set properties in any order and own all consistency between related values, such as
' totals and their parts. Each instance keeps its own state and nothing is shared between
' instances. With Option Strict Off, a value of another type assigned to a property is converted
' implicitly by Visual Basic, which rounds or throws as that conversion requires.
Option Strict Off
Option Explicit On
''' <summary>
''' A new instance starts from the language defaults because no field has an initializer and no
''' constructor sets anything. Every Long and Double reads 0, every Boolean False, every String
''' Nothing and every Date Date.MinValue, so a caller cannot tell an unset field from one that was
''' set to the same value.
''' </summary>
Public Class clsPay
	'---------------------------------------------------------------------------------------
	' Module Name	: clsPay
	' Description	: Business Logic Entity for table PP_tblPay
	'---------------------------------------------------------------------------------------
	Private Const mstr_MODULE_NAME As String = "clsPay"
	
	
	
	
	
	'local variable(s) to hold property value(s)
	Private mlngPKPay As Long 'local copy
	''' <summary>
	''' Key values are plain 64-bit Long fields, and nothing here checks that a matching row exists;
	''' an unset key reads as 0.
	''' </summary>
	Private mlngFKEmployee As Long 'local copy
	Private mlngFKDivision As Long 'local copy
	Private mlngFKDepartment As Long 'local copy
	Private mlngFKLocation As Long 'local copy
	
	''' <summary>
	''' These keys are likewise stored as bare Long numbers, and this class never resolves them to
	''' any looked-up row or text.
	''' </summary>
	Private mlngFKLUTaxYear As Long 'local copy
	Private mlngFKLUPayFrequency As Long 'local copy
	Private mlngFKLUNICode As Long 'local copy
	Private mlngFKLUPaymentMethod As Long 'local copy
	
	''' <summary>
	''' The Boolean and the two Long values in this group are independent, so changing one never
	''' changes another.
	''' </summary>
	Private mblnQPayMode As Boolean 'local copy
	Private mlngTaxWM As Long 'local copy
	Private mlngPayWM As Long 'local copy
	
	''' <summary>
	''' The Date fields carry a time of day as well, and whatever time the caller supplies is kept
	''' as given.
	''' </summary>
	Private mdtmPayDate As Date 'local copy
	''' <summary>
	''' The string is kept exactly as assigned, with no trimming, case change or format check, so
	''' leading or trailing spaces survive a round trip.
	''' </summary>
	Private mstrTaxCode As String 'local copy
	''' <summary>
	''' The two flags here hold nothing beyond True or False, and DirectorDate keeps its value even
	''' while Director is False.
	''' </summary>
	Private mblnCumulativeTaxBasis As Boolean 'local copy
	Private mblnDirector As Boolean 'local copy
	Private mdtmDirectorDate As Date 'local copy
	
	''' <summary>
	''' Amounts are Double, a binary floating type, so each is held as the nearest binary fraction:
	''' adding 0.1 and 0.2 gives 0.30000000000000004. Any rounding to a fixed number of decimal
	''' places is left to the code that sets or reads them.
	''' </summary>
	Private mdblBFNIEarnings As Double 'local copy
	Private mdblBFNIGrs As Double 'local copy
	Private mdblBFSSP As Double 'local copy
	Private mdblBFSMP As Double 'local copy
	Private mdblBFSPP As Double 'local copy
	Private mdblBFSAP As Double 'local copy
	Private mdblBFSLoan As Double 'local copy
	Private mdblBFWFTC As Double 'local copy
	
	''' <summary>
	''' This pair is separate from the fields that follow, and nothing copies or adds either value
	''' into them.
	''' </summary>
	Private mdblP45GP As Double 'local copy
	Private mdblP45Tax As Double 'local copy
	
	''' <summary>
	''' Each of these three amounts is set on its own; no member here sums or compares them.
	''' </summary>
	Private mdblBFGP As Double 'local copy
	Private mdblBFTax As Double 'local copy
	Private mdblBFKTax As Double 'local copy
	
	''' <summary>
	''' Like the amounts above, these two are stored as assigned and are not updated by any other
	''' property.
	''' </summary>
	Private mdblBFRound As Double 'local copy
	Private mdblBFHolsTaken As Double 'local copy
	
	''' <summary>
	''' BasicPay is stored alongside BasicHrs and BasicRate, not computed from them. With BasicHrs
	''' 37.5 and BasicRate 10, BasicPay still reads its last assigned value, 0 on a new instance,
	''' and not 375.
	''' </summary>
	Private mdblBasicHrs As Double 'local copy
	Private mdblBasicRate As Double 'local copy
	Private mdblBasicPay As Double 'local copy
	''' <summary>
	''' No division is done between these two values here, so a zero ProRataDaysInPeriod is stored
	''' without error. Any caller that divides by it must test for zero first.
	''' </summary>
	Private mdblProRataDaysWorked As Double 'local copy
	Private mdblProRataDaysInPeriod As Double 'local copy
	
	''' <summary>
	''' The day counts in this group are Long while the amounts are Double, so a fractional day
	''' count is rounded when it is assigned.
	''' </summary>
	Private mlngSSPDays As Long 'local copy
	Private mdblSSPAmount As Double 'local copy
	Private mlngSSPStdDays As Long 'local copy
	''' <summary>
	''' SSPBasicAdj is Long, so any fractional adjustment is rounded to a whole number on
	''' assignment.
	''' </summary>
	Private mlngSSPBasicAdj As Long 'local copy
	Private mdblSSP As Double 'local copy
	Private mdblSMP As Double 'local copy
	Private mdblSPP As Double 'local copy
	Private mdblSAP As Double 'local copy
	''' <summary>
	''' Each reclaim amount is independent of the payment amount beside it; setting SMP leaves
	''' SMPReclaim unchanged.
	''' </summary>
	Private mdblSMPReclaim As Double 'local copy
	Private mdblHolDays As Double 'local copy
	
	''' <summary>
	''' The flag and the amount are unlinked, so SLoanDedn keeps its value when CalculateStudentLoan
	''' is False.
	''' </summary>
	Private mblnCalculateStudentLoan As Boolean 'local copy
	Private mdblSLoanDedn As Double 'local copy
	Private mdblNICars As Double 'local copy
	Private mdblTaxGrs As Double 'local copy
	Private mdblNIEE As Double 'local copy
	Private mdblNIER As Double 'local copy
	''' <summary>
	''' NITotal is its own stored value, not the sum of NIEE and NIER. A caller that changes either
	''' part must also set NITotal if the three are to agree.
	''' </summary>
	Private mdblNITotal As Double
	Private mdblNIEeRebate As Double 'local copy
	Private mdblNIErRebate As Double 'local copy
	''' <summary>
	''' The rebate, tax and refund amounts in this group are each set separately, and no member here
	''' nets one against another.
	''' </summary>
	Private mdblTax As Double 'local copy
	Private mdblNIEeRefund As Double 'local copy
	Private mdblNIErRefund As Double 'local copy
	''' <summary>
	''' This string is kept apart from the Long key FKLUNICode, and the class keeps no link between
	''' the two.
	''' </summary>
	Private mstrNIRefundNICode As String 'local copy
	
	''' <summary>
	''' None of the result amounts in this group is derived here: NetPay does not follow from
	''' GrossPay and the deduction fields, and PayForPeriod does not follow from BasicPay.
	''' </summary>
	Private mdblNetPay As Double 'local copy
	Private mdblPayForPeriod As Double 'local copy
	''' <summary>
	''' PayCF is a Double amount while CFPeriods is a Long count, so a fractional count assigned to
	''' CFPeriods is rounded.
	''' </summary>
	Private mdblPayCF As Double
	Private mlngCFPeriods As Long
	Private mdblKTaxUnpaid As Double 'local copy
	Private mdblGrossPay As Double 'local copy
	Private mdblTaxCredits As Double 'local copy
	Private mdblPensionDeductions As Double 'local copy
	Private mdblOtherDeductions As Double 'local copy
	Private mdblCFRound As Double 'local copy
	''' <summary>
	''' NoWksPay is Long, so an assigned 1.5 is stored as 2 by banker's rounding, and an assigned
	''' 2.5 is stored as 2.
	''' </summary>
	Private mlngNoWksPay As Long 'local copy
	Private mblnGrossToNet As Boolean 'local copy
	Private mblnExactNICMethod As Boolean 'local copy
	
	''' <summary>
	''' PayStatus accepts any Long, and this class defines no set of allowed values for it.
	''' </summary>
	Private mlngPayStatus As Long
	
	''' <summary>
	''' These three keys are stored independently. Setting FKPayBackProcessNext on one instance does
	''' not update FKPayBackProcessPrevious on any other, so callers must keep any chain between
	''' records consistent themselves.
	''' </summary>
	Private mlngFKPayBackProcessFirst As Long 'local copy
	Private mlngFKPayBackProcessPrevious As Long
	Private mlngFKPayBackProcessNext As Long
	''' <summary>
	''' Nothing in the class fills CreationDate, so it reads Date.MinValue until a caller assigns
	''' it.
	''' </summary>
	Private mdtmCreationDate As Date 'local copy
	
	''' <summary>
	''' The flags and reclaim amounts here are independent of the SPP, SAP and holiday values
	''' elsewhere in the class.
	''' </summary>
	Private mblnPrintAssistantRecord As Boolean 'local copy
	Private mdblSPPReclaim As Double 'local copy
	Private mdblSAPReclaim As Double 'local copy
	Private mdblHolidayPayCredits As Double
	Private mblnReportsIgnore As Boolean 'local copy
	
	''' <summary>
	''' CFHolsTaken is not computed from BFHolsTaken and HolDays. With BFHolsTaken 3 and HolDays 2,
	''' CFHolsTaken still reads whatever was last assigned.
	''' </summary>
	Private mdblCFHolsTaken As Double 'local copy
	Private mdblHolAllowance As Double 'local copy
	Private mblnHolidayHours As Boolean 'local copy
	''' <summary>
	''' The to-date amounts are stored as given, and nothing accumulates them from the per-record
	''' amounts.
	''' </summary>
	Private mdblCFTotalFreePayTD As Double 'local copy
	Private mdblCFTotalTaxablePayTD As Double 'local copy
	Private mdblBFTaxGrs As Double 'local copy
	
	''' <summary>
	''' NIRecalcFromPeriod is a bare Long with no range check, and the printed flags that follow are
	''' separate Booleans; setting one never sets or clears another.
	''' </summary>
	Private mlngNIRecalcFromPeriod As Long 'local copy
	Private mblnPayslipPrinted As Boolean 'local copy
	Private mblnP11NIPrinted As Boolean 'local copy
	Private mblnP11TaxPrinted As Boolean 'local copy
	Private mblnP11ComboPrinted As Boolean 'local copy
	Private mblnP45Printed As Boolean 'local copy
	Private mblnFinalPayment As Boolean 'local copy
	''' <summary>
	''' The message reads Nothing until assigned. In Visual Basic string comparison Nothing equals
	''' an empty string, but calling a String method on it throws a NullReferenceException.
	''' </summary>
	Private mstrPayslipMessage As String 'local copy
	''' <summary>
	''' ChequeNumber is a number, not text, so an assigned value with leading zeros loses them: the
	''' string "00123" is stored as 123.
	''' </summary>
	Private mlngChequeNumber As Long 'local copy
	Private mdblBFGrossPay As Double 'local copy
	Private mdblCFGrossPay As Double 'local copy

	''' <summary>
	''' The three amounts in this group are not linked, and BFOSPP does not change when OSPP is set.
	''' </summary>
	Private mdblOSPP As Double
	Private mdblOSPPReclaim As Double
	Private mdblBFOSPP As Double
	'*******************added 03.05.2005*******************************
	Private mblnDirectorsNIApplied As Boolean 'local copy
	'*******************end added 03.05.2005*******************************
	
	
	' SN03
	Private mlngFKRTILog As Long
	
	
	'sn02
	Private mstrBACSReference As String
	' SN03
	
	Private mdblQEPRP As Double
	
	'added 01.12.2006
	Private mdblDedTaxNIC As Double
	''' <summary>
	''' These four deduction amounts are held separately, and no member here sums them or copies
	''' them into OtherDeductions.
	''' </summary>
	Private mdblDedNoTaxNIC As Double
	Private mdblDedTaxNoNIC As Double
	Private mdblDedNoTaxNoNIC As Double
	''' <summary>
	''' The field names are spelled as they stand, and the matching property names use the same
	''' spelling.
	''' </summary>
	Private mdblUKlessForiegnTaxDeduction As Double 'local copy
	''' <summary>
	''' The Boolean does not zero or guard the amount fields, so UKlessForiegnTaxDeduction keeps its
	''' value when the flag is False.
	''' </summary>
	Private mblnForiegnTaxDeduction As Boolean 'local copy
	Private mdblBFUKlessForiegnTaxDeduction As Double 'local copy
	Private mdblBFForeignTax As Double 'local copy
	
	'added 01.04.2007
	Private mdblQualifyingEarnings As Double
	
	'added 01.08.2007
	Private mlngLateSubmissionReason As Long
	''' <summary>
	''' Both reason fields are bare Long codes with no range check.
	''' </summary>
	Private mlngAEContZeroReason As Long
	
	'added 01.09.2007
	Private mdblErNICSaving As Double
	''' <summary>
	''' The two Double amounts and the two Boolean flags in this group are stored independently of
	''' one another.
	''' </summary>
	Private mdblErNICReinvestment As Double
	Private mblnStarterInPeriod As Boolean
	Private mblnLeaverInPeriod As Boolean
	''' <summary>
	''' Nothing checks that PRPStartDate falls on or before PRPEndDate. Either date may be left at
	''' Date.MinValue while the other is set.
	''' </summary>
	Private mdtmPRPStartDate As Date
	Private mdtmPRPEndDate As Date
	
	''' <summary>
	''' As with the other payment groups, the amount, brought-forward and reclaim values are three
	''' separate fields.
	''' </summary>
	Private mdblSharedPL As Double 'local copy
	Private mdblBFSharedPL As Double 'local copy
	Private mdblSharedPLReclaim As Double 'local copy
	
	''' <summary>
	''' The field reads Date.MinValue until set, so a comparison against that value is the only way
	''' to see that it was never assigned.
	''' </summary>
	Private mdtmDatePayslipEmailed As Date 'local copy
	
	''' <summary>
	''' These keys are Long values, separate from PKPay and FKEmployee; setting one pair does not
	''' copy into the other.
	''' </summary>
	Private mlngWPKPay As Long 'local copy
	''' <summary>
	''' Fields with the enm prefix are declared Long, not as an Enum type, so any Long value is
	''' accepted.
	''' </summary>
	Private mlngenmPortalRowStatus As Long 'local copy
	Private mdtmUpdateContributionSubmissionsSent As Date 'local copy
	Private mlngenmPRPDefinition As Long 'local copy
	''' <summary>
	''' PensionablePay is stored as assigned and is not derived from GrossPay or QualifyingEarnings.
	''' </summary>
	Private mdblPensionablePay As Double 'local copy
	Private mlngenmContributionSubmissionMethod As Long 'local copy
	Private mlngenmContributionSubmissionStatus As Long 'local copy
	Private mlngWFKEmployee As Long 'local copy
	Private mlngenmInvoiceStatus As Long 'local copy
	Private mlngWFKPortalRegistration As Long 'local copy

	
	''' <summary>
	''' Each getter assigns its result to the property's own name, which in Visual Basic sets the
	''' value returned, just as Return would.
	''' </summary>
	Public Property PKPay() As Long
		Get
			PKPay = mlngPKPay
		End Get
		Set(ByVal Value As Long)
			mlngPKPay = Value
		End Set
	End Property
	
	
	Public Property FKEmployee() As Long
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Long)
			mlngFKEmployee = Value
		End Set
	End Property
	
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
	
	Public Property FKLUTaxYear() As Long
		Get
			FKLUTaxYear = mlngFKLUTaxYear
		End Get
		Set(ByVal Value As Long)
			mlngFKLUTaxYear = Value
		End Set
	End Property
	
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
	
	Public Property QPayMode() As Boolean
		Get
			QPayMode = mblnQPayMode
		End Get
		Set(ByVal Value As Boolean)
			mblnQPayMode = Value
		End Set
	End Property
	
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
	''' Under Option Strict Off a string such as "2024-04-06" assigned here is parsed into a Date,
	''' and text that cannot be parsed throws InvalidCastException.
	''' </summary>
	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set(ByVal Value As Date)
			mdtmPayDate = Value
		End Set
	End Property
	
	''' <summary>
	''' No check is made on the value, so any string, including Nothing, is accepted and returned as
	''' given.
	''' </summary>
	Public Property TaxCode() As String
		Get
			TaxCode = mstrTaxCode
		End Get
		Set(ByVal Value As String)
			mstrTaxCode = Value
		End Set
	End Property
	
	Public Property CumulativeTaxBasis() As Boolean
		Get
			CumulativeTaxBasis = mblnCumulativeTaxBasis
		End Get
		Set(ByVal Value As Boolean)
			mblnCumulativeTaxBasis = Value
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
	
	''' <summary>
	''' This setter runs whatever Director holds, and it neither reads nor changes that flag.
	''' </summary>
	Public Property DirectorDate() As Date
		Get
			DirectorDate = mdtmDirectorDate
		End Get
		Set(ByVal Value As Date)
			mdtmDirectorDate = Value
		End Set
	End Property
	
	Public Property BFNIEarnings() As Double
		Get
			BFNIEarnings = mdblBFNIEarnings
		End Get
		Set(ByVal Value As Double)
			mdblBFNIEarnings = Value
		End Set
	End Property
	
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
	
	Public Property BFTax() As Double
		Get
			BFTax = mdblBFTax
		End Get
		Set(ByVal Value As Double)
			mdblBFTax = Value
		End Set
	End Property
	
	Public Property BFKTax() As Double
		Get
			BFKTax = mdblBFKTax
		End Get
		Set(ByVal Value As Double)
			mdblBFKTax = Value
		End Set
	End Property
	
	Public Property BFRound() As Double
		Get
			BFRound = mdblBFRound
		End Get
		Set(ByVal Value As Double)
			mdblBFRound = Value
		End Set
	End Property
	
	Public Property BFHolsTaken() As Double
		Get
			BFHolsTaken = mdblBFHolsTaken
		End Get
		Set(ByVal Value As Double)
			mdblBFHolsTaken = Value
		End Set
	End Property
	
	Public Property BasicHrs() As Double
		Get
			BasicHrs = mdblBasicHrs
		End Get
		Set(ByVal Value As Double)
			mdblBasicHrs = Value
		End Set
	End Property
	
	Public Property BasicRate() As Double
		Get
			BasicRate = mdblBasicRate
		End Get
		Set(ByVal Value As Double)
			mdblBasicRate = Value
		End Set
	End Property
	
	''' <summary>
	''' Setting BasicPay overrides nothing else, and setting BasicHrs or BasicRate later does not
	''' recompute it.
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
	''' A Double is accepted here, so fractional days such as 10.5 are kept exactly as given.
	''' </summary>
	Public Property ProRataDaysWorked() As Double
		Get
			ProRataDaysWorked = mdblProRataDaysWorked
		End Get
		Set(ByVal Value As Double)
			mdblProRataDaysWorked = Value
		End Set
	End Property
	
	Public Property ProRataDaysInPeriod() As Double
		Get
			ProRataDaysInPeriod = mdblProRataDaysInPeriod
		End Get
		Set(ByVal Value As Double)
			mdblProRataDaysInPeriod = Value
		End Set
	End Property
	
	''' <summary>
	''' This Long property rounds a Double on assignment by banker's rounding: 2.5 becomes 2 and 3.5
	''' becomes 4. A string such as "abc" throws InvalidCastException.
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
	''' SSPAmount is a Double, unlike the Long SSPDays, so the amount is not rounded when it is
	''' stored.
	''' </summary>
	Public Property SSPAmount() As Double
		Get
			SSPAmount = mdblSSPAmount
		End Get
		Set(ByVal Value As Double)
			mdblSSPAmount = Value
		End Set
	End Property

	Public Property SSPStdDays() As Long
		Get
			SSPStdDays = mlngSSPStdDays
		End Get
		Set(ByVal Value As Long)
			mlngSSPStdDays = Value
		End Set
	End Property
	
	Public Property SSPBasicAdj() As Long
		Get
			SSPBasicAdj = mlngSSPBasicAdj
		End Get
		Set(ByVal Value As Long)
			mlngSSPBasicAdj = Value
		End Set
	End Property
	
	''' <summary>
	''' SSP is a separate field from SSPAmount, and setting either leaves the other untouched.
	''' </summary>
	Public Property SSP() As Double
		Get
			SSP = mdblSSP
		End Get
		Set(ByVal Value As Double)
			mdblSSP = Value
		End Set
	End Property
	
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
	''' The reclaim value is never computed from SMP here.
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
	''' HolDays is a Double, so half days are kept, unlike the Long day counts used for SSP.
	''' </summary>
	Public Property HolDays() As Double
		Get
			HolDays = mdblHolDays
		End Get
		Set(ByVal Value As Double)
			mdblHolDays = Value
		End Set
	End Property
	
	Public Property CalculateStudentLoan() As Boolean
		Get
			CalculateStudentLoan = mblnCalculateStudentLoan
		End Get
		Set(ByVal Value As Boolean)
			mblnCalculateStudentLoan = Value
		End Set
	End Property
	
	''' <summary>
	''' The amount is returned even when CalculateStudentLoan is False, because the getter never
	''' consults that flag.
	''' </summary>
	Public Property SLoanDedn() As Double
		Get
			SLoanDedn = mdblSLoanDedn
		End Get
		Set(ByVal Value As Double)
			mdblSLoanDedn = Value
		End Set
	End Property
	
	Public Property NICars() As Double
		Get
			NICars = mdblNICars
		End Get
		Set(ByVal Value As Double)
			mdblNICars = Value
		End Set
	End Property
	
	Public Property TaxGrs() As Double
		Get
			TaxGrs = mdblTaxGrs
		End Get
		Set(ByVal Value As Double)
			mdblTaxGrs = Value
		End Set
	End Property
	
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
	''' The getter returns the stored field as it stands, not NIEE plus NIER.
	''' </summary>
	Public Property NITotal() As Double
		Get
			NITotal = mdblNITotal
		End Get
		Set(ByVal Value As Double)
			mdblNITotal = Value
		End Set
	End Property
	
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
	
	Public Property NIRefundNICode() As String
		Get
			NIRefundNICode = mstrNIRefundNICode
		End Get
		Set(ByVal Value As String)
			mstrNIRefundNICode = Value
		End Set
	End Property
	
	''' <summary>
	''' NetPay returns only what was last assigned, whatever values GrossPay and the deduction
	''' properties hold.
	''' </summary>
	Public Property NetPay() As Double
		Get
			NetPay = mdblNetPay
		End Get
		Set(ByVal Value As Double)
			mdblNetPay = Value
		End Set
	End Property
	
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
	''' A Long count: assigning 1.5 stores 2 under banker's rounding, and a value outside the Long
	''' range throws OverflowException.
	''' </summary>
	Public Property CFPeriods() As Long
		Get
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
	
	Public Property GrossPay() As Double
		Get
			GrossPay = mdblGrossPay
		End Get
		Set(ByVal Value As Double)
			mdblGrossPay = Value
		End Set
	End Property
	
	Public Property TaxCredits() As Double
		Get
			TaxCredits = mdblTaxCredits
		End Get
		Set(ByVal Value As Double)
			mdblTaxCredits = Value
		End Set
	End Property
	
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
	''' This property rounds a fractional value just as CFPeriods does, because both are Long.
	''' </summary>
	Public Property NoWksPay() As Long
		Get
			NoWksPay = mlngNoWksPay
		End Get
		Set(ByVal Value As Long)
			mlngNoWksPay = Value
		End Set
	End Property
	
	Public Property GrossToNet() As Boolean
		Get
			GrossToNet = mblnGrossToNet
		End Get
		Set(ByVal Value As Boolean)
			mblnGrossToNet = Value
		End Set
	End Property
	
	Public Property ExactNICMethod() As Boolean
		Get
			ExactNICMethod = mblnExactNICMethod
		End Get
		Set(ByVal Value As Boolean)
			mblnExactNICMethod = Value
		End Set
	End Property
	
	''' <summary>
	''' Any Long can be assigned, since the setter applies no range or allowed-value check.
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
	''' This property and the two that follow only store keys; no code here walks or repairs the
	''' links between records.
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
	''' CreationDate reads Date.MinValue until it is set, because no constructor fills it.
	''' </summary>
	Public Property CreationDate() As Date
		Get
			CreationDate = mdtmCreationDate
		End Get
		Set(ByVal Value As Date)
			mdtmCreationDate = Value
		End Set
	End Property
	
	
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
	
	Public Property HolidayPayCredits() As Double
		Get
			HolidayPayCredits = mdblHolidayPayCredits
		End Get
		Set(ByVal Value As Double)
			mdblHolidayPayCredits = Value
		End Set
	End Property
	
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
	
	Public Property NIRecalcFromPeriod() As Long
		Get
			NIRecalcFromPeriod = mlngNIRecalcFromPeriod
		End Get
		Set(ByVal Value As Long)
			mlngNIRecalcFromPeriod = Value
		End Set
	End Property
	
	''' <summary>
	''' This printed flag and the four that follow are independent, so marking one as printed leaves
	''' the others unchanged.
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
	
	Public Property FinalPayment() As Boolean
		Get
			FinalPayment = mblnFinalPayment
		End Get
		Set(ByVal Value As Boolean)
			mblnFinalPayment = Value
		End Set
	End Property
	
	''' <summary>
	''' The message may be Nothing on a new instance.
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
	''' Assigning text that holds digits converts it to a number. Text containing letters throws
	''' InvalidCastException.
	''' </summary>
	Public Property ChequeNumber() As Long
		Get
			ChequeNumber = mlngChequeNumber
		End Get
		Set(ByVal Value As Long)
			mlngChequeNumber = Value
		End Set
	End Property
	
	Public Property BFGrossPay() As Double
		Get
			BFGrossPay = mdblBFGrossPay
		End Get
		Set(ByVal Value As Double)
			mdblBFGrossPay = Value
		End Set
	End Property
	
	Public Property CFGrossPay() As Double
		Get
			CFGrossPay = mdblCFGrossPay
		End Get
		Set(ByVal Value As Double)
			mdblCFGrossPay = Value
		End Set
	End Property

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

	'*******************added 03.05.2005*******************************
	Public Property DirectorsNIApplied() As Boolean
		Get
			DirectorsNIApplied = mblnDirectorsNIApplied
		End Get
		Set(ByVal Value As Boolean)
			mblnDirectorsNIApplied = Value
		End Set
	End Property
	'*******************end added 03.05.2005*******************************
	
	' SN03
	Public Property FKRTILog() As Long
		Get
			FKRTILog = mlngFKRTILog
		End Get
		Set(ByVal Value As Long)
			mlngFKRTILog = Value
		End Set
	End Property
	
	
	'sn02
	Public Property BACSReference() As String
		Get
			BACSReference = mstrBACSReference
		End Get
		Set(ByVal Value As String)
			mstrBACSReference = Value
		End Set
	End Property
	' SN03
	
	Public Property QEPRP() As Double
		Get
			QEPRP = mdblQEPRP
		End Get
		Set(ByVal Value As Double)
			mdblQEPRP = Value
		End Set
	End Property

	'added 01.12.2006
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
	
    Public Property UKlessForiegnTaxDeduction() As Double
        Get
            UKlessForiegnTaxDeduction = mdblUKlessForiegnTaxDeduction
        End Get
        Set(ByVal Value As Double)
            mdblUKlessForiegnTaxDeduction = Value
        End Set
    End Property

    ''' <summary>
    ''' The flag only stores True or False, and it does not change UKlessForiegnTaxDeduction or
    ''' BFUKlessForiegnTaxDeduction.
    ''' </summary>
    Public Property ForiegnTaxDeduction() As Boolean
        Get
            ForiegnTaxDeduction = mblnForiegnTaxDeduction
        End Get
        Set(ByVal Value As Boolean)
            mblnForiegnTaxDeduction = Value
        End Set
    End Property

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

	'added 01.04.2007
	Public Property QualifyingEarnings() As Double
		Get
			QualifyingEarnings = mdblQualifyingEarnings
		End Get
		Set(ByVal Value As Double)
			mdblQualifyingEarnings = Value
		End Set
	End Property
	
	'added 01.08.2007
	Public Property LateSubmissionReason() As Long
		Get
			' The blank line inside this getter has no effect; the value returned is still the
			' field.
			LateSubmissionReason = mlngLateSubmissionReason
			
		End Get
		Set(ByVal Value As Long)
			mlngLateSubmissionReason = Value
		End Set
	End Property
	Public Property AEContZeroReason() As Long
		Get
			AEContZeroReason = mlngAEContZeroReason
			
		End Get
		Set(ByVal Value As Long)
			mlngAEContZeroReason = Value
			
		End Set
	End Property
	
	'added 01.09.2007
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
	''' Any Date is accepted, with no check against PRPEndDate.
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
	
	'PP-502 15/05/2009 SHARED PARENTAL LEAVE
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
	'*PP-502 15/05/2009 SHARED PARENTAL LEAVE
	
	
	
	'FB-763
	Public Property DatePayslipEmailed() As Date
		Get
			DatePayslipEmailed = mdtmDatePayslipEmailed
		End Get
		Set(ByVal Value As Date)
			mdtmDatePayslipEmailed = Value
		End Set
	End Property

	'PP-1851 Pension Contribution Portal
	Public Property WPKPay() As Long
		Get
			WPKPay = mlngWPKPay
		End Get
		Set(ByVal Value As Long)
			mlngWPKPay = Value
		End Set
	End Property
	''' <summary>
	''' This property and the other enm-prefixed properties take any Long value, because none is
	''' tied to an Enum type.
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
	''' This Date reads Date.MinValue until assigned.
	''' </summary>
	Public Property UpdateContributionSubmissionsSent() As Date
		Get
			UpdateContributionSubmissionsSent = mdtmUpdateContributionSubmissionsSent
		End Get
		Set(ByVal Value As Date)
			mdtmUpdateContributionSubmissionsSent = Value
		End Set
	End Property
	Public Property enmPRPDefinition() As Long
		Get
			enmPRPDefinition = mlngenmPRPDefinition
		End Get
		Set(ByVal Value As Long)
			mlngenmPRPDefinition = Value
		End Set
	End Property
	''' <summary>
	''' The amount is stored as given, and no other property feeds it.
	''' </summary>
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
	Public Property enmInvoiceStatus() As Long
		Get
			enmInvoiceStatus = mlngenmInvoiceStatus
		End Get
		Set(ByVal Value As Long)
			mlngenmInvoiceStatus = Value
		End Set
	End Property
	''' <summary>
	''' This setter behaves like the other keys: a bare Long with no existence check.
	''' </summary>
	Public Property WFKPortalRegistration() As Long
		Get
			WFKPortalRegistration = mlngWFKPortalRegistration
		End Get
		Set(ByVal Value As Long)
			mlngWFKPortalRegistration = Value
		End Set
	End Property
End Class
