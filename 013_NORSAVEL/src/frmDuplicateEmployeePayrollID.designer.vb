<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDuplicateEmployeePayrollID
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.radPayrollIDChanged = New System.Windows.Forms.RadioButton()
        Me.radPayrollIDSame = New System.Windows.Forms.RadioButton()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.radPayrollIDChanged)
        Me.GroupBox1.Controls.Add(Me.radPayrollIDSame)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(675, 161)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(44, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(391, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = " The Payroll ID will be changed and HMRC will regard this as a different employee" & _
    ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(559, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Will this record be used to calculate a different employee, or the same employee b" & _
    "ut in another period of employment?"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(409, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "The Payroll ID will be kept the same and HMRC will regard this as the same employ" & _
    "ee"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(42, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(297, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Will this record be used to recalculate the existing employee? "
        '
        'radPayrollIDChanged
        '
        Me.radPayrollIDChanged.AutoSize = True
        Me.radPayrollIDChanged.Checked = True
        Me.radPayrollIDChanged.Location = New System.Drawing.Point(25, 94)
        Me.radPayrollIDChanged.Name = "radPayrollIDChanged"
        Me.radPayrollIDChanged.Size = New System.Drawing.Size(14, 13)
        Me.radPayrollIDChanged.TabIndex = 1
        Me.radPayrollIDChanged.TabStop = True
        Me.radPayrollIDChanged.UseVisualStyleBackColor = True
        '
        'radPayrollIDSame
        '
        Me.radPayrollIDSame.AutoSize = True
        Me.radPayrollIDSame.Location = New System.Drawing.Point(25, 18)
        Me.radPayrollIDSame.Name = "radPayrollIDSame"
        Me.radPayrollIDSame.Size = New System.Drawing.Size(14, 13)
        Me.radPayrollIDSame.TabIndex = 0
        Me.radPayrollIDSame.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(574, 182)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(116, 49)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmDuplicateEmployeePayrollID
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(702, 241)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDuplicateEmployeePayrollID"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Duplicate employee Payroll ID"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents radPayrollIDChanged As System.Windows.Forms.RadioButton
    Friend WithEvents radPayrollIDSame As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
