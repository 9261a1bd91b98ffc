' Partial Windows Forms form class that declares the form's controls and the state it keeps while
' one record is edited. The constructor calls InitializeComponent, and Dispose releases the
' components container before handing off to the base form. Controls are declared WithEvents so
' event handlers can bind to them with Handles clauses. Dirty, populated and saved flags,
' modification modes and VELRERIX business objects are shared by the form's members for the life
' of one instance.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmEmployeeBF
	Inherits System.Windows.Forms.Form
	'================================================================================
	' Module:		frmEmployeeBF
	' Description:	Form allowing entry of an employee brought forward
	'================================================================================

#Region "Windows Form Designer generated code "
	''' <summary>
	''' The base constructor runs first, then InitializeComponent, so the control fields are still
	''' Nothing until that call returns.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True when Dispose is called from code rather than from the finalizer, and
		' only then are managed objects such as the components container touched.
		If Disposing Then
			' The container can be Nothing if the designer never needed one, so it is checked
			' before use.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Called whatever the value of Disposing, so the base form always releases its own
		' resources.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cboEmployee As System.Windows.Forms.ComboBox
	Public WithEvents cboStaffNumber As System.Windows.Forms.ComboBox
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents txtHolCreditsAccrued As System.Windows.Forms.TextBox
	Public WithEvents txtHolCreditsTaken As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdUnlock As System.Windows.Forms.Button
    Public WithEvents txtFreePay As System.Windows.Forms.TextBox
    Public WithEvents txtGrossPay As System.Windows.Forms.TextBox
    Public WithEvents txtTaxPaid As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents lblBand3 As System.Windows.Forms.Label
	Public WithEvents lblBand2 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents lblBand4 As System.Windows.Forms.Label
	''' <summary>
	''' The LELtoPT, PTtoST and STtoUEL text boxes each come in a set suffixed 0, 1 and 2, and code
	''' that reads them by suffix expects all three names in each set.
	''' </summary>
	Public WithEvents txtSTtoUEL2 As System.Windows.Forms.TextBox
	Public WithEvents txtSTtoUEL1 As System.Windows.Forms.TextBox
	Public WithEvents txtSTtoUEL0 As System.Windows.Forms.TextBox
	Public WithEvents txtPTtoST2 As System.Windows.Forms.TextBox
	Public WithEvents txtPTtoST1 As System.Windows.Forms.TextBox
	Public WithEvents txtPTtoST0 As System.Windows.Forms.TextBox
	Public WithEvents txtLELtoPT2 As System.Windows.Forms.TextBox
	Public WithEvents txtLELtoPT1 As System.Windows.Forms.TextBox
	Public WithEvents txtLELtoPT0 As System.Windows.Forms.TextBox
    Public WithEvents cmdLELtoPTEarnAvail As System.Windows.Forms.Button
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents txtOSPP As System.Windows.Forms.TextBox
    Public WithEvents txtShPP As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtTaxableBenefits As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents fraPayrollID As System.Windows.Forms.GroupBox
    Public WithEvents txtPayrollID As System.Windows.Forms.TextBox
    Public WithEvents lblPayrollID As System.Windows.Forms.Label
    Public WithEvents radPayrollIDNo As System.Windows.Forms.RadioButton
    Public WithEvents radPayrollIDYes As System.Windows.Forms.RadioButton
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
#End Region 

    ''' <summary>
    ''' Module name held as a constant so it matches the class name wherever it is used.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmEmployeeBF"
    ''' <summary>
    ''' Because this is a Const set to False, turning it on means rebuilding.
    ''' </summary>
    Private Const mbln_DEBUG_MODE As Boolean = False

    Private mobjEmployee As VELRERIX.clsEmployee

    ''' <summary>
    ''' Three separate dirty flags let the form's own edits and the brought-forward and NI edits be
    ''' tracked apart.
    ''' </summary>
    Private mblnDirty As Boolean
    Private mblnDirtyEmpBF As Boolean
    Private mblnDirtyEmpBFNI As Boolean
    Private mblnPopulated As Boolean
    Private mblnChangesSaved As Boolean

    ''' <summary>
    ''' Typed as the enum, whereas mlngModificationModeEmpBF is a plain Integer, so an
    ''' Integer-to-enum assignment between them compiles only because Option Strict is Off.
    ''' </summary>
    Private mlngModificationMode As modEnums.qgModificationModeEnum

    Private mlngStartPKEmployee As Integer
    Private mlngModificationModeEmpBF As Integer            'Local for Obj variable 20/03/2001 1.4.78

    ''' <summary>
    ''' These business objects stay Nothing until something assigns them, so any use before that
    ''' raises a null reference.
    ''' </summary>
    Private mobjEmployeeBF As VELRERIX.clsEmployeeBF
    Private mcolEmployeeBFNIs As VELRERIX.clsEmployeeBFNIs
    Private mcolEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys
End Class
