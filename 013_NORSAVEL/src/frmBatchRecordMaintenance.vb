' Declares a Windows form's controls and the private state behind it: text boxes, combo boxes,
' check boxes, a list view, a group box and labels, plus a company key, four collection objects,
' status flags, a modification mode, a maximum sequence and cached integer item-data values. The
' constructor builds the controls through InitializeComponent, and Dispose releases the designer's
' component container before the base form. Only field declarations and these two methods appear
' here, so every field keeps its default value until other code assigns it.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Collections.Generic
Imports VELRERIX

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmBatchRecordMaintenance
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' InitializeComponent must run first, because every WithEvents control field stays Nothing
	''' until it creates and assigns the controls.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponent()
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True only on an explicit Dispose call, so the component container is
		' released then and left alone during finalization.
		If Disposing Then
			' The container is Nothing when the designer added no components, and this check stops
			' a NullReferenceException in that case.
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		' The base call runs whether Disposing is True or False, so the form's own resources are
		' always released.
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets Handles clauses bind to each control, and assigning a new control to the
	''' field moves those handlers to it.
	''' </summary>
	Public WithEvents txtNoWeeks As System.Windows.Forms.TextBox
	Public WithEvents txtTaxWM As System.Windows.Forms.TextBox
	Public WithEvents cboStaffNumber As System.Windows.Forms.ComboBox
	Public WithEvents txtCompany As System.Windows.Forms.TextBox
	Public WithEvents txtBatchCode As System.Windows.Forms.TextBox
	Public WithEvents chkProcessed As System.Windows.Forms.CheckBox
	Public WithEvents txtValue As System.Windows.Forms.TextBox
	Public WithEvents cmdAdditionDeduction As System.Windows.Forms.Button
	Public WithEvents chkFileImport As System.Windows.Forms.CheckBox
	Public WithEvents chkAutoFillSeq As System.Windows.Forms.CheckBox
	Public WithEvents txtSequenceNumber As System.Windows.Forms.TextBox
	Public WithEvents cmdSaveAddNew As System.Windows.Forms.Button
	Public WithEvents chkAutoFillStaffNumber As System.Windows.Forms.CheckBox
	Public WithEvents chkAutoFillAdditionDeduction As System.Windows.Forms.CheckBox
	Public WithEvents txtHours As System.Windows.Forms.TextBox
	Public WithEvents txtAmount As System.Windows.Forms.TextBox
	Public WithEvents txtAdditionDeductionDescription As System.Windows.Forms.TextBox
	Public WithEvents cboAdditionDeductionShortDesc As System.Windows.Forms.ComboBox
	Public WithEvents cboEmployee As System.Windows.Forms.ComboBox
	Public WithEvents lvwBatch As System.Windows.Forms.ListView
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents frame1 As System.Windows.Forms.GroupBox
	''' <summary>
	''' These three are Friend rather than Public, so only code in the same assembly can reach them.
	''' </summary>
	Friend WithEvents ilsIcons As System.Windows.Forms.ImageList
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label

	''' <summary>
	''' A constant, so its text stays fixed even if the class is renamed.
	''' </summary>
	Private Const mstr_MODULE_NAME As String = "frmBatchRecordMaintenance"
	Private mlngPKCompany As Integer
	Private mobjEmployeesForCompany As clsEmployeesForCompany
	Private mcolAdditionDeductions As clsAdditionDeductions
	Private mcolTempBatchInputs As clsTempBatchInputs
	Private mcolEmployeesForCompanys As clsEmployeesForCompanys
	Private mblnDirty As Boolean
	Private mblnPopulated As Boolean
	Private mblnPainted As Boolean
	''' <summary>
	''' Holds a value of the qgModificationModeEnum type and starts at that enum's zero value until
	''' assigned.
	''' </summary>
	Private mlngModificationMode As modEnums.qgModificationModeEnum
	Private mlngMaxSequence As Integer
	'variables to store Item data for specific items where they are required later in code
	Private mlngHoursItemData As Integer
	Private mlngHolidayHoursItemData As Integer
	Private mlngHolidayHoursPayItemData As Integer
	Private mlngHolidayPayItemData As Integer
	Private mlngSPPItemData As Integer
	Private mlngSAPItemData As Integer
	Private mlngSMPItemData As Integer
	Private mlngTaxCodeItemData As Integer
	Private mlngSSPItemData As Integer
	Private mlngSalaryItemData As Integer
	Private mlngHourlyRateItemData As Integer
	Private mlngBankSortItemData As Integer
	Private mlngBankAccItemData As Integer
	Private mlngPayWMItemData As Integer
	Private mlngW1M1ItemData As Integer
	Private mlngHolidayDays As Integer
	Private mlngSTDHours As Integer
	Private mlngBasicThisPeriod As Integer
	Private mlngHolAcc As Integer
	''' <summary>
	''' These Boolean fields start as False until other code assigns them.
	''' </summary>
	Private mblnAutoFillSequence As Boolean
	Private mblnAutoFillStaffNumber As Boolean
	Private mblnAutoFillAddDed As Boolean
	Private mblnFileImport As Boolean

End Class
