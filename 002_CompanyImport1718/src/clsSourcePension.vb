''' <summary>
''' Holds one pension fund's settings as a plain property bag. Each public property reads and writes
''' its own private field, with no conversion, validation or link to any other property. Apart from
''' the integer key, every value is kept as a String, so percentages and contribution limits stay in
''' whatever text form the caller supplied. An unset String property returns Nothing and an unset
''' key returns 0. Instances are created and stored by clsSourcePensions.Add, which hands back the
''' new object for its caller to fill in.
''' </summary>
Friend Class clsSourcePension
  
  Private Const mstr_MODULE_NAME As String = "clsSourcePension"

  ''' <summary>
  ''' Integer key of the fund. It stays 0 until PKPensionFund is set, so 0 can't tell an unset
  ''' record from one that holds that value.
  ''' </summary>
  Private mlngPKPensionFund As Integer
  Private mstrPensionFundName As String
  Private mstrSchemeRef As String
  ''' <summary>
  ''' The SCON fields come in two triples, COMP and COSR, each with a value, a suffix and a scheme
  ''' type in separate strings; nothing here joins them or checks them against each other.
  ''' </summary>
  Private mstrSCONCOMP As String
  Private mstrSCONCOMPSuffix As String
  Private mstrSCONCOMPSchemeType As String
  Private mstrSCONCOSR As String
  Private mstrSCONCOSRSuffix As String
  Private mstrSCONCOSRSchemeType As String
  Private mstrIRAPP As String
  Private mstrECONSCONSelection As String
  Private mstrGrossLessBasicRateTax As String
  Private mstrHoliday As String
  Private mstrDefaultAEPension As String
  Private mstrQualifyingScheme As String
  Private mstrBeneficiary As String
  Private mstrAEPensionType As String
  Private mstrSalaryExchange As String
  Private mstrErNICReinvestment As String
  ''' <summary>
  ''' MaxContribution and MaximumContribution are two independent fields. Writing one leaves the
  ''' other unchanged, so a caller must set whichever one its reader uses.
  ''' </summary>
  Private mstrMaxContribution As String
  Private mstrMaximumContribution As String
  Private mstrEmployeeCalcBetweenAELowerAndUpper As String
  Private mstrErCalcBetweenAELowerAndUpper As String
  ''' <summary>
  ''' Percentages are held as text, not numbers, so a value such as "5" or "5.0" is returned exactly
  ''' as stored and any parsing is left to the reader.
  ''' </summary>
  Private mstrEePercentage As String
  Private mstrErPercentage As String
  Private mstrAEGroup As String
  Private mstrPaymentSource As String

  Public Property AEGroup() As String
    Get
      AEGroup = mstrAEGroup
    End Get
    Set(ByVal Value As String)
      mstrAEGroup = Value
    End Set
  End Property

  Public Property PaymentSource() As String
    Get
      PaymentSource = mstrPaymentSource
    End Get
    Set(ByVal Value As String)
      mstrPaymentSource = Value
    End Set
  End Property


  ''' <summary>
  ''' Returns exactly what was last assigned, or Nothing if the property was never set.
  ''' </summary>
  Public Property EePercentage() As String
    Get
      EePercentage = mstrEePercentage
    End Get
    Set(ByVal Value As String)
      mstrEePercentage = Value
    End Set
  End Property

    Public Property ErPercentage() As String
    Get
      ErPercentage = mstrErPercentage
    End Get
    Set(ByVal Value As String)
      mstrErPercentage = Value
    End Set
  End Property

  Public Property ErCalcBetweenAELowerAndUpper() As String
    Get
      ErCalcBetweenAELowerAndUpper = mstrErCalcBetweenAELowerAndUpper
    End Get
    Set(ByVal Value As String)
      mstrErCalcBetweenAELowerAndUpper = Value
    End Set
  End Property

  Public Property EmployeeCalcBetweenAELowerAndUpper() As String
    Get
      EmployeeCalcBetweenAELowerAndUpper = mstrEmployeeCalcBetweenAELowerAndUpper
    End Get
    Set(ByVal Value As String)
      mstrEmployeeCalcBetweenAELowerAndUpper = Value
    End Set
  End Property

  ''' <summary>
  ''' Stores the limit as text with no numeric check, so a non-numeric or out-of-range value is
  ''' accepted here.
  ''' </summary>
  Public Property MaximumContribution() As String
    Get
      MaximumContribution = mstrMaximumContribution
    End Get
    Set(ByVal Value As String)
      mstrMaximumContribution = Value
    End Set
  End Property
  ''' <summary>
  ''' This getter reads only its own field, never MaximumContribution.
  ''' </summary>
  Public Property MaxContribution() As String
    Get
      MaxContribution = mstrMaxContribution
    End Get
    Set(ByVal Value As String)
      mstrMaxContribution = Value
    End Set
  End Property

  Public Property ErNICReinvestment() As String
    Get
      ErNICReinvestment = mstrErNICReinvestment
    End Get
    Set(ByVal Value As String)
      mstrErNICReinvestment = Value
    End Set
  End Property

  Public Property SalaryExchange() As String
    Get
      SalaryExchange = mstrSalaryExchange
    End Get
    Set(ByVal Value As String)
      mstrSalaryExchange = Value
    End Set
  End Property

  Public Property AEPensionType() As String
    Get
      AEPensionType = mstrAEPensionType
    End Get
    Set(ByVal Value As String)
      mstrAEPensionType = Value
    End Set
  End Property
  Public Property Beneficiary() As String
    Get
      Beneficiary = mstrBeneficiary
    End Get
    Set(ByVal Value As String)
      mstrBeneficiary = Value
    End Set
  End Property

  Public Property QualifyingScheme() As String
    Get
      QualifyingScheme = mstrQualifyingScheme
    End Get
    Set(ByVal Value As String)
      mstrQualifyingScheme = Value
    End Set
  End Property
Public Property DefaultAEPension() As String
    Get
      DefaultAEPension = mstrDefaultAEPension
    End Get
    Set(ByVal Value As String)
      mstrDefaultAEPension = Value
    End Set
  End Property

  ''' <summary>
  ''' The only non-String property in the class, so a caller that fills it from text must supply
  ''' something convertible to Integer.
  ''' </summary>
  Public Property PKPensionFund() As Integer
    Get
      PKPensionFund = mlngPKPensionFund
    End Get
    Set(ByVal Value As Integer)
      mlngPKPensionFund = Value
    End Set
  End Property

  Public Property PensionFundName() As String
    Get
      PensionFundName = mstrPensionFundName
    End Get
    Set(ByVal Value As String)
      mstrPensionFundName = Value
    End Set
  End Property

  Public Property SchemeRef() As String
    Get
      SchemeRef = mstrSchemeRef
    End Get
    Set(ByVal Value As String)
      mstrSchemeRef = Value
    End Set
  End Property

  ''' <summary>
  ''' Belongs with SCONCOMPSuffix and SCONCOMPSchemeType, but setting this one alone leaves the
  ''' other two as they were.
  ''' </summary>
  Public Property SCONCOMP() As String
    Get
      SCONCOMP = mstrSCONCOMP
    End Get
    Set(ByVal Value As String)
      mstrSCONCOMP = Value
    End Set
  End Property

  Public Property SCONCOMPSuffix() As String
    Get
      SCONCOMPSuffix = mstrSCONCOMPSuffix
    End Get
    Set(ByVal Value As String)
      mstrSCONCOMPSuffix = Value
    End Set
  End Property

  Public Property SCONCOMPSchemeType() As String
    Get
      SCONCOMPSchemeType = mstrSCONCOMPSchemeType
    End Get
    Set(ByVal Value As String)
      mstrSCONCOMPSchemeType = Value
    End Set
  End Property


  ''' <summary>
  ''' Same pattern as the COMP triple: the value, SCONCOSRSuffix and SCONCOSRSchemeType are set and
  ''' read independently.
  ''' </summary>
  Public Property SCONCOSR() As String
    Get
      SCONCOSR = mstrSCONCOSR
    End Get
    Set(ByVal Value As String)
      mstrSCONCOSR = Value
    End Set
  End Property

  Public Property SCONCOSRSuffix() As String
    Get
      SCONCOSRSuffix = mstrSCONCOSRSuffix
    End Get
    Set(ByVal Value As String)
      mstrSCONCOSRSuffix = Value
    End Set
  End Property


  Public Property SCONCOSRSchemeType() As String
    Get
      SCONCOSRSchemeType = mstrSCONCOSRSchemeType
    End Get
    Set(ByVal Value As String)
      mstrSCONCOSRSchemeType = Value
    End Set
  End Property


  Public Property IRAPP() As String
    Get
      IRAPP = mstrIRAPP
    End Get
    Set(ByVal Value As String)
      mstrIRAPP = Value
    End Set
  End Property

  Public Property ECONSCONSelection() As String
    Get
      ECONSCONSelection = mstrECONSCONSelection
    End Get
    Set(ByVal Value As String)
      mstrECONSCONSelection = Value
    End Set
  End Property
  Public Property GrossLessBasicRateTax() As String
    Get
      GrossLessBasicRateTax = mstrGrossLessBasicRateTax
    End Get
    Set(ByVal Value As String)
      mstrGrossLessBasicRateTax = Value
    End Set
  End Property
  ''' <summary>
  ''' Kept as text like the other flags, with no particular values enforced.
  ''' </summary>
  Public Property Holiday() As String
    Get
      Holiday = mstrHoliday
    End Get
    Set(ByVal Value As String)
      mstrHoliday = Value
    End Set
  End Property

End Class
