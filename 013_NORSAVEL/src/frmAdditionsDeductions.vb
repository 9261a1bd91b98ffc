' Declares a Windows Forms window whose constructor builds its controls through
' InitializeComponent and whose Dispose releases the designer's component container, while the
' private fields hold state shared by the form's event handlers. With Option Strict Off, implicit
' narrowing conversions and late binding compile in this class, so type mismatches surface only at
' run time.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VELRERIX

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmAdditionsDeductions
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		' The base Form is constructed first so that InitializeComponent can then create the
		' controls declared below and attach them to it.
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only on an explicit Dispose; from a finalizer (Disposing
		' False) those objects may already be finalized, so only the base cleanup runs.
		If Disposing Then
			' The container can be Nothing, so it is checked before it is used.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Base cleanup runs in both cases, so the window handle and child controls are still
		' released.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets Handles clauses bind to this button, and assigning a different button to the
	''' field moves those handlers to it.
	''' </summary>
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdAddNew As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdUndo As System.Windows.Forms.Button
	Public WithEvents cboCompany As System.Windows.Forms.ComboBox
	Public WithEvents chkVar As System.Windows.Forms.CheckBox
	Public WithEvents chkUmbrellaExp As System.Windows.Forms.CheckBox
	Public WithEvents cboDepartment As System.Windows.Forms.ComboBox
	Public WithEvents cboGLCodeAddition As System.Windows.Forms.ComboBox
	Public WithEvents txtPayslipPriorityAddition As System.Windows.Forms.TextBox
	Public WithEvents chkNIAddition As System.Windows.Forms.CheckBox
	Public WithEvents chkTaxAddition As System.Windows.Forms.CheckBox
	Public WithEvents chkPensionAddition As System.Windows.Forms.CheckBox
	Public WithEvents chkGrossUpAddition As System.Windows.Forms.CheckBox
	Public WithEvents txtRateHours As System.Windows.Forms.TextBox
	Public WithEvents txtAddition As System.Windows.Forms.TextBox
	Public WithEvents txtRateFactor As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents chkAttachableEarnings As System.Windows.Forms.CheckBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents chkQE As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents chkQEDed As System.Windows.Forms.CheckBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cmdSetPenAdd As System.Windows.Forms.Button
    Public WithEvents lblInfo As System.Windows.Forms.Label
    Public WithEvents cboPaymentType As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
#End Region

	Private Const mstr_MODULE_NAME As String = "frmAdditionsDeductions"
	''' <summary>
	''' Being a constant, any test on it is settled at compile time.
	''' </summary>
	Private Const mbln_DEBUG_MODE As Boolean = False

    Private mcolGeneralLedgers As VELRERIX.clsGeneralLedgers
    Private mblnDirty As Boolean
	Private mblnPopulated As Boolean
    Private mlngModificationMode As qgModificationModeEnum

	Private mlngStartPKCompany As Integer
	Private mlngStartTab As Integer
	Private mblnSetListviewFocus As Boolean

	Private mlngKBillingRateNone As Integer
    Private mlngKCustomerNone As Integer

    Private mblnUndo As Boolean

End Class
