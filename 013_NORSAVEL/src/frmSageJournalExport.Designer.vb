<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSageJournalExport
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
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdExport = New System.Windows.Forms.Button
        Me.grpPayPeriod = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtFrom = New System.Windows.Forms.TextBox
        Me.cboPayFrequency = New System.Windows.Forms.ComboBox
        Me.lblPayFrequency = New System.Windows.Forms.Label
        Me.lblExporting = New System.Windows.Forms.Label
        Me.grpPayPeriod.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(263, 298)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 80
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdExport
        '
        Me.cmdExport.Location = New System.Drawing.Point(167, 298)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(75, 23)
        Me.cmdExport.TabIndex = 70
        Me.cmdExport.Text = "&Export"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'grpPayPeriod
        '
        Me.grpPayPeriod.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpPayPeriod.Controls.Add(Me.Label3)
        Me.grpPayPeriod.Controls.Add(Me.txtTo)
        Me.grpPayPeriod.Controls.Add(Me.Label2)
        Me.grpPayPeriod.Controls.Add(Me.txtFrom)
        Me.grpPayPeriod.ForeColor = System.Drawing.SystemColors.InfoText
        Me.grpPayPeriod.Location = New System.Drawing.Point(85, 95)
        Me.grpPayPeriod.Name = "grpPayPeriod"
        Me.grpPayPeriod.Size = New System.Drawing.Size(203, 85)
        Me.grpPayPeriod.TabIndex = 20
        Me.grpPayPeriod.TabStop = False
        Me.grpPayPeriod.Text = "Enter Pay Period"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(112, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "To"
        '
        'txtTo
        '
        Me.txtTo.Location = New System.Drawing.Point(115, 48)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(55, 20)
        Me.txtTo.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "From"
        '
        'txtFrom
        '
        Me.txtFrom.Location = New System.Drawing.Point(33, 48)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(55, 20)
        Me.txtFrom.TabIndex = 0
        '
        'cboPayFrequency
        '
        Me.cboPayFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayFrequency.FormattingEnabled = True
        Me.cboPayFrequency.Location = New System.Drawing.Point(85, 55)
        Me.cboPayFrequency.Name = "cboPayFrequency"
        Me.cboPayFrequency.Size = New System.Drawing.Size(203, 21)
        Me.cboPayFrequency.TabIndex = 10
        '
        'lblPayFrequency
        '
        Me.lblPayFrequency.AutoSize = True
        Me.lblPayFrequency.Location = New System.Drawing.Point(82, 37)
        Me.lblPayFrequency.Name = "lblPayFrequency"
        Me.lblPayFrequency.Size = New System.Drawing.Size(111, 13)
        Me.lblPayFrequency.TabIndex = 62
        Me.lblPayFrequency.Text = "Select Pay Frequency"
        '
        'lblExporting
        '
        Me.lblExporting.AutoSize = True
        Me.lblExporting.Location = New System.Drawing.Point(11, 270)
        Me.lblExporting.Name = "lblExporting"
        Me.lblExporting.Size = New System.Drawing.Size(0, 13)
        Me.lblExporting.TabIndex = 81
        '
        'frmSageJournalExport
        '
        Me.AcceptButton = Me.cmdExport
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(368, 335)
        Me.Controls.Add(Me.lblExporting)
        Me.Controls.Add(Me.lblPayFrequency)
        Me.Controls.Add(Me.cboPayFrequency)
        Me.Controls.Add(Me.grpPayPeriod)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.cmdClose)
        Me.KeyPreview = True
        Me.Name = "frmSageJournalExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export Journals to Sage 50 Accounts"
        Me.grpPayPeriod.ResumeLayout(False)
        Me.grpPayPeriod.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents grpPayPeriod As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents lblPayFrequency As System.Windows.Forms.Label
    Friend WithEvents lblExporting As System.Windows.Forms.Label
End Class
