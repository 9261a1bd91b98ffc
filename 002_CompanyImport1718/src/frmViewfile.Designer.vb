<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewfile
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
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents txtViewFile As System.Windows.Forms.TextBox
	Public WithEvents fraViewFile As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmViewfile))
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.fraViewFile = New System.Windows.Forms.GroupBox
		Me.txtViewFile = New System.Windows.Forms.TextBox
		Me.fraViewFile.SuspendLayout()
		Me.SuspendLayout()
		ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Text = "(Set at runtime)"
		Me.ClientSize = New System.Drawing.Size(743, 380)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmViewfile"
		Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CancelButton = Me.cmdClose
		Me.cmdPrint.Text = "&Print"
		Me.cmdPrint.Size = New System.Drawing.Size(69, 29)
		Me.cmdPrint.Location = New System.Drawing.Point(576, 344)
		Me.cmdPrint.TabIndex = 3
		ToolTip1.SetToolTip(Me.cmdPrint, "Click to close this dialog box and return to the main form (the file being viewed" & _
		" will not be changed)")
		Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.CausesValidation = True
		Me.cmdPrint.Enabled = True
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.TabStop = True
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.Size = New System.Drawing.Size(69, 29)
		Me.cmdClose.Location = New System.Drawing.Point(668, 344)
		Me.cmdClose.TabIndex = 1
		ToolTip1.SetToolTip(Me.cmdClose, "Click to close this dialog box and return to the main form (the file being viewed" & _
		" will not be changed)")
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.CausesValidation = True
		Me.cmdClose.Enabled = True
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.TabStop = True
		Me.cmdClose.Name = "cmdClose"
		Me.fraViewFile.Size = New System.Drawing.Size(729, 329)
		Me.fraViewFile.Location = New System.Drawing.Point(8, 8)
		Me.fraViewFile.TabIndex = 0
		Me.fraViewFile.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraViewFile.BackColor = System.Drawing.SystemColors.Control
		Me.fraViewFile.Enabled = True
		Me.fraViewFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraViewFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraViewFile.Visible = True
		Me.fraViewFile.Name = "fraViewFile"
		Me.txtViewFile.AutoSize = False
		Me.txtViewFile.CausesValidation = False
		Me.txtViewFile.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtViewFile.Size = New System.Drawing.Size(705, 297)
		Me.txtViewFile.Location = New System.Drawing.Point(12, 20)
		Me.txtViewFile.ReadOnly = True
		Me.txtViewFile.Multiline = True
		Me.txtViewFile.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtViewFile.TabIndex = 2
		Me.txtViewFile.AcceptsReturn = True
		Me.txtViewFile.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtViewFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtViewFile.Enabled = True
		Me.txtViewFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtViewFile.HideSelection = True
		Me.txtViewFile.MaxLength = 0
		Me.txtViewFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtViewFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtViewFile.TabStop = True
		Me.txtViewFile.Visible = True
		Me.txtViewFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtViewFile.Name = "txtViewFile"
		Me.Controls.Add(cmdPrint)
		Me.Controls.Add(cmdClose)
		Me.Controls.Add(fraViewFile)
		Me.fraViewFile.Controls.Add(txtViewFile)
		Me.fraViewFile.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
