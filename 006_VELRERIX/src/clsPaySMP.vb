' Carries one set of values tied to FKPay through plain read/write properties; nothing here
' computes or validates. clsPaySMPs.Add creates each instance and adds it to that class's
' Collection, either by position or under a key that must not already exist. Add then returns the
' instance so the caller can set its properties, and Item later returns the same reference by
' index or key. Each property only stores and returns its field, so the start and end dates may be
' in either order and the amount may be set whatever SMPNotDue says.
Option Strict Off
Option Explicit On

''' <summary>
''' Late-bound COM callers use this ProgId to create the class. It shares the clsTempHolMaint_NET
''' prefix with clsPaySAP and clsPaySharedPL, so editing it breaks creation by that name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPaySMP")> _
Public Class clsPaySMP

    ' constants
    Private Const mstr_MODULE_NAME As String = "clsPaySMP"
    ' collection variables
    ' local copy of properties
    Private mlngPKPaySMP As Long
    Private mlngFKPay As Long
    ''' <summary>
    ''' Until set, both dates hold Date.MinValue, which compares earlier than any real date a caller
    ''' might test against.
    ''' </summary>
    Private mdtmSMPStartDate As Date
    Private mdtmSMPEndDate As Date
    Private mdblSMPAmount As Double
    Private mblnSMPNotDue As Boolean
    ''' <summary>
    ''' Nothing until assigned; SMPNotDue can be True with no reason stored, and a reason can be
    ''' stored while the flag is False.
    ''' </summary>
    Private mstrSMPNotDueReason As String
    Private mblnFirstSixWeeks As Boolean
    ''' <summary>
    ''' The two day counts are Double and kept apart; a combined figure such as 1.5 + 2 = 3.5 has to
    ''' be formed by the caller.
    ''' </summary>
    Private mdblBFKITDays As Double
    Private mdblKITDays As Double
    Private mlngWeekNo As Long

'@Description(" PKPaySMP")
    Public Property PKPaySMP() As Long
        Get
            PKPaySMP = mlngPKPaySMP
        End Get
        Set(ByVal plngValue As Long)
            mlngPKPaySMP = plngValue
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

'@Description(" SMPStartDate")
    Public Property SMPStartDate() As Date
        Get
            SMPStartDate = mdtmSMPStartDate
        End Get
        Set(ByVal pvarValue As Date)
            mdtmSMPStartDate = pvarValue
        End Set
    End Property

'@Description(" SMPEndDate")
    Public Property SMPEndDate() As Date
        Get
            SMPEndDate = mdtmSMPEndDate
        End Get
        Set(ByVal pvarValue As Date)
            mdtmSMPEndDate = pvarValue
        End Set
    End Property

'@Description(" SMPAmount")
    Public Property SMPAmount() As Double
        Get
            SMPAmount = mdblSMPAmount
        End Get
        Set(ByVal pdblValue As Double)
            mdblSMPAmount = pdblValue
        End Set
    End Property

'@Description(" SMPNotDue")
    Public Property SMPNotDue() As Boolean
        Get
            SMPNotDue = mblnSMPNotDue
        End Get
        Set(ByVal pvarValue As Boolean)
            mblnSMPNotDue = pvarValue
        End Set
    End Property

'@Description(" SMPNotDueReason")
    Public Property SMPNotDueReason() As String
        Get
            SMPNotDueReason = mstrSMPNotDueReason
        End Get
        Set(ByVal pstrValue As String)
            mstrSMPNotDueReason = pstrValue
        End Set
    End Property

'@Description(" FirstSixWeeks")
    Public Property FirstSixWeeks() As Boolean
        Get
            FirstSixWeeks = mblnFirstSixWeeks
        End Get
        Set(ByVal pvarValue As Boolean)
            mblnFirstSixWeeks = pvarValue
        End Set
    End Property

'@Description(" BFKITDays")
    Public Property BFKITDays() As Double
        Get
            BFKITDays = mdblBFKITDays
        End Get
        Set(ByVal pvarValue As Double)
            mdblBFKITDays = pvarValue
        End Set
    End Property

'@Description(" KITDays")
    Public Property KITDays() As Double
        Get
            KITDays = mdblKITDays
        End Get
        Set(ByVal pvarValue As Double)
            mdblKITDays = pvarValue
        End Set
    End Property

'@Description(" WeekNo")
    Public Property WeekNo() As Long
        Get
            WeekNo = mlngWeekNo
        End Get
        Set(ByVal pvarValue As Long)
            ' WeekNo is a 64-bit Long and has no link to FirstSixWeeks in this class; setting one
            ' never updates the other.
            mlngWeekNo = pvarValue
        End Set
    End Property


End Class
