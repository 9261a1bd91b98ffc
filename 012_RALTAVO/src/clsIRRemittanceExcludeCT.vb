' Carries one row of figures for a remittance report as plain values. Each public property reads
' or writes exactly one private field, with no validation, rounding or derived totals.
' clsIRRemittanceExcludeCTs.Add creates the instances: it inserts a blank object into its
' collection and returns it, so a caller fills the properties after the object is already stored.
' Keys, periods and counters are 64-bit Long, the amount fields are Double, and the only text is
' the period description. Nothing links the fields together, so any total or consistency between
' amounts must be kept by the code that sets them.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
''' <summary>
''' The ProgId attribute gives COM clients a programmatic identifier for the class when the assembly
''' is registered for COM interop. Changing it breaks any client that creates the object by that
''' string.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsIRRemittanceExcludeCT")> Public Class clsIRRemittanceExcludeCT

    Const mstr_MODULE_NAME As String = "clsIRRemittanceExcludeCT"
    
    '##ModelId=3DA44D7B03A7
    Private mlngPKReportIRRemittance As Long
    '##ModelId=3DA44D7B03B2
    Private mlngFKLUPayFrequency As Long
    '##ModelId=3DA44D7B03BC
    Private mlngFKCompany As Long
    '##ModelId=3DA44D7B03C6
    Private mlngFKLUTaxYear As Long
    '##ModelId=3DA44D7B03D0
    Private mlngSection As Long
    '##ModelId=3DA44D7B03DA
    Private mlngPayPeriod As Long
    '##ModelId=3DA44D7B03E4
    Private mlngSortOrder As Long
    '##ModelId=3DA44D7B03EE
    Private mstrPayPeriodDesc As String
    '##ModelId=3DA44D7B03FA
    Private mdblIncomeTax As Double
    '##ModelId=3DA44D7B0404
    Private mdblSLoan As Double
    '##ModelId=3DA44D7B040E
    Private mdblTaxCredits As Double
    '##ModelId=3DA44D7B0418
    Private mdblNetNic As Double
    '##ModelId=3DA44D7B0422
    Private mdblSicknessPaymentRec As Double
    '##ModelId=3DA44D7B042C
    Private mdblMaternityPaymentRec As Double
    '##ModelId=3DA44D7B0436
    Private mdblMaternityPaymentNIComp As Double
    '##ModelId=3DA44D7B0440
    Private mdblPaternityPaymentRec As Double
    '##ModelId=3DA44D7B044A
    Private mdblPaternityPaymentNIComp As Double
    '##ModelId=3DA44D7B0454
    Private mdblAdoptionPaymentRec As Double
    '##ModelId=3DA44D7B045E
    Private mdblAdoptionPaymentNIComp As Double
    '##ModelId=3DA44D7B0468
    Private mdblSubContractorTax As Double
    '##ModelId=3DA44D7B0472
    Private mlngFKUser As Long
    ''' <summary>
    ''' These four amounts sit beside PaternityPaymentRec and PaternityPaymentNIComp rather than
    ''' replacing them. All six are stored and returned independently, so the class never sums the
    ''' Ord and Add values into the older pair.
    ''' </summary>
    Private mdblOrdPatPaymentRec As Double
    Private mdblAddPatPaymentRec As Double
    Private mdblOrdPatPaymentNIComp As Double
    Private mdblAddPatPaymentNIComp As Double
    '--------------------------------------------------------------
    '-- New fields for 2008/09 --
    Private mdblSSPRec2 As Double
    ''' <summary>
    ''' Like SSPRec2, NI2 and SSPPaid2 are independent Doubles with no link to NetNic or
    ''' SicknessPaymentRec, so a caller reading only the older properties will not see values
    ''' written here.
    ''' </summary>
    Private mdblNI2 As Double
    Private mdblSSPPaid2 As Double
    '--------------------------------------------------------------
    '-- New fields for 2009/10 --
    Private mdblSharedPLNIComp As Double
    ''' <summary>
    ''' SharedPLRec and SharedPLNIComp follow the same Rec/NIComp pairing as the maternity,
    ''' paternity and adoption fields, with no check that both halves of a pair are set.
    ''' </summary>
    Private mdblSharedPLRec As Double

    ''' <summary>
    ''' Get returns by assigning to the property name, the VB equivalent of Return. Set stores the
    ''' value with no range or uniqueness check, so two instances can carry the same key unless the
    ''' caller prevents it.
    ''' </summary>
    Public Property PKReportIRRemittance() As Long
        Get
            PKReportIRRemittance = mlngPKReportIRRemittance
        End Get
        Set(ByVal Value As Long)
            mlngPKReportIRRemittance = Value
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

    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal Value As Long)
            mlngFKCompany = Value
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

    ''' <summary>
    ''' Section and SortOrder are plain Longs. The class neither sorts nor groups rows, so any
    ''' ordering by them happens in whatever code reads the objects.
    ''' </summary>
    Public Property Section() As Long
        Get
            Section = mlngSection
        End Get
        Set(ByVal Value As Long)
            mlngSection = Value
        End Set
    End Property

    Public Property PayPeriod() As Long
        Get
            PayPeriod = mlngPayPeriod
        End Get
        Set(ByVal Value As Long)
            mlngPayPeriod = Value
        End Set
    End Property

    Public Property SortOrder() As Long
        Get
            SortOrder = mlngSortOrder
        End Get
        Set(ByVal Value As Long)
            mlngSortOrder = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing rather than an empty string until set. VB's Len and &amp; treat Nothing as
    ''' empty, but calling a String method such as Trim on the result raises NullReferenceException.
    ''' </summary>
    Public Property PayPeriodDesc() As String
        Get
            PayPeriodDesc = mstrPayPeriodDesc
        End Get
        Set(ByVal Value As String)
            mstrPayPeriodDesc = Value
        End Set
    End Property

    ''' <summary>
    ''' Double is binary floating point, so adding 0.1 and 0.2 gives 0.30000000000000004. Round
    ''' totals built from these properties before comparing or displaying them.
    ''' </summary>
    Public Property IncomeTax() As Double
        Get
            IncomeTax = mdblIncomeTax
        End Get
        Set(ByVal Value As Double)
            mdblIncomeTax = Value
        End Set
    End Property

    Public Property SLoan() As Double
        Get
            SLoan = mdblSLoan
        End Get
        Set(ByVal Value As Double)
            mdblSLoan = Value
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

    Public Property NetNic() As Double
        Get
            NetNic = mdblNetNic
        End Get
        Set(ByVal Value As Double)
            mdblNetNic = Value
        End Set
    End Property

    Public Property SicknessPaymentRec() As Double
        Get
            SicknessPaymentRec = mdblSicknessPaymentRec
        End Get
        Set(ByVal Value As Double)
            mdblSicknessPaymentRec = Value
        End Set
    End Property

    Public Property MaternityPaymentRec() As Double
        Get
            MaternityPaymentRec = mdblMaternityPaymentRec
        End Get
        Set(ByVal Value As Double)
            mdblMaternityPaymentRec = Value
        End Set
    End Property

    Public Property MaternityPaymentNIComp() As Double
        Get
            MaternityPaymentNIComp = mdblMaternityPaymentNIComp
        End Get
        Set(ByVal Value As Double)
            mdblMaternityPaymentNIComp = Value
        End Set
    End Property

    Public Property PaternityPaymentRec() As Double
        Get
            PaternityPaymentRec = mdblPaternityPaymentRec
        End Get
        Set(ByVal Value As Double)
            mdblPaternityPaymentRec = Value
        End Set
    End Property

    Public Property PaternityPaymentNIComp() As Double
        Get
            PaternityPaymentNIComp = mdblPaternityPaymentNIComp
        End Get
        Set(ByVal Value As Double)
            mdblPaternityPaymentNIComp = Value
        End Set
    End Property

    Public Property AdoptionPaymentRec() As Double
        Get
            AdoptionPaymentRec = mdblAdoptionPaymentRec
        End Get
        Set(ByVal Value As Double)
            mdblAdoptionPaymentRec = Value
        End Set
    End Property

    Public Property AdoptionPaymentNIComp() As Double
        Get
            AdoptionPaymentNIComp = mdblAdoptionPaymentNIComp
        End Get
        Set(ByVal Value As Double)
            mdblAdoptionPaymentNIComp = Value
        End Set
    End Property

    Public Property SubContractorTax() As Double
        Get
            SubContractorTax = mdblSubContractorTax
        End Get
        Set(ByVal Value As Double)
            mdblSubContractorTax = Value
        End Set
    End Property

    Public Property FKUser() As Long
        Get
            FKUser = mlngFKUser
        End Get
        Set(ByVal Value As Long)
            mlngFKUser = Value
        End Set
    End Property

    Public Property OrdPatPaymentRec() As Double
        Get
            OrdPatPaymentRec = mdblOrdPatPaymentRec
        End Get
        Set(ByVal Value As Double)
            mdblOrdPatPaymentRec = Value
        End Set
    End Property

    Public Property AddPatPaymentRec() As Double
        Get
            AddPatPaymentRec = mdblAddPatPaymentRec
        End Get
        Set(ByVal Value As Double)
            mdblAddPatPaymentRec = Value
        End Set
    End Property

    Public Property OrdPatPaymentNIComp() As Double
        Get
            OrdPatPaymentNIComp = mdblOrdPatPaymentNIComp
        End Get
        Set(ByVal Value As Double)
            mdblOrdPatPaymentNIComp = Value
        End Set
    End Property

    Public Property AddPatPaymentNIComp() As Double
        Get
            AddPatPaymentNIComp = mdblAddPatPaymentNIComp
        End Get
        Set(ByVal Value As Double)
            mdblAddPatPaymentNIComp = Value
        End Set
    End Property

    Public Property SSPRec2() As Double
        Get
            SSPRec2 = mdblSSPRec2
        End Get
        Set(ByVal Value As Double)
            mdblSSPRec2 = Value
        End Set
    End Property

    Public Property NI2() As Double
        Get
            NI2 = mdblNI2
        End Get
        Set(ByVal Value As Double)
            mdblNI2 = Value
        End Set
    End Property

    Public Property SSPPaid2() As Double
        Get
            SSPPaid2 = mdblSSPPaid2
        End Get
        Set(ByVal Value As Double)
            mdblSSPPaid2 = Value
        End Set
    End Property

    Public Property SharedPLNIComp() As Double
        Get
            SharedPLNIComp = mdblSharedPLNIComp
        End Get
        Set(ByVal Value As Double)
            mdblSharedPLNIComp = Value
        End Set
    End Property

    Public Property SharedPLRec() As Double
        Get
            SharedPLRec = mdblSharedPLRec
        End Get
        Set(ByVal Value As Double)
            mdblSharedPLRec = Value
        End Set
    End Property
	
End Class
