Option Strict On
Option Explicit On

Imports VELRERIX
Imports TelreNia1718.clsCoreHR0150

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmFBIMain
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdViewXML As System.Windows.Forms.Button
	Public WithEvents tmrQueryStatus As System.Windows.Forms.Timer
	Public WithEvents tmrRunSubmission As System.Windows.Forms.Timer
	Public WithEvents cmdCopyXML As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents pgbPoll As System.Windows.Forms.ProgressBar
	Public WithEvents _stbStatus_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents stbStatus As System.Windows.Forms.StatusStrip
	Public WithEvents tmrPoll As System.Windows.Forms.Timer
	Public WithEvents txtXMLSource As System.Windows.Forms.TextBox
	Public WithEvents _tabXML_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents txtXMLReceive As System.Windows.Forms.TextBox
	Public WithEvents _tabXML_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents _lvwEvents_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwEvents_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwEvents_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwEvents_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwEvents_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwEvents_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwEvents_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
	Public WithEvents lvwEvents As System.Windows.Forms.ListView
	Public WithEvents lblInfo As System.Windows.Forms.Label
	Public WithEvents _tabXML_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents tabXML As System.Windows.Forms.TabControl
	Public WithEvents cmdSubmit As System.Windows.Forms.Button
	Public dlgMainOpen As System.Windows.Forms.OpenFileDialog
	Public dlgMainSave As System.Windows.Forms.SaveFileDialog
	Public dlgMainFont As System.Windows.Forms.FontDialog
	Public dlgMainColor As System.Windows.Forms.ColorDialog
	Public dlgMainPrint As System.Windows.Forms.PrintDialog
	Public WithEvents txtGatewayURL As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip

	Private Const mstr_MODULE_NAME As String = "frmFBIMain"
	Private mblnFirstFPS As Boolean

	' Module constants
	Private Const mstrMODULENAME As String = " frmMain "

	Private Const WIN_MIN_WIDTH As Integer = 8400
	Private Const WIN_MIN_HEIGHT As Integer = 10665

	' Label positions
	Private Const WIN_BORDER As Short = 120
	Private Const WIN_BORDER_LARGE As Short = 240

	Private Const MAX_FILESIZE As Integer = 64000

	' Tab indexes
	Private Const TAB_SOURCE As Integer = 0
	''' <summary>
	''' These indexes must follow the page order in tabXML, from _tabXML_TabPage0 to
	''' _tabXML_TabPage2. Reordering the pages without changing these values selects the wrong tab.
	''' </summary>
	Private Const TAB_RECEIVED As Integer = 1
	Private Const TAB_EVENTS As Integer = 2

	Private Const TIMER_INTERVAL As Integer = 500

	'Events listview constants
	Private Const COL_TIME As Integer = 0
	''' <summary>
	''' These are zero-based positions in lvwEvents.Columns. They must stay in step with the order
	''' of the column headers.
	''' </summary>
	Private Const COL_REQUEST As Integer = 1
	Private Const COL_RESPONSE As Integer = 2
	Private Const COL_HTTPTEXT As Integer = 3
	Private Const COL_CORRELATIONID As Integer = 4
	Private Const COL_INFO As Integer = 5

	' Status message constants - used to display current status in status bar while polling
	Private Const STATUS_SENDING As String = "Sending to Gateway server..."
	Private Const STATUS_WAITING As String = "Waiting to poll the server..."


	'Unicode and UTF-8 prefixes to indicate encoding
	'Special characters for values > 255, allows the files to be viewed with correct formatting
	' DO NOT DELETE th following constants: 
	'     they will not show up if you try and edit
	Private Const PREFIX_UNICODE_BIG As String = "þÿ"
	Private Const PREFIX_UNICODE_LITTLE As String = "ÿþ"
	Private Const PREFIX_UTF8 As String = "ï»¿"

	Private Const glng_DUMMY_SEQUENCE_NUMBER As Integer = 99999

	Private mlEventID As Integer

	Private mlPollInterval As Integer
	Private mcolBreakpoints As Collection

	Private mbolFilepathChanged As Boolean

	Private mbXMLLoaded As Boolean

	' Numeric variable added to generate unique key for
	' each successive add to message list
	Private mlngRequestCount As Integer

	Private mxdocGovTalk As MSXML2.DOMDocument30

	Private mobjGovTalkData As clsGovTalkData

	' BR20008
	Private mlngPKCompany As Integer
	Private mstrCompanyName As String

	Private mblnSchedule As Boolean
	Private mblnQuerySubmissionStatus As Boolean
	' End of BR20008.

	' Variables for message information and screen display
	Private mstrCorrelationID As String

	Private mobjP38ACorrelationID As VELRERIX.clsP38ACorrelationID
	Private mlngPKP38ACorrelationID As Integer
	Private mlngAnomalyCount As Integer


	'Fault 5108 Add code to track when we need to do the 15 minute polling.
	Private lElapsed As Integer
	Private mblnNoDelay As Boolean

	'Iss20090914a
	Private mlngPKTRILog As Integer

	Private mblnSubmissionCancelled As Boolean

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' This runs after InitializeComponent, so every designer control already exists when the
		' form's own initialisation code runs.
		Form_Initialize_Renamed()
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Dispose can run more than once, so the terminate logic is guarded to run a single time.
		' Disposing is False only on a finalizer pass, where other managed objects may already be
		' finalized, so the cleanup is skipped then.
		If Disposing Then
			' A Static local in an instance method keeps its value per form instance. The flag
			' therefore stops Form_Terminate_Renamed from running twice for the same form.
			Static fTerminateCalled As Boolean
			If Not fTerminateCalled Then
				Form_Terminate_Renamed()
				' The flag is set only after Form_Terminate_Renamed returns. If that call throws,
				' a later Dispose will try it again.
				fTerminateCalled = True
			End If
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base class is disposed on every path, including the finalizer pass. Its window
		' handle and control cleanup depend on this call.
		MyBase.Dispose(Disposing)
	End Sub

End Class
