' Part of a Windows Forms dialog: it declares the form's Save and Cancel buttons, eleven text
' boxes and eleven labels suffixed 0 to 10, a tooltip, and two VB6-compatibility control-array
' fields (txtBFNI, lblFormLabel). It also holds private state for the code that drives the form:
' flags, a tax-year string, pay and NI objects, an employee BFNI collection, a modification mode,
' and format and module-name constants.
Imports Microsoft.VisualBasic.Compatibility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmBFNI
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True only on an explicit Dispose call, so the managed component container
		' is released then and skipped when running from finalization.
		If Disposing Then
			' The container may never have been created, so it is checked for Nothing before
			' disposing.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs whatever Disposing is, so the form's own resources are always
		' released.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _txtBFNI_10 As System.Windows.Forms.TextBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents _txtBFNI_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtBFNI_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtBFNI_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtBFNI_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtBFNI_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtBFNI_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtBFNI_4 As System.Windows.Forms.TextBox
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents _txtBFNI_8 As System.Windows.Forms.TextBox
	Public WithEvents _txtBFNI_9 As System.Windows.Forms.TextBox
	Public WithEvents _txtBFNI_2 As System.Windows.Forms.TextBox
	Public WithEvents _lblFormLabel_10 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_7 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_8 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_9 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	''' <summary>
	''' The VB6 compatibility arrays let code address a label or text box by an integer index
	''' instead of by its individual field.
	''' </summary>
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents txtBFNI As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region 
	
	
	Private mblnDirty As Boolean
	Private mblnPopulated As Boolean
	Private mstrTaxYear As String
	Private mObjPay As VELRERIX.clsPay
	Private mobjPayNI As VELRERIX.clsPayNI
	Private mcolEmployeeBFNIs As VELRERIX.clsEmployeeBFNIs
	Private mlngModificationMode As modEnums.qgModificationModeEnum
	Private mblnControlsCleared As Boolean
	
	'Currency format string
	Private Const mstr_CURRENCY_FORMAT As String = "################0.00"
	
	'Name of this module for error handling
	Private Const mstr_MODULE_NAME As String = "frmBFNI"
	
	Private Const mbln_DEBUG_MODE As Boolean = False
	
	
End Class
