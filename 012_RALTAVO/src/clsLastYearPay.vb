' Holds one pay record as plain values: pay date, a PIW date range, week and day counts, averages,
' an SSPNotDue flag with its reason, a set of OptOut amounts and QualifyingEarnings. Each property
' reads or writes one private field with no validation, so averages and totals are stored as
' supplied rather than worked out here. FKEmployee, LastYearsFKEmployee and LastYearsFKCompany are
' separate fields that the class never copies between, so each must be set on its own.
' clsLastYearPays.Add creates these objects and returns them blank.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
<ProgId("clsTempHolMaint_NET.clsLastYearPay")> Public Class clsLastYearPay
	
    '--- Start of code -------------------------------------------------------------------
	
    Const mstr_MODULE_NAME As String = "clsLastYearPay"

    ''' <summary>
    ''' Keys and counts here are 64-bit Long, unlike the Integer keys in clsInvoice. Under Option
    ''' Strict Off, assigning one to an Integer elsewhere overflows above 2147483647.
    ''' </summary>
    Private mlngPKLastYearPay As Long
    Private mlngFKEmployee As Long
    Private mlngFKLUPayFrequency As Long
    Private mlngTaxWM As Long
    ''' <summary>
    ''' PayDate, StartPIWDate and EndPIWDate hold Date.MinValue until set, and nothing checks that
    ''' StartPIWDate falls on or before EndPIWDate.
    ''' </summary>
    Private mdtmPayDate As Date
    Private mdblGrossPay As Double
    Private mdtmStartPIWDate As Date
    Private mdtmEndPIWDate As Date
    ''' <summary>
    ''' TotalNumberOfWeeks is a Double, so a part week such as 8.5 is kept, while WaitingDays is a
    ''' whole-number Long.
    ''' </summary>
    Private mdblTotalNumberOfWeeks As Double
    Private mlngWaitingDays As Long
    Private mdblAverageHours As Double
    ''' <summary>
    ''' SSPNotDue and SSPNotDueReason are independent. The reason is Nothing until set and is not
    ''' cleared when the flag goes back to False.
    ''' </summary>
    Private mblnSSPNotDue As Boolean
    Private mstrSSPNotDueReason As String
    ''' <summary>
    ''' This value is not derived from GrossPay and TotalNumberOfWeeks. For GrossPay 1700 over 8.5
    ''' weeks, the caller must set 200 itself.
    ''' </summary>
    Private mdblAverageWeeklyEarnings As Double
    ''' <summary>
    ''' The OptOut amounts are eight independent Doubles with no total property, so any sum of them
    ''' has to be formed by the caller.
    ''' </summary>
    Private mdblOptOutEeContributions As Double
    Private mdblOptOutErContribs As Double
    Private mdblOptOutAVCContributions As Double
    Private mdblOptOutGovContributions As Double
    Private mdblOptOutEeSalSac As Double
    Private mdblOptOutSalSacAVC As Double
    Private mdblOptOutErNICSaving As Double
    Private mdblOptOutErNICReinvestment As Double
    ''' <summary>
    ''' Stored as given, with no link to GrossPay.
    ''' </summary>
    Private mdblQualifyingEarnings As Double
    ''' <summary>
    ''' LastYearsFKCompany and LastYearsFKEmployee are kept apart from FKEmployee, and setting one
    ''' never changes another.
    ''' </summary>
    Private mlngLastYearsFKCompany As Long
    Private mlngLastYearsFKEmployee As Long

    ''' <summary>
    ''' Set accepts any Long, including 0 or a negative value, with no uniqueness check across the
    ''' objects held by clsLastYearPays.
    ''' </summary>
    Public Property PKLastYearPay() As Long
        Get
            PKLastYearPay = mlngPKLastYearPay
        End Get
        Set(ByVal Value As Long)
            mlngPKLastYearPay = Value
        End Set
    End Property

    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Long)
            mlngFKEmployee = Value
        End Set
    End Property

    Public Property FKLUPayFrequency() As Long
        Get
            FKLUPayFrequency = mlngFKLUPayFrequency
        End Get
        Set(ByVal Value As Long)
            mlngFKLUPayFrequency = Value
        End Set
    End Property

    Public Property TaxWM() As Long
        Get
            TaxWM = mlngTaxWM
        End Get
        Set(ByVal Value As Long)
            mlngTaxWM = Value
        End Set
    End Property

    Public Property PayDate() As Date
        Get
            PayDate = mdtmPayDate
        End Get
        Set(ByVal Value As Date)
            mdtmPayDate = Value
        End Set
    End Property

    Public Property GrossPay() As Double
        Get
            GrossPay = mdblGrossPay
        End Get
        Set(ByVal Value As Double)
            mdblGrossPay = Value
        End Set
    End Property

    Public Property StartPIWDate() As Date
        Get
            StartPIWDate = mdtmStartPIWDate
        End Get
        Set(ByVal Value As Date)
            mdtmStartPIWDate = Value
        End Set
    End Property

    Public Property EndPIWDate() As Date
        Get
            EndPIWDate = mdtmEndPIWDate
        End Get
        Set(ByVal Value As Date)
            mdtmEndPIWDate = Value
        End Set
    End Property

    Public Property TotalNumberOfWeeks() As Double
        Get
            TotalNumberOfWeeks = mdblTotalNumberOfWeeks
        End Get
        Set(ByVal Value As Double)
            mdblTotalNumberOfWeeks = Value
        End Set
    End Property

    Public Property WaitingDays() As Long
        Get
            WaitingDays = mlngWaitingDays
        End Get
        Set(ByVal Value As Long)
            mlngWaitingDays = Value
        End Set
    End Property

    Public Property AverageHours() As Double
        Get
            AverageHours = mdblAverageHours
        End Get
        Set(ByVal Value As Double)
            mdblAverageHours = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns False for a new object, the Boolean default, so an unset flag reads the same as one
    ''' explicitly cleared.
    ''' </summary>
    Public Property SSPNotDue() As Boolean
        Get
            SSPNotDue = mblnSSPNotDue
        End Get
        Set(ByVal Value As Boolean)
            mblnSSPNotDue = Value
        End Set
    End Property

    ''' <summary>
    ''' Can return Nothing. Building a message with &amp; yields an empty piece, but calling Trim or
    ''' Length on it raises NullReferenceException.
    ''' </summary>
    Public Property SSPNotDueReason() As String
        Get
            SSPNotDueReason = mstrSSPNotDueReason
        End Get
        Set(ByVal Value As String)
            mstrSSPNotDueReason = Value
        End Set
    End Property

    Public Property AverageWeeklyEarnings() As Double
        Get
            AverageWeeklyEarnings = mdblAverageWeeklyEarnings
        End Get
        Set(ByVal Value As Double)
            mdblAverageWeeklyEarnings = Value
        End Set
    End Property

    Public Property OptOutEeContributions() As Double
        Get
            OptOutEeContributions = mdblOptOutEeContributions
        End Get
        Set(ByVal Value As Double)
            mdblOptOutEeContributions = Value
        End Set
    End Property

    Public Property OptOutErContribs() As Double
        Get
            OptOutErContribs = mdblOptOutErContribs
        End Get
        Set(ByVal Value As Double)
            mdblOptOutErContribs = Value
        End Set
    End Property

    Public Property OptOutAVCContributions() As Double
        Get
            OptOutAVCContributions = mdblOptOutAVCContributions
        End Get
        Set(ByVal Value As Double)
            mdblOptOutAVCContributions = Value
        End Set
    End Property

    Public Property OptOutGovContributions() As Double
        Get
            OptOutGovContributions = mdblOptOutGovContributions
        End Get
        Set(ByVal Value As Double)
            mdblOptOutGovContributions = Value
        End Set
    End Property

    Public Property OptOutEeSalSac() As Double
        Get
            OptOutEeSalSac = mdblOptOutEeSalSac
        End Get
        Set(ByVal Value As Double)
            mdblOptOutEeSalSac = Value
        End Set
    End Property

    Public Property OptOutSalSacAVC() As Double
        Get
            OptOutSalSacAVC = mdblOptOutSalSacAVC
        End Get
        Set(ByVal Value As Double)
            mdblOptOutSalSacAVC = Value
        End Set
    End Property

    Public Property OptOutErNICSaving() As Double
        Get
            OptOutErNICSaving = mdblOptOutErNICSaving
        End Get
        Set(ByVal Value As Double)
            mdblOptOutErNICSaving = Value
        End Set
    End Property

    Public Property OptOutErNICReinvestment() As Double
        Get
            OptOutErNICReinvestment = mdblOptOutErNICReinvestment
        End Get
        Set(ByVal Value As Double)
            mdblOptOutErNICReinvestment = Value
        End Set
    End Property

    Public Property QualifyingEarnings() As Double
        Get
            QualifyingEarnings = mdblQualifyingEarnings
        End Get
        Set(ByVal Value As Double)
            mdblQualifyingEarnings = Value
        End Set
    End Property

    Public Property LastYearsFKCompany() As Long
        Get
            LastYearsFKCompany = mlngLastYearsFKCompany
        End Get
        Set(ByVal Value As Long)
            mlngLastYearsFKCompany = Value
        End Set
    End Property

    Public Property LastYearsFKEmployee() As Long
        Get
            LastYearsFKEmployee = mlngLastYearsFKEmployee
        End Get
        Set(ByVal Value As Long)
            mlngLastYearsFKEmployee = Value
        End Set
    End Property
	
End Class
