' Holds one sickness entry for a pay record (FKPay). It stores the sick start and end dates,
' hours, the StartPIW and EndPIW dates, the SSP amount due or a not-due flag with its reason,
' qualifying and waiting day counts, TotalWaitingDays, average weekly earnings and a week total.
' It does no calculation: each property only reads or writes its field. Whatever fills the object
' must work out the figures and keep them consistent; for example, SSPDue and SSPNotDue can both
' be set at once.
Imports System.Runtime.InteropServices
<ProgId("clsPaySick_NET.clsPaySick")> _
Public Class clsPaySick

Private Const mstr_MODULE_NAME As String = "clsPaySick"

''' <summary>
''' Although the fields use the lng prefix, they are declared Integer, so these keys and counts are
''' 32-bit. A larger Long passed in overflows when it is converted.
''' </summary>
Private mlngPKPaySick As Integer
Private mlngFKPay As Integer
Private mdtmSickStartDate As Date
Private mdtmSickEndDate As Date
''' <summary>
''' Hours are whole numbers, so a fractional value passed in is rounded on conversion to Integer.
''' </summary>
Private mlngSickHours As Integer
Private mdtmStartPIW As Date
Private mdtmEndPIW As Date
Private mdblSSPDue As Double
Private mblnSSPNotDue As Boolean
Private mstrSSPNotDueReason As String
Private mlngQualifyingDays As Integer
Private mdblAverageWeeklyEarnings As Double
''' <summary>
''' TotalNumberOfWeeks is Double, so it can hold part weeks.
''' </summary>
Private mdblTotalNumberOfWeeks As Double
Private mlngWaitingDays As Integer
''' <summary>
''' WaitingDays and TotalWaitingDays are stored separately, and setting one never updates the other.
''' </summary>
Private mlngTotalWaitingDays As Integer

Public Property TotalWaitingDays() As Integer
  Get
    TotalWaitingDays = mlngTotalWaitingDays
  End Get
  Set(ByVal lngTotalWaitingDays As Integer)
    mlngTotalWaitingDays = lngTotalWaitingDays
  End Set
End Property


Public Property PKPaySick() As Integer
  Get
    PKPaySick = mlngPKPaySick
  End Get
  Set(ByVal lngPKPaySick As Integer)
    mlngPKPaySick = lngPKPaySick
  End Set
End Property


Public Property FKPay() As Integer
  Get
    FKPay = mlngFKPay
  End Get
  Set(ByVal lngFKPay As Integer)
    mlngFKPay = lngFKPay
  End Set
End Property


Public Property SickStartDate() As Date
  Get
    SickStartDate = mdtmSickStartDate
  End Get
  Set(ByVal dtmSickStartDate As Date)
    mdtmSickStartDate = dtmSickStartDate
  End Set
End Property


Public Property SickEndDate() As Date
  Get
    SickEndDate = mdtmSickEndDate
  End Get
  Set(ByVal dtmSickEndDate As Date)
    mdtmSickEndDate = dtmSickEndDate
  End Set
End Property


Public Property SickHours() As Integer
  Get
    SickHours = mlngSickHours
  End Get
  Set(ByVal lngSickHours As Integer)
    mlngSickHours = lngSickHours
  End Set
End Property


Public Property StartPIW() As Date
  Get
    StartPIW = mdtmStartPIW
  End Get
  Set(ByVal dtmStartPIW As Date)
    mdtmStartPIW = dtmStartPIW
  End Set
End Property


Public Property EndPIW() As Date
  Get
    EndPIW = mdtmEndPIW
  End Get
  Set(ByVal dtmEndPIW As Date)
    mdtmEndPIW = dtmEndPIW
  End Set
End Property


Public Property SSPDue() As Double
  Get
    SSPDue = mdblSSPDue
  End Get
  Set(ByVal dblSSPDue As Double)
    mdblSSPDue = dblSSPDue
  End Set
End Property


Public Property SSPNotDue() As Boolean
  Get
    SSPNotDue = mblnSSPNotDue
  End Get
  Set(ByVal blnSSPNotDue As Boolean)
    mblnSSPNotDue = blnSSPNotDue
  End Set
End Property


Public Property SSPNotDueReason() As String
  Get
    SSPNotDueReason = mstrSSPNotDueReason
  End Get
  Set(ByVal strSSPNotDueReason As String)
    mstrSSPNotDueReason = strSSPNotDueReason
  End Set
End Property


Public Property QualifyingDays() As Integer
  Get
    QualifyingDays = mlngQualifyingDays
  End Get
  Set(ByVal lngQualifyingDays As Integer)
    mlngQualifyingDays = lngQualifyingDays
  End Set
End Property


Public Property AverageWeeklyEarnings() As Double
  Get
    AverageWeeklyEarnings = mdblAverageWeeklyEarnings
  End Get
  Set(ByVal dblAverageWeeklyEarnings As Double)
    mdblAverageWeeklyEarnings = dblAverageWeeklyEarnings
  End Set
End Property


Public Property TotalNumberOfWeeks() As Double
  Get
    TotalNumberOfWeeks = mdblTotalNumberOfWeeks
  End Get
  Set(ByVal dblTotalNumberOfWeeks As Double)
    mdblTotalNumberOfWeeks = dblTotalNumberOfWeeks
  End Set
End Property


Public Property WaitingDays() As Integer
  Get
    WaitingDays = mlngWaitingDays
  End Get
  Set(ByVal lngWaitingDays As Integer)
    mlngWaitingDays = lngWaitingDays
  End Set
End Property


End Class
