<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmEmpTransferMsg
	Inherits System.Windows.Forms.Form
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
	Public WithEvents cmdRename As System.Windows.Forms.Button
	Public WithEvents cmdUseExisting As System.Windows.Forms.Button
	Public WithEvents lblInfo As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdRename = New System.Windows.Forms.Button
		Me.cmdUseExisting = New System.Windows.Forms.Button
		Me.lblInfo = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.cmdRename.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRename.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRename.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRename.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRename.Location = New System.Drawing.Point(160, 232)
		Me.cmdRename.Name = "cmdRename"
		Me.cmdRename.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRename.Size = New System.Drawing.Size(81, 41)
		Me.cmdRename.TabIndex = 2
		Me.cmdRename.Text = "Rename"
		Me.cmdRename.UseVisualStyleBackColor = False
		Me.cmdUseExisting.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUseExisting.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUseExisting.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUseExisting.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUseExisting.Location = New System.Drawing.Point(72, 232)
		Me.cmdUseExisting.Name = "cmdUseExisting"
		Me.cmdUseExisting.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUseExisting.Size = New System.Drawing.Size(81, 41)
		Me.cmdUseExisting.TabIndex = 1
		Me.cmdUseExisting.Text = "Use Existing "
		Me.cmdUseExisting.UseVisualStyleBackColor = False
		Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo.Location = New System.Drawing.Point(8, 8)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo.Size = New System.Drawing.Size(233, 217)
		Me.lblInfo.TabIndex = 0
		Me.AcceptButton = Me.cmdRename
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(251, 282)
		Me.Controls.Add(cmdRename)
		Me.Controls.Add(cmdUseExisting)
		Me.Controls.Add(lblInfo)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmEmpTransferMsg"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Employee Transfer Message"
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
