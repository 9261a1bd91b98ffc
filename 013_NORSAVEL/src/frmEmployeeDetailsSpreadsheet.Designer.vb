<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeDetailsSpreadsheet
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
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.prgEmployees = New System.Windows.Forms.ProgressBar()
        Me.cmdCreate = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'lblFileName
        '
        Me.lblFileName.Location = New System.Drawing.Point(12, 15)
        Me.lblFileName.Size = New System.Drawing.Size(80, 13)
        Me.lblFileName.Text = "File"
        Me.lblFileName.Name = "lblFileName"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(95, 12)
        Me.txtFileName.Size = New System.Drawing.Size(330, 20)
        Me.txtFileName.TabIndex = 0
        Me.txtFileName.Name = "txtFileName"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(431, 10)
        Me.cmdBrowse.Size = New System.Drawing.Size(27, 25)
        Me.cmdBrowse.TabIndex = 1
        Me.cmdBrowse.Text = "..."
        Me.cmdBrowse.UseVisualStyleBackColor = True
        Me.cmdBrowse.Name = "cmdBrowse"
        '
        'prgEmployees
        '
        Me.prgEmployees.Location = New System.Drawing.Point(15, 44)
        Me.prgEmployees.Size = New System.Drawing.Size(443, 17)
        Me.prgEmployees.TabIndex = 4
        Me.prgEmployees.Visible = False
        Me.prgEmployees.Name = "prgEmployees"
        '
        'cmdCreate
        '
        Me.cmdCreate.Location = New System.Drawing.Point(302, 72)
        Me.cmdCreate.Size = New System.Drawing.Size(75, 25)
        Me.cmdCreate.TabIndex = 2
        Me.cmdCreate.Text = "C&reate"
        Me.cmdCreate.UseVisualStyleBackColor = True
        Me.cmdCreate.Name = "cmdCreate"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(383, 72)
        Me.cmdClose.Size = New System.Drawing.Size(75, 25)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.cmdClose.Name = "cmdClose"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "csv"
        Me.SaveFileDialog1.Filter = "CSV files (*.csv)|*.csv"
        '
        'frmEmployeeDetailsSpreadsheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 109)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.prgEmployees)
        Me.Controls.Add(Me.cmdCreate)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEmployeeDetailsSpreadsheet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Employee Details Spreadsheet"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents prgEmployees As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdCreate As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
