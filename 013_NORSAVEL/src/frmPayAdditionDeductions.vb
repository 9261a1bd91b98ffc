' Holds the form-level state for editing an employee's pay additions, deductions, pensions,
' absences and statutory leave payments. It keeps fixed constants, one collection object for each
' record area, and matching sets of dirty flags and modification modes for each editing area. With
' Option Strict Off, late-bound calls and implicit narrowing conversions compile in this class.
Option Strict Off
Option Explicit On
Imports VELRERIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtThisPeriodSplitDays As System.Windows.Forms.TextBox
    Friend WithEvents txtBFSplitDays As System.Windows.Forms.TextBox

    ''' <summary>
    ''' It has no access modifier, and a class-level constant without one is Private in Visual
    ''' Basic.
    ''' </summary>
    Const mbln_DEBUG_MODE As Boolean = False
    Private Const mlng_MALE_RETIRING_AGE As Integer = 65
    Private Const mlng_FEMALE_RETIRING_AGE As Integer = 60
    Private Const mstr_MODULE_NAME As String = "frmPayAdditionDeduction"
    ''' <summary>
    ''' '#' placeholders drop leading zeros, while "0.00" forces at least one integer digit and two
    ''' decimals, so 5 formats as "5.00" and 0.5 as "0.50".
    ''' </summary>
    Private Const mstr_CURRENCY_FORMAT As String = "################0.00"
    Private Const mstr_DATE_MASK As String = "##/##/####"
    Private Const mstr_DEFAULT_NI_NUMBER As String = "TN000000M"
    Private Const mstr_BASIC_PAY_RATE As String = "Basic Rate"

    ''' <summary>
    ''' The employee's additions and deductions share one collection class,
    ''' clsPayAdditionDeductions, and the company-level lists below likewise share
    ''' clsAdditionDeductions.
    ''' </summary>
    Private mcolPayDeductions As clsPayAdditionDeductions
    Private mcolPayAEOs As clsPayAEOs

    'tax credits
    Private mcolPayTaxCredits As clsPayTaxCredits

    Private mobjEmployee As clsEmployee
    Private mcolPayAdditions As clsPayAdditionDeductions
    Private mcolCompanyAdditions As clsAdditionDeductions
    Private mcolCompanyDeductions As clsAdditionDeductions

    Private mObjPay As clsPay

    'Pension Funds
    Private mcolPayPensionFunds As clsPayPensionFunds
    Private mcolPensionFunds As clsPensionFunds
    Private mcolLUPensionSchemeTypes As clsLUPensionSchemeTypes

    Private mcolPayHolidays As clsPayHolidays

    'Absences
    Private mcolPayAbsences As clsPayAbsences

    'SAPs
    Private mcolPaySAPs As clsPaySAPs
    Private mcolPaySMPs As clsPaySMPs
    Private mcolPaySPPs As clsPaySPPs

    Private mcolPaySharedPLs As clsPaySharedPLs

    'Sick pay recording
    Public mcolPaySicks As clsPaySicks

    Private mcolPartnerDetailss As clsPartnerDetailss
    Private mblnDisableTabs As Boolean
    Private mlngCurrentTab As Integer
    ''' <summary>
    ''' mblnDirty is a form-wide flag that sits beside one flag per area. The modification modes
    ''' below pair with the same areas, except rate and student loan, which have only a flag.
    ''' </summary>
    Private mblnDirty As Boolean
    Private mblnDirtyAbsence As Boolean
    Private mblnDirtyAddition As Boolean
    Private mblnDirtyDeduction As Boolean
    Private mblnDirtyPay As Boolean
    Private mblnDirtyPension As Boolean
    Private mblnDirtyAEPension As Boolean
    Private mbln
    Private mblnDirtyRate As Boolean
    Private mblnDirtyStudentLoan As Boolean
    ''' <summary>
    ''' mblnPopulated has separate populated flags for the additional, main and auto-enrolment
    ''' pension areas.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mblnAdditionalPensionPopulated As Boolean
    Private mblnMainPensionPopulated As Boolean
    Private mblnAEPensionPopulated As Boolean
    Private mblnFirstTimeIn As Boolean
    Private mlngPKCompany As Integer
    Private mlngPKEmployee As Integer
    ''' <summary>
    ''' A second employee key is kept apart from mlngPKEmployee, so the two can differ.
    ''' </summary>
    Private mlngStartPKEmployee As Integer
    Private mlngModificationMode As qgModificationModeEnum
    Private mlngModificationModeAbsence As qgModificationModeEnum
    Private mlngModificationModeAddition As qgModificationModeEnum
    Private mlngModificationModeDeduction As qgModificationModeEnum
    Private mlngModificationModePay As qgModificationModeEnum
    Private mlngModificationModePension As qgModificationModeEnum
    Private mlngModificationModeAEPension As qgModificationModeEnum
    Private mstrCurrentTaxYear As String
    Private mdblPayRate As Double
    Private mblnBACSDeduction As Boolean
    Private objTorteTec2Error As clsTALMEVIKError
    ''' <summary>
    ''' There is one average-weekly-earnings figure for each statutory payment kind held in a
    ''' collection above: SAP, SMP, SPP, shared parental leave and SSP (the sick collection).
    ''' </summary>
    Private mdblAverageWeeklyEarningsSAP As Double
    Private mdblAverageWeeklyEarningsSMP As Double
    Private mdblAverageWeeklyEarningsSPP As Double
    Private mdblAverageWeeklyEarningsSharedPL As Double
    Private mdblAverageWeeklyEarningsSSP As Double
    Private mdblBasicPay As Double
    Private mlngBasicPayAdjustment As Integer
    Private mdtmStartPayPeriod As Date
    Private mdtmEndPayPeriod As Date
    Private mdblHolidayGPPer As Double
    Private mdblHolCreditsAdjustment As Double
    Private mdblHolPayCreditTaken As Double
    Private mdblHolPayCreditsBalance As Double
    Private mlngPKCustomerNone As Integer
    Private mlngPKBillingRateNone As Integer
    Private mcolGeneralLedgers As clsGeneralLedgers

    Private Const strVAR As String = "var"

    'ABSENCE TYPES
    Private Const mstr_ABSENCE_HOLIDAY As String = "Holiday"
    Private Const mstr_ABSENCE_SICK_LEAVE As String = "Sick Leave"
    Private Const mstr_ABSENCE_AUTHORISED As String = "Authorised"
    Private Const mstr_ABSENCE_UNAUTHORISED As String = "Unauthorised"
    Private Const mstr_ABSENCE_MATERNITY As String = "Maternity"
    Private Const mstr_ABSENCE_PATERNITY As String = "Paternity"
    Private Const mstr_ABSENCE_ADOPTION As String = "Adoption"
    ''' <summary>
    ''' Every other absence type is a full word, but shared parental leave uses the short code
    ''' "ShPP", so text compared with it must match that code exactly.
    ''' </summary>
    Private Const mstr_ABSENCE_SHARED_PARENTAL_LEAVE As String = "ShPP"

End Class
