' Stores one set of values as plain properties, with no logic beyond getting and setting.
' clsPaySPPs.Add creates each instance, keeps it in its Collection (optionally under a unique key)
' and returns it for the caller to populate.
Option Strict Off
Option Explicit On

''' <summary>
''' Late-bound COM callers create this class by this ProgId, so the string must stay unchanged for
''' them.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPaySPP_NET.clsPaySPP")> _
Public Class clsPaySPP

    ' constants
    Private Const mstr_MODULE_NAME As String = "clsPaySPP"
    ' collection variables
    ' local copy of properties
    Private mlngPKPaySPP As Integer
    ''' <summary>
    ''' Despite the mlng prefix, both keys are 32-bit Integer, unlike the Long keys in clsPaySAP.
    ''' The largest value they hold is 2,147,483,647, and passing a larger number fails with an
    ''' overflow error on conversion.
    ''' </summary>
    Private mlngFKPay As Integer
    Private mdtmSPPStartDate As Date
    Private mdtmSPPEndDate As Date
    ''' <summary>
    ''' The amount and the not-due flag are independent: a non-zero SPPAmount can sit alongside
    ''' SPPNotDue = True.
    ''' </summary>
    Private mdblSPPAmount As Double
    Private mblnSPPNotDue As Boolean
    Private mstrSPPNotDueReason As String

'@Description(" PKPaySPP")
    Public Property PKPaySPP() As Integer
        Get
            PKPaySPP = mlngPKPaySPP
        End Get
        Set(ByVal plngValue As Integer)
            mlngPKPaySPP = plngValue
        End Set
    End Property

'@Description(" FKPay")
    Public Property FKPay() As Integer
        Get
            FKPay = mlngFKPay
        End Get
        Set(ByVal plngValue As Integer)
            mlngFKPay = plngValue
        End Set
    End Property

'@Description(" SPPStartDate")
    Public Property SPPStartDate() As Date
        Get
            SPPStartDate = mdtmSPPStartDate
        End Get
        Set(ByVal pvarValue As Date)
            mdtmSPPStartDate = pvarValue
        End Set
    End Property

'@Description(" SPPEndDate")
    Public Property SPPEndDate() As Date
        Get
            SPPEndDate = mdtmSPPEndDate
        End Get
        Set(ByVal pvarValue As Date)
            mdtmSPPEndDate = pvarValue
        End Set
    End Property

'@Description(" SPPAmount")
    Public Property SPPAmount() As Double
        Get
            SPPAmount = mdblSPPAmount
        End Get
        Set(ByVal pdblValue As Double)
            mdblSPPAmount = pdblValue
        End Set
    End Property

'@Description(" SPPNotDue")
    Public Property SPPNotDue() As Boolean
        Get
            SPPNotDue = mblnSPPNotDue
        End Get
        Set(ByVal pvarValue As Boolean)
            mblnSPPNotDue = pvarValue
        End Set
    End Property

'@Description(" SPPNotDueReason")
    Public Property SPPNotDueReason() As String
        Get
            SPPNotDueReason = mstrSPPNotDueReason
        End Get
        Set(ByVal pstrValue As String)
            mstrSPPNotDueReason = pstrValue
        End Set
    End Property


End Class
