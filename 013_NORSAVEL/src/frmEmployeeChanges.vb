Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms.ListView
Imports NORMEVEX.clsPayrollLedger
Imports GalneRen
Imports GalneRen.Payroll
Imports GalneRen.Enums
Imports Microsoft.Office.Interop


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' The only Public field in the class. Because the class itself is Friend, this gives no wider
	''' reach than the Friend fields below.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblAge As System.Windows.Forms.Label
    Friend WithEvents fraAEAlreadyPaid As System.Windows.Forms.GroupBox
    Friend WithEvents txtNoPostponement As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A DateTimePicker always holds some date in Value and cannot be blank. A missing postponement
    ''' date has to be recorded by something other than this control's value.
    ''' </summary>
    Friend WithEvents dtpPostponement As System.Windows.Forms.DateTimePicker
    Friend WithEvents grpPlanType As System.Windows.Forms.GroupBox
    Friend WithEvents optPlanType2 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlanType1 As System.Windows.Forms.RadioButton
    Friend WithEvents tabBenefitsInKind As System.Windows.Forms.TabPage
    Friend WithEvents fraBenefitInKind As System.Windows.Forms.GroupBox
    Friend WithEvents btnEditBenefitInKind As System.Windows.Forms.Button
    Friend WithEvents btnAddBenefitInKind As System.Windows.Forms.Button
    Friend WithEvents btnDeleteBenefitInKind As System.Windows.Forms.Button
#End Region
	
	'VARIABLES----------------------------------------------------------------------------------
	
	'Debug helper (please set to false on live version)
	Private Const mbln_DEBUG_MODE As Boolean = False
	''' <summary>
	''' Whole years, one fixed age per gender, with no dependence on date of birth. For example, a
	''' male employee born 15/03/1960 reaches 65 on 15/03/2025.
	''' </summary>
	Private Const mlng_MALE_RETIRING_AGE As Integer = 65
	Private Const mlng_FEMALE_RETIRING_AGE As Integer = 60
	''' <summary>
	''' Matches the class name. Keep the two in step if the form is renamed.
	''' </summary>
	Private Const mstr_MODULE_NAME As String = "frmEmployeeChanges"
	''' <summary>
	''' Format rounds to two decimal places and always shows at least one digit before the point,
	''' e.g. 1234.567 gives "1234.57" and 0.4 gives "0.40". The run of '#' does not cap the width,
	''' because extra integer digits are still printed. No thousands separator is added, and the
	''' decimal point follows the current culture.
	''' </summary>
	Private Const mstr_CURRENCY_FORMAT As String = "################0.00"
	''' <summary>
	''' In a MaskedTextBox, '#' accepts a digit, a space, '+' or '-', and each position is optional.
	''' A field that fills the mask can still hold non-digits, so parse it as a date before use. The
	''' '/' is shown as the current culture's date separator, not always a slash.
	''' </summary>
	Private Const mstr_DATE_MASK As String = "##/##/####"
	''' <summary>
	''' The two defaults differ only in the final letter, which follows the gender. Choose between
	''' them from the gender selection so the default matches optGender.
	''' </summary>
	Private Const mstr_DEFAULT_NI_NUMBER_MALE As String = "TN000000M"
	Private Const mstr_DEFAULT_NI_NUMBER_FEMALE As String = "TN000000F"
	''' <summary>
	''' Wording the user sees is kept in these constants, so one edit here changes every use within
	''' this class.
	''' </summary>
	Private Const mstr_NO_POSTPONEMENT As String = "No Postponement"
	Private Const mstr_DUTY_START_DATE As String = "Duty Start Date"
	Private Const mstr_JOIN_DATE As String = "Join Date"
	Private Const mstr_EMPTY_DATE As String = "Empty Date"
	
	'On some forms this form msut be called with any combination of a recordset of keys, a datarow or a PK only.
	'This is to save unnecessary database query overhead, with a hierarchy of data re-use.
	'UPGRADE_NOTE: Object mobjBankAccount may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Private mobjBankAccount As VELRERIX.clsBankAccount
	'UPGRADE_NOTE: Object mobjCompany may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Private mobjCompany As VELRERIX.clsCompany
	'UPGRADE_NOTE: Object mobjEmployee may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
	Private mobjEmployee As VELRERIX.clsEmployee
	'UPGRADE_NOTE: Object mobjEmployeeBF may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
	Private mobjEmployeeBF As VELRERIX.clsEmployeeBF
	'UPGRADE_NOTE: Collection mcolDeletedAdditions may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Private mcolDeletedAdditions As Microsoft.VisualBasic.Collection
	'UPGRADE_NOTE: Collection mcolDeletedDeductions may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Private mcolDeletedDeductions As Microsoft.VisualBasic.Collection
	'UPGRADE_NOTE: Collection mcolDeletedAEOs may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Private mcolDeletedAEOs As Microsoft.VisualBasic.Collection
	'UPGRADE_NOTE: Collection mcolDeletedTaxCredits may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
	Private mcolDeletedTaxCredits As Microsoft.VisualBasic.Collection
	'UPGRADE_NOTE: Collection mcolDeletedPayHistorys may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Private mcolDeletedPayHistorys As Microsoft.VisualBasic.Collection
	'UPGRADE_NOTE: Object mcolEmployeeAdditions may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Private mcolEmployeeAdditions As VELRERIX.clsEmployeeAdditionDeductions
	'UPGRADE_NOTE: Object mcolEmployeeBFNIs may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
	Private mcolEmployeeBFNIs As VELRERIX.clsEmployeeBFNIs
	'UPGRADE_NOTE: Object mcolEmployeeDeductions may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Private mcolEmployeeDeductions As VELRERIX.clsEmployeeAdditionDeductions
	'UPGRADE_NOTE: Object mcolEmployeeAEOs may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Private mcolEmployeeAEOs As VELRERIX.clsEmployeeAEOs
	'UPGRADE_NOTE: Object mrstEmployeesForCompanys may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Private mrstEmployeesForCompanys As ADODB.Recordset
	'UPGRADE_NOTE: Object mcolAEGroups may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Private mcolAEGroups As VELRERIX.clsAEGroups
	'UPGRADE_NOTE: Object mcolPaymentSources may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Private mcolPaymentSources As VELRERIX.clsPaymentSources
	'UPGRADE_NOTE: Object mcolEmployeePensionFunds may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
	Private mcolEmployeePensionFunds As VELRERIX.clsEmployeePensionFunds	'Holds the Employee's pension plans
	'UPGRADE_NOTE: Object mcolTaxCredits may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
	Private mcolTaxCredits As VELRERIX.clsTaxCredits
	'UPGRADE_NOTE: Object mcolLUBanks may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
	Private mcolLUBanks As VELRERIX.clsLUBanks
	'UPGRADE_NOTE: Object mcolDepartmentCostings may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
	Private mcolDepartmentCostings As VELRERIX.clsDepartmentCostings
	'UPGRADE_NOTE: Object mcolTaxDistricts may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
	Private mcolTaxDistricts As VELRERIX.clsTaxDistricts
	'UPGRADE_NOTE: Object mcolPreviousEmployments may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
	Private mcolPreviousEmployments As VELRERIX.clsPreviousEmployments
	
	'Dirty state flags
	Private mblnDirty As Boolean 'Change to form needs saving.
	Private mblnDirtyAddition As Boolean 'Change to Addition needs saving.
	Private mblnDirtyDeduction As Boolean 'Change to Deduction needs saving
	Private mblnDirtyTaxCredit As Boolean 'Change to TaxCredit needs saving
	Private mblnDirtyPension As Boolean 'Change to Pension needs saving
	Private mblnDirtyAEPension As Boolean 'Change to AEPension needs saving
	Private mblnDirtyAEPensionRate As Boolean 'This flags whether the form is dirty or not
	Private mblnDirtyAEO As Boolean 'Change to AEO needs saving
	Private mblnDirtyEmpBF As Boolean 'Change to EmployeeBF needs saving
	Private mblnDirtyEmpBFNI As Boolean 'Change to EmployeeBFNI needs saving
	Private mblnDirtyPrevEmp As Boolean
	Private mblnDirtyStaticData As Boolean
	Private mblnDirtyPayParam As Boolean
	Private mblnDirtyPayRelatedData As Boolean
	Private mblnDirtyPayRate As Boolean
	''' <summary>
	''' Windows Forms raises TextChanged, SelectedIndexChanged and CheckedChanged when code sets a
	''' value, not only when the user types or clicks. Populating controls from a record therefore
	''' runs the same handlers as a user edit. Flags like this one, mblnInitialising and
	''' mblnRepopulateCbos are how those handlers can tell the two apart.
	''' </summary>
	Private mblnPopulated As Boolean
	Private mblnDirtyPostponement As Boolean
	Private mblnEmployeeNameChanged As Boolean
	Private mblnEmployeeChangedandSaved As Boolean
	Private mblnClearDirectorBFNI As Boolean
	Private mblnDisableTabs As Boolean
    Private mblnPayFrequencyChanged As Boolean
    Private mblnEmployeeBFFiguresChanged As Boolean
    Private mblnStartPayWMChanged As Boolean 'set by TextChangedEvent of txtStartPayWM
    Private mblnEmployeeHasPayRecords As Boolean    'should the employee be allowed to have the Underpayment field set?
	'Parameters
	Private mlngPKCompany As Integer
	Private mlngPKEmployee As Integer
	Private mlngStartPKEmployee As Integer
	Private mlngNewTaxWM As Integer
    ''' <summary>
    ''' Holds a position in tabEmployee.TabPages, so adding, removing or reordering pages changes
    ''' which page a stored value points at.
    ''' </summary>
    Private mlngCurrentTab As Integer 'Records the current tab the UI is on
	Private mlngfrmMainPKEmployee As Integer
	Private mlngStartTabIndex As Integer
	''' <summary>
	''' Typed as qgModificationModeEnum despite the lng prefix. Like every enum field here, it holds
	''' the enum's zero value until set.
	''' </summary>
	Private mlngStartMode As qgModificationModeEnum
	Private mlngModificationMode As qgModificationModeEnum
	''' <summary>
	''' Additions, deductions, tax credits, pensions, AE pensions, AEOs, EmployeeBF and pay rates
	''' each have their own mode here, matching a dirty flag of the same suffix above. A change of
	''' mode for one of them should be paired with its own flag, not with mblnDirty.
	''' </summary>
	Private mlngModificationModeAddition As qgModificationModeEnum
	Private mlngModificationModeDeduction As qgModificationModeEnum
	Private mlngModificationModeTaxCredit As qgModificationModeEnum
	Private mlngModificationModePension As qgModificationModeEnum
	Private mlngModificationModeAEPension As qgModificationModeEnum
	Private mlngModificationModeAEO As qgModificationModeEnum
	Private mlngModificationModeEmpBF As qgModificationModeEnum
	Private mlngModificationModePayRate As qgModificationModeEnum
	
	'Other values
	Private mstrCurrentTaxYear As String
	''' <summary>
	''' The main and additional pension funds each have their own populated flag, so one can be
	''' filled while the other is not.
	''' </summary>
	Private mblnAdditionalPensionPopulated As Boolean
	Private mblnMainPensionPopulated As Boolean
	Private mblnAEPensionPopulated As Boolean
	''' <summary>
	''' Declared without New, so this is Nothing until a Collection is created. Calling Add or Count
	''' before then throws NullReferenceException. A VB Collection is indexed from 1, and adding a
	''' second item under an existing key raises an error.
	''' </summary>
	Private mcolDeletedPensionPK As Microsoft.VisualBasic.Collection
	Private mblnInsertEmployeeBF As Boolean
    ''' <summary>
    ''' Set around any refill of these combo boxes so their change events do nothing while it is
    ''' true. It must be cleared afterwards, or later user changes are ignored too.
    ''' </summary>
    Private mblnRepopulateCbos As Boolean 'as an employee's effective date changes (under 'Pay Rate Changes') the calculations and underpayments/overpayments need to change, which are actioned by changing pay frequencies. This need to repopulate the identically-named cbos causes events to fire that should not. This flag stops them firing
    Private mblnPayMethodChanged As Boolean 'as pay methods have changed we need to save any new details.
    Private mblnEmployeeFurtherPaymentToBeMade As Boolean 'there's an AE payment yet to be paid to thius employee
    Private mblnHolDaysChanged As Boolean
    Private mblnHolCreditsChanged As Boolean
    Private mblnBACSDeduction As Boolean 'True if last added is BACS
	Private mblnInitialising As Boolean
    Private mlngPKCustomerNone As Integer
    Private mlngPKBillingRateNone As Integer
    Private mlngOldLUBankPK As Integer
    Private mblnDirtyP45 As Boolean
    Private mblnDelete As Boolean
    Private mstrPayrollstatus As String
    Private mblnEmployeeLockedMessage As Boolean
    ''' <summary>
    ''' Declared without New, so this stays Nothing until it is assigned. Every use has to happen
    ''' after that assignment.
    ''' </summary>
    Private mcolGeneralLedgers As VELRERIX.clsGeneralLedgers
    Private mblnBackProcessAE As Boolean ' If employee is set up as started within the current AE period, this flag will be set to true and props used when calculating pension.
    Private mblnInserting As Boolean 'used to state if an employee is inserting 
    ''' <summary>
    ''' A Date that has never been assigned holds Date.MinValue (1 January 0001), not Nothing.
    ''' Comparisons against this field must allow for that value before a real date has been saved
    ''' into it.
    ''' </summary>
    Private mdatPreSavePostponementDate As Date 'Preserves the original postponement date with SavePostponementDate function, needed to evaluate the NoPostponementDate (ie, 'Postponement Date = Contractual EnrolmentDate'
    ''' <summary>
    ''' Like mdatPreSavePostponementDate, this reads as Date.MinValue until it is given a BF opt-out
    ''' date.
    ''' </summary>
    Private mdtmBFOptOut As Date 'When employees are coming to the Employee level from the BF, this ensures the employee's opt-out date matches the BF.
    Private mblnP45CheckPassed As Boolean 'See mblnDirtyP45
    ''' <summary>
    ''' Like mcolGeneralLedgers, this is Nothing until assigned, so reading it first throws
    ''' NullReferenceException.
    ''' </summary>
    Private mcolPayHistorys As VELRERIX.clsPayHistorys
    Private mblnEffectiveDateCbo As Boolean 'When an employee's pay rate changes, this value indicates whether the old or new values should be shown.
    Private mblnCurrentPayRate As Boolean
    Private mlngPKCurrentPayFreq As Integer
    ''' <summary>
    ''' A Double cannot hold most pence amounts exactly, e.g. 0.1 + 0.2 is not exactly 0.3. Compare
    ''' figures here after rounding to two places, not with a plain equality test.
    ''' </summary>
    Private mdblCalculatedTax As Double 'Used to populate the NI and underpayment text boxes
End Class
