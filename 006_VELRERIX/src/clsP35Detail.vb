' Holds one company's recovered and compensation amounts, deductions, totals, counts and yes/no
' flags as independent fields, each behind a read/write property with no logic. Money amounts are
' Doubles starting at 0, flags are Booleans starting at False, and the key and company link are
' 32-bit Integers. Totals are stored as given rather than derived, so a caller changing one total
' must keep the others consistent itself.
Option Explicit On

Imports ADODB
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
''' <summary>
''' The ProgId registers the class for COM clients under this name, so keeping it unchanged keeps
''' existing COM callers able to create it.
''' </summary>
<ProgId("clsP35Detail_NET.clsP35Detail")> _
Public Class clsP35Detail

    Private Const mstr_MODULE_NAME As String = "clsP35Detail"

    ''' <summary>
    ''' PKP35Detail and FKCompany are VB.NET Integer (32-bit), unlike clsNestTransaction's 64-bit
    ''' Long fields.
    ''' </summary>
    Private mlngPKP35Detail As Integer
    Private mlngFKCompany As Integer
    ''' <summary>
    ''' Each payment type here has a Recovered and a Compensation pair; the two are set
    ''' independently and neither is computed from the other.
    ''' </summary>
    Private mdblSAPRecovered As Double
    Private mdblSAPCompensation As Double
    Private mdblSMPRecovered As Double
    Private mdblSMPCompensation As Double
    Private mdblSPPRecovered As Double
    Private mdblSPPCompensation As Double
    ''' <summary>
    ''' SSP has only a Recovered amount here, with no Compensation partner field.
    ''' </summary>
    Private mdblSSPRecovered As Double
    Private mdblStatutoryFunding As Double
    ''' <summary>
    ''' CISDeductions and SubContractorDeductions are two independent amounts; changing one does not
    ''' adjust the other.
    ''' </summary>
    Private mdblCISDeductions As Double
    Private mdblSubContractorDeductions As Double
    ''' <summary>
    ''' Doubles are binary floating point, so pence values are held approximately. Summing many of
    ''' these fields can drift by tiny amounts, and rounding is left to callers.
    ''' </summary>
    Private mdblTaxNIAlreadyPaid As Double
    Private mdblTaxAdvance As Double
    Private mdblTaxCreditFunding As Double
    ''' <summary>
    ''' TaxCreditFunding and TaxCredits are separate stored amounts; nothing here relates them.
    ''' </summary>
    Private mdblTaxCredits As Double
    Private mdblTotalNICs As Double
    Private mdblTotalTax As Double
    ''' <summary>
    ''' TotalTaxandNIC is not the sum of TotalTax and TotalNICs. For example, setting TotalTax to
    ''' 100 and TotalNICs to 50 leaves it at 0 until 150 is assigned explicitly.
    ''' </summary>
    Private mdblTotalTaxandNIC As Double
    ''' <summary>
    ''' TotalSLoan is likewise stored, not summed from any other field.
    ''' </summary>
    Private mdblTotalSLoan As Double
    Private mdblIncentivePayment As Double
    ''' <summary>
    ''' A new detail reports every flag as False until set.
    ''' </summary>
    Private mblnP14Enclosed As Boolean
    Private mblnFormForEveryone As Boolean
    Private mblnFreeOfTaxPayments As Boolean
    Private mblnExpensesorBenefits As Boolean
    ''' <summary>
    ''' Each IsInc flag is a separate Boolean beside its base flag; nothing stops IsInc being True
    ''' while the base flag is False.
    ''' </summary>
    Private mblnEmpOutOfUK As Boolean
    Private mblnEmpOutOfUKIsInc As Boolean
    Private mblnEmpPaidtoThirdParty As Boolean
    Private mblnEmpPaidtoThirdPartyIsInc As Boolean
    Private mblnServicePayments As Boolean
    Private mblnServicePaymentsIsInc As Boolean
    ''' <summary>
    ''' NoParts is a plain Integer with no lower or upper bound enforced.
    ''' </summary>
    Private mlngNoParts As Integer
    ''' <summary>
    ''' P38ADue and P11DDue are stored flags only; this class does not look at clsP38A records to
    ''' decide them.
    ''' </summary>
    Private mblnP38ADue As Boolean
    Private mblnP11DDue As Boolean
    ''' <summary>
    ''' The OSPP and ASPP pairs are declared after the rest, while their properties come first in
    ''' the class; the order has no effect on behaviour.
    ''' </summary>
    Private mdblOSPPRecovered As Double
    Private mdblOSPPCompensation As Double
    Private mdblASPPRecovered As Double
    Private mdblASPPCompensation As Double

    ''' <summary>
    ''' Reads and writes of each property go straight to its field; no events are raised and nothing
    ''' is recorded as changed.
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

    ''' <summary>
    ''' FKCompany only stores the number; it is not checked against any company record.
    ''' </summary>
    Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal Value As Integer)
            mlngFKCompany = Value
        End Set
    End Property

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

    ''' <summary>
    ''' No sign check is made, so negative amounts are kept as given.
    ''' </summary>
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
    ''' This setter does not touch TotalTax or TotalNICs, and their setters do not touch this value.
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

    ''' <summary>
    ''' IncentivePayment is a lone amount with no Recovered or Compensation partner.
    ''' </summary>
    Public Property IncentivePayment() As Double
        Get
            IncentivePayment = mdblIncentivePayment
        End Get
        Set(ByVal Value As Double)
            mdblIncentivePayment = Value
        End Set
    End Property

    ''' <summary>
    ''' P14Enclosed is independent of NoParts; setting one leaves the other unchanged.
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

    ''' <summary>
    ''' EmpOutOfUK and EmpOutOfUKIsInc are read and written separately, so callers needing both must
    ''' set both.
    ''' </summary>
    Public Property EmpOutOfUK() As Boolean
        Get
            EmpOutOfUK = mblnEmpOutOfUK
        End Get
        Set(ByVal Value As Boolean)
            mblnEmpOutOfUK = Value
        End Set
    End Property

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

    Public Property EmpPaidtoThirdPartyIsInc() As Boolean
        Get
            EmpPaidtoThirdPartyIsInc = mblnEmpPaidtoThirdPartyIsInc
        End Get
        Set(ByVal Value As Boolean)
            mblnEmpPaidtoThirdPartyIsInc = Value
        End Set
    End Property

    ''' <summary>
    ''' ServicePayments pairs with ServicePaymentsIsInc in the same way, with no link kept between
    ''' them.
    ''' </summary>
    Public Property ServicePayments() As Boolean
        Get
            ServicePayments = mblnServicePayments
        End Get
        Set(ByVal Value As Boolean)
            mblnServicePayments = Value
        End Set
    End Property

    Public Property ServicePaymentsIsInc() As Boolean
        Get
            ServicePaymentsIsInc = mblnServicePaymentsIsInc
        End Get
        Set(ByVal Value As Boolean)
            mblnServicePaymentsIsInc = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting NoParts to 0 or a negative value is accepted as is.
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
    ''' This is the last property. The class has no methods, constructor or finalizer, so a new
    ''' instance holds only the language defaults.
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
