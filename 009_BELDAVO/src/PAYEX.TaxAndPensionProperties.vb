' Exposes a payroll record's stored tax, pension and banded-earnings figures as public properties
' of PAYEX. Each getter returns its private backing field and each setter writes that field
' unchanged, with no checks or recalculation. Money values are Decimal, and their get and set
' sides carry MarshalAs(UnmanagedType.Currency), so a COM caller sees them as fixed-point
' Currency; banded earnings and rates are Double, and counts or codes are Short. Indexed
' properties pass the index straight into the class's backing arrays. Setting one property never
' changes another, so the code that sets them must keep totals, brought-forward and
' carried-forward values and limits in step.
Imports System.Runtime.InteropServices

Partial Public Class PAYEX

    ''' <summary>
    ''' Currency is the OLE fixed-point type that holds four decimal places as a 64-bit integer
    ''' scaled by 10,000, so 12.5 crosses the COM boundary as 125000. A Decimal outside its range of
    ''' roughly plus or minus 922 trillion cannot be marshalled.
    ''' </summary>
    Public Property EePens4() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ' In VB, assigning to the property's own name sets the getter's return value, so the
            ' getter hands back the field exactly as last stored.
            EePens4 = mdecEePens4
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            ' Negative, zero and fractional values are all stored as given. No other field in this
            ' class moves when this one changes.
            mdecEePens4 = Value
        End Set
    End Property

    ''' <summary>
    ''' ErPens1 to ErPens3 each have their own backing field. A value written to one slot is not
    ''' mirrored into the others or into the EePens fields.
    ''' </summary>
    Public Property ErPens1() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ErPens1 = mdecErPens1
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecErPens1 = Value
        End Set
    End Property

    Public Property ErPens2() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ErPens2 = mdecErPens2
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecErPens2 = Value
        End Set
    End Property

    Public Property ErPens3() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ErPens3 = mdecErPens3
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecErPens3 = Value
        End Set
    End Property

    ''' <summary>
    ''' The four Ded properties cover each pairing of Tax or NoTax with NIC or NoNIC. They are
    ''' stored independently, so an amount must be put in exactly one of them or it will be counted
    ''' in more than one pairing.
    ''' </summary>
    Public Property DedTaxNIC() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            DedTaxNIC = mdecDedTaxNIC
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecDedTaxNIC = Value
        End Set
    End Property

    Public Property DedTaxNoNIC() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            DedTaxNoNIC = mdecDedTaxNoNIC
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecDedTaxNoNIC = Value
        End Set
    End Property

    Public Property DedNoTaxNIC() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            DedNoTaxNIC = mdecDedNoTaxNIC
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecDedNoTaxNIC = Value
        End Set
    End Property

    Public Property DedNoTaxNoNIC() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            DedNoTaxNoNIC = mdecDedNoTaxNoNIC
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecDedNoTaxNoNIC = Value
        End Set
    End Property

    ''' <summary>
    ''' BFPayTD, BFTaxPaid and BFKTax have CF counterparts further down (CFPayTD, CFTaxPaid,
    ''' CFKTax). Nothing here copies a CF value into its BF partner, so rolling one period into the
    ''' next is up to the caller.
    ''' </summary>
    Public Property BFPayTD() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            BFPayTD = mdecBFPayTD
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecBFPayTD = Value
        End Set
    End Property

    Public Property BFTaxPaid() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            BFTaxPaid = mdecBFTaxPaid
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecBFTaxPaid = Value
        End Set
    End Property

    Public Property BFTaxDue() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            BFTaxDue = mdecBFTaxDue
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecBFTaxDue = Value
        End Set
    End Property

    Public Property BFKTax() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            BFKTax = mdecBFKTax
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecBFKTax = Value
        End Set
    End Property

    ''' <summary>
    ''' This is a Short, not a Boolean, so it can hold any value from -32,768 to 32,767, not just 0
    ''' and 1. Converting a wider number outside that range into it raises OverflowException under
    ''' VB's default checked conversions.
    ''' </summary>
    Public Property ZeroRebate() As Short
        Get
            ZeroRebate = mshoZeroRebate
        End Get
        Set(ByVal Value As Short)
            mshoZeroRebate = Value
        End Set
    End Property

    ''' <summary>
    ''' Held as Double, unlike the Decimal money fields. Mixing the two in arithmetic needs an
    ''' explicit conversion, and the Double side carries binary rounding error.
    ''' </summary>
    Public Property PayonOtherNICodeForDirector() As Double
        Get
            PayonOtherNICodeForDirector = mdblPayonOtherNICodeForDirector
        End Get
        Set(ByVal Value As Double)
            mdblPayonOtherNICodeForDirector = Value
        End Set
    End Property

    ''' <summary>
    ''' The YTD figure is kept separately from the per-period PayonOtherNICodeForDirector. Setting
    ''' one does not add to or reset the other.
    ''' </summary>
    Public Property PayonOtherNICodeForDirectorYTD() As Double
        Get
            PayonOtherNICodeForDirectorYTD = mdblPayonOtherNICodeForDirectorYTD
        End Get
        Set(ByVal Value As Double)
            mdblPayonOtherNICodeForDirectorYTD = Value
        End Set
    End Property

    ''' <summary>
    ''' The two director flags are independent Booleans. Setting DirectorWithMoreThan2NICodes does
    ''' not set or clear SecondDirectorNICode, so both can be True at once.
    ''' </summary>
    Public Property SecondDirectorNICode() As Boolean
        Get
            SecondDirectorNICode = mblnSecondDirectorNICode
        End Get
        Set(ByVal Value As Boolean)
            mblnSecondDirectorNICode = Value
        End Set
    End Property

    Public Property DirectorWithMoreThan2NICodes() As Boolean
        Get
            DirectorWithMoreThan2NICodes = mblnDirectorWithMoreThan2NICodes
        End Get
        Set(ByVal Value As Boolean)
            mblnDirectorWithMoreThan2NICodes = Value
        End Set
    End Property

    ''' <summary>
    ''' The BF...Earn band amounts are Double, so values such as 0.1 + 0.2 come out as
    ''' 0.30000000000000004. Round before comparing them with Decimal totals or with each other.
    ''' </summary>
    Public Property BFUP2LELEarn() As Double
        Get
            BFUP2LELEarn = mdblBFUP2LELEarn
        End Get
        Set(ByVal Value As Double)
            mdblBFUP2LELEarn = Value
        End Set
    End Property

    Public Property BFLEL2ETEarn() As Double
        Get
            BFLEL2ETEarn = mdblBFLEL2ETEarn
        End Get
        Set(ByVal Value As Double)
            mdblBFLEL2ETEarn = Value
        End Set
    End Property

    Public Property BFET2UELEarn() As Double
        Get
            BFET2UELEarn = mdblBFET2UELEarn
        End Get
        Set(ByVal Value As Double)
            mdblBFET2UELEarn = Value
        End Set
    End Property

    ''' <summary>
    ''' BFET2UAPEarn and BFET2UELEarn are separate fields, as are BFUAP2UELEarn and BFAboveUEL.
    ''' Filling one split leaves any other split as it was, so the caller decides which set is
    ''' current.
    ''' </summary>
    Public Property BFET2UAPEarn() As Double
        Get
            BFET2UAPEarn = mdblBFET2UAPEarn
        End Get
        Set(ByVal Value As Double)
            mdblBFET2UAPEarn = Value
        End Set
    End Property

    Public Property BFUAP2UELEarn() As Double
        Get
            BFUAP2UELEarn = mdblBFUAP2UELEarn
        End Get
        Set(ByVal Value As Double)
            mdblBFUAP2UELEarn = Value
        End Set
    End Property

    Public Property BFAboveUEL() As Double
        Get
            BFAboveUEL = mdblBFAboveUEL
        End Get
        Set(ByVal Value As Double)
            mdblBFAboveUEL = Value
        End Set
    End Property

    ''' <summary>
    ''' Both BFLEL2SecTEarn and BFLEL2PriTEarn exist, just as BFSecT2PriTEarn and BFPriT2SecTEarn
    ''' both exist further on. Each is plain storage, and writing one order does not zero the other.
    ''' </summary>
    Public Property BFLEL2SecTEarn() As Double
        Get
            BFLEL2SecTEarn = mdblBFLEL2SecTEarn
        End Get
        Set(ByVal Value As Double)
            mdblBFLEL2SecTEarn = Value
        End Set
    End Property

    Public Property BFSecT2PriTEarn() As Double
        Get
            BFSecT2PriTEarn = mdblBFSecT2PriTEarn
        End Get
        Set(ByVal Value As Double)
            mdblBFSecT2PriTEarn = Value
        End Set
    End Property

    Public Property BFPriT2UAPEarn() As Double
        Get
            BFPriT2UAPEarn = mdblBFPriT2UAPEarn
        End Get
        Set(ByVal Value As Double)
            mdblBFPriT2UAPEarn = Value
        End Set
    End Property

    Public Property BFLEL2PriTEarn() As Double
        Get
            BFLEL2PriTEarn = mdblBFLEL2PriTEarn
        End Get
        Set(ByVal Value As Double)
            mdblBFLEL2PriTEarn = Value
        End Set
    End Property

    Public Property BFPriT2SecTEarn() As Double
        Get
            BFPriT2SecTEarn = mdblBFPriT2SecTEarn
        End Get
        Set(ByVal Value As Double)
            mdblBFPriT2SecTEarn = Value
        End Set
    End Property

    ''' <summary>
    ''' BFSecT2UAPEarn and BFSecT2UELEarn, next, are stored side by side without any cross-check.
    ''' </summary>
    Public Property BFSecT2UAPEarn() As Double
        Get
            BFSecT2UAPEarn = mdblBFSecT2UAPEarn
        End Get
        Set(ByVal Value As Double)
            mdblBFSecT2UAPEarn = Value
        End Set
    End Property


    Public Property BFSecT2UELEarn() As Double
        Get
            BFSecT2UELEarn = mdblBFSecT2UELEarn
        End Get
        Set(ByVal Value As Double)
            mdblBFSecT2UELEarn = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the CF partner of BFPayTD. It is written only through this setter, with no
    ''' arithmetic from BFPayTD or from FreePayTD, AddPayTD or TaxPayTD.
    ''' </summary>
    Public Property CFPayTD() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            CFPayTD = mdecCFPayTD
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecCFPayTD = Value
        End Set
    End Property

    ''' <summary>
    ''' FreePayTD and AddPayTD are independent Decimals. Neither setter adjusts TaxPayTD, so a
    ''' to-date taxable figure that depends on them must be recomputed and stored by the caller.
    ''' </summary>
    Public Property FreePayTD() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            FreePayTD = mdecFreePayTD
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecFreePayTD = Value
        End Set
    End Property

    Public Property AddPayTD() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            AddPayTD = mdecAddPayTD
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecAddPayTD = Value
        End Set
    End Property

    Public Property TaxPayTD() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            TaxPayTD = mdecTaxPayTD
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecTaxPayTD = Value
        End Set
    End Property

    ''' <summary>
    ''' TaxDueTD and TaxPayTD share only the naming; this accessor never derives one from the other.
    ''' </summary>
    Public Property TaxDueTD() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            TaxDueTD = mdecTaxDueTD
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecTaxDueTD = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter does not compare KTaxDue with KRegLimit or cap it. Both accept any Decimal,
    ''' including values far above the limit or below zero.
    ''' </summary>
    Public Property KTaxDue() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            KTaxDue = mdecKTaxDue
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecKTaxDue = Value
        End Set
    End Property

    Public Property KRegLimit() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            KRegLimit = mdecKRegLimit
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecKRegLimit = Value
        End Set
    End Property

    ''' <summary>
    ''' TaxTP, SRITTaxTP and RestOfUKTaxTP are three parallel per-period figures with matching TD,
    ''' split and rate members. None is summed into another here.
    ''' </summary>
    Public Property TaxTP() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            TaxTP = mdecTaxTP
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecTaxTP = Value
        End Set
    End Property


    Public Property SRITTaxTP() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SRITTaxTP = mdecSRITTaxTP
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSRITTaxTP = Value
        End Set
    End Property

    Public Property SRITTaxTD() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SRITTaxTD = mdecSRITTaxTD
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSRITTaxTD = Value
        End Set
    End Property

    Public Property RestOfUKTaxTP() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            RestOfUKTaxTP = mdecRestOfUKTaxTP
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecRestOfUKTaxTP = Value
        End Set
    End Property

    Public Property RestOfUKTaxTD() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            RestOfUKTaxTD = mdecRestOfUKTaxTD
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecRestOfUKTaxTD = Value
        End Set
    End Property

    ''' <summary>
    ''' CFKTax takes any value and is not derived from BFKTax or KTaxDue.
    ''' </summary>
    Public Property CFKTax() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            CFKTax = mdecCFKTax
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecCFKTax = Value
        End Set
    End Property

    Public Property CFTaxPaid() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            CFTaxPaid = mdecCFTaxPaid
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecCFTaxPaid = Value
        End Set
    End Property

    ''' <summary>
    ''' RebateHeld is stored as given. ZeroRebate and RebLimit, stored elsewhere in this file, do
    ''' not constrain it in these accessors.
    ''' </summary>
    Public Property RebateHeld() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            RebateHeld = mdecRebateHeld
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecRebateHeld = Value
        End Set
    End Property


    ''' <summary>
    ''' The index goes straight into mdecTaxSplit, so an index outside the array's bounds raises
    ''' IndexOutOfRangeException. Only the setter's Value carries the Currency attribute; the
    ''' getter's return type has none, so the read side uses default Decimal marshalling.
    ''' </summary>
    Public Property TaxSplit(ByVal intIndex As Integer) As Decimal
        Get
            TaxSplit = mdecTaxSplit(intIndex)
        End Get

        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecTaxSplit(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' SRITTaxSplit indexes its own array, so index 2 here and index 2 in TaxSplit or
    ''' RestOfUKTaxSplit are separate stores with no cross-sum.
    ''' </summary>
    Public Property SRITTaxSplit(ByVal intIndex As Integer) As Decimal
        Get
            SRITTaxSplit = mdecSRITTaxSplit(intIndex)
        End Get

        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSRITTaxSplit(intIndex) = Value
        End Set
    End Property

    Public Property RestOfUKTaxSplit(ByVal intIndex As Integer) As Decimal
        Get
            RestOfUKTaxSplit = mdecRestOfUKTaxSplit(intIndex)
        End Get

        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecRestOfUKTaxSplit(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' The code string is kept exactly as assigned; Nothing or an empty string is accepted and no
    ''' parsing or trimming happens here.
    ''' </summary>
    Public Property EmergencyTaxCode() As String
        Get
            EmergencyTaxCode = mstrEmergencyTaxCode
        End Get
        Set(ByVal Value As String)
            mstrEmergencyTaxCode = Value
        End Set
    End Property

    ''' <summary>
    ''' TaxBand and STaxBand, just below, read and write separate Integer arrays, so the same index
    ''' may hold different values in each.
    ''' </summary>
    Public Property TaxBand(ByVal intIndex As Integer) As Integer
        Get
            TaxBand = mintTaxBand(intIndex)
        End Get

        Set(ByVal Value As Integer)
            mintTaxBand(intIndex) = Value
        End Set
    End Property


    Public Property STaxBand(ByVal intIndex As Integer) As Integer
        Get
            STaxBand = mintSTaxBand(intIndex)
        End Get

        Set(ByVal Value As Integer)
            mintSTaxBand(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' TaxRate writes into mdblTaxRate, the same array the read-only taxrates property reads. After
    ''' TaxRate(3) = 40, taxrates(any type, 3) also returns 40.
    ''' </summary>
    Public Property TaxRate(ByVal intIndex As Integer) As Double
        Get
            TaxRate = mdblTaxRate(intIndex)
        End Get

        Set(ByVal Value As Double)
            mdblTaxRate(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' The year's rate for a band as Tax() left it, as a percentage. qbasicrate reads the main table,
    ''' the one TaxRate exposes, so band 1 (Gpointer) gives the basic rate.
    ''' </summary>
    Public ReadOnly Property taxrates(ByVal vintRateType As qtRateType, ByVal vintBand As Integer) As Double
        Get
            taxrates = mdblTaxRate(vintBand)
        End Get
    End Property

    ''' <summary>
    ''' STaxRate, SRITRate and RestOfUKRate each index their own Double array. Writing TaxRate(i)
    ''' leaves their entry i untouched.
    ''' </summary>
    Public Property STaxRate(ByVal intIndex As Integer) As Double
        Get
            STaxRate = mdblSTaxRate(intIndex)
        End Get

        Set(ByVal Value As Double)
            mdblSTaxRate(intIndex) = Value
        End Set
    End Property

    Public Property SRITRate(ByVal intIndex As Integer) As Double
        Get
            SRITRate = mdblSRITRate(intIndex)
        End Get

        Set(ByVal Value As Double)
            mdblSRITRate(intIndex) = Value
        End Set
    End Property

    Public Property RestOfUKRate(ByVal intIndex As Integer) As Double
        Get
            RestOfUKRate = mdblRestOfUKRate(intIndex)
        End Get

        Set(ByVal Value As Double)
            mdblRestOfUKRate(intIndex) = Value
        End Set
    End Property


    ''' <summary>
    ''' Gpointer is a Short. Used as an index it widens to Integer without loss, but nothing here
    ''' checks it against the bounds of the rate or band arrays.
    ''' </summary>
    Public Property Gpointer() As Short
        Get
            Gpointer = mshoGpointer
        End Get
        Set(ByVal Value As Short)
            mshoGpointer = Value
        End Set
    End Property

    ''' <summary>
    ''' MaxRate is stored on its own. It is not derived from the TaxRate entries or checked against
    ''' them.
    ''' </summary>
    Public Property MaxRate() As Double
        Get
            MaxRate = mdblMaxRate
        End Get
        Set(ByVal Value As Double)
            mdblMaxRate = Value
        End Set
    End Property

    ''' <summary>
    ''' RebLimit is a Short, so limits above 32,767 cannot be held; a wider value converted into it
    ''' outside the Short range raises OverflowException.
    ''' </summary>
    Public Property RebLimit() As Short
        Get
            RebLimit = mshoRebLimit
        End Get
        Set(ByVal Value As Short)
            mshoRebLimit = Value
        End Set
    End Property

    ''' <summary>
    ''' SCRate and SCIRate are independent Doubles, and neither feeds any other property in this
    ''' file.
    ''' </summary>
    Public Property SCRate() As Double
        Get
            SCRate = mdblSCRate
        End Get
        Set(ByVal Value As Double)
            mdblSCRate = Value
        End Set
    End Property

    Public Property SCIRate() As Double
        Get
            SCIRate = mdblSCIRate
        End Get
        Set(ByVal Value As Double)
            mdblSCIRate = Value
        End Set
    End Property

    ''' <summary>
    ''' PensPay, PensPay2 and PensPay3 each have their own backing field. None is totalled or
    ''' checked against gross pay here.
    ''' </summary>
    Public Property PensPay() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            PensPay = mdecPensPay
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecPensPay = Value
        End Set
    End Property

    Public Property PensPay2() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            PensPay2 = mdecPensPay2
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecPensPay2 = Value
        End Set
    End Property

    Public Property PensPay3() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            PensPay3 = mdecPensPay3
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecPensPay3 = Value
        End Set
    End Property


    ''' <summary>
    ''' PensWks is a Short count, stored without any range check.
    ''' </summary>
    Public Property PensWks() As Short
        Get
            PensWks = mshoPensWks
        End Get
        Set(ByVal Value As Short)
            mshoPensWks = Value
        End Set
    End Property

    ''' <summary>
    ''' The scheme name is plain text and may be Nothing. Nothing here ties it to Pens1EeCont or
    ''' Pens1ErCont, so a blank scheme can sit beside non-zero contributions.
    ''' </summary>
    Public Property Pens1Scheme() As String
        Get
            Pens1Scheme = mstrPens1Scheme
        End Get
        Set(ByVal Value As String)
            mstrPens1Scheme = Value
        End Set
    End Property

    ''' <summary>
    ''' The Cont values are Decimal amounts, but the matching Perc properties are Short. A rate of
    ''' 5.5 converted into Short with CShort uses banker's rounding and becomes 6, and 4.5 becomes
    ''' 4.
    ''' </summary>
    Public Property Pens1EeCont() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Pens1EeCont = mdecPens1EeCont
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecPens1EeCont = Value
        End Set
    End Property

    Public Property Pens1EePerc() As Short
        Get
            Pens1EePerc = mshoPens1EePerc
        End Get
        Set(ByVal Value As Short)
            mshoPens1EePerc = Value
        End Set
    End Property

    Public Property Pens1ErCont() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Pens1ErCont = mdecPens1ErCont
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecPens1ErCont = Value
        End Set
    End Property

    Public Property Pens1ErPerc() As Short
        Get
            Pens1ErPerc = mshoPens1ErPerc
        End Get
        Set(ByVal Value As Short)
            mshoPens1ErPerc = Value
        End Set
    End Property

    ''' <summary>
    ''' Pens1EeLimits, Pens1ErLimits and Pens1ErPays are Shorts, not Booleans, so any whole number
    ''' from -32,768 to 32,767 is kept as given.
    ''' </summary>
    Public Property Pens1EeLimits() As Short
        Get
            Pens1EeLimits = mshoPens1EeLimits
        End Get
        Set(ByVal Value As Short)
            mshoPens1EeLimits = Value
        End Set
    End Property

    Public Property Pens1ErLimits() As Short
        Get
            Pens1ErLimits = mshoPens1ErLimits
        End Get
        Set(ByVal Value As Short)
            mshoPens1ErLimits = Value
        End Set
    End Property

    Public Property Pens1ErPays() As Short
        Get
            Pens1ErPays = mshoPens1ErPays
        End Get
        Set(ByVal Value As Short)
            mshoPens1ErPays = Value
        End Set
    End Property


    ''' <summary>
    ''' Scheme 2 repeats scheme 1's storage pattern with its own fields. Values set for scheme 1 are
    ''' not inherited.
    ''' </summary>
    Public Property Pens2Scheme() As String
        Get
            Pens2Scheme = mstrPens2Scheme
        End Get
        Set(ByVal Value As String)
            mstrPens2Scheme = Value
        End Set
    End Property

    Public Property Pens2EeCont() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Pens2EeCont = mdecPens2EeCont
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecPens2EeCont = Value
        End Set
    End Property

    Public Property Pens2EePerc() As Short
        Get
            Pens2EePerc = mshoPens2EePerc
        End Get
        Set(ByVal Value As Short)
            mshoPens2EePerc = Value
        End Set
    End Property

    Public Property Pens2ErCont() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Pens2ErCont = mdecPens2ErCont
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecPens2ErCont = Value
        End Set
    End Property

    Public Property Pens2ErPerc() As Short
        Get
            Pens2ErPerc = mshoPens2ErPerc
        End Get
        Set(ByVal Value As Short)
            mshoPens2ErPerc = Value
        End Set
    End Property

    ''' <summary>
    ''' Scheme 3's members are split around the two Pens4 properties, but each still uses its own
    ''' backing field.
    ''' </summary>
    Public Property Pens3Scheme() As String
        Get
            Pens3Scheme = mstrPens3Scheme
        End Get
        Set(ByVal Value As String)
            mstrPens3Scheme = Value
        End Set
    End Property

    Public Property Pens3EeCont() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Pens3EeCont = mdecPens3EeCont
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecPens3EeCont = Value
        End Set
    End Property

    ''' <summary>
    ''' Pens4EeCont is separate storage from EePens4 at the top of this file; setting one leaves the
    ''' other unchanged.
    ''' </summary>
    Public Property Pens4EeCont() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Pens4EeCont = mdecPens4EeCont
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecPens4EeCont = Value
        End Set
    End Property

    Public Property Pens4EePerc() As Short
        Get
            Pens4EePerc = mshoPens4EePerc
        End Get
        Set(ByVal Value As Short)
            mshoPens4EePerc = Value
        End Set
    End Property


    ''' <summary>
    ''' Pens3EePerc, like the other Perc fields, is a whole-number Short.
    ''' </summary>
    Public Property Pens3EePerc() As Short
        Get
            Pens3EePerc = mshoPens3EePerc
        End Get
        Set(ByVal Value As Short)
            mshoPens3EePerc = Value
        End Set
    End Property

    Public Property Pens3ErCont() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Pens3ErCont = mdecPens3ErCont
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecPens3ErCont = Value
        End Set
    End Property

    Public Property Pens3ErPerc() As Short
        Get
            Pens3ErPerc = mshoPens3ErPerc
        End Get
        Set(ByVal Value As Short)
            mshoPens3ErPerc = Value
        End Set
    End Property


    ''' <summary>
    ''' The 1 suffix pairs these flags with scheme 1. Ee and Er flags are stored separately, so each
    ''' side can differ.
    ''' </summary>
    Public Property EeGrossLessBasicRateTax1() As Boolean
        Get
            EeGrossLessBasicRateTax1 = mblnEeGrossLessBasicRateTax1
        End Get
        Set(ByVal Value As Boolean)
            mblnEeGrossLessBasicRateTax1 = Value
        End Set
    End Property

    Public Property ErGrossLessBasicRateTax1() As Boolean
        Get
            ErGrossLessBasicRateTax1 = mblnErGrossLessBasicRateTax1
        End Get
        Set(ByVal Value As Boolean)
            mblnErGrossLessBasicRateTax1 = Value
        End Set
    End Property

    ''' <summary>
    ''' The LELandUAP1 flags and the LELandUEL1 flags below are independent Booleans. Nothing here
    ''' stops both the UAP and UEL flags being True for the same side.
    ''' </summary>
    Public Property EeCalcBetweenLELandUAP1() As Boolean
        Get
            EeCalcBetweenLELandUAP1 = mblnEeCalcBetweenLELandUAP1
        End Get
        Set(ByVal Value As Boolean)
            mblnEeCalcBetweenLELandUAP1 = Value
        End Set
    End Property

    Public Property ErCalcBetweenLELandUAP1() As Boolean
        Get
            ErCalcBetweenLELandUAP1 = mblnErCalcBetweenLELandUAP1
        End Get
        Set(ByVal Value As Boolean)
            mblnErCalcBetweenLELandUAP1 = Value
        End Set
    End Property


    Public Property EeCalcBetweenLELandUEL1() As Boolean
        Get
            EeCalcBetweenLELandUEL1 = mblnEeCalcBetweenLELandUEL1
        End Get
        Set(ByVal Value As Boolean)
            mblnEeCalcBetweenLELandUEL1 = Value
        End Set
    End Property

    Public Property ErCalcBetweenLELandUEL1() As Boolean
        Get
            ErCalcBetweenLELandUEL1 = mblnErCalcBetweenLELandUEL1
        End Get
        Set(ByVal Value As Boolean)
            mblnErCalcBetweenLELandUEL1 = Value
        End Set
    End Property


    ''' <summary>
    ''' This is the scheme 2 counterpart of EeGrossLessBasicRateTax1, with its own backing field.
    ''' </summary>
    Public Property EeGrossLessBasicRateTax2() As Boolean
        Get
            EeGrossLessBasicRateTax2 = mblnEeGrossLessBasicRateTax2
        End Get
        Set(ByVal Value As Boolean)
            mblnEeGrossLessBasicRateTax2 = Value
        End Set
    End Property

End Class
