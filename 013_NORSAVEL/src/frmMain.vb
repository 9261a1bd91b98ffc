' Declares the designer side of the main pay-entry form. The constructor builds the controls, then
' attaches the form as a child of the frmMDI container, and Dispose releases the designer's
' component list. The rest is module-level state for one employee's pay calculation: status and
' mode constants, per-band NI amounts for two NI codes, and collections of pay additions,
' deductions, pensions and statutory payments. It also holds average weekly amounts and
' auto-enrolment and bulk-processing flags. Only the DataTables, the two cancel objects and a few
' Booleans get initialisers; every other field starts at its type's default.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VELRERIX
Imports NORMEVEX
Imports DORVAVO.Datasets.Standard
Imports NORSAVELStartUp.clsLoadLists
Imports NORSAVEL.clsUtilsDep
Imports NORSAVEL.clsAOEChangeRatesDep
Imports NORSAVEL.clsGrossUpNetDep
Imports NORSAVEL.clsEmployeeAddDeductsDep
Imports NORSAVEL.clsEmployeePensionsDep
Imports NORSAVEL.clsEmployeeAEOsDep
Imports NORSAVEL.clsEmployeeTaxCreditsDep
Imports NORSAVEL.clsEmployeePayRatesDep
Imports NORSAVEL.clsStarterCheckDep
Imports NORSAVEL.clsEmployeeHolidayDaysOwedDep
Imports NORSAVEL.clsEmployeeHolidayDayDep
Imports NORSAVEL.clsEmployeeAbsenceDep
Imports NORSAVEL.clsEmployeeSicknessDep
Imports NORSAVEL.clsEmployeeSMPDep
Imports NORSAVEL.clsDBTransitionCheckDep
Imports NORSAVEL.clsEmployeeSPPDep
Imports NORSAVEL.clsEmployeeSAPDep
Imports NORSAVEL.clsEmployeeASPPDep
Imports NORSAVEL.clsEmployeeSharedPLDep
Imports NORSAVEL.clsEmployeeNIHistoryDep
Imports NORSAVEL.clsPayDep
Imports NORSAVEL.clsErrorCheckIncomeTaxDep
Imports NORSAVEL.clsErrorCheckNICodeDep
Imports NORSAVEL.clsEmployeeStarterLeaversDep

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponent()
		' Setting MdiParent makes this form an MDI child of the default frmMDI instance, which
		' My.Forms creates on first access; WinForms throws ArgumentException if that form is not
		' an MDI container.
		MdiParent = My.Forms.frmMDI
		' Showing the parent after attaching gives the child a visible container to appear in.
		My.Forms.frmMDI.Show()
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Components are disposed only on an explicit Dispose call; on the finalizer path, where
		' Disposing is False, managed objects may already be finalized, so they are left alone.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call sits outside the If, so it runs in both cases and the form's own resources
		' are released either way.
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets handlers bind to these controls through Handles clauses, and assigning a new
	''' control object to the field moves those bindings to it automatically.
	''' </summary>
	Friend WithEvents cmdRTI As System.Windows.Forms.Button
	Friend WithEvents fraReprocess As System.Windows.Forms.GroupBox
	Friend WithEvents rbCustomerError As System.Windows.Forms.RadioButton
	Friend WithEvents rbBureauAdministrationError As System.Windows.Forms.RadioButton
	Friend WithEvents chkChargable As System.Windows.Forms.CheckBox
	Friend WithEvents lblTestMode As System.Windows.Forms.Label

	'TaskRef: TALMEVIK-919 - Updated some hard codings to constants for Update Schema on 06/02/2018 (EncompaseRef: AI-1561)
	Private Const mstr_MODULE_NAME As String = "frmMain"
	Private Const mbln_DEBUG_MODE As Boolean = False

	''' <summary>
	''' Each # is an optional digit and 0.00 forces two decimals with no grouping, so 1234.5 formats
	''' as 1234.50 and 0 as 0.00.
	''' </summary>
	Private Const mstr_CURRENCY_FORMAT As String = "################0.00"

	''' <summary>
	''' Mask of ten characters: two digits, slash, two digits, slash, four digits.
	''' </summary>
	Private Const mstr_DATE_MASK As String = "##/##/####"

    ''' <summary>
    ''' Period status codes 0 to 3; together with the groups 4 to 9 and 10 to 12 below, no value
    ''' repeats, so a single Integer can carry any one of them unambiguously.
    ''' </summary>
    Private Const mint_UNPROCESSED As Integer = 0
    Private Const mint_OPEN_AND_NOT_PAID As Integer = 1
    Private Const mint_OPEN_AND_PAID As Integer = 2
    Private Const mint_CLOSED As Integer = 3

    Private Const mint_TALMEVIK As Integer = 4
    Private Const mint_DD As Integer = 5
    Private Const mint_BELDENEX As Integer = 6
    Private Const mint_GALRALIA As Integer = 7
    Private Const mint_LEVEL As Integer = 8
    Private Const mint_SQUARE As Integer = 9

    Private Const mint_RTI_OFF As Integer = 10
    Private Const mint_RTI_ON As Integer = 11
    Private Const mint_RTI_UNPAID As Integer = 12

	Private Const mlng_NEXT_LEFT_POSITION As Integer = 915

    ''' <summary>
    ''' Explicit False matches the Boolean default; the neighbouring flags without an initialiser
    ''' also start False.
    ''' </summary>
    Private mblnDirectorJustChangedToThirdNICode As Boolean = False
    Private mblnNICodeJustChangedToDeferredCode As Boolean
	Private mblnChangeButtonPressedInCalcMode As Boolean

	Private mblnDirty As Boolean
	Private mblnPopulated As Boolean
	Private mblnCalculated As Boolean
	Private mblnDisplayCalculationFrame As Boolean
	Private mblnDisplayResultsFrame As Boolean
	Private mblnRestartExistingPayPeriod As Boolean
	Private mblnCarryForward As Boolean
	Private mblnCarryForwardClicked As Boolean
	Private mblnTaxRebateDue As Boolean
	Private mblnTaxRebateSetInCode As Boolean
	Private mblnDirectorNICodeChanged As Boolean
	Private mblnCalcDirForLastPeriodNotAppDirNI As Boolean
	Private mdblSecondPayment As Double
	Private mblnFinalPayment As Boolean

	Private mblnSaving As Boolean
	Private mblnOpenAndPaying As Boolean

	Private mlngCallCount As Integer


	''' <summary>
	''' Amounts for the first NI code, one field per earnings band; the block starting at the second
	''' code mirrors it, and the STtoUEL pair for both codes sits at the end of that block.
	''' </summary>
	Private mlngNICode1LUNICode As Integer
	Private mdblNICode1UptoLEL As Double
	Private mdblNICode1LELtoET As Double
	Private mdblNICode1ETtoUAP As Double
	Private mdblNICode1UAPtoUEL As Double
	Private mdblNICode1AboveUEL As Double
	Private mdblNICode1NIEE As Double
	Private mdblNICode1NIER As Double
	Private mdblNICode1NITotal As Double

	''' <summary>
	''' Alternative band splits on ST and PT boundaries, held alongside the ET-based fields above
	''' for the same code.
	''' </summary>
	Private mdblNICode1LELtoST As Double
	Private mdblNICode1STtoPT As Double
	Private mdblNICode1PTtoUAP As Double
	Private mdblNICode1LELtoPT As Double
	Private mdblNICode1PTtoST As Double
	Private mdblNICode1STtoUAP As Double

	Private mdblNICode2UptoLEL As Double
	Private mdblNICode2LELtoET As Double
	Private mdblNICode2ETtoUAP As Double
	Private mdblNICode2UAPtoUEL As Double
	Private mdblNICode2AboveUEL As Double
	Private mdblNICode2NIEE As Double
	Private mdblNICode2NIER As Double
	Private mdblNICode2NITotal As Double

	Private mdblNICode2LELtoST As Double
	Private mdblNICode2STtoPT As Double
	Private mdblNICode2PTtoUAP As Double
	Private mdblNICode2LELtoPT As Double
	Private mdblNICode2PTtoST As Double
	Private mdblNICode2STtoUAP As Double
    Private mdblNICode1STtoUEL As Double
    Private mdblNICode2STtoUEL As Double

	Private mlngNIRefundCode As Integer
	Private mlngPKPay As Integer
	Private mlngOriginalNoPayWksAdd As Integer
	Private mlngOriginalNoPayWksDed As Integer

	''' <summary>
	''' Two separate clsPay references; because clsPay is a class, assigning one to the other makes
	''' both point at the same object rather than copying it.
	''' </summary>
	Private mObjPay As clsPay
	Private mObjPaySaved As clsPay
	Private mcolPayNIs As clsPayNIs
	Private mobjPayNIRebate As clsPayNI
	Private mobjAdditionalPayNI As clsPayNI
	Private mobjOriginalNIRefundCode As clsPayNI
	Private mobjNICodeJustChangedToDeferredNICode As clsPayNI
	Private mcolPayAdditions As clsPayAdditionDeductions
	Private mcolPayDeductions As clsPayAdditionDeductions
	Private mcolPayPensionFunds As clsPayPensionFunds
	Private mcolPayAEOs As clsPayAEOs

	''' <summary>
	''' Field initialisers create these typed DataTables when the form is constructed, so they start
	''' empty rather than Nothing.
	''' </summary>
	Private mdtPayBenefitInKind As New dstPayBenefitInKind.tblPayBenefitInKindDataTable
	Private mdtPayCarBenefitInKind As New dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable

	Private mcolPayHolidays As clsPayHolidays
	Private mcolPayAbsences As clsPayAbsences
	Private mcolPaySAPs As clsPaySAPs
	Private mcolPaySMPs As clsPaySMPs
	Private mcolPaySPPs As clsPaySPPs
    Private mcolPayASPPs As clsPayASPPs
	Private mcolPaySicks As clsPaySicks
	Private mcolPaySharedPLs As clsPaySharedPLs
    Private mcolAutoEnrolHistorys As clsAutoEnrolHistorys

	Private mdblAverageWeeklySMP As Double
	Private mdblAverageWeeklySPP As Double
	Private mdblAverageWeeklySAP As Double
	Private mdblAverageWeeklySSP As Double
	Private mdblAverageWeeklyASPP As Double
	Private mdblAverageWeeklyEarningsSharedPL As Double

	Private mlngPayStatutoryPayManually As Integer
	Private mlngBasicPayAdjustment As Integer

	''' <summary>
	''' Holds an Integer whatever its prefix suggests; with Option Strict Off, a Double assigned
	''' here is rounded to a whole number.
	''' </summary>
	Private mdblNIApplicableFromPeriod As Integer

	Private mobjPAYEData As clsPAYEData

	Private mcolEmployeeAdditions As clsEmployeeAdditionDeductions
	Private mcolEmployeeDeductions As clsEmployeeAdditionDeductions
	Private mcolEmployeePensionFunds As clsEmployeePensionFunds
    Private mcolTaxCredits As clsTaxCredits
	Private mcolSearchEmployeesForCompanys As clsEmployeesForCompanys
	''' <summary>
	''' ADODB Recordset with no initialiser, so it stays Nothing until a recordset is assigned.
	''' </summary>
	Private mrstCompanys As Recordset
	Private mcolEmployeeAEOs As clsEmployeeAEOs
	Private mobjEmployee As clsEmployee
	''' <summary>
	''' Enum types document the allowed modes, though with Option Strict Off a plain Integer still
	''' converts into them implicitly.
	''' </summary>
	Private mlngModificationMode As qgModificationModeEnum
	Private mlngCalculationMode As qgCalculationModeEnum
	Private mstrCompanyName As String
	Private mblnHasBeenCalculated As Boolean
	Private mblnCouldNotCalculateWeekly As Boolean
	Private mstrSelectedTreeViewNode As String
	Private mNodCurrent As System.Windows.Forms.TreeNode
	Private mblnPayDateinNextYear As Boolean
	Private mblnAutoEnrolEmployee As Boolean
	Private mdtmCurrentPeriodEndDate As Date
	Private mdtmCurrentPeriodStartDate As Date

	Private mblnFirstTime As Boolean = False

	Private mblnTransferedAEPensionAdded As Boolean
	Private mblnPostponedWorker As Boolean
	Private mblnDBTransitionalPeriod As Boolean
	''' <summary>
	''' Public on a Friend class, so these fields are readable and writable from anywhere in the
	''' same assembly.
	''' </summary>
	Public mdblSalaryExchangePension As Double
    Public mdblSalaryExchangePenAVC As Double

	Private mdblNetPayFromPAYEDLL As Double
	Private mdblAdditionsTotalBeforeGrossUp As Double

	Private mdblQualifyingEarningsStored As Double
	Private mlngAECategoryStored As qgAECategory
	Private mblnEnrollCancelled As Boolean
	Private mobjAutoEnrolHistoryDeleted As clsAutoEnrolHistory
	Private mblnAutoEnrolledForGrossup As Boolean
	Private mblnPensionEndDate As Boolean
	Private mblnEnrolledAfterCeasedQualifyingScheme As Boolean
	Private mblnReenrol As Boolean
    ''' <summary>
    ''' Created at construction, so these cancel holders are never Nothing unless reassigned.
    ''' </summary>
    Private mobjAutoEnrolHistoryCancel As New clsAutoEnrolHistory
	Private mobjPayPensionCancel As New clsPayPensionFund
	Private mintAECategoryCancel As Integer
	Private mblnActiveAEPensionCancel As Boolean
	Private mblnRestoreDeletedAEPensionAfterCancel As Boolean
	Private mblnAbortCalculationForNextCheck As Boolean = False
	Private mblnRefundSalarySacPension As Boolean = False
	Private mblnEJThisPeriod As Boolean = False
	Private mobjTempPayPensionFund As clsPayPensionFund

	''' <summary>
	''' Bureau amounts, one per statutory payment type, kept apart from the average weekly figures
	''' declared earlier.
	''' </summary>
	Private mdblBureauSSP As Double
	Private mdblBureauSAP As Double
	Private mdblBureauSPP As Double
	Private mdblBureauASPP As Double
	Private mdblBureauSharedPL As Double
	Private mdblBureauSMP As Double

	'for optimizing GetEmployee sub and getting rid of the waiting time while change of period.
	Private mblnEmployeeLoaded As Boolean
	Private mblnPassedDIRCheck As Boolean
	Private mcolClientCodeCompanies As clsCompanys
    Private mlngClientCodeCount As Integer
	Private mlngEmployeeCount As Integer

    'Bug 23066- 'Rise in Double Volume file due to export from Bulk Assessment and import in TALMEVIK system'
    Public mdblSavePensionMainEeValue As Double
    ''' <summary>
    ''' Same assembly-wide Public access as the salary exchange fields; each holds one Double
    ''' pension amount, employee or employer.
    ''' </summary>
    Public mdblSavePensionMainErValue As Double
    Public mdblSavePensionAddEeValue As Double
    Public mdblSavePensionAddErValue As Double
    Public mdblSaveAEPensionEeValue As Double
    Public mdblSaveAEAVCPenEeValue As Double
    Public mdblSaveAEPensionErValue As Double

	Private mblnBonusArrears As Boolean
	Private mblnFinalWage As Boolean
	Private mblnAbortBulkProcess As Boolean
	Private mlngSaveAndNextPayPeriod As Integer
	Private mblnSaveAndNext As Boolean
	Private mblnSkipEmployee As Boolean

	Private mblnOptinNow As Boolean
	Private mblnOptOutNow As Boolean
	Private mdblUmbrellaTotalTaxablePay As Double
	Private mdblUmbrellaGrossay As Double

	'For AE Tax Week 2
	Private mdblGrossUpablePensions As Double
	''' <summary>
	''' Starts False like the other uninitialised Booleans, alongside a gross-up pension total and
	''' QE amount that start at zero.
	''' </summary>
	Private mblnGrossUpableCalculate As Boolean
    Private mdblGrossUpableQE As Double

End Class
