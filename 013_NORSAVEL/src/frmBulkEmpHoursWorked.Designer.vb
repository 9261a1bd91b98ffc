<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBulkEmpHoursWorked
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
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.opt24To29 = New System.Windows.Forms.RadioButton()
        Me.optOther = New System.Windows.Forms.RadioButton()
        Me.opt30More = New System.Windows.Forms.RadioButton()
        Me.opt16to23 = New System.Windows.Forms.RadioButton()
        Me.opt16 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdUpdate
        '
        Me.cmdUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUpdate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUpdate.Location = New System.Drawing.Point(24, 219)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUpdate.Size = New System.Drawing.Size(75, 33)
        Me.cmdUpdate.TabIndex = 1555
        Me.cmdUpdate.Text = "&Update"
        Me.cmdUpdate.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(107, 219)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 33)
        Me.cmdCancel.TabIndex = 1554
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 13)
        Me.Label1.TabIndex = 1556
        Me.Label1.Text = "Update selected employees"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.opt24To29)
        Me.GroupBox2.Controls.Add(Me.optOther)
        Me.GroupBox2.Controls.Add(Me.opt30More)
        Me.GroupBox2.Controls.Add(Me.opt16to23)
        Me.GroupBox2.Controls.Add(Me.opt16)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(18, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(164, 173)
        Me.GroupBox2.TabIndex = 1557
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Normal Hours Worked"
        '
        'opt24To29
        '
        Me.opt24To29.AutoSize = True
        Me.opt24To29.Location = New System.Drawing.Point(13, 85)
        Me.opt24To29.Name = "opt24To29"
        Me.opt24To29.Size = New System.Drawing.Size(121, 17)
        Me.opt24To29.TabIndex = 4
        Me.opt24To29.TabStop = True
        Me.opt24To29.Text = "C: 24 to 29.99 hours"
        Me.opt24To29.UseVisualStyleBackColor = True
        '
        'optOther
        '
        Me.optOther.AutoSize = True
        Me.optOther.Location = New System.Drawing.Point(13, 150)
        Me.optOther.Name = "optOther"
        Me.optOther.Size = New System.Drawing.Size(64, 17)
        Me.optOther.TabIndex = 3
        Me.optOther.TabStop = True
        Me.optOther.Text = "E: Other"
        Me.optOther.UseVisualStyleBackColor = True
        '
        'opt30More
        '
        Me.opt30More.AutoSize = True
        Me.opt30More.Checked = True
        Me.opt30More.Location = New System.Drawing.Point(13, 119)
        Me.opt30More.Name = "opt30More"
        Me.opt30More.Size = New System.Drawing.Size(118, 17)
        Me.opt30More.TabIndex = 2
        Me.opt30More.TabStop = True
        Me.opt30More.Text = "D: 30 hours or more"
        Me.opt30More.UseVisualStyleBackColor = True
        '
        'opt16to23
        '
        Me.opt16to23.AutoSize = True
        Me.opt16to23.Location = New System.Drawing.Point(14, 53)
        Me.opt16to23.Name = "opt16to23"
        Me.opt16to23.Size = New System.Drawing.Size(121, 17)
        Me.opt16to23.TabIndex = 1
        Me.opt16to23.TabStop = True
        Me.opt16to23.Text = "B: 16 to 23.99 hours"
        Me.opt16to23.UseVisualStyleBackColor = True
        '
        'opt16
        '
        Me.opt16.AutoSize = True
        Me.opt16.Location = New System.Drawing.Point(14, 22)
        Me.opt16.Name = "opt16"
        Me.opt16.Size = New System.Drawing.Size(123, 17)
        Me.opt16.TabIndex = 0
        Me.opt16.TabStop = True
        Me.opt16.Text = "A: Up to 15.99 hours"
        Me.opt16.UseVisualStyleBackColor = True
        '
        'frmBulkEmpHoursWorked
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(217, 264)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.cmdCancel)
        Me.KeyPreview = True
        Me.Name = "frmBulkEmpHoursWorked"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Emp Hours Worked"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdUpdate As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optOther As System.Windows.Forms.RadioButton
    Friend WithEvents opt30More As System.Windows.Forms.RadioButton
    Friend WithEvents opt16to23 As System.Windows.Forms.RadioButton
    Friend WithEvents opt16 As System.Windows.Forms.RadioButton
    Friend WithEvents opt24To29 As System.Windows.Forms.RadioButton
End Class
