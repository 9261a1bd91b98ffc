<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmReportViewer
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			Static fTerminateCalled As Boolean
			If fTerminateCalled = False Then
				Form_Terminate_Renamed()
				fTerminateCalled = True
			End If
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents tmrReport As System.Windows.Forms.Timer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.tmrReport = New System.Windows.Forms.Timer(components)
        Me.CrystalActiveXReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.SuspendLayout()
        '
        'tmrReport
        '
        Me.tmrReport.Enabled = True
        Me.tmrReport.Interval = 1
        '
        'CrystalActiveXReportViewer1
        '
        Me.CrystalActiveXReportViewer1.ActiveViewIndex = -1
        Me.CrystalActiveXReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalActiveXReportViewer1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.CrystalActiveXReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalActiveXReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.CrystalActiveXReportViewer1.Name = "CrystalActiveXReportViewer1"
        Me.CrystalActiveXReportViewer1.Size = New System.Drawing.Size(764, 627)
        Me.CrystalActiveXReportViewer1.TabIndex = 0
        '
        'frmReportViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(764, 627)
        Me.Controls.Add(Me.CrystalActiveXReportViewer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 21)
        Me.Name = "frmReportViewer"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents CrystalActiveXReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
#End Region
End Class
