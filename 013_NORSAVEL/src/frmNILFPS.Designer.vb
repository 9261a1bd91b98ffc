<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNILFPS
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
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtImportFile = New System.Windows.Forms.TextBox()
        Me.cmdBuildXML = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.cmdImportFileDetails = New System.Windows.Forms.Button()
        Me.chkVSIPS = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtImportFile
        '
        Me.txtImportFile.Location = New System.Drawing.Point(27, 74)
        Me.txtImportFile.Name = "txtImportFile"
        Me.txtImportFile.Size = New System.Drawing.Size(479, 20)
        Me.txtImportFile.TabIndex = 0
        '
        'cmdBuildXML
        '
        Me.cmdBuildXML.Location = New System.Drawing.Point(422, 156)
        Me.cmdBuildXML.Name = "cmdBuildXML"
        Me.cmdBuildXML.Size = New System.Drawing.Size(75, 34)
        Me.cmdBuildXML.TabIndex = 1
        Me.cmdBuildXML.Text = "&Build XML"
        Me.cmdBuildXML.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(512, 156)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 34)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select import file"
        '
        'cmdOpen
        '
        Me.cmdOpen.Location = New System.Drawing.Point(512, 74)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(75, 23)
        Me.cmdOpen.TabIndex = 4
        Me.cmdOpen.Text = "Open File..."
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'cmdImportFileDetails
        '
        Me.cmdImportFileDetails.Location = New System.Drawing.Point(327, 156)
        Me.cmdImportFileDetails.Name = "cmdImportFileDetails"
        Me.cmdImportFileDetails.Size = New System.Drawing.Size(75, 34)
        Me.cmdImportFileDetails.TabIndex = 5
        Me.cmdImportFileDetails.Text = "Import File Details"
        Me.cmdImportFileDetails.UseVisualStyleBackColor = True
        '
        'chkVSIPS
        '
        Me.chkVSIPS.AutoSize = True
        Me.chkVSIPS.Location = New System.Drawing.Point(30, 122)
        Me.chkVSIPS.Name = "chkVSIPS"
        Me.chkVSIPS.Size = New System.Drawing.Size(57, 17)
        Me.chkVSIPS.TabIndex = 6
        Me.chkVSIPS.Text = "VSIPS"
        Me.chkVSIPS.UseVisualStyleBackColor = True
        '
        'frmNILFPS
        '
        Me.AcceptButton = Me.cmdBuildXML
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(609, 210)
        Me.Controls.Add(Me.chkVSIPS)
        Me.Controls.Add(Me.cmdImportFileDetails)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdBuildXML)
        Me.Controls.Add(Me.txtImportFile)
        Me.Name = mstr_MODULE_NAME
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Build NIL FPS XML files"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtImportFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuildXML As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents cmdImportFileDetails As System.Windows.Forms.Button
    Friend WithEvents chkVSIPS As System.Windows.Forms.CheckBox
End Class
