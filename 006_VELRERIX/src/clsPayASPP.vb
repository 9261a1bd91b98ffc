' Stores ten values behind read/write properties, each getter handing back its field and each
' setter overwriting it with no check. ASPPNotDue and ASPPNotDueReason are independent, so the
' flag can be True while the reason is still Nothing, or False with a reason set. The two period
' dates are likewise not ordered against each other, and ASPPThisPeriodAmount is not worked out
' from them. A fresh instance reads 0, False, Nothing and 1 January 0001 until each property is
' assigned.
Option Strict Off
Option Explicit On

''' <summary>
''' COM clients create this class through the ProgID string exactly as written here.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPayASPP")> Public Class clsPayASPP
    Private Const mstr_MODULE_NAME As String = "clsPayASPP"

    Private mlngPKPayASPP As Long
    Private mlngFKPay As Long
    Private mdtmASPPThisPeriodStartDate As Date
    Private mdtmASPPThisPeriodEndDate As Date
    Private mdblASPPThisPeriodAmount As Double
    Private mblnASPPNotDue As Boolean
    Private mstrASPPNotDueReason As String
    ''' <summary>
    ''' The brought-forward and this-period counts are Double, so a fractional count such as 0.5 is
    ''' kept as given rather than rounded, and the two are never added together inside this class.
    ''' </summary>
    Private mdblBFKITDaysTaken As Double 'ADDED 14-10-2016
    Private mdblKITDaysTakenThisPeriod As Double
    ''' <summary>
    ''' WeekNo is a 64-bit Long with no range check; values such as 0, 53 or 60 are all stored
    ''' unchanged.
    ''' </summary>
    Private mlngWeekNo As Long

    Public Property PKPayASPP() As Long
        Get
            PKPayASPP = mlngPKPayASPP
        End Get
        Set(ByVal Value As Long)
            mlngPKPayASPP = Value
        End Set
    End Property

    Public Property FKPay() As Long
        Get
            FKPay = mlngFKPay
        End Get
        Set(ByVal Value As Long)
            mlngFKPay = Value
        End Set
    End Property

    Public Property ASPPThisPeriodStartDate() As Date
        Get
            ASPPThisPeriodStartDate = mdtmASPPThisPeriodStartDate
        End Get
        Set(ByVal Value As Date)
            mdtmASPPThisPeriodStartDate = Value
        End Set
    End Property

    Public Property ASPPThisPeriodEndDate() As Date
        Get
            ASPPThisPeriodEndDate = mdtmASPPThisPeriodEndDate
        End Get
        Set(ByVal Value As Date)
            mdtmASPPThisPeriodEndDate = Value
        End Set
    End Property

    Public Property ASPPThisPeriodAmount() As Double
        Get
            ASPPThisPeriodAmount = mdblASPPThisPeriodAmount
        End Get
        Set(ByVal Value As Double)
            mdblASPPThisPeriodAmount = Value
        End Set
    End Property

    Public Property ASPPNotDue() As Boolean
        Get
            ASPPNotDue = mblnASPPNotDue
        End Get
        Set(ByVal Value As Boolean)
            mblnASPPNotDue = Value
        End Set
    End Property

    Public Property ASPPNotDueReason() As String
        Get
            ASPPNotDueReason = mstrASPPNotDueReason
        End Get
        Set(ByVal Value As String)
            mstrASPPNotDueReason = Value
        End Set
    End Property

    Public Property BFKITDaysTaken() As Double
        Get
            BFKITDaysTaken = mdblBFKITDaysTaken
        End Get
        Set(ByVal Value As Double)
            mdblBFKITDaysTaken = Value
        End Set
    End Property

    Public Property KITDaysTakenThisPeriod() As Double
        Get
            KITDaysTakenThisPeriod = mdblKITDaysTakenThisPeriod
        End Get
        Set(ByVal Value As Double)
            mdblKITDaysTakenThisPeriod = Value
        End Set
    End Property

    Public Property WeekNo() As Long
        Get
            WeekNo = mlngWeekNo
        End Get
        Set(ByVal Value As Long)
            mlngWeekNo = Value
        End Set
    End Property

End Class
