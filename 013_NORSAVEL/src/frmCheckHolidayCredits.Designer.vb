<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckHolidayCredits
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
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lvwHolidayCredits = New System.Windows.Forms.ListView()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(12, 12)
        Me.lblInfo.Size = New System.Drawing.Size(560, 13)
        Me.lblInfo.Text = "Holiday credit balances for the employees of the current company. Negative balances are shown in red."
        Me.lblInfo.Name = "lblInfo"
        '
        'lvwHolidayCredits
        '
        Me.lvwHolidayCredits.FullRowSelect = True
        Me.lvwHolidayCredits.GridLines = True
        Me.lvwHolidayCredits.HideSelection = False
        Me.lvwHolidayCredits.Location = New System.Drawing.Point(12, 34)
        Me.lvwHolidayCredits.Size = New System.Drawing.Size(560, 300)
        Me.lvwHolidayCredits.TabIndex = 0
        Me.lvwHolidayCredits.UseCompatibleStateImageBehavior = False
        Me.lvwHolidayCredits.View = System.Windows.Forms.View.Details
        Me.lvwHolidayCredits.Name = "lvwHolidayCredits"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(497, 344)
        Me.cmdClose.Size = New System.Drawing.Size(75, 25)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.cmdClose.Name = "cmdClose"
        '
        'frmCheckHolidayCredits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 381)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lvwHolidayCredits)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCheckHolidayCredits"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Check Holiday Credits"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lvwHolidayCredits As System.Windows.Forms.ListView
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
