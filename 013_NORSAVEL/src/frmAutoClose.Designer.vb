<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoClose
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
	Public WithEvents tmrHide As System.Windows.Forms.Timer
	Public WithEvents txtFocus As System.Windows.Forms.TextBox
	Public WithEvents tmrClose As System.Windows.Forms.Timer
	Public WithEvents prgAutoClose As System.Windows.Forms.ProgressBar
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrHide = New System.Windows.Forms.Timer(Me.components)
        Me.txtFocus = New System.Windows.Forms.TextBox
        Me.tmrClose = New System.Windows.Forms.Timer(Me.components)
        Me.prgAutoClose = New System.Windows.Forms.ProgressBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'tmrHide
        '
        Me.tmrHide.Interval = 1
        '
        'txtFocus
        '
        Me.txtFocus.AcceptsReturn = True
        Me.txtFocus.BackColor = System.Drawing.SystemColors.Control
        Me.txtFocus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFocus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFocus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFocus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFocus.Location = New System.Drawing.Point(-176, 96)
        Me.txtFocus.MaxLength = 0
        Me.txtFocus.Name = "txtFocus"
        Me.txtFocus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFocus.Size = New System.Drawing.Size(297, 13)
        Me.txtFocus.TabIndex = 3
        '
        'tmrClose
        '
        Me.tmrClose.Interval = 1
        '
        'prgAutoClose
        '
        Me.prgAutoClose.Location = New System.Drawing.Point(16, 56)
        Me.prgAutoClose.Name = "prgAutoClose"
        Me.prgAutoClose.Size = New System.Drawing.Size(281, 33)
        Me.prgAutoClose.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(265, 25)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Press any key to continue."
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(257, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Application is now closing"
        '
        'frmAutoClose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(312, 169)
        Me.Controls.Add(Me.txtFocus)
        Me.Controls.Add(Me.prgAutoClose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoClose"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Auto Close"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
