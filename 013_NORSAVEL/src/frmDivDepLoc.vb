' Holds the designer-declared controls and the module-level state for a form that edits company
' divisions, departments and locations along with their general-ledger codes. A list box selects
' the company, and three tab pages each carry a list, a description, a short code and a GL code
' box. The command buttons, a GL code list view and a logo path box with an open-file dialog sit
' alongside them. Private fields pair one current object with its collection for each entity type,
' and flags track dirty, populated and modification state. Option Strict Off permits late binding
' and implicit narrowing conversions throughout the class.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDivDepLoc
	Inherits System.Windows.Forms.Form
	'----------------------------------------------------------------------------------------------------------------------------------------------
	'| Project Name	:	NORSAVEL                                                                                                                   |
	'----------------------------------------------------------------------------------------------------------------------------------------------
	'| Change Control                                                                                                                             |
	'| --------------                                                                                                                             |
	'| Date      | Name                                    | CR No.  |  Version | Change Description                                             |
	'| 18/04/18  |                                         | BRD382  |    039   | Changes for release 18-17-18::                                 |
	'| 18/04/18  |                                         |         |          |                                                                |
	'----------------------------------------------------------------------------------------------------------------------------------------------

#Region "Windows Form Designer generated code "
	''' <summary>
	''' The base Form constructor runs first, so the form object exists before InitializeComponent
	''' assigns the control fields declared below.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True only on an explicit Dispose call, so the component container is
		' released then and never touched from the finalizer path.
		If Disposing Then
			' The container field stays Nothing unless something assigned it, so the check avoids
			' a null reference during disposal.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs whether Disposing is True or False so the form always releases its
		' own window resources.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets Handles clauses bind to this field, and assigning a new Button to the field
	''' moves those handlers onto the new instance.
	''' </summary>
	Public WithEvents cmdClose As System.Windows.Forms.Button
	''' <summary>
	''' Company selection is a separate list box outside the three tab pages declared below.
	''' </summary>
	Public WithEvents lstCompany As System.Windows.Forms.ListBox
	Public WithEvents txtDivisionGLCode As System.Windows.Forms.TextBox
	Public WithEvents txtDivisionShortCode As System.Windows.Forms.TextBox
	Public WithEvents lstDivision As System.Windows.Forms.ListBox
	Public WithEvents txtDivisionDescription As System.Windows.Forms.TextBox
	Public WithEvents lblDivisionGLCode As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraDivision As System.Windows.Forms.Panel
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents _tabDivDepLocGL_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents txtDepartmentGLCode As System.Windows.Forms.TextBox
	Public WithEvents txtDepartmentShortCode As System.Windows.Forms.TextBox
	Public WithEvents lstDepartment As System.Windows.Forms.ListBox
	Public WithEvents txtDepartmentDescription As System.Windows.Forms.TextBox
	Public WithEvents lblDepartmentGLCode As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents fraDepartment As System.Windows.Forms.Panel
	Public WithEvents _tabDivDepLocGL_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents txtLocationGLCode As System.Windows.Forms.TextBox
	Public WithEvents txtLocationShortCode As System.Windows.Forms.TextBox
	Public WithEvents lstLocation As System.Windows.Forms.ListBox
	Public WithEvents txtLocationDescription As System.Windows.Forms.TextBox
	Public WithEvents lblLocationGLCode As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents fraLocation As System.Windows.Forms.Panel
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents _tabDivDepLocGL_TabPage2 As System.Windows.Forms.TabPage
	''' <summary>
	''' A ListView of GL codes sits beside a single free-text GL code box, so the two can be filled
	''' independently.
	''' </summary>
	Public WithEvents lvwGLCodes As System.Windows.Forms.ListView
	Public WithEvents txtGLCode As System.Windows.Forms.TextBox
	Public WithEvents cmdUndo As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdAddNew As System.Windows.Forms.Button
	Public WithEvents cmdDivisionLogoBrowse As System.Windows.Forms.Button
	Public WithEvents txtDivisionLogo As System.Windows.Forms.TextBox
	Public WithEvents lblDivisionLogo As System.Windows.Forms.Label
	''' <summary>
	''' The open-file dialog is declared next to the logo text box and its browse button.
	''' </summary>
	Public WithEvents dlgBrowseOpen As System.Windows.Forms.OpenFileDialog
#End Region

	'///////////////////////////////////////////////////////////////////////
	' Module Constants and Enums
	'///////////////////////////////////////////////////////////////////////
	Private Const mstr_MODULE_NAME As String = "frmDivDepLoc"
	Private Const mbln_DEBUG_MODE As Boolean = False
	'-------------------------------------------------------------------------------------------------------------
	' Module Variables
	Private mobjCompany As VELRERIX.clsCompany
	''' <summary>
	''' Each entity type has a single-object field and a collection field, and the two start as
	''' Nothing until code assigns them.
	''' </summary>
	Private mcolCompanys As VELRERIX.clsCompanys
	Private mobjDivision As VELRERIX.clsDivision
	Private mcolDivisions As VELRERIX.clsDivisions
	Private mobjDepartment As VELRERIX.clsDepartment
	Private mcolDepartments As VELRERIX.clsDepartments
	Private mobjLocation As VELRERIX.clsLocation
	Private mcolLocations As VELRERIX.clsLocations
	Private mobjGeneralLedger As VELRERIX.clsGeneralLedger
	Private mcolGeneralLedgers As VELRERIX.clsGeneralLedgers
	''' <summary>
	''' ADODB is a COM library, so this recordset goes through interop rather than ADO.NET.
	''' </summary>
	Private mrstCompanys As ADODB.Recordset
	'---------------------------------------------------------------------------
	Private mblnDirty As Boolean
	Private mblnPopulated As Boolean
	''' <summary>
	''' An enum field starts at the numeric value zero, whether or not the enum names a member with
	''' that value.
	''' </summary>
	Private mlngModificationMode As modEnums.qgModificationModeEnum
	''' <summary>
	''' An Integer field starts at 0 until code assigns a starting company key.
	''' </summary>
	Private mlngStartPKCompany As Integer
	Private mblnUpdateTreeView As Boolean
	'-------------------------------------------------------------------------------------------------------------

End Class
