' Holds one row of remittance figures as plain fields behind read/write properties, with no logic
' of its own. Keys and period numbers are Long, money amounts are Double and the period
' description is a String. clsIRRemittanceExcludeCTs.Add creates each instance, puts it into its
' Collection (under a string key if one is given) and returns it for the caller to fill. Nothing
' is checked or derived on set or get, so any value written, including zero or a negative amount,
' is read back unchanged. The ProgId attribute gives COM clients a name to create the class by.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsIRRemittanceExcludeCT")> _
Public Class clsIRRemittanceExcludeCT


  Private Const mstr_MODULE_NAME As String = "clsIRRemittanceExcludeCT"

  '___________________________________________________________________________
  '
  '   DECLARATIONS
  '___________________________________________________________________________
  '
  Private mlngPKReportIRRemittance As Long
  ''' <summary>
  ''' FKLUPayFrequency, FKCompany, FKLUTaxYear and the other Long fields are 64-bit in .NET and
  ''' start at 0. A 0 read back therefore cannot tell an unset key from one set to 0.
  ''' </summary>
  Private mlngFKLUPayFrequency As Long
  Private mlngFKCompany As Long
  Private mlngFKLUTaxYear As Long
  ''' <summary>
  ''' Section, PayPeriod and SortOrder are stored as plain numbers. No member here sorts, groups or
  ''' range-checks rows by them, so any ordering is up to the code that reads the objects.
  ''' </summary>
  Private mlngSection As Long
  Private mlngPayPeriod As Long
  Private mlngSortOrder As Long
  ''' <summary>
  ''' Starts as Nothing, not an empty string. VB's Len and &amp; treat Nothing as zero-length, but
  ''' calling a String method on it before a value is set raises a null reference error.
  ''' </summary>
  Private mstrPayPeriodDesc As String
  ''' <summary>
  ''' Amounts from here down are Double and start at 0.0. No rounding to two decimal places is done
  ''' here, so a figure keeps whatever binary rounding it arrived with.
  ''' </summary>
  Private mdblIncomeTax As Double
  Private mdblSLoan As Double
  Private mdblTaxCredits As Double
  Private mdblNetNic As Double
  Private mdblSicknessPaymentRec As Double
  Private mdblMaternityPaymentRec As Double
  ''' <summary>
  ''' Maternity, paternity and adoption each have a Rec and an NIComp amount. The two members of a
  ''' pair are separate fields, and setting one never changes its partner.
  ''' </summary>
  Private mdblMaternityPaymentNIComp As Double
  Private mdblPaternityPaymentRec As Double
  Private mdblPaternityPaymentNIComp As Double
  Private mdblAdoptionPaymentRec As Double
  Private mdblAdoptionPaymentNIComp As Double
  Private mdblSubContractorTax As Double
  ''' <summary>
  ''' A Long key placed among the amounts; like the keys at the top, it defaults to 0.
  ''' </summary>
  Private mlngFKUser As Long
  ''' <summary>
  ''' OrdPat and AddPat each carry their own Rec and NIComp amounts beside the PaternityPayment
  ''' pair. None of these is added into, or taken from, PaternityPaymentRec or
  ''' PaternityPaymentNIComp.
  ''' </summary>
  Private mdblOrdPatPaymentRec As Double
  Private mdblAddPatPaymentRec As Double
  Private mdblOrdPatPaymentNIComp As Double
  Private mdblAddPatPaymentNIComp As Double
  ''' <summary>
  ''' SSPRec2, NI2 and SSPPaid2 are stores of their own, apart from SicknessPaymentRec and NetNic.
  ''' Writing either set leaves the other untouched.
  ''' </summary>
  Private mdblSSPRec2 As Double
  Private mdblNI2 As Double
  Private mdblSSPPaid2 As Double
  ''' <summary>
  ''' The SharedPL pair follows the same Rec and NIComp pattern as the maternity, paternity and
  ''' adoption pairs, again with no link between its two fields.
  ''' </summary>
  Private mdblSharedPLNIComp As Double
  Private mdblSharedPLRec As Double

  '___________________________________________________________________________
  '
  '   PKReportIRRemittance - Property
  '___________________________________________________________________________
  '
  Public Property PKReportIRRemittance() As Long
    Get
      ' Assigning to the property name sets VB's implicit return value. The getter therefore
      ' returns the field exactly as last stored, or 0 if it was never set.
      PKReportIRRemittance = mlngPKReportIRRemittance
    End Get
    Set(ByVal Value As Long)
      ' Any Long is accepted, including 0 and negatives; a caller that needs a real key must check
      ' it before setting.
      mlngPKReportIRRemittance = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   FKLUPayFrequency - Property
  '___________________________________________________________________________
  '
  Public Property FKLUPayFrequency() As Long
    Get
      FKLUPayFrequency = mlngFKLUPayFrequency
    End Get
    Set(ByVal Value As Long)
      mlngFKLUPayFrequency = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   FKCompany - Property
  '___________________________________________________________________________
  '
  Public Property FKCompany() As Long
    Get
      FKCompany = mlngFKCompany
    End Get
    Set(ByVal Value As Long)
      mlngFKCompany = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   FKLUTaxYear - Property
  '___________________________________________________________________________
  '
  Public Property FKLUTaxYear() As Long
    Get
      FKLUTaxYear = mlngFKLUTaxYear
    End Get
    Set(ByVal Value As Long)
      mlngFKLUTaxYear = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   Section - Property
  '___________________________________________________________________________
  '
  Public Property Section() As Long
    Get
      Section = mlngSection
    End Get
    Set(ByVal Value As Long)
      mlngSection = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   PayPeriod - Property
  '___________________________________________________________________________
  '
  Public Property PayPeriod() As Long
    Get
      PayPeriod = mlngPayPeriod
    End Get
    Set(ByVal Value As Long)
      ' PayPeriod is not tied to PayPeriodDesc. Setting one leaves the other as it was, so the two
      ' can disagree.
      mlngPayPeriod = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   SortOrder - Property
  '___________________________________________________________________________
  '
  Public Property SortOrder() As Long
    Get
      SortOrder = mlngSortOrder
    End Get
    Set(ByVal Value As Long)
      ' SortOrder has no effect on clsIRRemittanceExcludeCTs, which keeps items in the order Add
      ' was called.
      mlngSortOrder = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   PayPeriodDesc - Property
  '___________________________________________________________________________
  '
  Public Property PayPeriodDesc() As String
    Get
      PayPeriodDesc = mstrPayPeriodDesc
    End Get
    Set(ByVal Value As String)
      ' Nothing and an empty string are both stored as given; neither is replaced with a default.
      mstrPayPeriodDesc = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   IncomeTax - Property
  '___________________________________________________________________________
  '
  Public Property IncomeTax() As Double
    Get
      IncomeTax = mdblIncomeTax
    End Get
    Set(ByVal Value As Double)
      ' The sign is not checked, so a negative amount is kept negative; no absolute value is
      ' taken.
      mdblIncomeTax = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   SLoan - Property
  '___________________________________________________________________________
  '
  Public Property SLoan() As Double
    Get
      SLoan = mdblSLoan
    End Get
    Set(ByVal Value As Double)
      mdblSLoan = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   TaxCredits - Property
  '___________________________________________________________________________
  '
  Public Property TaxCredits() As Double
    Get
      TaxCredits = mdblTaxCredits
    End Get
    Set(ByVal Value As Double)
      ' TaxCredits is kept apart from IncomeTax, and no net tax figure is worked out in this
      ' class.
      mdblTaxCredits = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   NetNic - Property
  '___________________________________________________________________________
  '
  Public Property NetNic() As Double
    Get
      NetNic = mdblNetNic
    End Get
    Set(ByVal Value As Double)
      ' NetNic is stored as supplied; it is not computed from NI2 or from any NIComp amount.
      mdblNetNic = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   SicknessPaymentRec - Property
  '___________________________________________________________________________
  '
  Public Property SicknessPaymentRec() As Double
    Get
      SicknessPaymentRec = mdblSicknessPaymentRec
    End Get
    Set(ByVal Value As Double)
      ' Kept separately from SSPRec2 below, so a caller filling both must set each one.
      mdblSicknessPaymentRec = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   MaternityPaymentRec - Property
  '___________________________________________________________________________
  '
  Public Property MaternityPaymentRec() As Double
    Get
      MaternityPaymentRec = mdblMaternityPaymentRec
    End Get
    Set(ByVal Value As Double)
      mdblMaternityPaymentRec = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   MaternityPaymentNIComp - Property
  '___________________________________________________________________________
  '
  Public Property MaternityPaymentNIComp() As Double
    Get
      MaternityPaymentNIComp = mdblMaternityPaymentNIComp
    End Get
    Set(ByVal Value As Double)
      mdblMaternityPaymentNIComp = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   PaternityPaymentRec - Property
  '___________________________________________________________________________
  '
  Public Property PaternityPaymentRec() As Double
    Get
      PaternityPaymentRec = mdblPaternityPaymentRec
    End Get
    Set(ByVal Value As Double)
      mdblPaternityPaymentRec = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   PaternityPaymentNIComp - Property
  '___________________________________________________________________________
  '
  Public Property PaternityPaymentNIComp() As Double
    Get
      PaternityPaymentNIComp = mdblPaternityPaymentNIComp
    End Get
    Set(ByVal Value As Double)
      mdblPaternityPaymentNIComp = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   AdoptionPaymentRec - Property
  '___________________________________________________________________________
  '
  Public Property AdoptionPaymentRec() As Double
    Get
      AdoptionPaymentRec = mdblAdoptionPaymentRec
    End Get
    Set(ByVal Value As Double)
      mdblAdoptionPaymentRec = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   AdoptionPaymentNIComp - Property
  '___________________________________________________________________________
  '
  Public Property AdoptionPaymentNIComp() As Double
    Get
      AdoptionPaymentNIComp = mdblAdoptionPaymentNIComp
    End Get
    Set(ByVal Value As Double)
      mdblAdoptionPaymentNIComp = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   SubContractorTax - Property
  '___________________________________________________________________________
  '
  Public Property SubContractorTax() As Double
    Get
      SubContractorTax = mdblSubContractorTax
    End Get
    Set(ByVal Value As Double)
      ' SubContractorTax is held like the other amounts, with no link to IncomeTax.
      mdblSubContractorTax = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   FKUser - Property
  '___________________________________________________________________________
  '
  Public Property FKUser() As Long
    Get
      FKUser = mlngFKUser
    End Get
    Set(ByVal Value As Long)
      ' FKUser takes any Long, 0 included, and is not checked against any list of users here.
      mlngFKUser = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   OrdPatPaymentRec - Property
  '___________________________________________________________________________
  '
  Public Property OrdPatPaymentRec() As Double
    Get
      OrdPatPaymentRec = mdblOrdPatPaymentRec
    End Get
    Set(ByVal Value As Double)
      mdblOrdPatPaymentRec = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   AddPatPaymentRec - Property
  '___________________________________________________________________________
  '
  Public Property AddPatPaymentRec() As Double
    Get
      AddPatPaymentRec = mdblAddPatPaymentRec
    End Get
    Set(ByVal Value As Double)
      mdblAddPatPaymentRec = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   OrdPatPaymentNIComp - Property
  '___________________________________________________________________________
  '
  Public Property OrdPatPaymentNIComp() As Double
    Get
      OrdPatPaymentNIComp = mdblOrdPatPaymentNIComp
    End Get
    Set(ByVal Value As Double)
      ' Same unchecked store as the other NIComp setters. Any total of NIComp amounts has to be
      ' built by the caller, since no member here adds them up.
      mdblOrdPatPaymentNIComp = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   AddPatPaymentNIComp - Property
  '___________________________________________________________________________
  '
  Public Property AddPatPaymentNIComp() As Double
    Get
      AddPatPaymentNIComp = mdblAddPatPaymentNIComp
    End Get
    Set(ByVal Value As Double)
      mdblAddPatPaymentNIComp = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   SSPRec2 - Property
  '___________________________________________________________________________
  '
  Public Property SSPRec2() As Double
    Get
      SSPRec2 = mdblSSPRec2
    End Get
    Set(ByVal Value As Double)
      mdblSSPRec2 = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   NI2 - Property
  '___________________________________________________________________________
  '
  Public Property NI2() As Double
    Get
      NI2 = mdblNI2
    End Get
    Set(ByVal Value As Double)
      ' NI2 holds whatever Double is given and stays independent of NetNic.
      mdblNI2 = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   SSPPaid2 - Property
  '___________________________________________________________________________
  '
  Public Property SSPPaid2() As Double
    Get
      SSPPaid2 = mdblSSPPaid2
    End Get
    Set(ByVal Value As Double)
      mdblSSPPaid2 = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   SharedPLNIComp - Property
  '___________________________________________________________________________
  '
  Public Property SharedPLNIComp() As Double
    Get
      SharedPLNIComp = mdblSharedPLNIComp
    End Get
    Set(ByVal Value As Double)
      mdblSharedPLNIComp = Value
    End Set
  End Property
  '___________________________________________________________________________
  '
  '   SharedPLRec - Property
  '___________________________________________________________________________
  '
  Public Property SharedPLRec() As Double
    Get
      SharedPLRec = mdblSharedPLRec
    End Get
    Set(ByVal Value As Double)
      ' Like every setter here, this only stores the value. An object read back holds exactly the
      ' figures its caller wrote, or 0.0 where none was written.
      mdblSharedPLRec = Value
    End Set
  End Property
End Class
