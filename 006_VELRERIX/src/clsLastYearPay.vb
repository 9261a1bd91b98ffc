''' <summary>
''' Holds one pay record as plain read/write properties with no logic. It covers keys and pay
''' frequency, pay date and gross pay, start and end PIW dates with a week count, waiting days,
''' average hours and average weekly earnings. It also holds an SSP-not-due flag with a text reason,
''' opt-out contribution amounts, qualifying earnings, and company and employee keys under LastYears
''' names. No value is derived from another: AverageWeeklyEarnings does not follow GrossPay or
''' TotalNumberOfWeeks, and SSPNotDueReason is not cleared when SSPNotDue is False. Longs start at
''' 0, Doubles at 0.0, Dates at Date.MinValue and the string at Nothing.
''' </summary>
Public Class clsLastYearPay

  Private Const mstr_MODULE_NAME As String = "clsLastYearPay"

  Private mlngPKLastYearPay As Long
  Private mlngFKEmployee As Long
  Private mlngFKLUPayFrequency As Long
  Private mlngTaxWM As Long
  Private mdtmPayDate As Date
  Private mdblGrossPay As Double
  Private mdtmStartPIWDate As Date
  Private mdtmEndPIWDate As Date
  Private mdblTotalNumberOfWeeks As Double
  Private mlngWaitingDays As Long
  Private mdblAverageHours As Double
  Private mblnSSPNotDue As Boolean
  Private mstrSSPNotDueReason As String
  Private mdblAverageWeeklyEarnings As Double
  Private mdblOptOutEeContributions As Double
  Private mdblOptOutErContribs As Double
  Private mdblOptOutAVCContributions As Double
  Private mdblOptOutGovContributions As Double
  Private mdblOptOutEeSalSac As Double
  Private mdblOptOutSalSacAVC As Double
  Private mdblOptOutErNICSaving As Double
  Private mdblOptOutErNICReinvestment As Double
  Private mdblQualifyingEarnings As Double
  Private mlngLastYearsFKCompany As Long
  Private mlngLastYearsFKEmployee As Long
  Private mlngenmStatutoryAbsenceInFinalPeriod As Long

  Property PKLastYearPay() As Long
    Get
      PKLastYearPay = mlngPKLastYearPay
    End Get
    Set(ByVal Value As Long)
      mlngPKLastYearPay = Value
    End Set
  End Property

  Property FKEmployee() As Long
    Get
      FKEmployee = mlngFKEmployee
    End Get
    Set(ByVal Value As Long)
      mlngFKEmployee = Value
    End Set
  End Property

  Property FKLUPayFrequency() As Long
    Get
      FKLUPayFrequency = mlngFKLUPayFrequency
    End Get
    Set(ByVal Value As Long)
      mlngFKLUPayFrequency = Value
    End Set
  End Property

  Property TaxWM() As Long
    Get
      TaxWM = mlngTaxWM
    End Get
    Set(ByVal Value As Long)
      mlngTaxWM = Value
    End Set
  End Property

  Property PayDate() As Date
    Get
      PayDate = mdtmPayDate
    End Get
    Set(ByVal Value As Date)
      mdtmPayDate = Value
    End Set
  End Property

  Property GrossPay() As Double
    Get
      GrossPay = mdblGrossPay
    End Get
    Set(ByVal Value As Double)
      mdblGrossPay = Value
    End Set
  End Property

  Property StartPIWDate() As Date
    Get
      StartPIWDate = mdtmStartPIWDate
    End Get
    Set(ByVal Value As Date)
      mdtmStartPIWDate = Value
    End Set
  End Property

  Property EndPIWDate() As Date
    Get
      EndPIWDate = mdtmEndPIWDate
    End Get
    Set(ByVal Value As Date)
      mdtmEndPIWDate = Value
    End Set
  End Property

  Property TotalNumberOfWeeks() As Double
    Get
      TotalNumberOfWeeks = mdblTotalNumberOfWeeks
    End Get
    Set(ByVal Value As Double)
      mdblTotalNumberOfWeeks = Value
    End Set
  End Property

  Property WaitingDays() As Long
    Get
      WaitingDays = mlngWaitingDays
    End Get
    Set(ByVal Value As Long)
      mlngWaitingDays = Value
    End Set
  End Property

  Property AverageHours() As Double
    Get
      AverageHours = mdblAverageHours
    End Get
    Set(ByVal Value As Double)
      mdblAverageHours = Value
    End Set
  End Property

  Property SSPNotDue() As Boolean
    Get
      SSPNotDue = mblnSSPNotDue
    End Get
    Set(ByVal Value As Boolean)
      mblnSSPNotDue = Value
    End Set
  End Property

  Property SSPNotDueReason() As String
    Get
      SSPNotDueReason = mstrSSPNotDueReason
    End Get
    Set(ByVal Value As String)
      mstrSSPNotDueReason = Value
    End Set
  End Property

  Property AverageWeeklyEarnings() As Double
    Get
      AverageWeeklyEarnings = mdblAverageWeeklyEarnings
    End Get
    Set(ByVal Value As Double)
      mdblAverageWeeklyEarnings = Value
    End Set
  End Property

  Property OptOutEeContributions() As Double
    Get
      OptOutEeContributions = mdblOptOutEeContributions
    End Get
    Set(ByVal Value As Double)
      mdblOptOutEeContributions = Value
    End Set
  End Property

  Property OptOutErContribs() As Double
    Get
      OptOutErContribs = mdblOptOutErContribs
    End Get
    Set(ByVal Value As Double)
      mdblOptOutErContribs = Value
    End Set
  End Property

  Property OptOutAVCContributions() As Double
    Get
      OptOutAVCContributions = mdblOptOutAVCContributions
    End Get
    Set(ByVal Value As Double)
      mdblOptOutAVCContributions = Value
    End Set
  End Property

  Property OptOutGovContributions() As Double
    Get
      OptOutGovContributions = mdblOptOutGovContributions
    End Get
    Set(ByVal Value As Double)
      mdblOptOutGovContributions = Value
    End Set
  End Property

  Property OptOutEeSalSac() As Double
    Get
      OptOutEeSalSac = mdblOptOutEeSalSac
    End Get
    Set(ByVal Value As Double)
      mdblOptOutEeSalSac = Value
    End Set
  End Property

  Property OptOutSalSacAVC() As Double
    Get
      OptOutSalSacAVC = mdblOptOutSalSacAVC
    End Get
    Set(ByVal Value As Double)
      mdblOptOutSalSacAVC = Value
    End Set
  End Property

  Property OptOutErNICSaving() As Double
    Get
      OptOutErNICSaving = mdblOptOutErNICSaving
    End Get
    Set(ByVal Value As Double)
      mdblOptOutErNICSaving = Value
    End Set
  End Property

  Property OptOutErNICReinvestment() As Double
    Get
      OptOutErNICReinvestment = mdblOptOutErNICReinvestment
    End Get
    Set(ByVal Value As Double)
      mdblOptOutErNICReinvestment = Value
    End Set
  End Property

  Property QualifyingEarnings() As Double
    Get
      QualifyingEarnings = mdblQualifyingEarnings
    End Get
    Set(ByVal Value As Double)
      mdblQualifyingEarnings = Value
    End Set
  End Property

  Property LastYearsFKCompany() As Long
    Get
      LastYearsFKCompany = mlngLastYearsFKCompany
    End Get
    Set(ByVal Value As Long)
      mlngLastYearsFKCompany = Value
    End Set
  End Property

  Property LastYearsFKEmployee() As Long
    Get
      LastYearsFKEmployee = mlngLastYearsFKEmployee
    End Get
    Set(ByVal Value As Long)
      mlngLastYearsFKEmployee = Value
    End Set
  End Property

  Property enmStatutoryAbsenceInFinalPeriod() As Long
    Get
      enmStatutoryAbsenceInFinalPeriod = mlngenmStatutoryAbsenceInFinalPeriod
    End Get
    Set(ByVal Value As Long)
      mlngenmStatutoryAbsenceInFinalPeriod = Value
    End Set
  End Property
End Class
