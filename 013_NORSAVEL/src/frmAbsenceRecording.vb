' Declares the designer half of a Windows Forms form: its constructor, its disposal, the controls
' it shows and the form-level state kept between event handlers. The constructor builds every
' control through InitializeComponent, so until construction finishes each control field is still
' Nothing. The private fields hold a company, an employee, employee collections from VELRERIX, a
' modification mode and Boolean flags. Other parts of this partial class can read and change them
' directly, but code outside the class cannot.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports VELRERIX
Imports BRASAVEL
Imports NORSAVEL.modMain
Imports DORVAVO
Imports NORSAVEL.modRoutines
Imports TelreNia1718

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmAbsenceRecording
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' The base Form is constructed first and InitializeComponent runs second, so any code that
	''' touches a control field must run after this constructor returns.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' When Disposing is False the call comes from finalization, so other managed objects are
		' left alone and only the base class does its own cleanup.
		If Disposing Then
			' A form whose designer code never created a components container leaves this field
			' Nothing, and the check avoids calling Dispose on Nothing.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' This runs whether Disposing is True or False, so the base Form still releases its own
		' handle and child controls.
		MyBase.Dispose(Disposing)
	End Sub
#End Region
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Declared without WithEvents, so no Handles clause in the class can bind to this tooltip's
	''' events.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets Handles clauses bind to whichever object is assigned to the field; assigning
	''' a new control moves those handlers to it.
	''' </summary>
	Public WithEvents chkCertificate As System.Windows.Forms.CheckBox
	Public WithEvents chkMATB1 As System.Windows.Forms.CheckBox
	Public WithEvents chkStillBorn As System.Windows.Forms.CheckBox
	Public WithEvents chkEntitlementStopped As System.Windows.Forms.CheckBox
	Public WithEvents cboAbsenceType As System.Windows.Forms.ComboBox
	Public WithEvents chkAdoption As System.Windows.Forms.CheckBox
	''' <summary>
	''' The three option buttons carry the suffixes 0, 1 and 2, so code can tell them apart by that
	''' number.
	''' </summary>
	Public WithEvents _optBasicPayAdjustment_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optBasicPayAdjustment_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optBasicPayAdjustment_0 As System.Windows.Forms.RadioButton
	Public WithEvents cmdUndo As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cboEmployee As System.Windows.Forms.ComboBox
	Public WithEvents ilsIcons As System.Windows.Forms.ImageList
	Public WithEvents mecDateEntitlementStopped As System.Windows.Forms.MaskedTextBox
	Public WithEvents mecDateCertificateIssued As System.Windows.Forms.MaskedTextBox
	Public WithEvents mecLeaveStart As System.Windows.Forms.MaskedTextBox
	Public WithEvents mecActualDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblKITSplitDays As System.Windows.Forms.Label
	Public WithEvents txtKITDaysTaken As System.Windows.Forms.TextBox
	Public WithEvents cmdPartnersInfo As System.Windows.Forms.Button
	Public WithEvents cmdAddNew As System.Windows.Forms.Button
	Public WithEvents fraMain As System.Windows.Forms.GroupBox
	Public WithEvents fraPartner As System.Windows.Forms.GroupBox
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents mecDeathDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents chkDeceased As System.Windows.Forms.CheckBox
	Public WithEvents txtCompanyName As System.Windows.Forms.TextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents txtCoAdd1 As System.Windows.Forms.TextBox
	Public WithEvents txtCoAdd2 As System.Windows.Forms.TextBox
	Public WithEvents txtCoAdd3 As System.Windows.Forms.TextBox
	Public WithEvents txtCoAdd4 As System.Windows.Forms.TextBox
	Public WithEvents txtCoPostCode As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents txtSurname As System.Windows.Forms.TextBox
	Public WithEvents txtForenames As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents txtAdd1 As System.Windows.Forms.TextBox
	Public WithEvents txtAdd2 As System.Windows.Forms.TextBox
	Public WithEvents txtAdd3 As System.Windows.Forms.TextBox
	Public WithEvents txtAdd4 As System.Windows.Forms.TextBox
	Public WithEvents txtPostCode As System.Windows.Forms.TextBox
	Public WithEvents _lblFormLabel_8 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_9 As System.Windows.Forms.Label
	Public WithEvents chkSelfCertProvided As System.Windows.Forms.CheckBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents txtNINumber As System.Windows.Forms.TextBox
	Public WithEvents lblReturnToWorkDate As System.Windows.Forms.Label
	Public WithEvents mecReturnToWorkDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblSMPStartDate As System.Windows.Forms.Label
	Public WithEvents mecSMPStartDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents btnSMPForecast As System.Windows.Forms.Button
	Public WithEvents txtSplitDaysTaken As System.Windows.Forms.TextBox
	Public WithEvents chkDeclarationProvided As System.Windows.Forms.CheckBox

	Const mstr_MODULE_NAME As String = "frmEmployeeChanges"
	''' <summary>
	''' In a MaskedTextBox each # is an optional digit or space and each / is the culture's date
	''' separator, giving slots of two, two and four digits.
	''' </summary>
	Const mstr_DATE_MASK As String = "##/##/####"

    ''' <summary>
    ''' Four distinct consecutive integer codes, 0 to 3, one for each kind of leave named by the
    ''' constants.
    ''' </summary>
    Const mlng_SAP As Integer = 0
    Const mlng_SMP As Integer = 1
    Const mlng_SPP As Integer = 2
    Const mlng_ShPP As Integer = 3

	'========================================
	' Form level variables
	'========================================
	
	Private mblnPopulated As Boolean
	
	''' <summary>
	''' These two start values are plain integers and are not set anywhere in the code shown here.
	''' </summary>
	Private mlngStartPKEmployee As Integer
	Private mlngStartMode As Integer
    Private mlngPKCompany As Integer
	Private mobjCompany As VELRERIX.clsCompany
	Private mobjEmployee As VELRERIX.clsEmployee
	Private mstrCurrentTaxYear As String
	Private mcolEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys
	
    ''' <summary>
    ''' One collection field for each of the four leave kinds, plus one for partner details, all
    ''' typed from VELRERIX.
    ''' </summary>
    Private mcolEmployeeSAPs As VELRERIX.clsEmployeeSAPs
    Private mcolEmployeeSMPs As VELRERIX.clsEmployeeSMPs
    Private mcolEmployeeSPPs As VELRERIX.clsEmployeeSPPs
    Private mcolEmployeeShPLs As VELRERIX.clsEmployeeSharedPLs
    Private mcolPartnerDetailss As VELRERIX.clsPartnerDetailss

	''' <summary>
	''' Two separate flags, so a change to the leave date can be tracked apart from any other change
	''' on the form.
	''' </summary>
	Private mblnDirty As Boolean
	Private mblnDirtyLeaveDate As Boolean
	
	''' <summary>
	''' The mode is typed by the enum in modEnums, which limits it to that enum's named members.
	''' </summary>
	Private mlngModificationMode As modEnums.qgModificationModeEnum

End Class
