' Declares a Windows Forms dialog with controls for picking a company, an employee list with a
' select-all box, a transfer date, starting numbers per pay frequency, several radio and check
' options, and a progress bar. Alongside these designer-managed controls it keeps private state at
' form level: two integer mode constants, a populated flag, a company key, an ADO recordset,
' single company and employee objects, and several collections. Every private field starts at its
' language default, so object fields are Nothing and the flag is False until assigned.
Option Strict Off
Option Explicit On

Imports VELRERIX.clsGenericNote
Imports TelreNia1718.clsErrorHandling
Imports VELRERIX.clsEmployeesForCompanys
Imports VELRERIX.clsCompanys
Imports SolviDex.clsHMRCRemittanceReports
Imports SolviDex.clsHMRCMedReports
Imports VELRERIX.clsPayRuns
Imports VELRERIX.clsEmployeeHolidayPays
Imports VELRERIX.clsEmployeeAbsences
Imports VELRERIX.clsEmployee
Imports VELRERIX.clsPayRunEntrys
Imports VELRERIX.clsEmployeePay
Imports System.Data.SqlClient
Imports TelreNia1718

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmEmployeeTransfer
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		' MyBase.New runs first so the Form base is fully set up before InitializeComponent
		' creates and places the child controls.
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only on an explicit dispose (Disposing True); during
		' finalization only the base cleanup runs.
		If Disposing Then
			' components stays Nothing when the designer added nothing that needs it, so this
			' check avoids a null reference.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Base disposal always runs last, whichever branch was taken.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents mecTransferDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents fraTransferDate As System.Windows.Forms.GroupBox
	Public WithEvents cmdTransfer As System.Windows.Forms.Button
	Public WithEvents txtMonthlyStart As System.Windows.Forms.TextBox
	Public WithEvents txt4WeeklyStart As System.Windows.Forms.TextBox
	Public WithEvents txt2WeeklyStart As System.Windows.Forms.TextBox
	Public WithEvents txtWeeklyStart As System.Windows.Forms.TextBox
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents lblFormaLabel As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents fraStartWeeksMonths As System.Windows.Forms.GroupBox
	Public WithEvents cboCompanys As System.Windows.Forms.ComboBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraCompanies As System.Windows.Forms.GroupBox
	Public WithEvents lstEmployees As System.Windows.Forms.ListBox
	Public WithEvents chkSelectAll As System.Windows.Forms.CheckBox
	Public WithEvents fraEmployees As System.Windows.Forms.GroupBox
	''' <summary>
	''' LabelArray and RadioButtonArray from the VB6 compatibility library let a set of controls
	''' share one event handler and be reached by index.
	''' </summary>
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optTransfer As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Friend WithEvents radLeavers As System.Windows.Forms.RadioButton
	Friend WithEvents radYearToDate As System.Windows.Forms.RadioButton
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents chkTUPETransfer As System.Windows.Forms.CheckBox
	Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
	Friend WithEvents chkTransferAEPension As System.Windows.Forms.CheckBox
#End Region
	'***************************************************************************
	' Name		: frmEmployeeTransfer
	' Created	: 26/04/06.1718
	'**************** Declarations *********************************************
	Private Const mstr_MODULE_NAME As String = "frmEmployeeTransfer"
	'Constants used with lstEmployees listbox

	Private Const mlng_TRANSFER_ALL As Integer = 0 'Transfer All Employees

	Private Const mlng_TREAT_AS_LEAVER As Integer = 1 'Transfer YTD figures

	''' <summary>
	''' Being a form-level Boolean, it is False until set and keeps its value for the form's
	''' lifetime.
	''' </summary>
	Private mblnPopulated As Boolean

	Private mcolEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys

	''' <summary>
	''' Defaults to 0 until a company key is assigned.
	''' </summary>
	Private mlngPKCompany As Integer

	''' <summary>
	''' Held at form level, so the recordset stays referenced across methods until it is set to
	''' Nothing.
	''' </summary>
	Private mrstCompanys As ADODB.Recordset

	Private mobjCompany As VELRERIX.clsCompany

	Private mobjEmployee As VELRERIX.clsEmployee

	''' <summary>
	''' These Microsoft.VisualBasic Collections stay Nothing until created with New, and their items
	''' are indexed from 1.
	''' </summary>
	Private mcolAddtionsDeductions As Collection

	Private mcolPensionFunds As Collection

	Private mcolDepartments As Collection

	Private mcolDivisions As Collection

	Private mcolLocations As Collection

	Private mcolTaxCredits As Collection

	Private mcolAEOs As Collection

	Private mcolPreviousEmployments As Collection
End Class
