' Holds one set of values, linked by FKPay, as private fields behind read/write properties, with
' no calculation or checking of its own. clsPaySAPs.Add creates each instance, stores it in its
' Collection (optionally under a string key) and returns the reference so the caller can fill it
' in. If the key is already in use, Add raises an error and nothing is stored. Each setter keeps
' its argument as given and each getter returns it, so keeping the dates, the amount and the
' not-due flag consistent is up to the caller.
Option Strict Off
Option Explicit On

''' <summary>
''' Late-bound COM clients create this class by this ProgId, which uses the clsTempHolMaint_NET
''' prefix rather than one named after this class; changing the string breaks those callers.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPaySAP")> _
Public Class clsPaySAP

    ' constants
    Private Const mstr_MODULE_NAME As String = "clsPaySAP"
    ' collection variables
    ' local copy of properties
    Private mlngPKPaySAP As Long
    Private mlngFKPay As Long
    ''' <summary>
    ''' Both dates hold Date.MinValue (1 January of year 1) until set, so an unset start or end date
    ''' reads as that value rather than Nothing.
    ''' </summary>
    Private mdtmSAPStartDate As Date
    Private mdtmSAPEndDate As Date
    Private mdblSAPAmount As Double
    Private mblnSAPNotDue As Boolean
    ''' <summary>
    ''' Holds Nothing until assigned and is independent of SAPNotDue; setting the flag neither needs
    ''' a reason nor clears one.
    ''' </summary>
    Private mstrSAPNotDueReason As String
    Private mdblBFKITDays As Double
    ''' <summary>
    ''' Both day counts are Double, so fractional values such as 0.5 are kept exactly, and this
    ''' class never adds the two together.
    ''' </summary>
    Private mdblKITDays As Double
    Private mlngWeekNo As Long
    Private mblnFirstSixWeeks As Boolean

'@Description(" PKPaySAP")
    Public Property PKPaySAP() As Long
        Get
            PKPaySAP = mlngPKPaySAP
        End Get
        Set(ByVal plngValue As Long)
            mlngPKPaySAP = plngValue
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

'@Description(" SAPStartDate")
    Public Property SAPStartDate() As Date
        Get
            SAPStartDate = mdtmSAPStartDate
        End Get
        Set(ByVal pvarValue As Date)
            mdtmSAPStartDate = pvarValue
        End Set
    End Property

'@Description(" SAPEndDate")
    Public Property SAPEndDate() As Date
        Get
            SAPEndDate = mdtmSAPEndDate
        End Get
        Set(ByVal pvarValue As Date)
            mdtmSAPEndDate = pvarValue
        End Set
    End Property

'@Description(" SAPAmount")
    Public Property SAPAmount() As Double
        Get
            SAPAmount = mdblSAPAmount
        End Get
        Set(ByVal pdblValue As Double)
            mdblSAPAmount = pdblValue
        End Set
    End Property

'@Description(" SAPNotDue")
    Public Property SAPNotDue() As Boolean
        Get
            SAPNotDue = mblnSAPNotDue
        End Get
        Set(ByVal pvarValue As Boolean)
            mblnSAPNotDue = pvarValue
        End Set
    End Property

'@Description(" SAPNotDueReason")
    Public Property SAPNotDueReason() As String
        Get
            SAPNotDueReason = mstrSAPNotDueReason
        End Get
        Set(ByVal pstrValue As String)
            mstrSAPNotDueReason = pstrValue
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
            mlngWeekNo = pvarValue
        End Set
    End Property

'@Description(" FirstSixWeeks")
    Public Property FirstSixWeeks() As Boolean
        Get
            FirstSixWeeks = mblnFirstSixWeeks
        End Get
        Set(ByVal pvarValue As Boolean)
            ' Not derived from WeekNo; changing one leaves the other as it was, so callers must
            ' keep them in step.
            mblnFirstSixWeeks = pvarValue
        End Set
    End Property


End Class
