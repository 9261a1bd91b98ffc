' Holds one set of values linked by FKPay: two date pairs, hours, an amount with a not-due flag
' and reason, and several day and week counts. All of them are plain read/write properties that
' store and return their fields unchanged. clsPaySicks.Add creates each instance, stores it in its
' Collection (optionally under a key that must be unique) and returns it for the caller to fill
' in. No property is derived from another here, so totals, waiting-day counts and the due amount
' must all be worked out and set by the calling code.
Option Strict Off
Option Explicit On

''' <summary>
''' Late-bound COM callers create this class by this ProgId, so changing the string breaks them.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPaySick_NET.clsPaySick")> _
Public Class clsPaySick

    ' constants
    Private Const mstr_MODULE_NAME As String = "clsPaySick"
    ' collection variables
    ' local copy of properties
    Private mlngPKPaySick As Integer
    ''' <summary>
    ''' Both keys are 32-bit Integer despite the mlng prefix, so values above 2,147,483,647 cannot
    ''' be stored.
    ''' </summary>
    Private mlngFKPay As Integer
    Private mdtmSickStartDate As Date
    Private mdtmSickEndDate As Date
    ''' <summary>
    ''' SickHours is an Integer, so fractional hours are not held. From code compiled with Option
    ''' Strict Off, passing 7.5 is converted to 8 by banker's rounding.
    ''' </summary>
    Private mlngSickHours As Integer
    ''' <summary>
    ''' StartPIW and EndPIW form a second date pair, separate from SickStartDate and SickEndDate;
    ''' neither pair is derived from or checked against the other.
    ''' </summary>
    Private mdtmStartPIW As Date
    Private mdtmEndPIW As Date
    ''' <summary>
    ''' SSPDue is a Double that stays as set even when SSPNotDue is True; setting the flag does not
    ''' zero it.
    ''' </summary>
    Private mdblSSPDue As Double
    Private mblnSSPNotDue As Boolean
    Private mstrSSPNotDueReason As String
    Private mlngQualifyingDays As Integer
    ''' <summary>
    ''' The average earnings and the number of weeks are both Double and stored as given; nothing
    ''' here multiplies or compares them.
    ''' </summary>
    Private mdblAverageWeeklyEarnings As Double
    Private mdblTotalNumberOfWeeks As Double
    ''' <summary>
    ''' WaitingDays and TotalWaitingDays are separate Integers; setting WaitingDays to 3 leaves
    ''' TotalWaitingDays unchanged, so the caller must keep any running total.
    ''' </summary>
    Private mlngWaitingDays As Integer
    Private mlngTotalWaitingDays As Integer

    ''' <summary>
    ''' Declared ahead of the other properties and without a Description marker, but it behaves the
    ''' same way: the value is stored and returned unchanged.
    ''' </summary>
    Public Property TotalWaitingDays() As Integer
        Get
            TotalWaitingDays = mlngTotalWaitingDays
        End Get
        Set(ByVal Value As Integer)
            mlngTotalWaitingDays = Value
        End Set
    End Property

'@Description(" PKPaySick")
    Public Property PKPaySick() As Integer
        Get
            PKPaySick = mlngPKPaySick
        End Get
        Set(ByVal plngValue As Integer)
            mlngPKPaySick = plngValue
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

'@Description(" SickStartDate")
    Public Property SickStartDate() As Date
        Get
            SickStartDate = mdtmSickStartDate
        End Get
        Set(ByVal pvarValue As Date)
            mdtmSickStartDate = pvarValue
        End Set
    End Property

'@Description(" SickEndDate")
    Public Property SickEndDate() As Date
        Get
            SickEndDate = mdtmSickEndDate
        End Get
        Set(ByVal pvarValue As Date)
            mdtmSickEndDate = pvarValue
        End Set
    End Property

'@Description(" SickHours")
    Public Property SickHours() As Integer
        Get
            SickHours = mlngSickHours
        End Get
        Set(ByVal pvarValue As Integer)
            mlngSickHours = pvarValue
        End Set
    End Property

'@Description(" StartPIW")
    Public Property StartPIW() As Date
        Get
            StartPIW = mdtmStartPIW
        End Get
        Set(ByVal pvarValue As Date)
            mdtmStartPIW = pvarValue
        End Set
    End Property

'@Description(" EndPIW")
    Public Property EndPIW() As Date
        Get
            EndPIW = mdtmEndPIW
        End Get
        Set(ByVal pvarValue As Date)
            mdtmEndPIW = pvarValue
        End Set
    End Property

'@Description(" SSPDue")
    Public Property SSPDue() As Double
        Get
            SSPDue = mdblSSPDue
        End Get
        Set(ByVal pvarValue As Double)
            mdblSSPDue = pvarValue
        End Set
    End Property
    '@Description(" SSPNotDue")
    Public Property SSPNotDue() As Boolean
        Get
            SSPNotDue = mblnSSPNotDue
        End Get
        Set(ByVal pvarValue As Boolean)
            mblnSSPNotDue = pvarValue
        End Set
    End Property

'@Description(" SSPNotDueReason")
    Public Property SSPNotDueReason() As String
        Get
            SSPNotDueReason = mstrSSPNotDueReason
        End Get
        Set(ByVal pstrValue As String)
            mstrSSPNotDueReason = pstrValue
        End Set
    End Property

'@Description(" QualifyingDays")
    Public Property QualifyingDays() As Integer
        Get
            QualifyingDays = mlngQualifyingDays
        End Get
        Set(ByVal pvarValue As Integer)
            mlngQualifyingDays = pvarValue
        End Set
    End Property

'@Description(" AverageWeeklyEarnings")
    Public Property AverageWeeklyEarnings() As Double
        Get
            AverageWeeklyEarnings = mdblAverageWeeklyEarnings
        End Get
        Set(ByVal pvarValue As Double)
            mdblAverageWeeklyEarnings = pvarValue
        End Set
    End Property

'@Description(" TotalNumberOfWeeks")
    Public Property TotalNumberOfWeeks() As Double
        Get
            TotalNumberOfWeeks = mdblTotalNumberOfWeeks
        End Get
        Set(ByVal pvarValue As Double)
            mdblTotalNumberOfWeeks = pvarValue
        End Set
    End Property

'@Description(" WaitingDays")
    Public Property WaitingDays() As Integer
        Get
            WaitingDays = mlngWaitingDays
        End Get
        Set(ByVal pvarValue As Integer)
            mlngWaitingDays = pvarValue
        End Set
    End Property


End Class
