' Holds one EmployeeBF record: two Long keys, the Long TaxWM and a set of Double amounts, each
' behind a read-write property that returns the field on Get and stores the argument on Set. No
' property computes anything or touches another field, so every total stays exactly as last
' assigned. Unlike the other record classes in this document, it carries no ProgId attribute and
' imports neither the VB alias nor System.Runtime.InteropServices.
Option Strict Off
Option Explicit On

''' <summary>
''' Without a ProgId attribute, if this class is exposed to COM its ProgId is the default,
''' namespace-qualified class name.
''' </summary>
Public Class clsEmployeeBF
    'object representation of columns in the associated database table, tblEmployeeBF
    'local constant for ourselves, in case the class gets renamed
    Private Const mstr_MODULE_NAME As String = "clsEmployeeBF"

    'local variable(s) to hold property value(s)
    Private mlngPKEmployeeBF As Long
    ''' <summary>
    ''' Long here is 64-bit, matching the Int64 keys of clsEmployeeAdditionDeduction rather than the
    ''' 32-bit Integer keys of clsEmployeeAEO.
    ''' </summary>
    Private mlngFKEmployee As Long
    ''' <summary>
    ''' TaxWM is a Long like the keys; any value, including 0 or a negative number, is stored
    ''' unchanged.
    ''' </summary>
    Private mlngTaxWM As Long
    Private mdblGP As Double
    ''' <summary>
    ''' Amounts start at 0; under Option Strict Off a string such as "80" assigned through a
    ''' property becomes 80.0, while a non-numeric string raises InvalidCastException.
    ''' </summary>
    Private mdblTax As Double
    ''' <summary>
    ''' NetPay is stored, not derived: with GP 500 and Tax 80, it still reads back whatever was last
    ''' assigned, not 420, until a caller sets it.
    ''' </summary>
    Private mdblNetPay As Double
    ''' <summary>
    ''' The field shares its name with the Round property, so inside this class an unqualified Round
    ''' refers to that property; rounding a number here needs Math.Round written in full.
    ''' </summary>
    Private mdblRound As Double
    Private mdblSSP As Double
    Private mdblSMP As Double
    ''' <summary>
    ''' Each amount and its matching Reclaim figure are separate fields; nothing here derives one
    ''' from the other, so a reclaim of 0 beside a nonzero amount is stored as given.
    ''' </summary>
    Private mdblSMPReclaim As Double
    Private mdblSAP As Double
    Private mdblSAPReclaim As Double
    Private mdblSPP As Double
    Private mdblSPPReclaim As Double
    Private mdblSLoan As Double
    Private mdblWFTC As Double
    Private mdblNICars As Double
    Private mdblNIHoliday As Double
    Private mdblTaxGrs As Double
    ''' <summary>
    ''' NICars, NIHoliday and TaxGrs are plain stored figures; none is recalculated from GP, Tax or
    ''' each other.
    ''' </summary>
    Private mdblHolidayCredits As Double
    ''' <summary>
    ''' Holiday credits and accrued holiday are kept apart; adding to one leaves the other
    ''' unchanged.
    ''' </summary>
    Private mdblHolidayAccrued As Double
    Private mdblFreePay As Double
    ''' <summary>
    ''' The three band earnings fields are independent; the class does not check that they sum to GP
    ''' or fall within any limit.
    ''' </summary>
    Private mdblLELToSecTEarnings As Double
    Private mdblSecTToPriTEarnings As Double
    Private mdblPriTToUAPEarnings As Double
    Private mdblOSPP As Double
    Private mdblASPP As Double
    Private mdblOSPPReclaim As Double
    Private mdblASPPReclaim As Double
    Private mdblShPP As Double
    Private mdblShPPReclaim As Double
    ''' <summary>
    ''' TaxableBenefit is the last field and, like the rest, stays at 0 until it is set.
    ''' </summary>
    Private mdblTaxableBenefit As Double

    Public Property PKEmployeeBF() As Long
        Get
            ' Assigning to the property's own name inside Get sets the value Get returns; every
            ' getter in the class uses this form.
            PKEmployeeBF = mlngPKEmployeeBF
        End Get
        Set(ByVal Value As Long)
            mlngPKEmployeeBF = Value
        End Set
    End Property
    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Long)
            mlngFKEmployee = Value
        End Set
    End Property
    Public Property TaxWM() As Long
        Get
            TaxWM = mlngTaxWM
        End Get
        Set(ByVal Value As Long)
            mlngTaxWM = Value
        End Set
    End Property
    Public Property GP() As Double
        Get
            GP = mdblGP
        End Get
        Set(ByVal Value As Double)
            mdblGP = Value
        End Set
    End Property
    Public Property Tax() As Double
        Get
            Tax = mdblTax
        End Get
        Set(ByVal Value As Double)
            mdblTax = Value
        End Set
    End Property
    Public Property NetPay() As Double
        Get
            NetPay = mdblNetPay
        End Get
        Set(ByVal Value As Double)
            mdblNetPay = Value
        End Set
    End Property
    Public Property Round() As Double
        Get
            ' Inside this getter, Round on its own names the property, so the assignment sets the
            ' return value from mdblRound.
            Round = mdblRound
        End Get
        Set(ByVal Value As Double)
            mdblRound = Value
        End Set
    End Property
    Public Property SSP() As Double
        Get
            SSP = mdblSSP
        End Get
        Set(ByVal Value As Double)
            mdblSSP = Value
        End Set
    End Property
    Public Property SMP() As Double
        Get
            SMP = mdblSMP
        End Get
        Set(ByVal Value As Double)
            mdblSMP = Value
        End Set
    End Property
    Public Property SMPReclaim() As Double
        Get
            SMPReclaim = mdblSMPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblSMPReclaim = Value
        End Set
    End Property
    Public Property SAP() As Double
        Get
            SAP = mdblSAP
        End Get
        Set(ByVal Value As Double)
            mdblSAP = Value
        End Set
    End Property
    Public Property SAPReclaim() As Double
        Get
            SAPReclaim = mdblSAPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblSAPReclaim = Value
        End Set
    End Property
    Public Property SPP() As Double
        Get
            SPP = mdblSPP
        End Get
        Set(ByVal Value As Double)
            mdblSPP = Value
        End Set
    End Property
    Public Property SPPReclaim() As Double
        Get
            SPPReclaim = mdblSPPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblSPPReclaim = Value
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
    Public Property WFTC() As Double
        Get
            WFTC = mdblWFTC
        End Get
        Set(ByVal Value As Double)
            mdblWFTC = Value
        End Set
    End Property
    Public Property NICars() As Double
        Get
            NICars = mdblNICars
        End Get
        Set(ByVal Value As Double)
            mdblNICars = Value
        End Set
    End Property
    Public Property NIHoliday() As Double
        Get
            NIHoliday = mdblNIHoliday
        End Get
        Set(ByVal Value As Double)
            mdblNIHoliday = Value
        End Set
    End Property
    Public Property TaxGrs() As Double
        Get
            TaxGrs = mdblTaxGrs
        End Get
        Set(ByVal Value As Double)
            mdblTaxGrs = Value
        End Set
    End Property
    Public Property HolidayCredits() As Double
        Get
            HolidayCredits = mdblHolidayCredits
        End Get
        Set(ByVal Value As Double)
            mdblHolidayCredits = Value
        End Set
    End Property
    Public Property HolidayAccrued() As Double
        Get
            HolidayAccrued = mdblHolidayAccrued
        End Get
        Set(ByVal Value As Double)
            mdblHolidayAccrued = Value
        End Set
    End Property
    Public Property FreePay() As Double
        Get
            FreePay = mdblFreePay
        End Get
        Set(ByVal Value As Double)
            mdblFreePay = Value
        End Set
    End Property
    Public Property LELToSecTEarnings() As Double
        Get
            LELToSecTEarnings = mdblLELToSecTEarnings
        End Get
        Set(ByVal Value As Double)
            mdblLELToSecTEarnings = Value
        End Set
    End Property
    Public Property SecTToPriTEarnings() As Double
        Get
            SecTToPriTEarnings = mdblSecTToPriTEarnings
        End Get
        Set(ByVal Value As Double)
            mdblSecTToPriTEarnings = Value
        End Set
    End Property
    Public Property PriTToUAPEarnings() As Double
        Get
            PriTToUAPEarnings = mdblPriTToUAPEarnings
        End Get
        Set(ByVal Value As Double)
            mdblPriTToUAPEarnings = Value
        End Set
    End Property
    Public Property OSPP() As Double
        Get
            OSPP = mdblOSPP
        End Get
        Set(ByVal Value As Double)
            mdblOSPP = Value
        End Set
    End Property
    Public Property ASPP() As Double
        Get
            ASPP = mdblASPP
        End Get
        Set(ByVal Value As Double)
            mdblASPP = Value
        End Set
    End Property
    Public Property OSPPReclaim() As Double
        Get
            OSPPReclaim = mdblOSPPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblOSPPReclaim = Value
        End Set
    End Property
    Public Property ASPPReclaim() As Double
        Get
            ASPPReclaim = mdblASPPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblASPPReclaim = Value
        End Set
    End Property
    Public Property ShPP() As Double
        Get
            ShPP = mdblShPP
        End Get
        Set(ByVal Value As Double)
            mdblShPP = Value
        End Set
    End Property
    Public Property ShPPReclaim() As Double
        Get
            ShPPReclaim = mdblShPPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblShPPReclaim = Value
        End Set
    End Property
    Public Property TaxableBenefit() As Double
        Get
            TaxableBenefit = mdblTaxableBenefit
        End Get
        Set(ByVal Value As Double)
            ' As with every setter in the class, the argument is stored without rounding or sign
            ' checks, so a negative amount such as -12.34 reads back unchanged.
            mdblTaxableBenefit = Value
        End Set
    End Property

End Class
