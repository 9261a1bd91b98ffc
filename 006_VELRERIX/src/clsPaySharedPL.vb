' Holds one set of values linked by FKPay and FKPartnerDetails, exposed as read/write properties
' that store and return their fields unchanged. clsPaySharedPLs.Add creates each instance, places
' it in its Collection (by position or under a key not already used) and returns it. Callers then
' set the period dates, amount, not-due details, day counts and week number through that
' reference. The class keeps no rule linking these values, so a period end before its start, or an
' amount alongside a not-due flag, is stored as given.
Option Strict Off
Option Explicit On

''' <summary>
''' COM clients create this class late-bound by this ProgId, so the clsTempHolMaint_NET prefix must
''' stay as written.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPaySharedPL")> _
Public Class clsPaySharedPL

    ' constants
    Private Const mstr_MODULE_NAME As String = "clsPaySharedPL"
    ' collection variables
    ' local copy of properties
    Private mlngPKPaySharedPL As Long
    Private mlngFKPay As Long
    ''' <summary>
    ''' This is a second key alongside FKPay; it is stored as given, and nothing here checks that it
    ''' refers to anything.
    ''' </summary>
    Private mlngFKPartnerDetails As Long
    ''' <summary>
    ''' Both period dates default to Date.MinValue and are not compared with each other.
    ''' </summary>
    Private mdtmSharedPLThisPeriodStartDate As Date
    Private mdtmSharedPLThisPeriodEndDate As Date
    ''' <summary>
    ''' The amount is a Double that is not computed from the dates or day counts below; each is set
    ''' separately.
    ''' </summary>
    Private mdblSharedPLThisPeriodAmount As Double
    Private mblnSharedPLNotDue As Boolean
    Private mstrSharedPLNotDueReason As String
    ''' <summary>
    ''' The two split-day figures are kept apart and never combined here; a caller needing both adds
    ''' them itself, e.g. 3 + 1.5 = 4.5.
    ''' </summary>
    Private mdblBFSplitDaysTaken As Double
    Private mdblSplitDaysTakenThisPeriod As Double
    ''' <summary>
    ''' A Long week number with no range enforced, so 0 or a negative value is stored as given.
    ''' </summary>
    Private mlngWeekNo As Long

'@Description(" PKPaySharedPL")
    Public Property PKPaySharedPL() As Long
        Get
            PKPaySharedPL = mlngPKPaySharedPL
        End Get
        Set(ByVal plngValue As Long)
            mlngPKPaySharedPL = plngValue
        End Set
    End Property

'@Description(" FKPay")
    Public Property FKPay() As Long
        Get
            FKPay = mlngFKPay
        End Get
        Set(ByVal plngValue As Long)
            mlngFKPay = plngValue
        End Set
    End Property

'@Description(" FKPartnerDetails")
    Public Property FKPartnerDetails() As Long
        Get
            FKPartnerDetails = mlngFKPartnerDetails
        End Get
        Set(ByVal plngValue As Long)
            mlngFKPartnerDetails = plngValue
        End Set
    End Property

'@Description(" SharedPLThisPeriodStartDate")
    Public Property SharedPLThisPeriodStartDate() As Date
        Get
            SharedPLThisPeriodStartDate = mdtmSharedPLThisPeriodStartDate
        End Get
        Set(ByVal pvarValue As Date)
            mdtmSharedPLThisPeriodStartDate = pvarValue
        End Set
    End Property

'@Description(" SharedPLThisPeriodEndDate")
    Public Property SharedPLThisPeriodEndDate() As Date
        Get
            SharedPLThisPeriodEndDate = mdtmSharedPLThisPeriodEndDate
        End Get
        Set(ByVal pvarValue As Date)
            mdtmSharedPLThisPeriodEndDate = pvarValue
        End Set
    End Property

'@Description(" SharedPLThisPeriodAmount")
    Public Property SharedPLThisPeriodAmount() As Double
        Get
            SharedPLThisPeriodAmount = mdblSharedPLThisPeriodAmount
        End Get
        Set(ByVal pdblValue As Double)
            mdblSharedPLThisPeriodAmount = pdblValue
        End Set
    End Property

'@Description(" SharedPLNotDue")
    Public Property SharedPLNotDue() As Boolean
        Get
            SharedPLNotDue = mblnSharedPLNotDue
        End Get
        Set(ByVal pvarValue As Boolean)
            mblnSharedPLNotDue = pvarValue
        End Set
    End Property

'@Description(" SharedPLNotDueReason")
    Public Property SharedPLNotDueReason() As String
        Get
            SharedPLNotDueReason = mstrSharedPLNotDueReason
        End Get
        Set(ByVal pstrValue As String)
            mstrSharedPLNotDueReason = pstrValue
        End Set
    End Property

'@Description(" BFSplitDaysTaken")
    Public Property BFSplitDaysTaken() As Double
        Get
            BFSplitDaysTaken = mdblBFSplitDaysTaken
        End Get
        Set(ByVal pvarValue As Double)
            mdblBFSplitDaysTaken = pvarValue
        End Set
    End Property

'@Description(" SplitDaysTakenThisPeriod")
    Public Property SplitDaysTakenThisPeriod() As Double
        Get
            SplitDaysTakenThisPeriod = mdblSplitDaysTakenThisPeriod
        End Get
        Set(ByVal pvarValue As Double)
            mdblSplitDaysTakenThisPeriod = pvarValue
        End Set
    End Property

'@Description(" WeekNo")
    Public Property WeekNo() As Long
        Get
            WeekNo = mlngWeekNo
        End Get
        Set(ByVal pvarValue As Long)
            mlngWeekNo = pvarValue
        End Set
    End Property


End Class
