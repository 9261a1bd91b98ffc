' Holds one period's SAP figures for a pay record linked by FKPay. It stores start and end dates,
' an amount, a not-due flag with its reason, the BFKITDays and KITDays counts, a week number and a
' FirstSixWeeks flag. Every property is a plain get/set over its field with no checks. Date order,
' agreement between the amount and SAPNotDue, and the day counts are all left to callers.
Imports System.Runtime.InteropServices
<ProgId("clsTempHolMaint_NET.clsPaySAP")> _
Public Class clsPaySAP

Private Const mstr_MODULE_NAME As String = "clsPaySAP"

Private mlngPKPaySAP As Long
Private mlngFKPay As Long
''' <summary>
''' Dates hold Date's default, midnight on 1 January of year 1, until set. Nothing checks that
''' SAPEndDate falls on or after SAPStartDate.
''' </summary>
Private mdtmSAPStartDate As Date
Private mdtmSAPEndDate As Date
Private mdblSAPAmount As Double
Private mblnSAPNotDue As Boolean
Private mstrSAPNotDueReason As String
''' <summary>
''' Day counts are Double, so a fractional value such as 0.5 can be stored.
''' </summary>
Private mdblBFKITDays As Double
Private mdblKITDays As Double
Private mlngWeekNo As Long
''' <summary>
''' FirstSixWeeks is stored independently of WeekNo; setting one never updates the other.
''' </summary>
Private mblnFirstSixWeeks As Boolean

Public Property PKPaySAP() As Long
  Get
    PKPaySAP = mlngPKPaySAP
  End Get
  Set(ByVal lngPKPaySAP As Long)
    mlngPKPaySAP = lngPKPaySAP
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


Public Property SAPStartDate() As Date
  Get
    SAPStartDate = mdtmSAPStartDate
  End Get
  Set(ByVal dtmSAPStartDate As Date)
    mdtmSAPStartDate = dtmSAPStartDate
  End Set
End Property


Public Property SAPEndDate() As Date
  Get
    SAPEndDate = mdtmSAPEndDate
  End Get
  Set(ByVal dtmSAPEndDate As Date)
    mdtmSAPEndDate = dtmSAPEndDate
  End Set
End Property


Public Property SAPAmount() As Double
  Get
    SAPAmount = mdblSAPAmount
  End Get
  Set(ByVal dblSAPAmount As Double)
    mdblSAPAmount = dblSAPAmount
  End Set
End Property


Public Property SAPNotDue() As Boolean
  Get
    SAPNotDue = mblnSAPNotDue
  End Get
  Set(ByVal blnSAPNotDue As Boolean)
    mblnSAPNotDue = blnSAPNotDue
  End Set
End Property


Public Property SAPNotDueReason() As String
  Get
    SAPNotDueReason = mstrSAPNotDueReason
  End Get
  Set(ByVal strSAPNotDueReason As String)
    mstrSAPNotDueReason = strSAPNotDueReason
  End Set
End Property


Public Property BFKITDays() As Double
  Get
    BFKITDays = mdblBFKITDays
  End Get
  Set(ByVal dblBFKITDays As Double)
    mdblBFKITDays = dblBFKITDays
  End Set
End Property


Public Property KITDays() As Double
  Get
    KITDays = mdblKITDays
  End Get
  Set(ByVal dblKITDays As Double)
    mdblKITDays = dblKITDays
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


Public Property FirstSixWeeks() As Boolean
  Get
    FirstSixWeeks = mblnFirstSixWeeks
  End Get
  Set(ByVal blnFirstSixWeeks As Boolean)
    mblnFirstSixWeeks = blnFirstSixWeeks
  End Set
End Property


End Class
