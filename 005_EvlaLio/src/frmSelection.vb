' Declares the controls and private fields of a Windows Form: text boxes, check boxes, buttons,
' tax-year and email-message combo boxes, and print, preview, help and tooltip components. Option
' Strict Off lets implicit narrowing conversions and late-bound calls compile here.
Option Strict Off
Option Explicit On 

Imports VELRERIX
Imports BELDAVO
Imports GalneRen1718

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmSelection

    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Public and not WithEvents, so Handles clauses cannot bind to this tooltip's events.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip

	''' <summary>
	''' WithEvents fields let any method with a Handles clause naming them receive their events, and
	''' it is rebound whenever the field is reassigned.
	''' </summary>
	Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
	Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
	Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
	Friend WithEvents txtP45Msg1 As System.Windows.Forms.TextBox
	Friend WithEvents txtP45Msg2 As System.Windows.Forms.TextBox
	Friend WithEvents txtP45Msg3 As System.Windows.Forms.TextBox
	Friend WithEvents txtP45Msg4 As System.Windows.Forms.TextBox
	Friend WithEvents chkVSIPS As System.Windows.Forms.CheckBox
	Friend WithEvents cmdDeselectAll As System.Windows.Forms.Button
	Friend WithEvents fraEmailMessage As System.Windows.Forms.GroupBox
	Friend WithEvents cmdAddEmailMessage As System.Windows.Forms.Button
	Friend WithEvents cboEmailMessage As System.Windows.Forms.ComboBox
	Friend WithEvents cboTaxYear As System.Windows.Forms.ComboBox
	Friend WithEvents lblTaxYear As System.Windows.Forms.Label
	Friend WithEvents cboTaxYearGlobal As System.Windows.Forms.ComboBox
	Friend WithEvents lblTaxYearGlobal As System.Windows.Forms.Label
	Friend WithEvents chkFailedSubmission As System.Windows.Forms.CheckBox
#End Region

    Private Const mstr_MODULE_NAME As String = "frmSelection"

    Private mblnCancelled As Boolean
    Private mstrPayFrequency As qgPayFrequency
    Private mlngStartDate As Integer
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Both company fields are fully qualified with the imported VELRERIX namespace.
    ''' </summary>
    Private mobjCompany As VELRERIX.clsCompany
    Private mcolCompanys As VELRERIX.clsCompanys
    Private mlngControlIndex As Integer

End Class
