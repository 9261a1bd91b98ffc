' Exposes payroll calculation state on PAYEX as public read/write properties: National Insurance
' flags, earnings slices and totals, pension pay amounts, rebates, band and rate tables, and SSP
' parameters. Each accessor reads or writes exactly one private backing field, with no validation,
' conversion or side effects, so a value always reads back exactly as last written. Because every
' property stands alone, related values such as a total and its parts, or a rebate and its
' before-adjustment figure, stay consistent only through the code that assigns them. Money amounts
' are Decimal marshaled as OLE Automation Currency, while pension pay and NI rates are Double, and
' the band and rate tables are reached through indexed properties over arrays.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Partial Public Class PAYEX

    ''' <summary>
    ''' The Boolean flags come in parallel sets that differ only by a numeric suffix. Each suffix
    ''' has its own backing field, so setting ErGrossLessBasicRateTax2 leaves the suffix 3 flag
    ''' unchanged, and the reverse is also true.
    ''' </summary>
    Public Property ErGrossLessBasicRateTax2() As Boolean
        Get
            Return mblnErGrossLessBasicRateTax2
        End Get
        Set(ByVal Value As Boolean)
            mblnErGrossLessBasicRateTax2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Employee (Ee) and employer (Er) flags are stored as separate fields even where their names
    ''' match, so both must be set when both sides should change.
    ''' </summary>
    Public Property EeCalcBetweenLELandUAP2() As Boolean
        Get
            Return mblnEeCalcBetweenLELandUAP2
        End Get
        Set(ByVal Value As Boolean)
            mblnEeCalcBetweenLELandUAP2 = Value
        End Set
    End Property

    Public Property ErCalcBetweenLELandUAP2() As Boolean
        Get
            Return mblnErCalcBetweenLELandUAP2
        End Get
        Set(ByVal Value As Boolean)
            mblnErCalcBetweenLELandUAP2 = Value
        End Set
    End Property

    Public Property EeCalcBetweenLELandUEL2() As Boolean
        Get
            Return mblnEeCalcBetweenLELandUEL2
        End Get
        Set(ByVal Value As Boolean)
            mblnEeCalcBetweenLELandUEL2 = Value
        End Set
    End Property

    Public Property ErCalcBetweenLELandUEL2() As Boolean
        Get
            Return mblnErCalcBetweenLELandUEL2
        End Get
        Set(ByVal Value As Boolean)
            mblnErCalcBetweenLELandUEL2 = Value
        End Set
    End Property

    ''' <summary>
    ''' EECalcAELowerAndUpper3 and ERCalcAELowerAndUpper3 have a suffix 3 form only in this class.
    ''' Their capitalisation differs from the Ee/Er style of the neighbouring flags, so watch the
    ''' spelling when searching for callers.
    ''' </summary>
    Public Property EECalcAELowerAndUpper3() As Boolean
        Get
            Return mblnEECalcAELowerAndUpper3
        End Get
        Set(ByVal Value As Boolean)
            mblnEECalcAELowerAndUpper3 = Value
        End Set
    End Property

    Public Property ERCalcAELowerAndUpper3() As Boolean
        Get
            Return mblnERCalcAELowerAndUpper3
        End Get
        Set(ByVal Value As Boolean)
            mblnERCalcAELowerAndUpper3 = Value
        End Set
    End Property

#Region "Class Variables/Properties"


    ''' <summary>
    ''' The region marker only groups the code and does not affect behaviour. The properties above
    ''' it behave exactly like those inside it.
    ''' </summary>
    Public Property EeGrossLessBasicRateTax3() As Boolean
        Get
            Return mblnEeGrossLessBasicRateTax3
        End Get
        Set(ByVal Value As Boolean)
            mblnEeGrossLessBasicRateTax3 = Value
        End Set
    End Property

    Public Property ErGrossLessBasicRateTax3() As Boolean
        Get
            Return mblnErGrossLessBasicRateTax3
        End Get
        Set(ByVal Value As Boolean)
            mblnErGrossLessBasicRateTax3 = Value
        End Set
    End Property

    Public Property EeCalcBetweenLELandUAP3() As Boolean
        Get
            Return mblnEeCalcBetweenLELandUAP3
        End Get
        Set(ByVal Value As Boolean)
            mblnEeCalcBetweenLELandUAP3 = Value
        End Set
    End Property

    Public Property ErCalcBetweenLELandUAP3() As Boolean
        Get
            Return mblnErCalcBetweenLELandUAP3
        End Get
        Set(ByVal Value As Boolean)
            mblnErCalcBetweenLELandUAP3 = Value
        End Set
    End Property

    Public Property EeCalcBetweenLELandUEL3() As Boolean
        Get
            Return mblnEeCalcBetweenLELandUEL3
        End Get
        Set(ByVal Value As Boolean)
            mblnEeCalcBetweenLELandUEL3 = Value
        End Set
    End Property

    Public Property ErCalcBetweenLELandUEL3() As Boolean
        Get
            Return mblnErCalcBetweenLELandUEL3
        End Get
        Set(ByVal Value As Boolean)
            mblnErCalcBetweenLELandUEL3 = Value
        End Set
    End Property

    ''' <summary>
    ''' The AboveLEL flags cover suffixes 1 to 3 for both Ee and Er. The BetweenLELand flags shown
    ''' here start at suffix 2, so a caller looping over suffixes must not assume every set has a 1.
    ''' </summary>
    Public Property EeCalcAboveLEL1() As Boolean
        Get
            Return mblnEeCalcAboveLEL1
        End Get
        Set(ByVal Value As Boolean)
            mblnEeCalcAboveLEL1 = Value
        End Set
    End Property

    Public Property ErCalcAboveLEL1() As Boolean
        Get
            Return mblnErCalcAboveLEL1
        End Get
        Set(ByVal Value As Boolean)
            mblnErCalcAboveLEL1 = Value
        End Set
    End Property

    Public Property EeCalcAboveLEL2() As Boolean
        Get
            Return mblnEeCalcAboveLEL2
        End Get
        Set(ByVal Value As Boolean)
            mblnEeCalcAboveLEL2 = Value
        End Set
    End Property

    Public Property ErCalcAboveLEL2() As Boolean
        Get
            Return mblnErCalcAboveLEL2
        End Get
        Set(ByVal Value As Boolean)
            mblnErCalcAboveLEL2 = Value
        End Set
    End Property

    Public Property EeCalcAboveLEL3() As Boolean
        Get
            Return mblnEeCalcAboveLEL3
        End Get
        Set(ByVal Value As Boolean)
            mblnEeCalcAboveLEL3 = Value
        End Set
    End Property

    Public Property ErCalcAboveLEL3() As Boolean
        Get
            Return mblnErCalcAboveLEL3
        End Get
        Set(ByVal Value As Boolean)
            mblnErCalcAboveLEL3 = Value
        End Set
    End Property

    ''' <summary>
    ''' Pension pay amounts are Double and have no Currency marshaling, unlike the Decimal money
    ''' properties below. Values can therefore carry binary rounding, for example 0.1 + 0.2 stored
    ''' as 0.30000000000000004, and reach COM clients as plain doubles.
    ''' </summary>
    Public Property EePensPay1() As Double
        Get
            Return mdblEePensPay1
        End Get
        Set(ByVal Value As Double)
            mdblEePensPay1 = Value
        End Set
    End Property

    Public Property ErPensPay1() As Double
        Get
            Return mdblErPensPay1
        End Get
        Set(ByVal Value As Double)
            mdblErPensPay1 = Value
        End Set
    End Property

    Public Property EePensPay2() As Double
        Get
            Return mdblEePensPay2
        End Get
        Set(ByVal Value As Double)
            mdblEePensPay2 = Value
        End Set
    End Property

    Public Property ErPensPay2() As Double
        Get
            Return mdblErPensPay2
        End Get
        Set(ByVal Value As Double)
            mdblErPensPay2 = Value
        End Set
    End Property

    Public Property EePensPay3() As Double
        Get
            Return mdblEePensPay3
        End Get
        Set(ByVal Value As Double)
            mdblEePensPay3 = Value
        End Set
    End Property

    Public Property ErPensPay3() As Double
        Get
            Return mdblErPensPay3
        End Get
        Set(ByVal Value As Double)
            mdblErPensPay3 = Value
        End Set
    End Property

    ''' <summary>
    ''' EePensPay4 has no Er counterpart in this class, so the Ee and Er pension pay sets have
    ''' different lengths: four against three.
    ''' </summary>
    Public Property EePensPay4() As Double
        Get
            Return mdblEePensPay4
        End Get
        Set(ByVal Value As Double)
            mdblEePensPay4 = Value
        End Set
    End Property

    ''' <summary>
    ''' The property is typed as qgPensionCalculationOperation, and the getter returns the stored
    ''' field unchanged. Under Option Strict Off, assignments from other numeric types are converted
    ''' implicitly at run time rather than rejected at compile time.
    ''' </summary>
    Public Property NetPayArrangementPens3() As qgPensionCalculationOperation
        Get
            Return mlngenmNetPayArrangementPens3
        End Get
        Set(ByVal Value As qgPensionCalculationOperation)
            mlngenmNetPayArrangementPens3 = Value
        End Set
    End Property

    ''' <summary>
    ''' CompanySchemeType is a plain Integer with no range check, so any Integer value is stored as
    ''' given.
    ''' </summary>
    Public Property CompanySchemeType() As Integer
        Get
            Return mintCompanySchemeType
        End Get
        Set(ByVal Value As Integer)
            mintCompanySchemeType = Value
        End Set
    End Property

    ''' <summary>
    ''' MarshalAs(UnmanagedType.Currency) matters only when the value crosses an interop boundary,
    ''' where it becomes an 8-byte integer scaled by 10,000. That format keeps four decimal places
    ''' and a range of about plus or minus 922 trillion, so a Decimal such as 1.23456 cannot pass
    ''' through with all its digits. Inside .NET, the full Decimal precision is kept.
    ''' </summary>
    Public Property EeRebate() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecEeRebate
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecEeRebate = Value
        End Set
    End Property

    Public Property ErRebate() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecErRebate
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecErRebate = Value
        End Set
    End Property

    ''' <summary>
    ''' NICalc and NICode store whatever String reference is assigned, including Nothing, and return
    ''' it unchanged. Callers that compare with = benefit from VB treating Nothing and an empty
    ''' string as equal, but calls such as .Length on a Nothing value throw.
    ''' </summary>
    Public Property NICalc() As String
        Get
            Return mstrNICalc
        End Get
        Set(ByVal Value As String)
            mstrNICalc = Value
        End Set
    End Property

    Public Property NICode() As String
        Get
            Return mstrNICode
        End Get
        Set(ByVal Value As String)
            mstrNICode = Value
        End Set
    End Property

    ''' <summary>
    ''' The Short properties accept values from -32,768 to 32,767. Because Option Strict is Off,
    ''' assigning a wider type compiles, but a value out of range, such as 40000 held in an Integer,
    ''' raises an OverflowException at the moment of assignment.
    ''' </summary>
    Public Property NIContOut() As Short
        Get
            Return mshoNIContOut
        End Get
        Set(ByVal Value As Short)
            mshoNIContOut = Value
        End Set
    End Property

    Public Property APP() As Short
        Get
            Return mshoAPP
        End Get
        Set(ByVal Value As Short)
            mshoAPP = Value
        End Set
    End Property

    ''' <summary>
    ''' PayWks, Director and DirDate are Short like NIContOut and APP. Any meaning of particular
    ''' values is set by their users; the accessors accept any Short.
    ''' </summary>
    Public Property PayWks() As Short
        Get
            Return mshoPayWks
        End Get
        Set(ByVal Value As Short)
            mshoPayWks = Value
        End Set
    End Property

    Public Property Director() As Short
        Get
            Return mshoDirector
        End Get
        Set(ByVal Value As Short)
            mshoDirector = Value
        End Set
    End Property

    Public Property DirDate() As Short
        Get
            Return mshoDirDate
        End Get
        Set(ByVal Value As Short)
            mshoDirDate = Value
        End Set
    End Property

    ''' <summary>
    ''' The BF values are stored separately from the current-period NI properties further down.
    ''' Nothing here adds them together.
    ''' </summary>
    Public Property BFNIPayTD() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecBFNIPayTD
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecBFNIPayTD = Value
        End Set
    End Property

    Public Property BFNIEE() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecBFNIEE
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecBFNIEE = Value
        End Set
    End Property

    ''' <summary>
    ''' SLoanInd is a Short indicator, and SLoanDedn further down is a Currency amount. The two are
    ''' independent fields, and setting one never changes the other.
    ''' </summary>
    Public Property SLoanInd() As Short
        Get
            Return mshoSLoanInd
        End Get
        Set(ByVal Value As Short)
            mshoSLoanInd = Value
        End Set
    End Property

    ''' <summary>
    ''' The Earn properties from here through SecT2UELEarn hold amounts for separate earnings bands,
    ''' named by their lower and upper bounds. Each is its own field, so the accessors never check
    ''' that the bands add up to total pay or that they do not overlap.
    ''' </summary>
    Public Property UP2LELEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecUP2LELEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecUP2LELEarn = Value
        End Set
    End Property

    Public Property LEL2EeTEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecLEL2EeTEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecLEL2EeTEarn = Value
        End Set
    End Property

    Public Property EeT2ErTEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecEeT2ErTEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecEeT2ErTEarn = Value
        End Set
    End Property

    Public Property ErT2UELEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecErT2UELEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecErT2UELEarn = Value
        End Set
    End Property

    Public Property ET2UAPEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecET2UAPEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecET2UAPEarn = Value
        End Set
    End Property

    Public Property UAP2UELEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecUAP2UELEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecUAP2UELEarn = Value
        End Set
    End Property

    ''' <summary>
    ''' Two orderings of the same bounds both appear: LEL2SecTEarn with SecT2PriTEarn, and
    ''' LEL2PriTEarn with PriT2SecTEarn. These are distinct fields, so writing one ordering leaves
    ''' the other's values as they were.
    ''' </summary>
    Public Property LEL2SecTEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecLEL2SecTEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecLEL2SecTEarn = Value
        End Set
    End Property

    Public Property SecT2PriTEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecSecT2PriTEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSecT2PriTEarn = Value
        End Set
    End Property

    Public Property PriT2UAPEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecPriT2UAPEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecPriT2UAPEarn = Value
        End Set
    End Property

    Public Property LEL2PriTEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecLEL2PriTEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecLEL2PriTEarn = Value
        End Set
    End Property

    Public Property PriT2SecTEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecPriT2SecTEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecPriT2SecTEarn = Value
        End Set
    End Property

    Public Property SecT2UAPEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecSecT2UAPEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSecT2UAPEarn = Value
        End Set
    End Property

    Public Property SecT2UELEarn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecSecT2UELEarn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSecT2UELEarn = Value
        End Set
    End Property

    ''' <summary>
    ''' AboveUEL is a separate earnings amount and is not derived from the band properties above it.
    ''' </summary>
    Public Property AboveUEL() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecAboveUEL
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecAboveUEL = Value
        End Set
    End Property

    ''' <summary>
    ''' TotNI is stored as given, so TotNI equals NIEE plus NIER only if the assigning code makes it
    ''' so. For example, after NIEE = 10 and NIER = 12, TotNI still holds its old value until it is
    ''' set.
    ''' </summary>
    Public Property TotNI() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecTotNI
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecTotNI = Value
        End Set
    End Property

    ''' <summary>
    ''' NIEE, NIEENet and NIEEPaid are three independent employee amounts. Changing NIEE does not
    ''' recalculate the net or paid figures.
    ''' </summary>
    Public Property NIEE() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIEE
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIEE = Value
        End Set
    End Property

    Public Property NIEENet() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIEENet
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIEENet = Value
        End Set
    End Property

    Public Property NIEEPaid() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIEEPaid
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIEEPaid = Value
        End Set
    End Property

    ''' <summary>
    ''' NIER and NIERNet mirror the employee pair above. They are likewise independent, with no
    ''' recalculation between them.
    ''' </summary>
    Public Property NIER() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIER
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIER = Value
        End Set
    End Property

    Public Property NIERNet() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIERNet
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIERNet = Value
        End Set
    End Property

    ''' <summary>
    ''' The UEL split properties, NIERAboveUEL, NIEEUptoUEL and NIEEAboveUEL, are not kept equal to
    ''' NIEE or NIER. Any total over the parts has to be computed by the reader.
    ''' </summary>
    Public Property NIERAboveUEL() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIERAboveUEL
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIERAboveUEL = Value
        End Set
    End Property

    Public Property NIEEUptoUEL() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIEEUptoUEL
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIEEUptoUEL = Value
        End Set
    End Property

    Public Property NIEEAboveUEL() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIEEAboveUEL
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIEEAboveUEL = Value
        End Set
    End Property

    ''' <summary>
    ''' NIEeRebate and NIEeRebateBeforeAdjustment are separate fields, so the pre-adjustment figure
    ''' survives after the adjusted one is overwritten, and the reverse.
    ''' </summary>
    Public Property NIEeRebate() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIEeRebate
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIEeRebate = Value
        End Set
    End Property

    Public Property NIEeRebateBeforeAdjustment() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIEeRebateBeforeAdjustment
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIEeRebateBeforeAdjustment = Value
        End Set
    End Property

    ''' <summary>
    ''' The employer rebate pair works the same way as the employee pair: writing NIErRebate leaves
    ''' NIErRebateBeforeAdjustment untouched.
    ''' </summary>
    Public Property NIErRebate() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIErRebate
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIErRebate = Value
        End Set
    End Property

    Public Property NIErRebateBeforeAdjustment() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIErRebateBeforeAdjustment
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIErRebateBeforeAdjustment = Value
        End Set
    End Property

    ''' <summary>
    ''' The UAP split properties for Ee and Er, NIEEuptoUAP, NIEEUAPtoUEL, NIERuptoUAP and
    ''' NIERUAPtoUEL, are plain stored amounts with no link to the UEL split properties above.
    ''' </summary>
    Public Property NIEEuptoUAP() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIEEuptoUAP
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIEEuptoUAP = Value
        End Set
    End Property

    Public Property NIEEUAPtoUEL() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIEEUAPtoUEL
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIEEUAPtoUEL = Value
        End Set
    End Property

    Public Property NIERuptoUAP() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIERuptoUAP
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIERuptoUAP = Value
        End Set
    End Property

    Public Property NIERUAPtoUEL() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIERUAPtoUEL
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIERUAPtoUEL = Value
        End Set
    End Property

    ''' <summary>
    ''' NIEeRebatePaidToEr is stored independently of both NIEeRebate and NIErRebate.
    ''' </summary>
    Public Property NIEeRebatePaidToEr() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecNIEeRebatePaidToEr
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNIEeRebatePaidToEr = Value
        End Set
    End Property

    Public Property SLoanDedn() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecSLoanDedn
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSLoanDedn = Value
        End Set
    End Property

    ''' <summary>
    ''' TableM and TableW are Short values stored separately from the NICBand arrays. The getters do
    ''' not use them to select a band or index any array.
    ''' </summary>
    Public Property TableM() As Short
        Get
            Return mshoTableM
        End Get
        Set(ByVal Value As Short)
            mshoTableM = Value
        End Set
    End Property

    Public Property TableW() As Short
        Get
            Return mshoTableW
        End Get
        Set(ByVal Value As Short)
            mshoTableW = Value
        End Set
    End Property

    ''' <summary>
    ''' The index is passed straight to the array with no bounds check. An index outside the array's
    ''' bounds raises IndexOutOfRangeException on both get and set, and if the array is Nothing, the
    ''' access raises NullReferenceException.
    ''' </summary>
    Public Property NICBandM(ByVal intIndex As Integer) As Integer
        Get
            Return mintNICBandM(intIndex)
        End Get
        Set(ByVal Value As Integer)
            mintNICBandM(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' NICBandW indexes its own array separately from NICBandM, so the same intIndex can hold
    ''' different values in each.
    ''' </summary>
    Public Property NICBandW(ByVal intIndex As Integer) As Integer
        Get
            Return mintNICBandW(intIndex)
        End Get
        Set(ByVal Value As Integer)
          mintNICBandW(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' NICBandA is a third independent band array, read and written element by element like
    ''' NICBandM and NICBandW.
    ''' </summary>
    Public Property NICBandA(ByVal intIndex As Integer) As Integer
        Get
            Return mintNICBandA(intIndex)
        End Get
        Set(ByVal Value As Integer)
            mintNICBandA(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' NICRates indexes a two-dimensional array as (intIndex, intIndex2). Each index is
    ''' bounds-checked separately by the runtime, so either one out of range raises
    ''' IndexOutOfRangeException. Rates are Double rather than Currency.
    ''' </summary>
    Public Property NICRates(ByVal intIndex As Integer, ByVal intIndex2 As Integer) As Double
        Get
            Return mdblNICRates(intIndex, intIndex2)
        End Get
        Set(ByVal Value As Double)
          mdblNICRates(intIndex, intIndex2) = Value
        End Set
    End Property

    ''' <summary>
    ''' The SSP money settings are Currency-marshaled Decimals like the NI amounts, so the
    ''' four-decimal interop limit applies to them too.
    ''' </summary>
    Public Property SSPEarnThresh() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecSSPEarnThresh
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSSPEarnThresh = Value
        End Set
    End Property

    Public Property SSPWklyRate() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecSSPWklyRate
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSSPWklyRate = Value
        End Set
    End Property

    Public Property SSPReimburseThresh() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecSSPReimburseThresh
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSSPReimburseThresh = Value
        End Set
    End Property

    ''' <summary>
    ''' SSPReclaimRate is stored as a Currency Decimal, not a Double, so any fraction it holds
    ''' crosses interop with at most four decimal places; 0.12345, for instance, cannot keep its
    ''' fifth digit.
    ''' </summary>
    Public Property SSPReclaimRate() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecSSPReclaimRate
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSSPReclaimRate = Value
        End Set
    End Property

    ''' <summary>
    ''' The SSP day and week counts are plain Integers with no lower bound here, so zero or negative
    ''' values are stored as given.
    ''' </summary>
    Public Property SSPPIWLinkDays() As Integer
        Get
            Return mintSSPPIWLinkDays
        End Get
        Set(ByVal Value As Integer)
            mintSSPPIWLinkDays = Value
        End Set
    End Property

    Public Property SSPWaitingDays() As Integer
        Get
            Return mintSSPWaitingDays
        End Get
        Set(ByVal Value As Integer)
            mintSSPWaitingDays = Value
        End Set
    End Property

    Public Property SSPMaxWeeksSSPPayable() As Integer
        Get
            Return mintSSPMaxWeeksSSPPayable
        End Get
        Set(ByVal Value As Integer)
            mintSSPMaxWeeksSSPPayable = Value
        End Set
    End Property

    ''' <summary>
    ''' SSPWklyRateLastYear is a separate field from SSPWklyRate. Setting the current rate does not
    ''' roll the old value into this one.
    ''' </summary>
    Public Property SSPWklyRateLastYear() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            Return mdecSSPWklyRateLastYear
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSSPWklyRateLastYear = Value
        End Set
    End Property

    ''' <summary>
    ''' SSPMaxKITDays is an Integer limit, stored like the other SSP counts without any range check.
    ''' </summary>
    Public Property SSPMaxKITDays() As Integer
        Get
            Return mintSSPMaxKITDays
        End Get
        Set(ByVal Value As Integer)
            mintSSPMaxKITDays = Value
        End Set
    End Property


#End Region


End Class
