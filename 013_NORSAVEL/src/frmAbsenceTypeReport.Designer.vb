<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbsenceTypeReport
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
	Public WithEvents lstAbsence As System.Windows.Forms.CheckedListBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents chkSelectAll As System.Windows.Forms.CheckBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdOK = New System.Windows.Forms.Button
		Me.lstAbsence = New System.Windows.Forms.CheckedListBox
		Me.chkSelectAll = New System.Windows.Forms.CheckBox
		Me.SuspendLayout()
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(176, 168)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(65, 25)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.Text = "&OK"
		Me.ToolTip1.SetToolTip(Me.cmdOK, "Click to continue with back-processing this employee")
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.lstAbsence.BackColor = System.Drawing.SystemColors.Window
		Me.lstAbsence.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstAbsence.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstAbsence.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstAbsence.Location = New System.Drawing.Point(0, 0)
		Me.lstAbsence.Name = "lstAbsence"
		Me.lstAbsence.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstAbsence.Size = New System.Drawing.Size(241, 154)
		Me.lstAbsence.TabIndex = 2
		Me.chkSelectAll.BackColor = System.Drawing.SystemColors.Control
		Me.chkSelectAll.Checked = True
		Me.chkSelectAll.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkSelectAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSelectAll.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSelectAll.Location = New System.Drawing.Point(8, 176)
		Me.chkSelectAll.Name = "chkSelectAll"
		Me.chkSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSelectAll.Size = New System.Drawing.Size(73, 17)
		Me.chkSelectAll.TabIndex = 0
		Me.chkSelectAll.Text = "Select All"
		Me.chkSelectAll.UseVisualStyleBackColor = False
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(249, 211)
		Me.Controls.Add(Me.lstAbsence)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.chkSelectAll)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAbsenceTypeReport"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Absence Type"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
