' Holds one set of per-employee running amounts as a plain property bag: a Long key, a Long
' employee link, a Long TaxWM value and Double amounts, each read or written through one public
' property with no logic. Amounts start at 0 and are never summed, rounded or checked against each
' other here, so totals such as GP, Tax and NetPay stay consistent only if the caller keeps them
' so. Several amounts (SMP, SAP, SPP, OSPP, ASPP, ShPP) have matching Reclaim fields that are
' stored separately and never derived from them.
Imports System.Runtime.InteropServices

''' <summary>
''' The ProgId sets the COM name used to create this class when the assembly is COM-registered; it
''' need not match the class name.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsEmployeeBF")> Public Class clsEmployeeBF
    Private Const mstr_MODULE_NAME As String = "clsEmployeeBF"

    ''' <summary>
    ''' Long (64-bit) keys; both start at 0 until assigned.
    ''' </summary>
    Private mlngPKEmployeeBF                                            As Long
    Private mlngFKEmployee                                              As Long
    ''' <summary>
    ''' TaxWM is a Long, not a Boolean; any value is accepted and its meaning is not set in this
    ''' class.
    ''' </summary>
    Private mlngTaxWM                                                   As Long
    ''' <summary>
    ''' Every Double amount starts at 0, so a new instance stands for zero in every total until the
    ''' caller sets it.
    ''' </summary>
    Private mdblGP                                                      As Double
    Private mdblTax                                                     As Double
    Private mdblNetPay                                                  As Double
    ''' <summary>
    ''' Round holds a stored amount; it does not round anything, and no value in this class is
    ''' rounded when set or read.
    ''' </summary>
    Private mdblRound                                                   As Double
    Private mdblSSP                                                     As Double
    Private mdblSMP                                                     As Double
    ''' <summary>
    ''' Each Reclaim field is set on its own; changing SMP, for example, leaves SMPReclaim as it
    ''' was, so a caller must update both.
    ''' </summary>
    Private mdblSMPReclaim                                              As Double
    Private mdblSAP                                                     As Double
    Private mdblSAPReclaim                                              As Double
    Private mdblSPP                                                     As Double
    Private mdblSPPReclaim                                              As Double
    Private mdblSLoan                                                   As Double
    ''' <summary>
    ''' Stored as given, including negative values, with no link to Tax or NetPay.
    ''' </summary>
    Private mdblWFTC                                                    As Double
    Private mdblNICars                                                  As Double
    Private mdblNIHoliday                                               As Double
    Private mdblTaxGrs                                                  As Double
    ''' <summary>
    ''' HolidayCredits and HolidayAccrued are independent totals; neither is computed from the
    ''' other.
    ''' </summary>
    Private mdblHolidayCredits                                          As Double
    Private mdblHolidayAccrued                                          As Double
    Private mdblFreePay                                                 As Double
    ''' <summary>
    ''' These three earnings amounts are not checked to add up to GP or to any other total held
    ''' here.
    ''' </summary>
    Private mdblLELToSecTEarnings                                       As Double
    Private mdblSecTToPriTEarnings                                      As Double
    Private mdblPriTToUAPEarnings                                       As Double
    Private mdblOSPP                                                    As Double
    ''' <summary>
    ''' ASPP here is a Double amount, not a link to a clsEmployeeASPP record; nothing in this class
    ''' connects the two.
    ''' </summary>
    Private mdblASPP                                                    As Double
    Private mdblOSPPReclaim                                             As Double
    Private mdblASPPReclaim                                             As Double
    Private mdblShPP                                                    As Double
    Private mdblShPPReclaim                                             As Double

    Public Property PKEmployeeBF() As Long
        Get
            PKEmployeeBF = mlngPKEmployeeBF
        End Get
        Set(ByVal vlngPKEmployeeBF As Long)
            mlngPKEmployeeBF = vlngPKEmployeeBF
        End Set
    End Property

    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal vlngFKEmployee As Long)
            mlngFKEmployee = vlngFKEmployee
        End Set
    End Property

    Public Property TaxWM() As Long
        Get
            TaxWM = mlngTaxWM
        End Get
        Set(ByVal vlngTaxWM As Long)
            mlngTaxWM = vlngTaxWM
        End Set
    End Property

    ''' <summary>
    ''' The getter returns whatever was last assigned, and nothing recomputes GP from the other
    ''' amounts.
    ''' </summary>
    Public Property GP() As Double
        Get
            GP = mdblGP
        End Get
        Set(ByVal vdblGP As Double)
            mdblGP = vdblGP
        End Set
    End Property

    Public Property Tax() As Double
        Get
            Tax = mdblTax
        End Get
        Set(ByVal vdblTax As Double)
            mdblTax = vdblTax
        End Set
    End Property

    Public Property NetPay() As Double
        Get
            NetPay = mdblNetPay
        End Get
        Set(ByVal vdblNetPay As Double)
            mdblNetPay = vdblNetPay
        End Set
    End Property

    ''' <summary>
    ''' Inside this class the bare name Round means this property, so any rounding added here must
    ''' call Math.Round explicitly.
    ''' </summary>
    Public Property Round() As Double
        Get
            Round = mdblRound
        End Get
        Set(ByVal vdblRound As Double)
            mdblRound = vdblRound
        End Set
    End Property

    Public Property SSP() As Double
        Get
            SSP = mdblSSP
        End Get
        Set(ByVal vdblSSP As Double)
            mdblSSP = vdblSSP
        End Set
    End Property

    Public Property SMP() As Double
        Get
            SMP = mdblSMP
        End Get
        Set(ByVal vdblSMP As Double)
            mdblSMP = vdblSMP
        End Set
    End Property

    Public Property SMPReclaim() As Double
        Get
            SMPReclaim = mdblSMPReclaim
        End Get
        Set(ByVal vdblSMPReclaim As Double)
            mdblSMPReclaim = vdblSMPReclaim
        End Set
    End Property

    Public Property SAP() As Double
        Get
            SAP = mdblSAP
        End Get
        Set(ByVal vdblSAP As Double)
            mdblSAP = vdblSAP
        End Set
    End Property

    Public Property SAPReclaim() As Double
        Get
            SAPReclaim = mdblSAPReclaim
        End Get
        Set(ByVal vdblSAPReclaim As Double)
            mdblSAPReclaim = vdblSAPReclaim
        End Set
    End Property

    Public Property SPP() As Double
        Get
            SPP = mdblSPP
        End Get
        Set(ByVal vdblSPP As Double)
            mdblSPP = vdblSPP
        End Set
    End Property

    Public Property SPPReclaim() As Double
        Get
            SPPReclaim = mdblSPPReclaim
        End Get
        Set(ByVal vdblSPPReclaim As Double)
            mdblSPPReclaim = vdblSPPReclaim
        End Set
    End Property

    Public Property SLoan() As Double
        Get
            SLoan = mdblSLoan
        End Get
        Set(ByVal vdblSLoan As Double)
            mdblSLoan = vdblSLoan
        End Set
    End Property

    Public Property WFTC() As Double
        Get
            WFTC = mdblWFTC
        End Get
        Set(ByVal vdblWFTC As Double)
            mdblWFTC = vdblWFTC
        End Set
    End Property

    Public Property NICars() As Double
        Get
            NICars = mdblNICars
        End Get
        Set(ByVal vdblNICars As Double)
            mdblNICars = vdblNICars
        End Set
    End Property

    Public Property NIHoliday() As Double
        Get
            NIHoliday = mdblNIHoliday
        End Get
        Set(ByVal vdblNIHoliday As Double)
            mdblNIHoliday = vdblNIHoliday
        End Set
    End Property

    Public Property TaxGrs() As Double
        Get
            TaxGrs = mdblTaxGrs
        End Get
        Set(ByVal vdblTaxGrs As Double)
            mdblTaxGrs = vdblTaxGrs
        End Set
    End Property

    Public Property HolidayCredits() As Double
        Get
            HolidayCredits = mdblHolidayCredits
        End Get
        Set(ByVal vdblHolidayCredits As Double)
            mdblHolidayCredits = vdblHolidayCredits
        End Set
    End Property

    Public Property HolidayAccrued() As Double
        Get
            HolidayAccrued = mdblHolidayAccrued
        End Get
        Set(ByVal vdblHolidayAccrued As Double)
            mdblHolidayAccrued = vdblHolidayAccrued
        End Set
    End Property

    ''' <summary>
    ''' FreePay is stored as given and is never subtracted from TaxGrs or GP here.
    ''' </summary>
    Public Property FreePay() As Double
        Get
            FreePay = mdblFreePay
        End Get
        Set(ByVal vdblFreePay As Double)
            mdblFreePay = vdblFreePay
        End Set
    End Property

    Public Property LELToSecTEarnings() As Double
        Get
            LELToSecTEarnings = mdblLELToSecTEarnings
        End Get
        Set(ByVal vdblLELToSecTEarnings As Double)
            mdblLELToSecTEarnings = vdblLELToSecTEarnings
        End Set
    End Property

    Public Property SecTToPriTEarnings() As Double
        Get
            SecTToPriTEarnings = mdblSecTToPriTEarnings
        End Get
        Set(ByVal vdblSecTToPriTEarnings As Double)
            mdblSecTToPriTEarnings = vdblSecTToPriTEarnings
        End Set
    End Property

    Public Property PriTToUAPEarnings() As Double
        Get
            PriTToUAPEarnings = mdblPriTToUAPEarnings
        End Get
        Set(ByVal vdblPriTToUAPEarnings As Double)
            mdblPriTToUAPEarnings = vdblPriTToUAPEarnings
        End Set
    End Property

    Public Property OSPP() As Double
        Get
            OSPP = mdblOSPP
        End Get
        Set(ByVal vdblOSPP As Double)
            mdblOSPP = vdblOSPP
        End Set
    End Property

    Public Property ASPP() As Double
        Get
            ASPP = mdblASPP
        End Get
        Set(ByVal vdblASPP As Double)
            mdblASPP = vdblASPP
        End Set
    End Property

    Public Property OSPPReclaim() As Double
        Get
            OSPPReclaim = mdblOSPPReclaim
        End Get
        Set(ByVal vdblOSPPReclaim As Double)
            mdblOSPPReclaim = vdblOSPPReclaim
        End Set
    End Property

    Public Property ASPPReclaim() As Double
        Get
            ASPPReclaim = mdblASPPReclaim
        End Get
        Set(ByVal vdblASPPReclaim As Double)
            mdblASPPReclaim = vdblASPPReclaim
        End Set
    End Property

    Public Property ShPP() As Double
        Get
            ShPP = mdblShPP
        End Get
        Set(ByVal vdblShPP As Double)
            mdblShPP = vdblShPP
        End Set
    End Property

    ''' <summary>
    ''' Like every other amount, this is returned exactly as stored, with no derivation from ShPP.
    ''' </summary>
    Public Property ShPPReclaim() As Double
        Get
            ShPPReclaim = mdblShPPReclaim
        End Get
        Set(ByVal vdblShPPReclaim As Double)
            mdblShPPReclaim = vdblShPPReclaim
        End Set
    End Property

End Class
