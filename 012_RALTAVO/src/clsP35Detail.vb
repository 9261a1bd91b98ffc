' Holds one P35Detail row for a company as plain values: money amounts, summary flags, a part
' count and keys. Every property only stores or returns its private field, with nothing computed,
' rounded or cross-checked. Amounts come in Recovered/Compensation pairs for SAP, SMP, SPP, OSPP
' and ASPP, while SSP has only a recovered figure. Totals sit beside the figures they appear to
' sum, but each is set independently. Unset fields read 0 or False.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsP35Detail_NET.clsP35Detail")> Public Class clsP35Detail

	Private Const mstr_MODULE_NAME As String = "clsP35Detail"

	''' <summary>
	''' The keys are Integer, so a 64-bit Long key from clsNestTransaction narrows implicitly and
	''' raises an overflow error if it is too large.
	''' </summary>
	Private mlngPKP35Detail As Integer
	Private mlngFKCompany As Integer
	''' <summary>
	''' Each Recovered field has a matching Compensation field for the same prefix; the pair is
	''' never tied together, so each must be set on its own.
	''' </summary>
	Private mdblSAPRecovered As Double
	Private mdblSAPCompensation As Double
	Private mdblSMPRecovered As Double
	Private mdblSMPCompensation As Double
	Private mdblSPPRecovered As Double
	Private mdblSPPCompensation As Double
	''' <summary>
	''' SSP has no Compensation counterpart in this class.
	''' </summary>
	Private mdblSSPRecovered As Double
	''' <summary>
	''' These amounts are independent Doubles; none is derived from another.
	''' </summary>
	Private mdblStatutoryFunding As Double
	Private mdblCISDeductions As Double
	Private mdblSubContractorDeductions As Double
	Private mdblTaxNIAlreadyPaid As Double
	Private mdblTaxAdvance As Double
	Private mdblTaxCreditFunding As Double
	Private mdblTaxCredits As Double
	''' <summary>
	''' The totals are stored values, not sums. Changing TotalTax or TotalNICs does not update
	''' TotalTaxandNIC.
	''' </summary>
	Private mdblTotalNICs As Double
	Private mdblTotalTax As Double
	Private mdblTotalTaxandNIC As Double
	Private mdblTotalSLoan As Double
	Private mdblIncentivePayment As Double
	''' <summary>
	''' The flags default to False until set.
	''' </summary>
	Private mblnP14Enclosed As Boolean
	Private mblnFormForEveryone As Boolean
	Private mblnFreeOfTaxPayments As Boolean
	Private mblnExpensesorBenefits As Boolean
	Private mblnEmpOutOfUK As Boolean
	''' <summary>
	''' Each IsInc flag follows its base flag, but the two are not linked in code, so setting
	''' EmpOutOfUK leaves EmpOutOfUKIsInc unchanged.
	''' </summary>
	Private mblnEmpOutOfUKIsInc As Boolean
	Private mblnEmpPaidtoThirdParty As Boolean
	Private mblnEmpPaidtoThirdPartyIsInc As Boolean
	Private mblnServicePayments As Boolean
	Private mblnServicePaymentsIsInc As Boolean
	''' <summary>
	''' NoParts accepts any Integer, including 0 or negative values, because no range is checked.
	''' </summary>
	Private mlngNoParts As Integer
	Private mblnP38ADue As Boolean
	Private mblnP11DDue As Boolean
	''' <summary>
	''' The OSPP and ASPP pairs follow the same pattern as SAP, SMP and SPP, and their properties
	''' are listed first.
	''' </summary>
	Private mdblOSPPRecovered As Double
	Private mdblOSPPCompensation As Double
	Private mdblASPPRecovered As Double
	Private mdblASPPCompensation As Double


	''' <summary>
	''' Property order differs from field order, but each property maps to the field with the same
	''' suffix.
	''' </summary>
	Public Property OSPPRecovered() As Double
		Get
			OSPPRecovered = mdblOSPPRecovered
		End Get
		Set(ByVal Value As Double)
			mdblOSPPRecovered = Value
		End Set
	End Property

	Public Property OSPPCompensation() As Double
		Get
			OSPPCompensation = mdblOSPPCompensation
		End Get
		Set(ByVal Value As Double)
			mdblOSPPCompensation = Value
		End Set
	End Property

	Public Property ASPPRecovered() As Double
		Get
			ASPPRecovered = mdblASPPRecovered
		End Get
		Set(ByVal Value As Double)
			mdblASPPRecovered = Value
		End Set
	End Property

	Public Property ASPPCompensation() As Double
		Get
			ASPPCompensation = mdblASPPCompensation
		End Get
		Set(ByVal Value As Double)
			mdblASPPCompensation = Value
		End Set
	End Property

	Public Property PKP35Detail() As Integer
		Get
			PKP35Detail = mlngPKP35Detail
		End Get
		Set(ByVal Value As Integer)
			mlngPKP35Detail = Value
		End Set
	End Property

	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property

	''' <summary>
	''' Example: setting SAPRecovered to 150.5 leaves SAPCompensation at 0 until it is set
	''' separately.
	''' </summary>
	Public Property SAPRecovered() As Double
		Get
			SAPRecovered = mdblSAPRecovered
		End Get
		Set(ByVal Value As Double)
			mdblSAPRecovered = Value
		End Set
	End Property

	Public Property SAPCompensation() As Double
		Get
			SAPCompensation = mdblSAPCompensation
		End Get
		Set(ByVal Value As Double)
			mdblSAPCompensation = Value
		End Set
	End Property

	Public Property SMPRecovered() As Double
		Get
			SMPRecovered = mdblSMPRecovered
		End Get
		Set(ByVal Value As Double)
			mdblSMPRecovered = Value
		End Set
	End Property

	Public Property SMPCompensation() As Double
		Get
			SMPCompensation = mdblSMPCompensation
		End Get
		Set(ByVal Value As Double)
			mdblSMPCompensation = Value
		End Set
	End Property

	Public Property SPPRecovered() As Double
		Get
			SPPRecovered = mdblSPPRecovered
		End Get
		Set(ByVal Value As Double)
			mdblSPPRecovered = Value
		End Set
	End Property

	Public Property SPPCompensation() As Double
		Get
			SPPCompensation = mdblSPPCompensation
		End Get



		Set(ByVal Value As Double)
			mdblSPPCompensation = Value
		End Set
	End Property

	''' <summary>
	''' This is the only statutory-pay amount without a Compensation property to go with it.
	''' </summary>
	Public Property SSPRecovered() As Double
		Get
			SSPRecovered = mdblSSPRecovered
		End Get
		Set(ByVal Value As Double)
			mdblSSPRecovered = Value
		End Set
	End Property

	Public Property StatutoryFunding() As Double
		Get
			StatutoryFunding = mdblStatutoryFunding
		End Get
		Set(ByVal Value As Double)
			mdblStatutoryFunding = Value
		End Set
	End Property

	Public Property CISDeductions() As Double
		Get
			CISDeductions = mdblCISDeductions
		End Get
		Set(ByVal Value As Double)
			mdblCISDeductions = Value
		End Set
	End Property

	Public Property SubContractorDeductions() As Double
		Get
			SubContractorDeductions = mdblSubContractorDeductions
		End Get
		Set(ByVal Value As Double)
			mdblSubContractorDeductions = Value
		End Set
	End Property

	Public Property TaxNIAlreadyPaid() As Double
		Get
			TaxNIAlreadyPaid = mdblTaxNIAlreadyPaid
		End Get
		Set(ByVal Value As Double)
			mdblTaxNIAlreadyPaid = Value
		End Set
	End Property

	Public Property TaxAdvance() As Double
		Get
			TaxAdvance = mdblTaxAdvance
		End Get
		Set(ByVal Value As Double)
			mdblTaxAdvance = Value
		End Set
	End Property

	Public Property TaxCreditFunding() As Double
		Get
			TaxCreditFunding = mdblTaxCreditFunding
		End Get
		Set(ByVal Value As Double)
			mdblTaxCreditFunding = Value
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

	''' <summary>
	''' Both tax totals are plain stored values, so nothing keeps them in step with TotalTaxandNIC.
	''' </summary>
	Public Property TotalNICs() As Double
		Get
			TotalNICs = mdblTotalNICs
		End Get
		Set(ByVal Value As Double)
			mdblTotalNICs = Value
		End Set
	End Property

	Public Property TotalTax() As Double
		Get
			TotalTax = mdblTotalTax
		End Get
		Set(ByVal Value As Double)
			mdblTotalTax = Value
		End Set
	End Property

	''' <summary>
	''' Example: TotalTax 1000 and TotalNICs 400 do not make this read 1400; it stays 0 until it is
	''' assigned 1400. Double addition can also give 0.1 + 0.2 = 0.30000000000000004, so round
	''' before comparing.
	''' </summary>
	Public Property TotalTaxandNIC() As Double
		Get
			TotalTaxandNIC = mdblTotalTaxandNIC
		End Get
		Set(ByVal Value As Double)
			mdblTotalTaxandNIC = Value
		End Set
	End Property

	Public Property TotalSLoan() As Double
		Get
			TotalSLoan = mdblTotalSLoan
		End Get
		Set(ByVal Value As Double)
			mdblTotalSLoan = Value
		End Set
	End Property

	Public Property IncentivePayment() As Double
		Get
			IncentivePayment = mdblIncentivePayment
		End Get
		Set(ByVal Value As Double)
			mdblIncentivePayment = Value
		End Set
	End Property

	''' <summary>
	''' Setting this flag has no effect on any other field.
	''' </summary>
	Public Property P14Enclosed() As Boolean
		Get
			P14Enclosed = mblnP14Enclosed
		End Get
		Set(ByVal Value As Boolean)
			mblnP14Enclosed = Value
		End Set
	End Property

	Public Property FormForEveryone() As Boolean
		Get
			FormForEveryone = mblnFormForEveryone
		End Get
		Set(ByVal Value As Boolean)
			mblnFormForEveryone = Value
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

	''' <summary>
	''' This flag is read and written independently of EmpOutOfUK.
	''' </summary>
	Public Property EmpOutOfUKIsInc() As Boolean
		Get
			EmpOutOfUKIsInc = mblnEmpOutOfUKIsInc
		End Get
		Set(ByVal Value As Boolean)
			mblnEmpOutOfUKIsInc = Value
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

	''' <summary>
	''' This flag is independent of EmpPaidtoThirdParty.
	''' </summary>
	Public Property EmpPaidtoThirdPartyIsInc() As Boolean
		Get
			EmpPaidtoThirdPartyIsInc = mblnEmpPaidtoThirdPartyIsInc
		End Get
		Set(ByVal Value As Boolean)
			mblnEmpPaidtoThirdPartyIsInc = Value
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

	''' <summary>
	''' This flag is independent of ServicePayments.
	''' </summary>
	Public Property ServicePaymentsIsInc() As Boolean
		Get
			ServicePaymentsIsInc = mblnServicePaymentsIsInc
		End Get
		Set(ByVal Value As Boolean)
			mblnServicePaymentsIsInc = Value
		End Set
	End Property

	''' <summary>
	''' Any Integer is stored as given.
	''' </summary>
	Public Property NoParts() As Integer
		Get
			NoParts = mlngNoParts
		End Get
		Set(ByVal Value As Integer)
			mlngNoParts = Value
		End Set
	End Property

	Public Property P38ADue() As Boolean
		Get
			P38ADue = mblnP38ADue
		End Get
		Set(ByVal Value As Boolean)
			mblnP38ADue = Value
		End Set
	End Property

	''' <summary>
	''' P11DDue and P38ADue are separate flags, and neither one sets the other.
	''' </summary>
	Public Property P11DDue() As Boolean
		Get
			P11DDue = mblnP11DDue
		End Get
		Set(ByVal Value As Boolean)
			mblnP11DDue = Value
		End Set
	End Property

End Class
