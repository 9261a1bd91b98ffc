<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmFolders
	Inherits System.Windows.Forms.Form
	
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents drvSelection As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
	Public WithEvents filSelection As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
	Public WithEvents dirSelection As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents fraSelection As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFolders))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraSelection = New System.Windows.Forms.GroupBox()
        Me.drvSelection = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.filSelection = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.dirSelection = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me._lblFormLabel_2 = New System.Windows.Forms.Label()
        Me._lblFormLabel_1 = New System.Windows.Forms.Label()
        Me._lblFormLabel_0 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.fraSelection.SuspendLayout()
        Me.SuspendLayout
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = true
        CType(Me.lblFormLabel,System.ComponentModel.ISupportInitialize).BeginInit
        '
        'frmFolders
        '
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Text = "(Set at runtime)"
        Me.ClientSize = New System.Drawing.Size(396, 324)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.ControlBox = false
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.ShowInTaskbar = false
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Enabled = true
        Me.KeyPreview = false
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton = false
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmFolders"
        '
        'fraSelection
        '
        Me.fraSelection.Size = New System.Drawing.Size(381, 281)
        Me.fraSelection.Location = New System.Drawing.Point(8, 4)
        Me.fraSelection.TabIndex = 5
        Me.fraSelection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.fraSelection.BackColor = System.Drawing.SystemColors.Control
        Me.fraSelection.Enabled = true
        Me.fraSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSelection.Visible = true
        Me.fraSelection.Name = "fraSelection"
        '
        'drvSelection
        '
        Me.drvSelection.Size = New System.Drawing.Size(173, 21)
        Me.drvSelection.Location = New System.Drawing.Point(48, 32)
        Me.drvSelection.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.drvSelection, "List of drives (including mapped network drives) available to your computer - cl" &
        "ick then select from dropdown list")
        Me.drvSelection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.drvSelection.BackColor = System.Drawing.SystemColors.Window
        Me.drvSelection.CausesValidation = true
        Me.drvSelection.Enabled = true
        Me.drvSelection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.drvSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.drvSelection.TabStop = true
        Me.drvSelection.Visible = true
        Me.drvSelection.Name = "drvSelection"
        '
        'filSelection
        '
        Me.filSelection.Size = New System.Drawing.Size(133, 240)
        Me.filSelection.Location = New System.Drawing.Point(236, 32)
        Me.filSelection.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.filSelection, "List of files in the selected folder - for information only")
        Me.filSelection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.filSelection.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.filSelection.Archive = true
        Me.filSelection.BackColor = System.Drawing.SystemColors.Window
        Me.filSelection.CausesValidation = true
        Me.filSelection.Enabled = true
        Me.filSelection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.filSelection.Hidden = false
        Me.filSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.filSelection.SelectionMode = System.Windows.Forms.SelectionMode.One
        Me.filSelection.Normal = true
        Me.filSelection.Pattern = "*.*"
        Me.filSelection.ReadOnly = true
        Me.filSelection.System = false
        Me.filSelection.TabStop = true
        Me.filSelection.TopIndex = 0
        Me.filSelection.Visible = true
        Me.filSelection.Name = "filSelection"
        '
        'dirSelection
        '
        Me.dirSelection.Size = New System.Drawing.Size(173, 201)
        Me.dirSelection.Location = New System.Drawing.Point(48, 68)
        Me.dirSelection.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.dirSelection, "List of folders on the drive that you are currently looking in - double-click to s" &
        "elect")
        Me.dirSelection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.dirSelection.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dirSelection.BackColor = System.Drawing.SystemColors.Window
        Me.dirSelection.CausesValidation = true
        Me.dirSelection.Enabled = true
        Me.dirSelection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dirSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.dirSelection.TabStop = true
        Me.dirSelection.Visible = true
        Me.dirSelection.Name = "dirSelection"
        '
        '_lblFormLabel_2
        '
        Me._lblFormLabel_2.Text = "Files in selected folder:"
        Me._lblFormLabel_2.Size = New System.Drawing.Size(129, 13)
        Me._lblFormLabel_2.Location = New System.Drawing.Point(236, 16)
        Me._lblFormLabel_2.TabIndex = 8
        Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me._lblFormLabel_2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_2.Enabled = true
        Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_2.UseMnemonic = true
        Me._lblFormLabel_2.Visible = true
        Me._lblFormLabel_2.AutoSize = false
        Me._lblFormLabel_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._lblFormLabel_2.Name = "_lblFormLabel_2"
        '
        '_lblFormLabel_1
        '
        Me._lblFormLabel_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_1.Text = "&Folders:"
        Me._lblFormLabel_1.Size = New System.Drawing.Size(41, 13)
        Me._lblFormLabel_1.Location = New System.Drawing.Point(4, 72)
        Me._lblFormLabel_1.TabIndex = 7
        Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_1.Enabled = true
        Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_1.UseMnemonic = true
        Me._lblFormLabel_1.Visible = true
        Me._lblFormLabel_1.AutoSize = false
        Me._lblFormLabel_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._lblFormLabel_1.Name = "_lblFormLabel_1"
        '
        '_lblFormLabel_0
        '
        Me._lblFormLabel_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_0.Text = "Look &in:"
        Me._lblFormLabel_0.Size = New System.Drawing.Size(41, 13)
        Me._lblFormLabel_0.Location = New System.Drawing.Point(4, 36)
        Me._lblFormLabel_0.TabIndex = 6
        Me._lblFormLabel_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me._lblFormLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_0.Enabled = true
        Me._lblFormLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_0.UseMnemonic = true
        Me._lblFormLabel_0.Visible = true
        Me._lblFormLabel_0.AutoSize = false
        Me._lblFormLabel_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._lblFormLabel_0.Name = "_lblFormLabel_0"
        '
        'cmdCancel
        '
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CancelButton = Me.cmdCancel
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.Size = New System.Drawing.Size(73, 25)
        Me.cmdCancel.Location = New System.Drawing.Point(316, 292)
        Me.cmdCancel.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Click to close this dialog box without choosing a folder")
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.CausesValidation = true
        Me.cmdCancel.Enabled = true
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.TabStop = true
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdOK
        '
        Me.cmdOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.Size = New System.Drawing.Size(73, 25)
        Me.cmdOK.Location = New System.Drawing.Point(232, 292)
        Me.cmdOK.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdOK, "Click to choose the selected folder and close this dialog box")
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.CausesValidation = true
        Me.cmdOK.Enabled = true
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.TabStop = true
        Me.cmdOK.Name = "cmdOK"
        Me.Controls.Add(fraSelection)
        Me.Controls.Add(cmdCancel)
        Me.Controls.Add(cmdOK)
        Me.fraSelection.Controls.Add(drvSelection)
        Me.fraSelection.Controls.Add(filSelection)
        Me.fraSelection.Controls.Add(dirSelection)
        Me.fraSelection.Controls.Add(_lblFormLabel_2)
        Me.fraSelection.Controls.Add(_lblFormLabel_1)
        Me.fraSelection.Controls.Add(_lblFormLabel_0)
        Me.lblFormLabel.SetIndex(_lblFormLabel_2, CType(2,Short))
        Me.lblFormLabel.SetIndex(_lblFormLabel_1, CType(1,Short))
        Me.lblFormLabel.SetIndex(_lblFormLabel_0, CType(0,Short))
        CType(Me.lblFormLabel,System.ComponentModel.ISupportInitialize).EndInit
        Me.fraSelection.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout
    End Sub
End Class
