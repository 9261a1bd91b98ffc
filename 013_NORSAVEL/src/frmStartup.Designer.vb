<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartup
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
        Me.radMigrate = New System.Windows.Forms.RadioButton
        Me.radRegister = New System.Windows.Forms.RadioButton
        Me.radDemo = New System.Windows.Forms.RadioButton
        Me.cmdOk = New System.Windows.Forms.Button
        Me.radPayrollLiteDemo = New System.Windows.Forms.RadioButton
        Me.radRestoreBackup = New System.Windows.Forms.RadioButton
        Me.btnCheckForLatestVersion = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'radMigrate
        '
        Me.radMigrate.AutoSize = True
        Me.radMigrate.Checked = True
        Me.radMigrate.Location = New System.Drawing.Point(33, 25)
        Me.radMigrate.Name = "radMigrate"
        Me.radMigrate.Size = New System.Drawing.Size(133, 17)
        Me.radMigrate.TabIndex = 0
        Me.radMigrate.TabStop = True
        Me.radMigrate.Text = "Migrate last year's data"
        Me.radMigrate.UseVisualStyleBackColor = True
        '
        'radRegister
        '
        Me.radRegister.AutoSize = True
        Me.radRegister.Location = New System.Drawing.Point(33, 57)
        Me.radRegister.Name = "radRegister"
        Me.radRegister.Size = New System.Drawing.Size(64, 17)
        Me.radRegister.TabIndex = 1
        Me.radRegister.Text = "Register"
        Me.radRegister.UseVisualStyleBackColor = True
        '
        'radDemo
        '
        Me.radDemo.AutoSize = True
        Me.radDemo.Location = New System.Drawing.Point(33, 122)
        Me.radDemo.Name = "radDemo"
        Me.radDemo.Size = New System.Drawing.Size(230, 17)
        Me.radDemo.TabIndex = 2
        Me.radDemo.Text = "Run in single company demonstration mode"
        Me.radDemo.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(181, 199)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(94, 37)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'radPayrollLiteDemo
        '
        Me.radPayrollLiteDemo.AutoSize = True
        Me.radPayrollLiteDemo.Location = New System.Drawing.Point(33, 158)
        Me.radPayrollLiteDemo.Name = "radPayrollLiteDemo"
        Me.radPayrollLiteDemo.Size = New System.Drawing.Size(208, 17)
        Me.radPayrollLiteDemo.TabIndex = 4
        Me.radPayrollLiteDemo.Text = "Run Payroll Lite in demonstration mode"
        Me.radPayrollLiteDemo.UseVisualStyleBackColor = True
        '
        'radRestoreBackup
        '
        Me.radRestoreBackup.AutoSize = True
        Me.radRestoreBackup.Location = New System.Drawing.Point(33, 89)
        Me.radRestoreBackup.Name = "radRestoreBackup"
        Me.radRestoreBackup.Size = New System.Drawing.Size(102, 17)
        Me.radRestoreBackup.TabIndex = 5
        Me.radRestoreBackup.Text = "Restore Backup"
        Me.radRestoreBackup.UseVisualStyleBackColor = True
        '
        'btnCheckForLatestVersion
        '
        Me.btnCheckForLatestVersion.Location = New System.Drawing.Point(71, 199)
        Me.btnCheckForLatestVersion.Name = "btnCheckForLatestVersion"
        Me.btnCheckForLatestVersion.Size = New System.Drawing.Size(97, 37)
        Me.btnCheckForLatestVersion.TabIndex = 6
        Me.btnCheckForLatestVersion.Text = "Check for Latest Version"
        Me.btnCheckForLatestVersion.UseVisualStyleBackColor = True
        '
        'frmStartup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 253)
        Me.Controls.Add(Me.btnCheckForLatestVersion)
        Me.Controls.Add(Me.radRestoreBackup)
        Me.Controls.Add(Me.radPayrollLiteDemo)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.radDemo)
        Me.Controls.Add(Me.radRegister)
        Me.Controls.Add(Me.radMigrate)
        Me.KeyPreview = True
        Me.Name = "frmStartup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Start Up"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents radMigrate As System.Windows.Forms.RadioButton
    Friend WithEvents radRegister As System.Windows.Forms.RadioButton
    Friend WithEvents radDemo As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents radPayrollLiteDemo As System.Windows.Forms.RadioButton
    Friend WithEvents radRestoreBackup As System.Windows.Forms.RadioButton
    Friend WithEvents btnCheckForLatestVersion As System.Windows.Forms.Button
End Class
