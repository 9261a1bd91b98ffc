' Carries the NI figures for one pay record: key values, refund and rebate amounts, NIEE, NIER and
' total amounts, and earnings split into named bands, most current figures paired with a
' BF-prefixed one. It is a pure property bag: every getter returns its field and every setter
' stores the value unchanged, with no arithmetic, rounding or cross-checking between fields.
' clsPayNIs.Add creates instances with all numbers at 0 and NIRefundNICode at Nothing, and callers
' fill them through the setters.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

''' <summary>
''' With no constructor declared, New clsPayNI leaves every field at its type default: 0 for the
''' Long and Double fields, Nothing for the String.
''' </summary>
Public Class clsPayNI

    Private Const mstr_MODULE_NAME As String = "clsPayNI"
    ''' <summary>
    ''' mlngPKPayNI, mlngFKPay and mlngFKLUNICode are stored as plain Long values; the class never
    ''' resolves them against other records.
    ''' </summary>
    Private mlngPKPayNI As Long
    Private mlngFKPay As Long
    Private mlngFKLUNICode As Long
    Private mdblNIErRefund As Double
    ''' <summary>
    ''' From here to mdblBFCOutContributions are the BF-prefixed figures; each matches a current
    ''' field of the same suffix below, for example mdblBFNIEE with mdblNIEE, but neither is ever
    ''' added to or copied from the other inside this class.
    ''' </summary>
    Private mdblBFNIEarnings As Double
    Private mdblBFNIGrs As Double
    ''' <summary>
    ''' Band fields split earnings across named ranges such as UP2LEL, LEL2ET, ET2UEL and AboveUEL;
    ''' each slice is stored as given, so the slices add up to mdblBFNIEarnings only if the caller
    ''' makes them.
    ''' </summary>
    Private mdblBFUP2LELEarn As Double
    Private mdblBFLEL2ETEarn As Double
    Private mdblBFLEL2EeTEarn As Double
    Private mdblBFEeT2ErTEarn As Double
    Private mdblBFErT2UELEarn As Double
    Private mdblBFET2UELEarn As Double
    Private mdblBFAboveUELEarn As Double
    Private mdblBFNIEE As Double
    Private mdblBFNIER As Double
    ''' <summary>
    ''' Stored, not summed: with BFNIEE 10 and BFNIER 12 this stays 0 until a caller sets it, say to
    ''' 22.
    ''' </summary>
    Private mdblBFNITotal As Double
    Private mdblBFNIEeRebate As Double
    Private mdblBFNIErRebate As Double
    Private mdblBFCOutEarn As Double
    Private mdblBFCOutContributions As Double
    ''' <summary>
    ''' Current-period counterparts of the BF block above, in the same order.
    ''' </summary>
    Private mdblNIEarnings As Double
    Private mdblNIGrs As Double
    Private mdblUP2LELEarn As Double
    Private mdblLEL2ETEarn As Double
    Private mdblLEL2EeTEarn As Double
    Private mdblEeT2ErTEarn As Double
    Private mdblErT2UELEarn As Double
    Private mdblET2UELEarn As Double
    Private mdblAboveUELEarn As Double
    Private mdblNIEE As Double
    Private mdblNIER As Double
    Private mdblNITotal As Double
    Private mdblNIEeRebate As Double
    Private mdblNIErRebate As Double
    ''' <summary>
    ''' The one current figure with no BF field, so any running value for it has to be kept outside
    ''' this class.
    ''' </summary>
    Private mdblNIHolAmt As Double
    Private mdblCOutEarn As Double
    Private mdblCOutContributions As Double
    ''' <summary>
    ''' Refund amounts come in four independent Doubles, current and BF for Ee and Er, beside the
    ''' text field mstrNIRefundNICode, which starts as Nothing rather than an empty string.
    ''' </summary>
    Private mdblNIEeRefund As Double
    Private mstrNIRefundNICode As String
    Private mdblBFNIErRefund As Double
    Private mdblBFNIEeRefund As Double
    ''' <summary>
    ''' The UAP band fields and their BF forms are set on their own; nothing here relates them to
    ''' the ET2UEL fields.
    ''' </summary>
    Private mdblBFET2UAP As Double
    Private mdblBFUAP2UEL As Double
    Private mdblET2UAP As Double
    Private mdblUAP2UEL As Double

    'CCF20/05/14 - CCF11660 - Added
    Private mdblLELToSecTEarn As Double
    ''' <summary>
    ''' Follows mdblLELToSecTEarn just above as the run LEL to SecT to PriT to UAP; the BF fields
    ''' that come next repeat that run.
    ''' </summary>
    Private mdblSecTToPriTEarn As Double
    Private mdblPriTToUAPEarn As Double
    Private mdblBFLELToSecTEarn As Double
    Private mdblBFSecTToPriTEarn As Double
    Private mdblBFPriTToUAPEarn As Double
    ''' <summary>
    ''' These hold the same boundary names as the run above but with PriT before SecT; both sets are
    ''' kept side by side, and nothing in the class chooses between them or copies one into the
    ''' other.
    ''' </summary>
    Private mdblLELToPriTEarn As Double
    Private mdblPriTToSecTEarn As Double
    Private mdblSecTToUAPEarn As Double
    Private mdblBFLELToPriTEarn As Double
    Private mdblBFPriTToSecTEarn As Double
    Private mdblBFSecTToUAPEarn As Double
    '20/05/2014 - CCF11660 - End of Added
    Private mdblSecT2UEL As Double
    ''' <summary>
    ''' Pairs with mdblSecT2UEL above; neither is linked to the SecTToUAP fields.
    ''' </summary>
    Private mdblBFSecT2UEL As Double

    ''' <summary>
    ''' Each property below is a straight pass-through to the field of the same suffix; getters
    ''' return by assigning to the property name, which acts like Return at the end of the Get.
    ''' </summary>
    Public Property PKPayNI() As Long
        Get
            PKPayNI = mlngPKPayNI
        End Get
        Set(ByVal value As Long)
            ' Set Properties
            mlngPKPayNI = value
        End Set
    End Property

    Public Property FKPay() As Long
        Get
            FKPay = mlngFKPay
        End Get
        Set(ByVal value As Long)
            ' Set Properties
            mlngFKPay = value
        End Set
    End Property

    ''' <summary>
    ''' A Long key, while NIRefundNICode further down is free text; the two are not compared or kept
    ''' in step here.
    ''' </summary>
    Public Property FKLUNICode() As Long
        Get
            FKLUNICode = mlngFKLUNICode
        End Get
        Set(ByVal value As Long)
            ' Set Properties
            mlngFKLUNICode = value
        End Set
    End Property

    Public Property NIErRefund() As Double
        Get
            NIErRefund = mdblNIErRefund
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblNIErRefund = value
        End Set
    End Property

    Public Property BFNIEarnings() As Double
        Get
            BFNIEarnings = mdblBFNIEarnings
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFNIEarnings = value
        End Set
    End Property

    Public Property BFNIGrs() As Double
        Get
            BFNIGrs = mdblBFNIGrs
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFNIGrs = value
        End Set
    End Property

    Public Property BFUP2LELEarn() As Double
        Get
            BFUP2LELEarn = mdblBFUP2LELEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFUP2LELEarn = value
        End Set
    End Property

    Public Property BFLEL2ETEarn() As Double
        Get
            BFLEL2ETEarn = mdblBFLEL2ETEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFLEL2ETEarn = value
        End Set
    End Property

    Public Property BFLEL2EeTEarn() As Double
        Get
            BFLEL2EeTEarn = mdblBFLEL2EeTEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFLEL2EeTEarn = value
        End Set
    End Property

    Public Property BFEeT2ErTEarn() As Double
        Get
            BFEeT2ErTEarn = mdblBFEeT2ErTEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFEeT2ErTEarn = value
        End Set
    End Property

    Public Property BFErT2UELEarn() As Double
        Get
            BFErT2UELEarn = mdblBFErT2UELEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFErT2UELEarn = value
        End Set
    End Property

    Public Property BFET2UELEarn() As Double
        Get
            BFET2UELEarn = mdblBFET2UELEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFET2UELEarn = value
        End Set
    End Property

    Public Property BFAboveUELEarn() As Double
        Get
            BFAboveUELEarn = mdblBFAboveUELEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFAboveUELEarn = value
        End Set
    End Property

    Public Property BFNIEE() As Double
        Get
            BFNIEE = mdblBFNIEE
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFNIEE = value
        End Set
    End Property

    Public Property BFNIER() As Double
        Get
            BFNIER = mdblBFNIER
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFNIER = value
        End Set
    End Property

    Public Property BFNITotal() As Double
        Get
            BFNITotal = mdblBFNITotal
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFNITotal = value
        End Set
    End Property

    ''' <summary>
    ''' Rebate figures, BF and current, are held apart from NIEE and NIER; a rebate of 5 stored here
    ''' does not reduce NIEE by 5.
    ''' </summary>
    Public Property BFNIEeRebate() As Double
        Get
            BFNIEeRebate = mdblBFNIEeRebate
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFNIEeRebate = value
        End Set
    End Property

    Public Property BFNIErRebate() As Double
        Get
            BFNIErRebate = mdblBFNIErRebate
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFNIErRebate = value
        End Set
    End Property

    Public Property BFCOutEarn() As Double
        Get
            BFCOutEarn = mdblBFCOutEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFCOutEarn = value
        End Set
    End Property

    Public Property BFCOutContributions() As Double
        Get
            BFCOutContributions = mdblBFCOutContributions
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblBFCOutContributions = value
        End Set
    End Property

    ''' <summary>
    ''' Does not update when band properties change; setting UP2LELEarn to 100 and LEL2ETEarn to 50
    ''' leaves NIEarnings at whatever was last assigned.
    ''' </summary>
    Public Property NIEarnings() As Double
        Get
            NIEarnings = mdblNIEarnings
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblNIEarnings = value
        End Set
    End Property

    ''' <summary>
    ''' NIGrs and NIEarnings are separate Doubles; neither is filled from the other.
    ''' </summary>
    Public Property NIGrs() As Double
        Get
            NIGrs = mdblNIGrs
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblNIGrs = value
        End Set
    End Property

    Public Property UP2LELEarn() As Double
        Get
            UP2LELEarn = mdblUP2LELEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblUP2LELEarn = value
        End Set
    End Property

    Public Property LEL2ETEarn() As Double
        Get
            LEL2ETEarn = mdblLEL2ETEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblLEL2ETEarn = value
        End Set
    End Property

    Public Property LEL2EeTEarn() As Double
        Get
            LEL2EeTEarn = mdblLEL2EeTEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblLEL2EeTEarn = value
        End Set
    End Property

    Public Property EeT2ErTEarn() As Double
        Get
            EeT2ErTEarn = mdblEeT2ErTEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblEeT2ErTEarn = value
        End Set
    End Property

    Public Property ErT2UELEarn() As Double
        Get
            ErT2UELEarn = mdblErT2UELEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblErT2UELEarn = value
        End Set
    End Property

    ''' <summary>
    ''' Sits beside LEL2EeTEarn, EeT2ErTEarn and ErT2UELEarn; the class imposes no rule on which
    ''' band set is used for a given record.
    ''' </summary>
    Public Property ET2UELEarn() As Double
        Get
            ET2UELEarn = mdblET2UELEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblET2UELEarn = value
        End Set
    End Property

    Public Property AboveUELEarn() As Double
        Get
            AboveUELEarn = mdblAboveUELEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblAboveUELEarn = value
        End Set
    End Property

    Public Property NIEE() As Double
        Get
            NIEE = mdblNIEE
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblNIEE = value
        End Set
    End Property

    Public Property NIER() As Double
        Get
            NIER = mdblNIER
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblNIER = value
        End Set
    End Property

    Public Property NITotal() As Double
        Get
            NITotal = mdblNITotal
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblNITotal = value
        End Set
    End Property

    Public Property NIEeRebate() As Double
        Get
            NIEeRebate = mdblNIEeRebate
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblNIEeRebate = value
        End Set
    End Property

    Public Property NIErRebate() As Double
        Get
            NIErRebate = mdblNIErRebate
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblNIErRebate = value
        End Set
    End Property

    Public Property NIHolAmt() As Double
        Get
            NIHolAmt = mdblNIHolAmt
        End Get
        Set(ByVal value As Double)
            'Set Properties
            mdblNIHolAmt = value
        End Set
    End Property

    ''' <summary>
    ''' COutEarn and COutContributions are held on their own, not counted inside NIEarnings or
    ''' NITotal by this class.
    ''' </summary>
    Public Property COutEarn() As Double
        Get
            COutEarn = mdblCOutEarn
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblCOutEarn = value
        End Set
    End Property

    Public Property COutContributions() As Double
        Get
            COutContributions = mdblCOutContributions
        End Get
        Set(ByVal value As Double)
            ' Set Properties
            mdblCOutContributions = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this does not touch NIErRefund; each refund side is written by its own property.
    ''' </summary>
    Public Property NIEeRefund() As Double
        Get
            NIEeRefund = mdblNIEeRefund
        End Get
        Set(ByVal value As Double)
            'Set Properties
            mdblNIEeRefund = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until a value is set; calling a String method such as Length on that result
    ''' raises NullReferenceException, while VB's = operator and Len treat it as empty.
    ''' </summary>
    Public Property NIRefundNICode() As String
        Get
            NIRefundNICode = mstrNIRefundNICode
        End Get
        Set(ByVal value As String)
            'Set Properties
            mstrNIRefundNICode = value
        End Set
    End Property

    Public Property BFNIErRefund() As Double
        Get
            BFNIErRefund = mdblBFNIErRefund
        End Get
        Set(ByVal value As Double)
            'Set properties
            mdblBFNIErRefund = value
        End Set
    End Property

    Public Property BFNIEeRefund() As Double
        Get
            BFNIEeRefund = mdblBFNIEeRefund
        End Get
        Set(ByVal value As Double)
            'Set Properties
            mdblBFNIEeRefund = value
        End Set
    End Property

    ''' <summary>
    ''' Has its own setter; changing BFET2UAP leaves BFET2UELEarn as it was.
    ''' </summary>
    Public Property BFET2UAP() As Double
        Get
            BFET2UAP = mdblBFET2UAP
        End Get
        Set(ByVal value As Double)
            'Set Properties
            mdblBFET2UAP = value
        End Set
    End Property

    Public Property BFUAP2UEL() As Double
        Get
            BFUAP2UEL = mdblBFUAP2UEL
        End Get
        Set(ByVal value As Double)
            'Set Properties
            mdblBFUAP2UEL = value
        End Set
    End Property

    Public Property ET2UAP() As Double
        Get
            ET2UAP = mdblET2UAP
        End Get
        Set(ByVal value As Double)
            'Set Properties
            mdblET2UAP = value
        End Set
    End Property

    Public Property UAP2UEL() As Double
        Get
            UAP2UEL = mdblUAP2UEL
        End Get
        Set(ByVal value As Double)
            'Set Properties
            mdblUAP2UEL = value
        End Set
    End Property

    'CCF20/05/2014 - CCF11660 - Added
    Public Property LELToSecTEarn() As Double
        Get
            LELToSecTEarn = mdblLELToSecTEarn
        End Get
        Set(ByVal value As Double)
            ' Like every setter in the class, this stores the value as passed; a negative or
            ' fractional slice is kept unchanged.
            mdblLELToSecTEarn = value
        End Set
    End Property

    Public Property SecTToPriTEarn() As Double
        Get
            SecTToPriTEarn = mdblSecTToPriTEarn
        End Get
        Set(ByVal value As Double)
            mdblSecTToPriTEarn = value
        End Set
    End Property

    ''' <summary>
    ''' Last slice of the SecT-before-PriT run; its value is not derived from UAP2UEL or ET2UAP.
    ''' </summary>
    Public Property PriTToUAPEarn() As Double
        Get
            PriTToUAPEarn = mdblPriTToUAPEarn
        End Get
        Set(ByVal value As Double)
            mdblPriTToUAPEarn = value
        End Set
    End Property

    ''' <summary>
    ''' BF forms of the run follow the current ones; setting a current slice never rolls it into its
    ''' BF partner.
    ''' </summary>
    Public Property BFLELToSecTEarn() As Double
        Get
            BFLELToSecTEarn = mdblBFLELToSecTEarn
        End Get
        Set(ByVal value As Double)
            mdblBFLELToSecTEarn = value
        End Set
    End Property

    Public Property BFSecTToPriTEarn() As Double
        Get
            BFSecTToPriTEarn = mdblBFSecTToPriTEarn
        End Get
        Set(ByVal value As Double)
            mdblBFSecTToPriTEarn = value
        End Set
    End Property

    Public Property BFPriTToUAPEarn() As Double
        Get
            BFPriTToUAPEarn = mdblBFPriTToUAPEarn
        End Get
        Set(ByVal value As Double)
            mdblBFPriTToUAPEarn = value
        End Set
    End Property

    ''' <summary>
    ''' Starts the PriT-before-SecT set; writing it does not clear or change LELToSecTEarn, so both
    ''' orderings can hold non-zero values at once.
    ''' </summary>
    Public Property LELToPriTEarn() As Double
        Get
            LELToPriTEarn = mdblLELToPriTEarn
        End Get
        Set(ByVal value As Double)
            mdblLELToPriTEarn = value
        End Set
    End Property

    Public Property PriTToSecTEarn() As Double
        Get
            PriTToSecTEarn = mdblPriTToSecTEarn
        End Get
        Set(ByVal value As Double)
            mdblPriTToSecTEarn = value
        End Set
    End Property

    ''' <summary>
    ''' Closes the PriT-before-SecT run, kept apart from PriTToUAPEarn, which closes the other run.
    ''' </summary>
    Public Property SecTToUAPEarn() As Double
        Get
            SecTToUAPEarn = mdblSecTToUAPEarn
        End Get
        Set(ByVal value As Double)
            mdblSecTToUAPEarn = value
        End Set
    End Property

    Public Property BFLELToPriTEarn() As Double
        Get
            BFLELToPriTEarn = mdblBFLELToPriTEarn
        End Get
        Set(ByVal value As Double)
            mdblBFLELToPriTEarn = value
        End Set
    End Property

    Public Property BFPriTToSecTEarn() As Double
        Get
            BFPriTToSecTEarn = mdblBFPriTToSecTEarn
        End Get
        Set(ByVal value As Double)
            mdblBFPriTToSecTEarn = value
        End Set
    End Property

    Public Property BFSecTToUAPEarn() As Double
        Get
            BFSecTToUAPEarn = mdblBFSecTToUAPEarn
        End Get
        Set(ByVal value As Double)
            mdblBFSecTToUAPEarn = value
        End Set
    End Property

    ''' <summary>
    ''' SecT2UEL and BFSecT2UEL close the class; like the others, they default to 0 and change only
    ''' when their setters are called.
    ''' </summary>
    Public Property SecT2UEL() As Double
        Get
            SecT2UEL = mdblSecT2UEL
        End Get
        Set(ByVal value As Double)
            mdblSecT2UEL = value
        End Set
    End Property

    Public Property BFSecT2UEL() As Double
        Get
            BFSecT2UEL = mdblBFSecT2UEL
        End Get
        Set(ByVal value As Double)
            mdblBFSecT2UEL = value
        End Set
    End Property
     '20/05/2014 - CCF11660 - End of Added
    
End Class
