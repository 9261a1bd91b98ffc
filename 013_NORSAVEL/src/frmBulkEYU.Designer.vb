<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBulkEYU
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
        Me.chkVSIPS = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.cmdImportFileDetails = New System.Windows.Forms.Button()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdBuildXML = New System.Windows.Forms.Button()
        Me.txtImportFile = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'chkVSIPS
        '
        Me.chkVSIPS.AutoSize = True
        Me.chkVSIPS.Location = New System.Drawing.Point(28, 105)
        Me.chkVSIPS.Name = "chkVSIPS"
        Me.chkVSIPS.Size = New System.Drawing.Size(57, 17)
        Me.chkVSIPS.TabIndex = 13
        Me.chkVSIPS.Text = "VSIPS"
        Me.chkVSIPS.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cmdImportFileDetails
        '
        Me.cmdImportFileDetails.Location = New System.Drawing.Point(325, 139)
        Me.cmdImportFileDetails.Name = "cmdImportFileDetails"
        Me.cmdImportFileDetails.Size = New System.Drawing.Size(75, 34)
        Me.cmdImportFileDetails.TabIndex = 12
        Me.cmdImportFileDetails.Text = "Import File Details"
        Me.cmdImportFileDetails.UseVisualStyleBackColor = True
        '
        'cmdOpen
        '
        Me.cmdOpen.Location = New System.Drawing.Point(510, 57)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(75, 23)
        Me.cmdOpen.TabIndex = 11
        Me.cmdOpen.Text = "Open File..."
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Select import file"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(510, 139)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 34)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdBuildXML
        '
        Me.cmdBuildXML.Location = New System.Drawing.Point(420, 139)
        Me.cmdBuildXML.Name = "cmdBuildXML"
        Me.cmdBuildXML.Size = New System.Drawing.Size(75, 34)
        Me.cmdBuildXML.TabIndex = 8
        Me.cmdBuildXML.Text = "&Build XML"
        Me.cmdBuildXML.UseVisualStyleBackColor = True
        '
        'txtImportFile
        '
        Me.txtImportFile.Location = New System.Drawing.Point(25, 57)
        Me.txtImportFile.Name = "txtImportFile"
        Me.txtImportFile.Size = New System.Drawing.Size(479, 20)
        Me.txtImportFile.TabIndex = 7
        '
        'frmBulkEYU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(611, 212)
        Me.Controls.Add(Me.chkVSIPS)
        Me.Controls.Add(Me.cmdImportFileDetails)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdBuildXML)
        Me.Controls.Add(Me.txtImportFile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmBulkEYU"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bulk EYU"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkVSIPS As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdImportFileDetails As System.Windows.Forms.Button
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdBuildXML As System.Windows.Forms.Button
    Friend WithEvents txtImportFile As System.Windows.Forms.TextBox
End Class
