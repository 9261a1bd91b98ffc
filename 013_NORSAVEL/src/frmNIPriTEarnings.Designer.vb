<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNIPriTEarnings
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.txtNIThresholdRange = New System.Windows.Forms.TextBox
		Me.lblLELtoPT = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.cmdUpdate = New System.Windows.Forms.Button
		Me.cboNICode = New System.Windows.Forms.ComboBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.TextBox2 = New System.Windows.Forms.TextBox
		Me.cmdClose = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'txtNIThresholdRange
		'
		Me.txtNIThresholdRange.Location = New System.Drawing.Point(101, 183)
		Me.txtNIThresholdRange.Name = "txtNIThresholdRange"
		Me.txtNIThresholdRange.Size = New System.Drawing.Size(200, 20)
		Me.txtNIThresholdRange.TabIndex = 20
		Me.txtNIThresholdRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblLELtoPT
		'
		Me.lblLELtoPT.AutoSize = True
		Me.lblLELtoPT.Location = New System.Drawing.Point(104, 165)
		Me.lblLELtoPT.Name = "lblLELtoPT"
		Me.lblLELtoPT.Size = New System.Drawing.Size(199, 13)
		Me.lblLELtoPT.TabIndex = 3
		Me.lblLELtoPT.Text = "Enter Primary Threshold Earnings to UEL"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(43, 18)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(326, 13)
		Me.Label2.TabIndex = 4
		Me.Label2.Text = "Note: Please enter the LEL to PT Earnings for the selected NI Code"
		'
		'cmdUpdate
		'
		Me.cmdUpdate.Location = New System.Drawing.Point(232, 230)
		Me.cmdUpdate.Name = "cmdUpdate"
		Me.cmdUpdate.Size = New System.Drawing.Size(76, 22)
		Me.cmdUpdate.TabIndex = 30
		Me.cmdUpdate.Text = "&Update"
		Me.cmdUpdate.UseVisualStyleBackColor = True
		'
		'cboNICode
		'
		Me.cboNICode.BackColor = System.Drawing.SystemColors.Window
		Me.cboNICode.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboNICode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboNICode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboNICode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboNICode.Location = New System.Drawing.Point(101, 122)
		Me.cboNICode.Name = "cboNICode"
		Me.cboNICode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboNICode.Size = New System.Drawing.Size(74, 22)
		Me.cboNICode.TabIndex = 10
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(98, 106)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(46, 13)
		Me.Label4.TabIndex = 202
		Me.Label4.Text = "NI Code"
		'
		'TextBox2
		'
		Me.TextBox2.BackColor = System.Drawing.SystemColors.MenuBar
		Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.TextBox2.Location = New System.Drawing.Point(46, 43)
		Me.TextBox2.Multiline = True
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New System.Drawing.Size(319, 49)
		Me.TextBox2.TabIndex = 203
		Me.TextBox2.TabStop = False
		Me.TextBox2.Text = "Once the Update button is pressed both the LEL to ST and ST to PT Earnings values" & _
			" will be updated in the Employee Brought Forward screen."
		'
		'cmdClose
		'
		Me.cmdClose.Location = New System.Drawing.Point(326, 230)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(76, 22)
		Me.cmdClose.TabIndex = 40
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = True
		'
		'frmNIPriTEarnings
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(414, 276)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.TextBox2)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.cboNICode)
		Me.Controls.Add(Me.cmdUpdate)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.lblLELtoPT)
		Me.Controls.Add(Me.txtNIThresholdRange)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmNIPriTEarnings"
		Me.Padding = New System.Windows.Forms.Padding(9)
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "LEL to Primary Threshold Earnings"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents txtNIThresholdRange As System.Windows.Forms.TextBox
	Friend WithEvents lblLELtoPT As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cmdUpdate As System.Windows.Forms.Button
	Public WithEvents cboNICode As System.Windows.Forms.ComboBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
	Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
