<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMaskEdit2
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.mecEdit = New System.Windows.Forms.MaskedTextBox()
        Me.SuspendLayout()
        '
        'mecEdit
        '
        Me.mecEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mecEdit.Location = New System.Drawing.Point(0, 0)
        Me.mecEdit.Name = "mecEdit"
        Me.mecEdit.Size = New System.Drawing.Size(90, 20)
        Me.mecEdit.TabIndex = 0
        '
        'ucMaskEdit2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.mecEdit)
        Me.Name = "ucMaskEdit2"
        Me.Size = New System.Drawing.Size(90, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mecEdit As System.Windows.Forms.MaskedTextBox

End Class
