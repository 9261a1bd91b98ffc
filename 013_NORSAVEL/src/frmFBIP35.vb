' Holds the designer-managed half of a Windows Forms dialog class: a constructor that builds the
' controls, a Dispose override that releases them, and the public WithEvents fields through which
' the rest of the class reaches each control. The fields stay Nothing until InitializeComponent
' has run, so construction must finish before any of them is used. Related labels and radio
' buttons are kept in VB6-compatibility control arrays, so that a single handler can serve a whole
' group and tell its members apart by index. Option Explicit makes every variable need a
' declaration.
Option Explicit On
Partial Friend Class frmFBIP35
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' MyBase.New must run first so the base Form exists before InitializeComponent creates and
	''' attaches child controls to it.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	
	''' <summary>
	''' Disposing is True for an explicit Dispose call and False from the finalizer, where other
	''' managed objects may already be gone.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			' The components container stays Nothing when the form holds no container-owned
			' components, so the check avoids a null reference.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs in both cases, so the form's own window handle and child controls are
		' always released.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' WithEvents lets Handles clauses elsewhere in the class bind to these controls, and assigning
	''' a new object to a field moves those handlers onto it.
	''' </summary>
	Public WithEvents chkTestInLive As System.Windows.Forms.CheckBox
	Public WithEvents cmdScheduleSubmission As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdVSIPS As System.Windows.Forms.Button
	Public WithEvents lstCompany As System.Windows.Forms.ListBox
	Public WithEvents txtDescription As System.Windows.Forms.TextBox
	Public WithEvents cboSection As System.Windows.Forms.ComboBox
	Public WithEvents fraSection As System.Windows.Forms.GroupBox
	Public WithEvents fraCompany As System.Windows.Forms.GroupBox
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents txtUniqueID As System.Windows.Forms.TextBox
	Public WithEvents txtEmployeeCount As System.Windows.Forms.TextBox
	Public WithEvents cmdFilePreview As System.Windows.Forms.Button
	Public WithEvents cmdTPVS As System.Windows.Forms.Button
	Public WithEvents cmdTransmit As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	''' <summary>
	''' These six pages all belong to tabP35, the tab control declared just after them.
	''' </summary>
	Public WithEvents _tabP35_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents _tabP35_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents _tabP35_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents _tabP35_TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents _tabP35_TabPage4 As System.Windows.Forms.TabPage
	Public WithEvents _tabP35_TabPage5 As System.Windows.Forms.TabPage
	Public WithEvents tabP35 As System.Windows.Forms.TabControl
	Public WithEvents lblUniqueID As System.Windows.Forms.Label
	Public WithEvents lblEmployeeCount As System.Windows.Forms.Label
	Public WithEvents lblCompanyName As System.Windows.Forms.Label
	Public WithEvents Label10 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label11 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label4 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label5 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label6 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label7 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label8 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label9 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblTaxYear As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	''' <summary>
	''' Each RadioButtonArray gathers several radio buttons under one name, and their events report
	''' which index fired.
	''' </summary>
	Public WithEvents optEmpOutOfUK As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optEmpOutOfUKIsInc As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optEmpPaidtoThirdParty As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optEmpPaidtoThirdPartyIsInc As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optExpensesorBenefits As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optFormForEveryone As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optFreeOfTaxPayments As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optP11D As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optP14Enclosed As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optP38ADue As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optServicePayments As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optServicePaymentsIsInc As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
#End Region
	
End Class
