' Holds one record's set of numeric pay figures, plus three Long keys and one String code, each
' exposed as a read/write property over a private field. Every getter returns its field and every
' setter overwrites it, with no validation, rounding or side effect, so an instance is a passive
' carrier that other code fills and reads. Nearly every Double comes in a pair, one name with a BF
' prefix and one without; the two are separate fields, and the class never copies or adds one into
' the other. Unset fields read back as 0, or Nothing for the String.
Option Explicit On

Public Class clsPayNI
  
  Private Const mstr_MODULE_NAME As String = "clsPayNI"
  
  'local variable(s) to hold property value(s)
  Private mlngPKPayNI As Long 'local copy
  ''' <summary>
  ''' Refers to the owning pay record by number only; no object reference is held, so the link is
  ''' resolved by whatever code reads this value.
  ''' </summary>
  Private mlngFKPay As Long 'local copy
  ''' <summary>
  ''' Numeric code link, kept apart from the String in NIRefundNICode; setting one never updates the
  ''' other.
  ''' </summary>
  Private mlngFKLUNICode As Long 'local copy
  Private mdblNIErRefund As Double 'local copy
  ''' <summary>
  ''' Each BF field from here down has a namesake without the prefix further on; the pairs are
  ''' independent, so writing a current figure leaves its BF twin as it was.
  ''' </summary>
  Private mdblBFNIEarnings As Double 'local copy
  Private mdblBFNIGrs As Double 'local copy
  ''' <summary>
  ''' The band fields hold whatever amounts callers store; nothing here checks that they add up to
  ''' BFNIEarnings or BFNIGrs, so any such total is the caller's to keep.
  ''' </summary>
  Private mdblBFUP2LELEarn As Double 'local copy
  Private mdblBFLEL2ETEarn As Double 'local copy
  Private mdblBFLEL2EeTEarn As Double 'local copy
  Private mdblBFEeT2ErTEarn As Double 'local copy
  Private mdblBFErT2UELEarn As Double 'local copy
  Private mdblBFET2UELEarn As Double 'local copy
  Private mdblBFAboveUELEarn As Double 'local copy
  Private mdblBFNIEE As Double 'local copy
  Private mdblBFNIER As Double 'local copy
  Private mdblBFNITotal As Double 'local copy
  Private mdblBFNIEeRebate As Double 'local copy
  Private mdblBFNIErRebate As Double 'local copy
  Private mdblBFCOutEarn As Double 'local copy
  Private mdblBFCOutContributions As Double 'local copy
  ''' <summary>
  ''' Unprefixed figures; like the BF ones they accept negatives and fractions, and a value such as
  ''' 12.345 reads back as the nearest Double, not a rounded amount.
  ''' </summary>
  Private mdblNIEarnings As Double 'local copy
  Private mdblNIGrs As Double 'local copy
  Private mdblUP2LELEarn As Double 'local copy
  Private mdblLEL2ETEarn As Double 'local copy
  Private mdblLEL2EeTEarn As Double 'local copy
  Private mdblEeT2ErTEarn As Double 'local copy
  Private mdblErT2UELEarn As Double 'local copy
  Private mdblET2UELEarn As Double 'local copy
  Private mdblAboveUELEarn As Double 'local copy
  Private mdblNIEE As Double 'local copy
  Private mdblNIER As Double 'local copy
  Private mdblNITotal As Double 'local copy
  Private mdblNIEeRebate As Double 'local copy
  Private mdblNIErRebate As Double 'local copy
  ''' <summary>
  ''' NIHolAmt is the only Double here with no BF counterpart.
  ''' </summary>
  Private mdblNIHolAmt As Double 'local copy
  Private mdblCOutEarn As Double 'local copy
  Private mdblCOutContributions As Double 'local copy
  Private mdblNIEeRefund As Double 'local copy
  ''' <summary>
  ''' Starts as Nothing rather than an empty string; VB's Len returns 0 for it, but calling a String
  ''' instance method on it throws.
  ''' </summary>
  Private mstrNIRefundNICode As String 'local copy
  Private mdblBFNIErRefund As Double
  Private mdblBFNIEeRefund As Double
  'Added
  Private mdblBFET2UAP As Double
  Private mdblBFUAP2UEL As Double
  Private mdblET2UAP As Double
  Private mdblUAP2UEL As Double
  'W/End - 06/04/2006
  'Added - 02/05/2006
  Private mdblLELToSecTEarn As Double
  Private mdblSecTToPriTEarn As Double
  Private mdblPriTToUAPEarn As Double
  Private mdblBFLELToSecTEarn As Double
  Private mdblBFSecTToPriTEarn As Double
  Private mdblBFPriTToUAPEarn As Double
  'W/End - 02/05/2006
  'Added - 02/08/2011
  Private mdblLELToPriTEarn As Double
  Private mdblPriTToSecTEarn As Double
  Private mdblSecTToUAPEarn As Double
  Private mdblBFLELToPriTEarn As Double
  Private mdblBFPriTToSecTEarn As Double
  Private mdblBFSecTToUAPEarn As Double
  'W/End - 02/08/2011

  Private mdblSecT2UEL As Double
  Private mdblBFSecT2UEL As Double

  ''' <summary>
  ''' Assigning to the property name inside Get sets the value returned, so each getter hands back
  ''' its field; every property in the class uses this same pattern.
  ''' </summary>
  Public Property PKPayNI() As Long
    Get
      PKPayNI = mlngPKPayNI
    End Get
    Set(ByVal vData As Long)
      ' The setter accepts any Long, including 0 and negatives, and simply replaces the stored
      ' key.
      mlngPKPayNI = vData
    End Set
  End Property

  Public Property FKPay() As Long
    Get
      FKPay = mlngFKPay
    End Get
    Set(ByVal vData As Long)
      mlngFKPay = vData
    End Set
  End Property

  Public Property FKLUNICode() As Long
    Get
      FKLUNICode = mlngFKLUNICode
    End Get
    Set(ByVal vData As Long)
      mlngFKLUNICode = vData
    End Set
  End Property

  ''' <summary>
  ''' Stored as given, with no link to NIEE, NIER or the other refund figures.
  ''' </summary>
  Public Property NIErRefund() As Double
    Get
      NIErRefund = mdblNIErRefund
    End Get
    Set(ByVal vData As Double)
      mdblNIErRefund = vData
    End Set
  End Property

  ''' <summary>
  ''' Reading or writing a BF property never touches the unprefixed field of the same name; both
  ''' must be set separately.
  ''' </summary>
  Public Property BFNIEarnings() As Double
    Get
      BFNIEarnings = mdblBFNIEarnings
    End Get
    Set(ByVal vData As Double)
      mdblBFNIEarnings = vData
    End Set
  End Property

  Public Property BFNIGrs() As Double
    Get
      BFNIGrs = mdblBFNIGrs
    End Get
    Set(ByVal vData As Double)
      mdblBFNIGrs = vData
    End Set
  End Property

  Public Property BFUP2LELEarn() As Double
    Get
      BFUP2LELEarn = mdblBFUP2LELEarn
    End Get
    Set(ByVal vData As Double)
      mdblBFUP2LELEarn = vData
    End Set
  End Property

  Public Property BFLEL2ETEarn() As Double
    Get
      BFLEL2ETEarn = mdblBFLEL2ETEarn
    End Get
    Set(ByVal vData As Double)
      mdblBFLEL2ETEarn = vData
    End Set
  End Property

  Public Property BFLEL2EeTEarn() As Double
    Get
      BFLEL2EeTEarn = mdblBFLEL2EeTEarn
    End Get
    Set(ByVal vData As Double)
      mdblBFLEL2EeTEarn = vData
    End Set
  End Property

  Public Property BFEeT2ErTEarn() As Double
    Get
      BFEeT2ErTEarn = mdblBFEeT2ErTEarn
    End Get
    Set(ByVal vData As Double)
      mdblBFEeT2ErTEarn = vData
    End Set
  End Property

  Public Property BFErT2UELEarn() As Double
    Get
      BFErT2UELEarn = mdblBFErT2UELEarn
    End Get
    Set(ByVal vData As Double)
      mdblBFErT2UELEarn = vData
    End Set
  End Property

  Public Property BFET2UELEarn() As Double
    Get
      BFET2UELEarn = mdblBFET2UELEarn
    End Get
    Set(ByVal vData As Double)
      mdblBFET2UELEarn = vData
    End Set
  End Property

  Public Property BFAboveUELEarn() As Double
    Get
      BFAboveUELEarn = mdblBFAboveUELEarn
    End Get
    Set(ByVal vData As Double)
      mdblBFAboveUELEarn = vData
    End Set
  End Property

  ''' <summary>
  ''' Contribution totals are stored, not computed: BFNITotal is not recalculated from BFNIEE and
  ''' BFNIER when either changes.
  ''' </summary>
  Public Property BFNIEE() As Double
    Get
      BFNIEE = mdblBFNIEE
    End Get
    Set(ByVal vData As Double)
      mdblBFNIEE = vData
    End Set
  End Property


  Public Property BFNIER() As Double
    Get
      BFNIER = mdblBFNIER
    End Get
    Set(ByVal vData As Double)
      mdblBFNIER = vData
    End Set
  End Property


  Public Property BFNITotal() As Double
    Get
      BFNITotal = mdblBFNITotal
    End Get
    Set(ByVal vData As Double)
      mdblBFNITotal = vData
    End Set
  End Property

  Public Property BFNIEeRebate() As Double
    Get
      BFNIEeRebate = mdblBFNIEeRebate
    End Get
    Set(ByVal vData As Double)
      mdblBFNIEeRebate = vData
    End Set
  End Property

  Public Property BFNIErRebate() As Double
    Get
      BFNIErRebate = mdblBFNIErRebate
    End Get
    Set(ByVal vData As Double)
      mdblBFNIErRebate = vData
    End Set
  End Property


  Public Property BFCOutEarn() As Double
    Get
      BFCOutEarn = mdblBFCOutEarn
    End Get
    Set(ByVal vData As Double)
      mdblBFCOutEarn = vData
    End Set
  End Property


  Public Property BFCOutContributions() As Double
    Get
      BFCOutContributions = mdblBFCOutContributions
    End Get
    Set(ByVal vData As Double)
      mdblBFCOutContributions = vData
    End Set
  End Property

  ''' <summary>
  ''' NIEarnings and NIGrs are two independent values; setting one leaves the other unchanged.
  ''' </summary>
  Public Property NIEarnings() As Double
    Get
      NIEarnings = mdblNIEarnings
    End Get
    Set(ByVal vData As Double)
      mdblNIEarnings = vData
    End Set
  End Property

  Public Property NIGrs() As Double
    Get
      NIGrs = mdblNIGrs
    End Get
    Set(ByVal vData As Double)
      mdblNIGrs = vData
    End Set
  End Property

  Public Property UP2LELEarn() As Double
    Get
      UP2LELEarn = mdblUP2LELEarn
    End Get
    Set(ByVal vData As Double)
      mdblUP2LELEarn = vData
    End Set
  End Property

  Public Property LEL2ETEarn() As Double
    Get
      LEL2ETEarn = mdblLEL2ETEarn
    End Get
    Set(ByVal vData As Double)
      mdblLEL2ETEarn = vData
    End Set
  End Property

  Public Property LEL2EeTEarn() As Double
    Get
      LEL2EeTEarn = mdblLEL2EeTEarn
    End Get
    Set(ByVal vData As Double)
      mdblLEL2EeTEarn = vData
    End Set
  End Property

  Public Property EeT2ErTEarn() As Double
    Get
      EeT2ErTEarn = mdblEeT2ErTEarn
    End Get
    Set(ByVal vData As Double)
      mdblEeT2ErTEarn = vData
    End Set
  End Property

  Public Property ErT2UELEarn() As Double
    Get
      ErT2UELEarn = mdblErT2UELEarn
    End Get
    Set(ByVal vData As Double)
      mdblErT2UELEarn = vData
    End Set
  End Property

  Public Property ET2UELEarn() As Double
    Get
      ET2UELEarn = mdblET2UELEarn
    End Get
    Set(ByVal vData As Double)
      mdblET2UELEarn = vData
    End Set
  End Property

  Public Property AboveUELEarn() As Double
    Get
      AboveUELEarn = mdblAboveUELEarn
    End Get
    Set(ByVal vData As Double)
      mdblAboveUELEarn = vData
    End Set
  End Property

  Public Property NIEE() As Double
    Get
      NIEE = mdblNIEE
    End Get
    Set(ByVal vData As Double)
      mdblNIEE = vData
    End Set
  End Property


  Public Property NIER() As Double
    Get
      NIER = mdblNIER
    End Get
    Set(ByVal vData As Double)
      mdblNIER = vData
    End Set
  End Property


  ''' <summary>
  ''' NITotal is likewise not kept equal to NIEE plus NIER; for example, setting NIEE to 10 and NIER
  ''' to 15 leaves NITotal at whatever it held, 0 on a new instance.
  ''' </summary>
  Public Property NITotal() As Double
    Get
      NITotal = mdblNITotal
    End Get
    Set(ByVal vData As Double)
      mdblNITotal = vData
    End Set
  End Property

  Public Property NIEeRebate() As Double
    Get
      NIEeRebate = mdblNIEeRebate
    End Get
    Set(ByVal vData As Double)
      mdblNIEeRebate = vData
    End Set
  End Property

  Public Property NIErRebate() As Double
    Get
      NIErRebate = mdblNIErRebate
    End Get
    Set(ByVal vData As Double)
      mdblNIErRebate = vData
    End Set
  End Property


  Public Property NIHolAmt() As Double
    Get
      NIHolAmt = mdblNIHolAmt
    End Get
    Set(ByVal vData As Double)
      mdblNIHolAmt = vData
    End Set
  End Property

  Public Property COutEarn() As Double
    Get
      COutEarn = mdblCOutEarn
    End Get
    Set(ByVal vData As Double)
      mdblCOutEarn = vData
    End Set
  End Property

  Public Property COutContributions() As Double
    Get
      COutContributions = mdblCOutContributions
    End Get
    Set(ByVal vData As Double)
      mdblCOutContributions = vData
    End Set
  End Property

  ''' <summary>
  ''' The setter parameter is named inData here and below instead of vData; the behaviour is the
  ''' same plain overwrite.
  ''' </summary>
  Public Property NIEeRefund() As Double
    Get
      NIEeRefund = mdblNIEeRefund
    End Get
    Set(ByVal inData As Double)
      mdblNIEeRefund = inData
    End Set
  End Property

  ''' <summary>
  ''' Stores the given String reference unchanged, including Nothing or an empty string, with no
  ''' trimming or length limit.
  ''' </summary>
  Public Property NIRefundNICode() As String
    Get
      NIRefundNICode = mstrNIRefundNICode
    End Get
    Set(ByVal inData As String)
      mstrNIRefundNICode = inData
    End Set
  End Property


  Public Property BFNIErRefund() As Double
    Get
      BFNIErRefund = mdblBFNIErRefund
    End Get
    Set(ByVal inData As Double)
      mdblBFNIErRefund = inData
    End Set
  End Property

  Public Property BFNIEeRefund() As Double
    Get
      BFNIEeRefund = mdblBFNIEeRefund
    End Get
    Set(ByVal inData As Double)
      mdblBFNIEeRefund = inData
    End Set
  End Property

  ''' <summary>
  ''' The UAP properties and the two band groups after them are ordinary accessors; none reads or
  ''' writes any other field.
  ''' </summary>
  Public Property BFET2UAP() As Double
    Get
      BFET2UAP = mdblBFET2UAP
    End Get
    Set(ByVal inData As Double)
      mdblBFET2UAP = inData
    End Set
  End Property

  Public Property BFUAP2UEL() As Double
    Get
      BFUAP2UEL = mdblBFUAP2UEL
    End Get
    Set(ByVal inData As Double)
      mdblBFUAP2UEL = inData
    End Set
  End Property

  Public Property ET2UAP() As Double
    Get
      ET2UAP = mdblET2UAP
    End Get
    Set(ByVal inData As Double)
      mdblET2UAP = inData
    End Set
  End Property

  Public Property UAP2UEL() As Double
    Get
      UAP2UEL = mdblUAP2UEL
    End Get
    Set(ByVal inData As Double)
      mdblUAP2UEL = inData
    End Set
  End Property
  'W/End - 06/04/2006

  'Added - 02/05/2006
  Public Property LELToSecTEarn() As Double
    Get
      LELToSecTEarn = mdblLELToSecTEarn
    End Get
    Set(ByVal Data As Double)
      mdblLELToSecTEarn = Data
    End Set
  End Property
  ''' <summary>
  ''' Each property in this group pairs with a BF property of the same name below, as with the
  ''' earlier fields.
  ''' </summary>
  Public Property SecTToPriTEarn() As Double
    Get
      SecTToPriTEarn = mdblSecTToPriTEarn
    End Get
    Set(ByVal Data As Double)
      mdblSecTToPriTEarn = Data
    End Set
  End Property
  Public Property PriTToUAPEarn() As Double
    Get
      PriTToUAPEarn = mdblPriTToUAPEarn
    End Get
    Set(ByVal Data As Double)
      mdblPriTToUAPEarn = Data
    End Set
  End Property

  Public Property BFLELToSecTEarn() As Double
    Get
      BFLELToSecTEarn = mdblBFLELToSecTEarn
    End Get
    Set(ByVal Data As Double)
      mdblBFLELToSecTEarn = Data
    End Set
  End Property
  Public Property BFSecTToPriTEarn() As Double
    Get
      BFSecTToPriTEarn = mdblBFSecTToPriTEarn
    End Get
    Set(ByVal Data As Double)
      mdblBFSecTToPriTEarn = Data
    End Set
  End Property
  Public Property BFPriTToUAPEarn() As Double
    Get
      BFPriTToUAPEarn = mdblBFPriTToUAPEarn
    End Get
    Set(ByVal Data As Double)
      mdblBFPriTToUAPEarn = Data
    End Set
  End Property
  'W/End - 02/05/2006

  'Added - 02/08/2011
  Public Property LELToPriTEarn() As Double
    Get
      LELToPriTEarn = mdblLELToPriTEarn
    End Get
    Set(ByVal Data As Double)
      mdblLELToPriTEarn = Data
    End Set
  End Property
  ''' <summary>
  ''' PriTToSecTEarn and SecTToPriTEarn are separate values with mirrored names; swapping them would
  ''' raise no error, so check the name when wiring code to them.
  ''' </summary>
  Public Property PriTToSecTEarn() As Double
    Get
      PriTToSecTEarn = mdblPriTToSecTEarn
    End Get
    Set(ByVal Data As Double)
      mdblPriTToSecTEarn = Data
    End Set
  End Property
  Public Property SecTToUAPEarn() As Double
    Get
      SecTToUAPEarn = mdblSecTToUAPEarn
    End Get
    Set(ByVal Data As Double)
      mdblSecTToUAPEarn = Data
    End Set
  End Property

  Public Property BFLELToPriTEarn() As Double
    Get
      BFLELToPriTEarn = mdblBFLELToPriTEarn
    End Get
    Set(ByVal Data As Double)
      mdblBFLELToPriTEarn = Data
    End Set
  End Property
  Public Property BFPriTToSecTEarn() As Double
    Get
      BFPriTToSecTEarn = mdblBFPriTToSecTEarn
    End Get
    Set(ByVal Data As Double)
      mdblBFPriTToSecTEarn = Data
    End Set
  End Property
  Public Property BFSecTToUAPEarn() As Double
    Get
      BFSecTToUAPEarn = mdblBFSecTToUAPEarn
    End Get
    Set(ByVal Data As Double)
      mdblBFSecTToUAPEarn = Data
    End Set
  End Property
  'W/End - 02/09/2011

  Public Property SecT2UEL() As Double
    Get
      SecT2UEL = mdblSecT2UEL
    End Get
    Set(ByVal vData As Double)
      mdblSecT2UEL = vData
    End Set
  End Property

  ''' <summary>
  ''' Last BF twin; as with the others, its value survives any change to SecT2UEL.
  ''' </summary>
  Public Property BFSecT2UEL() As Double
    Get
      BFSecT2UEL = mdblBFSecT2UEL
    End Get
    Set(ByVal vData As Double)
      mdblBFSecT2UEL = vData
    End Set
  End Property
End Class
