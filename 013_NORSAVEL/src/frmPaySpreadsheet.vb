' Declares the controls and form-level state of a Windows Forms dialog whose constants point to
' comma-separated files with a .csv extension. The constructor builds the base form and then calls
' InitializeComponent to create the controls. Dispose releases the designer's component container
' before handing off to the base form. The VB6 compatibility arrays group the numbered controls so
' they can be reached by index. The remaining private fields hold a database connection, the
' chosen pay frequency, file-naming choices and company objects that the form's methods share.
Option Strict Off
Option Explicit On

Imports GalneRen1718
Imports VELRERIX.clsUtilsDB
Imports NORMEVEX.basUtils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPaySpreadsheet
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' The base Form must be constructed before InitializeComponent creates child controls and
        ' adds them to it.
        MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only on an explicit Dispose call, where Disposing is
		' True. On the finalizer path, other managed objects may already be gone, so this step is
		' skipped, and the base Dispose always runs afterwards.
		If Disposing Then
			' components stays Nothing when the designer created no component that needs a
			' container, so this guard avoids a null reference.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As ToolTip
    Public WithEvents cboSection As System.Windows.Forms.ComboBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
    Public WithEvents fraSections As System.Windows.Forms.GroupBox
    Public WithEvents mecSelectionDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents fraSelectionDate As System.Windows.Forms.GroupBox
    Public WithEvents _chkOneSpreadsheet_0 As System.Windows.Forms.CheckBox
    Public WithEvents _chkAllPayFreq_0 As System.Windows.Forms.CheckBox
    Public WithEvents _chkIncLeavers_0 As System.Windows.Forms.CheckBox
    Public WithEvents _chkSuperceded_0 As System.Windows.Forms.CheckBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cboEnd As System.Windows.Forms.ComboBox
    Public WithEvents cboStart As System.Windows.Forms.ComboBox
    Public WithEvents _lblTaxPeriod_1 As System.Windows.Forms.Label
    Public WithEvents _lblTaxPeriod_0 As System.Windows.Forms.Label
    Public WithEvents fraTaxPeriods As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The pay frequency options are numbered 1 to 4, and no index 0 is declared.
    ''' </summary>
    Public WithEvents _optPayFrequency_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayFrequency_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayFrequency_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optPayFrequency_4 As System.Windows.Forms.RadioButton
    Public WithEvents fraPayFrequency As System.Windows.Forms.GroupBox
    Public WithEvents cmdSearch As System.Windows.Forms.Button
    Public WithEvents lblDestination As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdCreateFile As System.Windows.Forms.Button
    Public WithEvents prgPay As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' These VB6 compatibility containers address controls by an integer index. The trailing number
    ''' in names such as _chkAllPayFreq_0 matches that control's index within the array of the same
    ''' base name.
    ''' </summary>
    Public WithEvents chkAllPayFreq As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkIncLeavers As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkOneSpreadsheet As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkSuperceded As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblTaxPeriod As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents optPayFrequency As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
#End Region

    Private Const mstr_MODULE_NAME As String = "frmPaySpreadsheet"
    ''' <summary>
    ''' Values in an output line are joined with this comma, and file names end with mstr_CSV.
    ''' </summary>
    Private Const mstr_SEPARATOR As String = ","
    Private Const mstr_CSV As String = ".csv"

    ''' <summary>
    ''' Dispose above releases only the components container, so this ADODB connection is not closed
    ''' by disposing the form.
    ''' </summary>
    Private mcnnTorteTec As ADODB.Connection

    Private mstrPayFrequency As String

    Private mblnPopulated As Boolean
    Private mlngControlIndex As Integer
    Private mstrFileNameSuffix As String
    Private mblnOneSpreadsheet As Boolean
    Private mstrSchemeName As String
    ''' <summary>
    ''' A single company object is held next to a collection of companies, so one company can be
    ''' chosen from the collection.
    ''' </summary>
    Private mobjCompany As VELRERIX.clsCompany
    Private mcolCompanys As VELRERIX.clsCompanys
    Private mblnEmployeeOnly As Boolean

End Class
