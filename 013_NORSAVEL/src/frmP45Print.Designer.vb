<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP45Print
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdPrintP45 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdPrintP45 = New System.Windows.Forms.Button
        Me.cmdPrintPlainPaperP45 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(222, 84)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 43)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdPrintP45
        '
        Me.cmdPrintP45.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintP45.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintP45.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintP45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintP45.Location = New System.Drawing.Point(25, 84)
        Me.cmdPrintP45.Name = "cmdPrintP45"
        Me.cmdPrintP45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintP45.Size = New System.Drawing.Size(73, 43)
        Me.cmdPrintP45.TabIndex = 10
        Me.cmdPrintP45.Text = "Print P45"
        Me.cmdPrintP45.UseVisualStyleBackColor = False
        '
        'cmdPrintPlainPaperP45
        '
        Me.cmdPrintPlainPaperP45.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintPlainPaperP45.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintPlainPaperP45.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintPlainPaperP45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintPlainPaperP45.Location = New System.Drawing.Point(123, 84)
        Me.cmdPrintPlainPaperP45.Name = "cmdPrintPlainPaperP45"
        Me.cmdPrintPlainPaperP45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintPlainPaperP45.Size = New System.Drawing.Size(75, 43)
        Me.cmdPrintPlainPaperP45.TabIndex = 11
        Me.cmdPrintPlainPaperP45.Text = "Print P45 Plain Paper"
        Me.cmdPrintPlainPaperP45.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(22, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(273, 60)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Under Real Time Information (RTI) your employee’s P45 leaving information is incl" & _
            "uded automatically within the companies next Full Payment Submission (FPS)."
        '
        'frmP45Print
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(316, 150)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdPrintPlainPaperP45)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdPrintP45)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmP45Print"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print P45"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdPrintPlainPaperP45 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region
End Class
