' Holds one set of values keyed by PKPayTaxCredit and linked through FKPay and FKTaxCredit,
' exposed as read/write properties that store and return their fields unchanged. Nothing here
' computes a total or checks a range, so every figure is whatever the caller last assigned.
Option Strict Off
Option Explicit On

''' <summary>
''' Late-bound COM callers create this class by this ProgId, so the string must stay as written.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayTaxCredit_NET.clsPayTaxCredit")> _
Public Class clsPayTaxCredit

    ' constants
    Private Const mstr_MODULE_NAME As String = "clsPayTaxCredit"
    ' collection variables
    ' local copy of properties
    Private mlngPKPayTaxCredit As Integer
    ''' <summary>
    ''' Both keys are 32-bit Integer, limited to 2,147,483,647.
    ''' </summary>
    Private mlngFKPay As Integer
    Private mlngFKTaxCredit As Integer
    ''' <summary>
    ''' DaysPaid and DailyRate are stored separately and never multiplied here; 5 days at 2.5 gives
    ''' 12.5 only if the caller works it out.
    ''' </summary>
    Private mlngDaysPaid As Integer
    Private mdblDailyRate As Double
    ''' <summary>
    ''' CFValueToDate is not updated when DaysPaid or DailyRate change; it keeps whatever value was
    ''' last assigned.
    ''' </summary>
    Private mdblCFValueToDate As Double

'@Description(" PKPayTaxCredit")
    Public Property PKPayTaxCredit() As Integer
        Get
            PKPayTaxCredit = mlngPKPayTaxCredit
        End Get
        Set(ByVal plngValue As Integer)
            mlngPKPayTaxCredit = plngValue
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

'@Description(" FKTaxCredit")
    Public Property FKTaxCredit() As Integer
        Get
            FKTaxCredit = mlngFKTaxCredit
        End Get
        Set(ByVal pvarValue As Integer)
            mlngFKTaxCredit = pvarValue
        End Set
    End Property

'@Description(" DaysPaid")
    Public Property DaysPaid() As Integer
        Get
            DaysPaid = mlngDaysPaid
        End Get
        Set(ByVal pvarValue As Integer)
            mlngDaysPaid = pvarValue
        End Set
    End Property

'@Description(" DailyRate")
    Public Property DailyRate() As Double
        Get
            DailyRate = mdblDailyRate
        End Get
        Set(ByVal pvarValue As Double)
            mdblDailyRate = pvarValue
        End Set
    End Property

'@Description(" CFValueToDate")
    Public Property CFValueToDate() As Double
        Get
            CFValueToDate = mdblCFValueToDate
        End Get
        Set(ByVal pvarValue As Double)
            mdblCFValueToDate = pvarValue
        End Set
    End Property


End Class
