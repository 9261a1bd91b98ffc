<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectFolder
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkDefaultPath As System.Windows.Forms.CheckBox
	Public WithEvents filSelection As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
	Public WithEvents drlDriveListBox As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
	Public WithEvents txtFileName As System.Windows.Forms.TextBox
	Public WithEvents dlbDirectoryList As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
	Public WithEvents lblFileName As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectFolder))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.filSelection = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
		Me.chkDefaultPath = New System.Windows.Forms.CheckBox
		Me.drlDriveListBox = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
		Me.txtFileName = New System.Windows.Forms.TextBox
		Me.dlbDirectoryList = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me._lblFormLabel_3 = New System.Windows.Forms.Label
		Me.lblFileName = New System.Windows.Forms.Label
		Me._lblFormLabel_1 = New System.Windows.Forms.Label
		Me._lblFormLabel_2 = New System.Windows.Forms.Label
		Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.grpSelectFolder = New System.Windows.Forms.GroupBox
		Me.lblPDV2 = New System.Windows.Forms.Label
		Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
		Me.lblPDV1 = New System.Windows.Forms.Label
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpSelectFolder.SuspendLayout()
		Me.SuspendLayout()
		'
		'filSelection
		'
		Me.filSelection.BackColor = System.Drawing.SystemColors.Window
		Me.filSelection.Cursor = System.Windows.Forms.Cursors.Default
		Me.filSelection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.filSelection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.filSelection.FormattingEnabled = True
		Me.filSelection.Location = New System.Drawing.Point(261, 47)
		Me.filSelection.Name = "filSelection"
		Me.filSelection.Pattern = "*.*"
		Me.filSelection.Size = New System.Drawing.Size(269, 214)
		Me.filSelection.TabIndex = 8
		Me.ToolTip1.SetToolTip(Me.filSelection, "List of files in the selected folder - for information only")
		'
		'chkDefaultPath
		'
		Me.chkDefaultPath.BackColor = System.Drawing.SystemColors.Control
		Me.chkDefaultPath.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDefaultPath.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDefaultPath.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDefaultPath.Location = New System.Drawing.Point(13, 287)
		Me.chkDefaultPath.Name = "chkDefaultPath"
		Me.chkDefaultPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDefaultPath.Size = New System.Drawing.Size(241, 17)
		Me.chkDefaultPath.TabIndex = 10
		Me.chkDefaultPath.Text = "Set Default path for company"
		Me.chkDefaultPath.UseVisualStyleBackColor = False
		'
		'drlDriveListBox
		'
		Me.drlDriveListBox.BackColor = System.Drawing.SystemColors.Window
		Me.drlDriveListBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.drlDriveListBox.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.drlDriveListBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.drlDriveListBox.FormattingEnabled = True
		Me.drlDriveListBox.Location = New System.Drawing.Point(13, 254)
		Me.drlDriveListBox.Name = "drlDriveListBox"
		Me.drlDriveListBox.Size = New System.Drawing.Size(233, 21)
		Me.drlDriveListBox.TabIndex = 2
		'
		'txtFileName
		'
		Me.txtFileName.AcceptsReturn = True
		Me.txtFileName.BackColor = System.Drawing.SystemColors.Window
		Me.txtFileName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFileName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFileName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFileName.Location = New System.Drawing.Point(13, 47)
		Me.txtFileName.MaxLength = 255
		Me.txtFileName.Name = "txtFileName"
		Me.txtFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFileName.Size = New System.Drawing.Size(233, 20)
		Me.txtFileName.TabIndex = 0
		'
		'dlbDirectoryList
		'
		Me.dlbDirectoryList.BackColor = System.Drawing.SystemColors.Window
		Me.dlbDirectoryList.Cursor = System.Windows.Forms.Cursors.Default
		Me.dlbDirectoryList.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dlbDirectoryList.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dlbDirectoryList.FormattingEnabled = True
		Me.dlbDirectoryList.IntegralHeight = False
		Me.dlbDirectoryList.Location = New System.Drawing.Point(13, 87)
		Me.dlbDirectoryList.Name = "dlbDirectoryList"
		Me.dlbDirectoryList.Size = New System.Drawing.Size(233, 141)
		Me.dlbDirectoryList.TabIndex = 1
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(411, 287)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(57, 25)
		Me.cmdCancel.TabIndex = 3
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Enabled = False
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(475, 287)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(57, 25)
		Me.cmdOK.TabIndex = 5
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'_lblFormLabel_3
		'
		Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
		Me._lblFormLabel_3.Location = New System.Drawing.Point(261, 31)
		Me._lblFormLabel_3.Name = "_lblFormLabel_3"
		Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_3.Size = New System.Drawing.Size(129, 13)
		Me._lblFormLabel_3.TabIndex = 9
		Me._lblFormLabel_3.Text = "Files in selected folder:"
		'
		'lblFileName
		'
		Me.lblFileName.BackColor = System.Drawing.SystemColors.Control
		Me.lblFileName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFileName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFileName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me.lblFileName, CType(0, Short))
		Me.lblFileName.Location = New System.Drawing.Point(13, 31)
		Me.lblFileName.Name = "lblFileName"
		Me.lblFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFileName.Size = New System.Drawing.Size(121, 17)
		Me.lblFileName.TabIndex = 7
		Me.lblFileName.Text = "File Name"
		'
		'_lblFormLabel_1
		'
		Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
		Me._lblFormLabel_1.Location = New System.Drawing.Point(13, 71)
		Me._lblFormLabel_1.Name = "_lblFormLabel_1"
		Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_1.Size = New System.Drawing.Size(57, 17)
		Me._lblFormLabel_1.TabIndex = 6
		Me._lblFormLabel_1.Text = "Folders"
		'
		'_lblFormLabel_2
		'
		Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
		Me._lblFormLabel_2.Location = New System.Drawing.Point(13, 234)
		Me._lblFormLabel_2.Name = "_lblFormLabel_2"
		Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_2.Size = New System.Drawing.Size(49, 17)
		Me._lblFormLabel_2.TabIndex = 4
		Me._lblFormLabel_2.Text = "Drives"
		'
		'grpSelectFolder
		'
		Me.grpSelectFolder.Controls.Add(Me.lblFileName)
		Me.grpSelectFolder.Controls.Add(Me.chkDefaultPath)
		Me.grpSelectFolder.Controls.Add(Me._lblFormLabel_2)
		Me.grpSelectFolder.Controls.Add(Me.filSelection)
		Me.grpSelectFolder.Controls.Add(Me._lblFormLabel_1)
		Me.grpSelectFolder.Controls.Add(Me.drlDriveListBox)
		Me.grpSelectFolder.Controls.Add(Me._lblFormLabel_3)
		Me.grpSelectFolder.Controls.Add(Me.txtFileName)
		Me.grpSelectFolder.Controls.Add(Me.cmdOK)
		Me.grpSelectFolder.Controls.Add(Me.dlbDirectoryList)
		Me.grpSelectFolder.Controls.Add(Me.cmdCancel)
		Me.grpSelectFolder.Location = New System.Drawing.Point(12, 12)
		Me.grpSelectFolder.Name = "grpSelectFolder"
		Me.grpSelectFolder.Size = New System.Drawing.Size(543, 321)
		Me.grpSelectFolder.TabIndex = 11
		Me.grpSelectFolder.TabStop = False
		'
		'lblPDV2
		'
		Me.lblPDV2.AutoSize = True
		Me.lblPDV2.Location = New System.Drawing.Point(12, 57)
		Me.lblPDV2.Name = "lblPDV2"
		Me.lblPDV2.Size = New System.Drawing.Size(154, 14)
		Me.lblPDV2.TabIndex = 16
		Me.lblPDV2.Text = "This can be downloaded from "
		'
		'LinkLabel1
		'
		Me.LinkLabel1.AutoSize = True
		Me.LinkLabel1.Location = New System.Drawing.Point(162, 56)
		Me.LinkLabel1.Name = "LinkLabel1"
		Me.LinkLabel1.Size = New System.Drawing.Size(241, 14)
		Me.LinkLabel1.TabIndex = 17
		Me.LinkLabel1.TabStop = True
		Me.LinkLabel1.Text = "https://www.gov.uk/paye-online/desktop-viewer"
		'
		'lblPDV1
		'
		Me.lblPDV1.AutoSize = True
		Me.lblPDV1.Location = New System.Drawing.Point(12, 39)
		Me.lblPDV1.Name = "lblPDV1"
		Me.lblPDV1.Size = New System.Drawing.Size(493, 14)
		Me.lblPDV1.TabIndex = 15
		Me.lblPDV1.Text = "Ensure your export files have been created using version 2.4.2 or later of the PA" & _
			"YE Desktop viewer. "
		'
		'frmSelectFolder
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(562, 405)
		Me.Controls.Add(Me.grpSelectFolder)
		Me.Controls.Add(Me.lblPDV1)
		Me.Controls.Add(Me.lblPDV2)
		Me.Controls.Add(Me.LinkLabel1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSelectFolder"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Select Folder"
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpSelectFolder.ResumeLayout(False)
		Me.grpSelectFolder.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents grpSelectFolder As System.Windows.Forms.GroupBox
	Friend WithEvents lblPDV2 As System.Windows.Forms.Label
	Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
	Friend WithEvents lblPDV1 As System.Windows.Forms.Label
#End Region
End Class
