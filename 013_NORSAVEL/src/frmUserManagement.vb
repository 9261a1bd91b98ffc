' Declares the designer half of a partial Windows Forms class for maintaining users. It holds a
' constructor that builds the controls, a Dispose override, the control fields, and private fields
' for the form's working state. The controls are Public WithEvents fields, so handlers elsewhere
' in the partial class can bind to them by name with Handles clauses. The state fields track the
' current company and user, the user objects and collection from the VELRERIX library, the dirty
' and populated flags, and the list positions and tree node kept for undoing a selection change.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmUserManagement
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' The control fields stay Nothing until InitializeComponent assigns them, so the call must
	''' come before any code reads them.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The components container is released only on an explicit dispose, when Disposing is
        ' True. When the finalizer calls this with False, the container is left alone. The base
        ' Dispose runs in both cases.
        If Disposing Then
            ' The null check covers a form whose container was never created.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
	'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	''' <summary>
	''' ToolTip1 is declared without WithEvents, so no Handles clause can attach to its events.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new control to one moves its Handles-bound
    ''' handlers to the new instance.
    ''' </summary>
    Public WithEvents optCurrentSection As System.Windows.Forms.RadioButton
    Public WithEvents optApplyonly As System.Windows.Forms.RadioButton
    Public WithEvents optAllCompanies As System.Windows.Forms.RadioButton
    Public WithEvents fraApplyCompanies As System.Windows.Forms.GroupBox
    Public WithEvents cmdDeleteUser As System.Windows.Forms.Button
    Public WithEvents chkHideBulletins As System.Windows.Forms.CheckBox
    Public WithEvents chkBackupAllowed As System.Windows.Forms.CheckBox
    Public WithEvents chkFBIAllowed As System.Windows.Forms.CheckBox
    Public WithEvents chkCreateCompanies As System.Windows.Forms.CheckBox
    Public WithEvents chkShowReportSelection As System.Windows.Forms.CheckBox
    Public WithEvents chkQPayAllowed As System.Windows.Forms.CheckBox
    Public WithEvents chkSupervisor As System.Windows.Forms.CheckBox
    Public WithEvents chkLocked As System.Windows.Forms.CheckBox
    Public WithEvents chkLoggedOn As System.Windows.Forms.CheckBox
    Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_9 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_16 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_15 As System.Windows.Forms.Label
    Public WithEvents fraGlobalSettings As System.Windows.Forms.GroupBox
    Public WithEvents cmdAddNewUser As System.Windows.Forms.Button
    Public WithEvents chkViewEmp As System.Windows.Forms.CheckBox
    Public WithEvents chkBackProEmp As System.Windows.Forms.CheckBox
    Public WithEvents chkDelEmp As System.Windows.Forms.CheckBox
    Public WithEvents chkChgEmp As System.Windows.Forms.CheckBox
    Public WithEvents _lblFormLabel_14 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_13 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_12 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
    Public WithEvents fraEmployee As System.Windows.Forms.GroupBox
    Public WithEvents chkViewComp As System.Windows.Forms.CheckBox
    Public WithEvents txtDisplayname As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents chkProcessPortalUpdates As System.Windows.Forms.CheckBox
    Public WithEvents lblProcessRecordsFromPortal As System.Windows.Forms.Label
#End Region
    '****************************************************************************************************
    '
    '     Forms for maintaining users - Q Pay administration
    '
    '     Date: 2000 - 06 - 07
    '
    '     Updated:
    '
    '****************************************************************************************************


    'Modification flags
    Private mlngModificationMode As modEnums.qgModificationModeEnum
    'Current Company ID
    Private mlngCompanyId As Integer
    ' Record dirty flag
    Private mblnDirty As Boolean
    ' Form populated flag
    Private mblnPopulated As Boolean
    ' Locked user flag
    Private mlngAnyLockedUsers As Integer

    ''' <summary>
    ''' These fields start at their defaults: zero for Integer, Nothing for the VELRERIX objects and
    ''' False for the Boolean, until code assigns them.
    ''' </summary>
    Private mlngCurrentPKUser As Integer
    Private mcolUsers As VELRERIX.clsUsers
    Private mobjUser As VELRERIX.clsUser
    Private mobjUserCompany As VELRERIX.clsUserCompany
    Private mblnCurrentRecMadeSuper As Boolean

    'flag to show whether all companies need to be updated with the current
    Private mblnApplyAllCompanies As Boolean

    Private mlngUserCompanyId As Integer

    'Constants for form icons
    Private Const mstr_MODULE_NAME As String = "frmUserManagement"
    ''' <summary>
    ''' Being a Const False, this value is fixed at compile time and cannot be switched on while the
    ''' program runs.
    ''' </summary>
    Private Const mbln_DEBUG_MODE As Boolean = False


    ''' <summary>
    ''' The values 1, 2 and 3 give each of the three icon kinds its own number.
    ''' </summary>
    Private Const mlng_FOLDER_CLOSED_ICON As Integer = 1
    Private Const mlng_FOLDER_OPEN_ICON As Integer = 2
    Private Const mlng_USER_ICON As Integer = 3

    'Boolean to decide whether to change the list box selection back after asking the user
    '"don't you want to save?"
    Private mlngCompanyListIndex As Integer
    ''' <summary>
    ''' Like mlngCompanyListIndex, this stores a list position. The two Boolean flags that follow
    ''' start as False.
    ''' </summary>
    Private mlngUserListIndex As Integer
    Private mblnChangeCompanyBack As Boolean
    Private mblnChangeUserBack As Boolean
    ''' <summary>
    ''' The node reference starts as Nothing, and mstrNodeText also starts as Nothing rather than an
    ''' empty string, so code reading either before assignment must allow for that.
    ''' </summary>
    Private mnodCurrent As System.Windows.Forms.TreeNode
    Private mstrNodeText As String
End Class
