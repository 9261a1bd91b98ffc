' Holds one period's shared PL figures for a pay record (FKPay) and the partner record it relates
' to (FKPartnerDetails). It uses plain get/set properties over private fields and contains no
' logic. It carries this period's start and end dates and amount, a not-due flag with its reason,
' the BFSplitDaysTaken and SplitDaysTakenThisPeriod counts, and a week number.
Imports System.Runtime.InteropServices
<ProgId("clsTempHolMaint_NET.clsPaySharedPL")> _
Public Class clsPaySharedPL

Private Const mstr_MODULE_NAME As String = "clsPaySharedPL"

Private mlngPKPaySharedPL As Long
Private mlngFKPay As Long
Private mlngFKPartnerDetails As Long
''' <summary>
''' Both dates hold Date's default until set, and nothing checks their order.
''' </summary>
Private mdtmSharedPLThisPeriodStartDate As Date
Private mdtmSharedPLThisPeriodEndDate As Date
''' <summary>
''' The amount is not forced to zero when SharedPLNotDue is True, so callers must keep the two
''' consistent.
''' </summary>
Private mdblSharedPLThisPeriodAmount As Double
Private mblnSharedPLNotDue As Boolean
''' <summary>
''' This field is Nothing until assigned.
''' </summary>
Private mstrSharedPLNotDueReason As String
''' <summary>
''' The two day counts are Double and kept separate. Nothing here adds this period's days to the
''' earlier figure.
''' </summary>
Private mdblBFSplitDaysTaken As Double
Private mdblSplitDaysTakenThisPeriod As Double
''' <summary>
''' WeekNo accepts any Long, including 0 and negatives.
''' </summary>
Private mlngWeekNo As Long

Public Property PKPaySharedPL() As Long
  Get
    PKPaySharedPL = mlngPKPaySharedPL
  End Get
  Set(ByVal lngPKPaySharedPL As Long)
    mlngPKPaySharedPL = lngPKPaySharedPL
  End Set
End Property


Public Property FKPay() As Long
  Get
    FKPay = mlngFKPay
  End Get
  Set(ByVal lngFKPay As Long)
    mlngFKPay = lngFKPay
  End Set
End Property


Public Property FKPartnerDetails() As Long
  Get
    FKPartnerDetails = mlngFKPartnerDetails
  End Get
  Set(ByVal lngFKPartnerDetails As Long)
    mlngFKPartnerDetails = lngFKPartnerDetails
  End Set
End Property


Public Property SharedPLThisPeriodStartDate() As Date
  Get
    SharedPLThisPeriodStartDate = mdtmSharedPLThisPeriodStartDate
  End Get
  Set(ByVal dtmSharedPLThisPeriodStartDate As Date)
    mdtmSharedPLThisPeriodStartDate = dtmSharedPLThisPeriodStartDate
  End Set
End Property


Public Property SharedPLThisPeriodEndDate() As Date
  Get
    SharedPLThisPeriodEndDate = mdtmSharedPLThisPeriodEndDate
  End Get
  Set(ByVal dtmSharedPLThisPeriodEndDate As Date)
    mdtmSharedPLThisPeriodEndDate = dtmSharedPLThisPeriodEndDate
  End Set
End Property


Public Property SharedPLThisPeriodAmount() As Double
  Get
    SharedPLThisPeriodAmount = mdblSharedPLThisPeriodAmount
  End Get
  Set(ByVal dblSharedPLThisPeriodAmount As Double)
    mdblSharedPLThisPeriodAmount = dblSharedPLThisPeriodAmount
  End Set
End Property


Public Property SharedPLNotDue() As Boolean
  Get
    SharedPLNotDue = mblnSharedPLNotDue
  End Get
  Set(ByVal blnSharedPLNotDue As Boolean)
    mblnSharedPLNotDue = blnSharedPLNotDue
  End Set
End Property


Public Property SharedPLNotDueReason() As String
  Get
    SharedPLNotDueReason = mstrSharedPLNotDueReason
  End Get
  Set(ByVal strSharedPLNotDueReason As String)
    mstrSharedPLNotDueReason = strSharedPLNotDueReason
  End Set
End Property


Public Property BFSplitDaysTaken() As Double
  Get
    BFSplitDaysTaken = mdblBFSplitDaysTaken
  End Get
  Set(ByVal dblBFSplitDaysTaken As Double)
    mdblBFSplitDaysTaken = dblBFSplitDaysTaken
  End Set
End Property


Public Property SplitDaysTakenThisPeriod() As Double
  Get
    SplitDaysTakenThisPeriod = mdblSplitDaysTakenThisPeriod
  End Get
  Set(ByVal dblSplitDaysTakenThisPeriod As Double)
    mdblSplitDaysTakenThisPeriod = dblSplitDaysTakenThisPeriod
  End Set
End Property


Public Property WeekNo() As Long
  Get
    WeekNo = mlngWeekNo
  End Get
  Set(ByVal lngWeekNo As Long)
    mlngWeekNo = lngWeekNo
  End Set
End Property


End Class
