' Builds the submission window and exposes the settings a caller fills in before a submission
' runs. The layout has a server address box, tabs for source XML, response XML and a protocol
' events list, a row of buttons, a status bar and a hidden progress bar. Three timers are created:
' two fire every two seconds and one every five. The properties only pass values to and from
' private fields, and the cancel handler ends the window.
Option Strict Off
Option Explicit On

Imports System.Web
Imports System.Web.HttpUtility
Imports MSXML2
Imports System.Xml
Imports NORSAVEL.clsGovTalkErrors

Partial Friend Class frmFBIMain
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFBIMain))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdViewXML = New System.Windows.Forms.Button
		Me.cmdCopyXML = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.txtXMLSource = New System.Windows.Forms.TextBox
		Me.txtXMLReceive = New System.Windows.Forms.TextBox
		Me.cmdSubmit = New System.Windows.Forms.Button
		Me.txtGatewayURL = New System.Windows.Forms.TextBox
		Me.tmrQueryStatus = New System.Windows.Forms.Timer(components)
		Me.tmrRunSubmission = New System.Windows.Forms.Timer(components)
		Me.pgbPoll = New System.Windows.Forms.ProgressBar
		Me.stbStatus = New System.Windows.Forms.StatusStrip
		Me._stbStatus_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.tmrPoll = New System.Windows.Forms.Timer(components)
		Me.tabXML = New System.Windows.Forms.TabControl
		Me._tabXML_TabPage0 = New System.Windows.Forms.TabPage
		Me._tabXML_TabPage1 = New System.Windows.Forms.TabPage
		Me._tabXML_TabPage2 = New System.Windows.Forms.TabPage
		Me.lvwEvents = New System.Windows.Forms.ListView
		Me._lvwEvents_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
		Me._lvwEvents_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
		Me._lvwEvents_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
		Me._lvwEvents_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
		Me._lvwEvents_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
		Me._lvwEvents_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader
		Me._lvwEvents_ColumnHeader_7 = New System.Windows.Forms.ColumnHeader
		Me.lblInfo = New System.Windows.Forms.Label
		Me.fraTwirly = New System.Windows.Forms.GroupBox
		Me.picTwirly = New System.Windows.Forms.PictureBox
		Me.dlgMainOpen = New System.Windows.Forms.OpenFileDialog
		Me.dlgMainSave = New System.Windows.Forms.SaveFileDialog
		Me.dlgMainFont = New System.Windows.Forms.FontDialog
		Me.dlgMainColor = New System.Windows.Forms.ColorDialog
		Me.dlgMainPrint = New System.Windows.Forms.PrintDialog
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Line1 = New System.Windows.Forms.Label
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
		Me.stbStatus.SuspendLayout()
		Me.tabXML.SuspendLayout()
		Me._tabXML_TabPage0.SuspendLayout()
		Me._tabXML_TabPage1.SuspendLayout()
		Me._tabXML_TabPage2.SuspendLayout()
		Me.fraTwirly.SuspendLayout()
		CType(Me.picTwirly, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdViewXML
		'
		Me.cmdViewXML.BackColor = System.Drawing.SystemColors.Control
		Me.cmdViewXML.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdViewXML.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdViewXML.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdViewXML.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdViewXML.Location = New System.Drawing.Point(104, 408)
		Me.cmdViewXML.Name = "cmdViewXML"
		Me.cmdViewXML.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdViewXML.Size = New System.Drawing.Size(73, 34)
		Me.cmdViewXML.TabIndex = 13
		Me.cmdViewXML.Text = "&View XML"
		Me.ToolTip1.SetToolTip(Me.cmdViewXML, "View the file to be submitted or the selected response")
		Me.cmdViewXML.UseVisualStyleBackColor = False
		'
		'cmdCopyXML
		'
		Me.cmdCopyXML.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCopyXML.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCopyXML.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCopyXML.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCopyXML.Location = New System.Drawing.Point(184, 408)
		Me.cmdCopyXML.Name = "cmdCopyXML"
		Me.cmdCopyXML.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCopyXML.Size = New System.Drawing.Size(73, 34)
		Me.cmdCopyXML.TabIndex = 3
		Me.cmdCopyXML.Text = "&Copy XML Files"
		Me.ToolTip1.SetToolTip(Me.cmdCopyXML, "Copy the file to be submitted")
		Me.cmdCopyXML.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(264, 408)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(73, 33)
		Me.cmdCancel.TabIndex = 4
		Me.cmdCancel.Text = "&Cancel"
		Me.ToolTip1.SetToolTip(Me.cmdCancel, "Cancel the submission")
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'txtXMLSource
		'
		Me.txtXMLSource.AcceptsReturn = True
		Me.txtXMLSource.BackColor = System.Drawing.SystemColors.Window
		Me.txtXMLSource.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtXMLSource.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtXMLSource.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtXMLSource.Location = New System.Drawing.Point(8, 32)
		Me.txtXMLSource.MaxLength = 0
		Me.txtXMLSource.Multiline = True
		Me.txtXMLSource.Name = "txtXMLSource"
		Me.txtXMLSource.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtXMLSource.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtXMLSource.Size = New System.Drawing.Size(393, 235)
		Me.txtXMLSource.TabIndex = 8
		Me.ToolTip1.SetToolTip(Me.txtXMLSource, "The initial submission XML")
		Me.txtXMLSource.WordWrap = False
		'
		'txtXMLReceive
		'
		Me.txtXMLReceive.AcceptsReturn = True
		Me.txtXMLReceive.BackColor = System.Drawing.SystemColors.Window
		Me.txtXMLReceive.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtXMLReceive.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtXMLReceive.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtXMLReceive.Location = New System.Drawing.Point(8, 32)
		Me.txtXMLReceive.MaxLength = 0
		Me.txtXMLReceive.Multiline = True
		Me.txtXMLReceive.Name = "txtXMLReceive"
		Me.txtXMLReceive.ReadOnly = True
		Me.txtXMLReceive.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtXMLReceive.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtXMLReceive.Size = New System.Drawing.Size(393, 235)
		Me.txtXMLReceive.TabIndex = 9
		Me.ToolTip1.SetToolTip(Me.txtXMLReceive, "The most recent response received from the Gateway")
		Me.txtXMLReceive.WordWrap = False
		'
		'cmdSubmit
		'
		Me.cmdSubmit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSubmit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSubmit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSubmit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSubmit.Location = New System.Drawing.Point(344, 408)
		Me.cmdSubmit.Name = "cmdSubmit"
		Me.cmdSubmit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSubmit.Size = New System.Drawing.Size(73, 33)
		Me.cmdSubmit.TabIndex = 5
		Me.cmdSubmit.Text = "&Submit"
		Me.ToolTip1.SetToolTip(Me.cmdSubmit, "Start the submission process")
		Me.cmdSubmit.UseVisualStyleBackColor = False
		'
		'txtGatewayURL
		'
		Me.txtGatewayURL.AcceptsReturn = True
		Me.txtGatewayURL.BackColor = System.Drawing.SystemColors.Window
		Me.txtGatewayURL.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGatewayURL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGatewayURL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGatewayURL.Location = New System.Drawing.Point(40, 24)
		Me.txtGatewayURL.MaxLength = 0
		Me.txtGatewayURL.Name = "txtGatewayURL"
		Me.txtGatewayURL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGatewayURL.Size = New System.Drawing.Size(361, 20)
		Me.txtGatewayURL.TabIndex = 0
		Me.txtGatewayURL.Text = "https://secure.dev.gateway.gov.uk/ggsubmission.asp"
		Me.ToolTip1.SetToolTip(Me.txtGatewayURL, "The URL of the Government Gateway")
		'
		'tmrQueryStatus
		'
		Me.tmrQueryStatus.Interval = 2000
		'
		'tmrRunSubmission
		'
		Me.tmrRunSubmission.Interval = 2000
		'
		'pgbPoll
		'
		Me.pgbPoll.Location = New System.Drawing.Point(0, 448)
		Me.pgbPoll.Name = "pgbPoll"
		Me.pgbPoll.Size = New System.Drawing.Size(429, 20)
		Me.pgbPoll.TabIndex = 11
		Me.pgbPoll.Visible = False
		'
		'stbStatus
		'
		Me.stbStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stbStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._stbStatus_Panel1})
		Me.stbStatus.Location = New System.Drawing.Point(0, 473)
		Me.stbStatus.Name = "stbStatus"
		Me.stbStatus.Size = New System.Drawing.Size(431, 25)
		Me.stbStatus.TabIndex = 10
		'
		'_stbStatus_Panel1
		'
		Me._stbStatus_Panel1.AutoSize = False
		Me._stbStatus_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me._stbStatus_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me._stbStatus_Panel1.Margin = New System.Windows.Forms.Padding(0)
		Me._stbStatus_Panel1.Name = "_stbStatus_Panel1"
		Me._stbStatus_Panel1.Size = New System.Drawing.Size(96, 25)
		Me._stbStatus_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tmrPoll
		'
		Me.tmrPoll.Interval = 5000
		'
		'tabXML
		'
		Me.tabXML.Controls.Add(Me._tabXML_TabPage0)
		Me.tabXML.Controls.Add(Me._tabXML_TabPage1)
		Me.tabXML.Controls.Add(Me._tabXML_TabPage2)
		Me.tabXML.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tabXML.ItemSize = New System.Drawing.Size(42, 18)
		Me.tabXML.Location = New System.Drawing.Point(8, 72)
		Me.tabXML.Name = "tabXML"
		Me.tabXML.SelectedIndex = 0
		Me.tabXML.Size = New System.Drawing.Size(409, 327)
		Me.tabXML.TabIndex = 1
		'
		'_tabXML_TabPage0
		'
		Me._tabXML_TabPage0.Controls.Add(Me.txtXMLSource)
		Me._tabXML_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._tabXML_TabPage0.Name = "_tabXML_TabPage0"
		Me._tabXML_TabPage0.Size = New System.Drawing.Size(401, 301)
		Me._tabXML_TabPage0.TabIndex = 0
		Me._tabXML_TabPage0.Text = "Source XML"
		'
		'_tabXML_TabPage1
		'
		Me._tabXML_TabPage1.Controls.Add(Me.txtXMLReceive)
		Me._tabXML_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._tabXML_TabPage1.Name = "_tabXML_TabPage1"
		Me._tabXML_TabPage1.Size = New System.Drawing.Size(401, 301)
		Me._tabXML_TabPage1.TabIndex = 1
		Me._tabXML_TabPage1.Text = "Response XML"
		'
		'_tabXML_TabPage2
		'
		Me._tabXML_TabPage2.Controls.Add(Me.lvwEvents)
		Me._tabXML_TabPage2.Controls.Add(Me.lblInfo)
		Me._tabXML_TabPage2.Location = New System.Drawing.Point(4, 22)
		Me._tabXML_TabPage2.Name = "_tabXML_TabPage2"
		Me._tabXML_TabPage2.Size = New System.Drawing.Size(401, 301)
		Me._tabXML_TabPage2.TabIndex = 2
		Me._tabXML_TabPage2.Text = "Protocol Events"
		'
		'lvwEvents
		'
		Me.lvwEvents.BackColor = System.Drawing.SystemColors.Window
		Me.lvwEvents.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwEvents_ColumnHeader_1, Me._lvwEvents_ColumnHeader_2, Me._lvwEvents_ColumnHeader_3, Me._lvwEvents_ColumnHeader_4, Me._lvwEvents_ColumnHeader_5, Me._lvwEvents_ColumnHeader_6, Me._lvwEvents_ColumnHeader_7})
		Me.lvwEvents.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvwEvents.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvwEvents.FullRowSelect = True
		Me.lvwEvents.Location = New System.Drawing.Point(8, 32)
		Me.lvwEvents.Name = "lvwEvents"
		Me.lvwEvents.Size = New System.Drawing.Size(393, 161)
		Me.lvwEvents.TabIndex = 2
		Me.lvwEvents.UseCompatibleStateImageBehavior = False
		Me.lvwEvents.View = System.Windows.Forms.View.Details
		'
		'_lvwEvents_ColumnHeader_1
		'
		Me._lvwEvents_ColumnHeader_1.Text = "ID"
		Me._lvwEvents_ColumnHeader_1.Width = 49
		'
		'_lvwEvents_ColumnHeader_2
		'
		Me._lvwEvents_ColumnHeader_2.Text = "Time"
		Me._lvwEvents_ColumnHeader_2.Width = 55
		'
		'_lvwEvents_ColumnHeader_3
		'
		Me._lvwEvents_ColumnHeader_3.Text = "Request"
		Me._lvwEvents_ColumnHeader_3.Width = 107
		'
		'_lvwEvents_ColumnHeader_4
		'
		Me._lvwEvents_ColumnHeader_4.Text = "Response"
		Me._lvwEvents_ColumnHeader_4.Width = 240
		'
		'_lvwEvents_ColumnHeader_5
		'
		Me._lvwEvents_ColumnHeader_5.Text = "HTTP Text"
		Me._lvwEvents_ColumnHeader_5.Width = 189
		'
		'_lvwEvents_ColumnHeader_6
		'
		Me._lvwEvents_ColumnHeader_6.Text = "Correlation ID"
		Me._lvwEvents_ColumnHeader_6.Width = 393
		'
		'_lvwEvents_ColumnHeader_7
		'
		Me._lvwEvents_ColumnHeader_7.Text = "Info"
		Me._lvwEvents_ColumnHeader_7.Width = 824
		'
		'lblInfo
		'
		Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo.Location = New System.Drawing.Point(8, 200)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo.Size = New System.Drawing.Size(393, 120)
		Me.lblInfo.TabIndex = 12
		'
		'fraTwirly
		'
		Me.fraTwirly.Controls.Add(Me.picTwirly)
		Me.fraTwirly.Location = New System.Drawing.Point(0, 0)
		Me.fraTwirly.Name = "fraTwirly"
		Me.fraTwirly.Size = New System.Drawing.Size(431, 498)
		Me.fraTwirly.TabIndex = 9
		Me.fraTwirly.TabStop = False
		'
		'picTwirly
		'
		Me.picTwirly.Image = CType(resources.GetObject("picTwirly.Image"), System.Drawing.Image)
		Me.picTwirly.Location = New System.Drawing.Point(198, 225)
		Me.picTwirly.Name = "picTwirly"
		Me.picTwirly.Size = New System.Drawing.Size(44, 45)
		Me.picTwirly.TabIndex = 9
		Me.picTwirly.TabStop = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.txtGatewayURL)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 0)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(409, 57)
		Me.Frame1.TabIndex = 6
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Gateway Submission Server"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 26)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(33, 17)
		Me.Label3.TabIndex = 7
		Me.Label3.Text = "&URL:"
		'
		'Line1
		'
		Me.Line1.BackColor = System.Drawing.Color.Red
		Me.Line1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Line1.ForeColor = System.Drawing.Color.Black
		Me.Line1.Location = New System.Drawing.Point(176, 200)
		Me.Line1.Name = "Line1"
		Me.Line1.Size = New System.Drawing.Size(80, 32)
		Me.Line1.TabIndex = 14
		Me.Line1.Text = "Line1"
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(431, 24)
		Me.MainMenu1.TabIndex = 15
		'
		'mnuFile
		'
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(12, 20)
		'
		'frmFBIMain
		'
		Me.AcceptButton = Me.cmdSubmit
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(431, 498)
		Me.Controls.Add(Me.cmdViewXML)
		Me.Controls.Add(Me.cmdCopyXML)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.pgbPoll)
		Me.Controls.Add(Me.stbStatus)
		Me.Controls.Add(Me.tabXML)
		Me.Controls.Add(Me.cmdSubmit)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Line1)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.fraTwirly)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 41)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = mstr_MODULE_NAME
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Government Gateway"
		Me.stbStatus.ResumeLayout(False)
		Me.stbStatus.PerformLayout()
		Me.tabXML.ResumeLayout(False)
		Me._tabXML_TabPage0.ResumeLayout(False)
		Me._tabXML_TabPage0.PerformLayout()
		Me._tabXML_TabPage1.ResumeLayout(False)
		Me._tabXML_TabPage1.PerformLayout()
		Me._tabXML_TabPage2.ResumeLayout(False)
		Me.fraTwirly.ResumeLayout(False)
		CType(Me.picTwirly, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	''' <summary>
	''' Spans the whole 431 by 498 client area and holds the picture, placed near the centre.
	''' </summary>
	Friend WithEvents fraTwirly As System.Windows.Forms.GroupBox
	''' <summary>
	''' Its image is read from the form's resources under the key "picTwirly.Image".
	''' </summary>
	Friend WithEvents picTwirly As System.Windows.Forms.PictureBox
#End Region 
	
	'=========================================================================
	' Properties
	'=========================================================================
	
	'Has the submission been cancelled?
	Public Property SubmissionCancelled() As Boolean
		Get
			' Assigning to the property name sets the value that Get returns.
			SubmissionCancelled = mblnSubmissionCancelled
		End Get
		Set(ByVal Value As Boolean)
			mblnSubmissionCancelled = Value
		End Set
	End Property
	
	'Is this an interactive submission (or one run by the scheduler?)
	Public Property NoDelay() As Boolean
		Get
			NoDelay = mblnNoDelay
		End Get
		Set(ByVal Value As Boolean)
			mblnNoDelay = Value
		End Set
	End Property
	
	'ID of PKP38A if we are responding to an inspector's enquiry
	Public Property PKP38ACorrelationID() As Integer
		Get
			PKP38ACorrelationID = mlngPKP38ACorrelationID
		End Get
		Set(ByVal Value As Integer)
			mlngPKP38ACorrelationID = Value
		End Set
	End Property
	
	'Correlation ID (for responses)
	Public Property CorrelationID() As String
		Get
			CorrelationID = mstrCorrelationID
		End Get
		Set(ByVal Value As String)
			mstrCorrelationID = Value
		End Set
	End Property
	
	'Are we checking the status of a previously submitted report once submission is
	'complete?
	Public Property QuerySubmissionStatus() As Boolean
		Get
			QuerySubmissionStatus = mblnQuerySubmissionStatus
		End Get
		Set(ByVal Value As Boolean)
			mblnQuerySubmissionStatus = Value
		End Set
	End Property
	
	'Is this a scheduled submission?
	Public Property Schedule() As Boolean
		Get
			Schedule = mblnSchedule
		End Get
		Set(ByVal Value As Boolean)
			mblnSchedule = Value
		End Set
	End Property
	
	''' <summary>
	''' Like the other properties here, it stores the value as given, so zero or negative numbers
	''' are kept without a check.
	''' </summary>
	Public Property PKCompany() As Integer
		Get
			PKCompany = mlngPKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngPKCompany = Value
		End Set
	End Property
	
	Public Property PKTRILog() As Integer
		Get
			PKTRILog = mlngPKTRILog
		End Get
		Set(ByVal Value As Integer)
			mlngPKTRILog = Value
		End Set
	End Property
	
	''' <summary>
	''' Reads and writes mstrCompanyName; use the name as it stands.
	''' </summary>
	Public Property CompanyName_Renamed() As String
		Get
			CompanyName_Renamed = mstrCompanyName
		End Get
		Set(ByVal Value As String)
			mstrCompanyName = Value
		End Set
	End Property
	
	Public Property GovTalkData() As clsGovTalkData
		Get
			GovTalkData = mobjGovTalkData
		End Get
		Set(ByVal Value As clsGovTalkData)
			mobjGovTalkData = Value
		End Set
	End Property
	
	''' <summary>
	''' Holds a DOMDocument30 from the MSXML2 COM library, not a System.Xml document.
	''' </summary>
	Public Property xdocGovTalk() As MSXML2.DOMDocument30
		Get
			xdocGovTalk = mxdocGovTalk
		End Get
		Set(ByVal Value As MSXML2.DOMDocument30)
			mxdocGovTalk = Value
		End Set
	End Property
	
	'Private variables
	''' <summary>
	''' Declared WithEvents so the processor's events reach any method of this form that names it in
	''' a Handles clause.
	''' </summary>
	Private WithEvents mobjProcessor As clsSubmissionProcessor
	
	'Submission data
	
	
	'=========================================================================
	' Methods
	'=========================================================================
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		'UPGRADE_WARNING: Couldn't resolve default property of object frmFBIMain.cmdCancel.Text. Click for more: 'ms-help://MS.VSCC.12.0/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If cmdCancel.Text = "&Cancel" Then
			' The flag is set only when the caption is exactly "&Cancel", including the access-key
			' ampersand. With any other caption, the click closes the window without setting the
			' flag.
			SubmissionCancelled = True
		End If

		' Drops the form's references to the three timers before the window is torn down.
		tmrQueryStatus = Nothing
		tmrPoll = Nothing
		tmrRunSubmission = Nothing

		' Disposing destroys the window and its child controls, so no separate Close call is made.
		Dispose()
	End Sub

End Class
