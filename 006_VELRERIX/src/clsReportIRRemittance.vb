' Holds one row of figures as plain properties. PKReportIRRemittance, FKLUPayFrequency, FKCompany,
' FKLUTaxYear, Section, PayPeriod, SortOrder and FKUser are Long values, PayPeriodDesc is a
' string, and IncomeTax, SLoan, TaxCredits, NetNic and the Rec, NIComp, SSP and NI2 figures are
' Double amounts. Each property reads or writes only its own private field, with no validation,
' rounding or link to any other field, so whatever a caller stores comes back unchanged.
' clsReportIRRemittances creates these objects in its Add method and holds them by position or
' key.
Imports System.Runtime.InteropServices

''' <summary>
''' ProgId gives the name COM clients use to create this class once the assembly is registered for
''' COM. It carries the clsTempHolMaint_NET prefix, while clsReportIRRemittances uses its own.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsReportIRRemittance")> Public Class clsReportIRRemittance
    
    Const mstr_MODULE_NAME As String = "clsReportIRRemittance"
    
    ''' <summary>
    ''' Long is the 64-bit .NET type here, so these fields hold any value up to
    ''' 9,223,372,036,854,775,807, and an Integer passed in widens without loss. Until set, each
    ''' reads 0, which cannot be told apart from an assigned 0.
    ''' </summary>
    Private mlngPKReportIRRemittance As Long
    Private mlngFKLUPayFrequency As Long
    Private mlngFKCompany As Long
    Private mlngFKLUTaxYear As Long
    ''' <summary>
    ''' Section, PayPeriod and SortOrder are stored as given. Nothing in this class sorts, groups or
    ''' range-checks by them, so any order has to be applied by the code that reads these objects.
    ''' </summary>
    Private mlngSection As Long
    Private mlngPayPeriod As Long
    Private mlngSortOrder As Long
    ''' <summary>
    ''' Nothing until PayPeriodDesc is set, so calling a String method on the value before then
    ''' throws a NullReferenceException.
    ''' </summary>
    Private mstrPayPeriodDesc As String
    ''' <summary>
    ''' Amounts are Double, which stores binary fractions: 0.1 + 0.2 gives 0.30000000000000004.
    ''' Totals built from these properties should be rounded to the needed decimal places before
    ''' display or comparison. Negative amounts are kept as given.
    ''' </summary>
    Private mdblIncomeTax As Double
    Private mdblSLoan As Double
    Private mdblTaxCredits As Double
    Private mdblNetNic As Double
    ''' <summary>
    ''' The Rec and NIComp fields come in pairs for the Maternity, Paternity and Adoption names, and
    ''' later for OrdPat, AddPat and SharedPL. Each half is set on its own, and neither is derived
    ''' from the other.
    ''' </summary>
    Private mdblSicknessPaymentRec As Double
    Private mdblMaternityPaymentRec As Double
    Private mdblMaternityPaymentNIComp As Double
    Private mdblPaternityPaymentRec As Double
    Private mdblPaternityPaymentNIComp As Double
    Private mdblAdoptionPaymentRec As Double
    Private mdblAdoptionPaymentNIComp As Double
    Private mdblSubContractorTax As Double
    ''' <summary>
    ''' FKUser is a Long among the Double amounts and takes whole numbers only. A fractional value
    ''' assigned to it is rounded by the conversion, with halves going to the even number, so 2.5
    ''' becomes 2.
    ''' </summary>
    Private mlngFKUser As Long
    ''' <summary>
    ''' SSPRec2, NI2 and SSPPaid2 are separate from SicknessPaymentRec and NetNic, and setting one
    ''' never changes another. A caller filling both sets must assign each one.
    ''' </summary>
    Private mdblSSPRec2 As Double
    Private mdblNI2 As Double
    Private mdblSSPPaid2 As Double
    ''' <summary>
    ''' OrdPat and AddPat amounts are kept apart from PaternityPaymentRec and
    ''' PaternityPaymentNIComp. No property sums them, so any combined figure has to be added up by
    ''' the caller.
    ''' </summary>
    Private mdblOrdPatPaymentRec As Double
    Private mdblAddPatPaymentRec As Double
    Private mdblOrdPatPaymentNIComp As Double
    Private mdblAddPatPaymentNIComp As Double
    Private mdblSharedPLNIComp As Double
    Private mdblSharedPLRec As Double
    
    ''' <summary>
    ''' Each Get returns its field by assigning to the property name, which Visual Basic treats as
    ''' the return value. Each Set stores Value directly, so the last assignment wins.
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
    ''' .NET strings are immutable, so the stored text cannot change after assignment, even if the
    ''' caller later puts a new string in the same variable.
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
    ''' IncomeTax, SLoan and TaxCredits are separate values; TaxCredits is not subtracted from
    ''' IncomeTax anywhere in this class.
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
