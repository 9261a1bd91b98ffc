<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBACSFileFormat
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
        Me.optTALMEVIKGlobalBACSFile = New System.Windows.Forms.RadioButton()
        Me.optNoOutputFile = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdSelectFileLocation = New System.Windows.Forms.Button()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optTALMEVIKGlobalBACSFile)
        Me.GroupBox1.Controls.Add(Me.optNoOutputFile)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(27, 22)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(645, 110)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select a format for the output BACS file..."
        '
        'optTALMEVIKGlobalBACSFile
        '
        Me.optTALMEVIKGlobalBACSFile.AutoSize = True
        Me.optTALMEVIKGlobalBACSFile.Location = New System.Drawing.Point(33, 72)
        Me.optTALMEVIKGlobalBACSFile.Name = "optTALMEVIKGlobalBACSFile"
        Me.optTALMEVIKGlobalBACSFile.Size = New System.Drawing.Size(134, 17)
        Me.optTALMEVIKGlobalBACSFile.TabIndex = 1
        Me.optTALMEVIKGlobalBACSFile.TabStop = True
        Me.optTALMEVIKGlobalBACSFile.Text = "TALMEVIK Global BACS file"
        Me.optTALMEVIKGlobalBACSFile.UseVisualStyleBackColor = True
        '
        'optNoOutputFile
        '
        Me.optNoOutputFile.AutoSize = True
        Me.optNoOutputFile.Location = New System.Drawing.Point(33, 36)
        Me.optNoOutputFile.Name = "optNoOutputFile"
        Me.optNoOutputFile.Size = New System.Drawing.Size(139, 17)
        Me.optNoOutputFile.TabIndex = 0
        Me.optNoOutputFile.TabStop = True
        Me.optNoOutputFile.Text = "Do not create output file"
        Me.optNoOutputFile.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdSelectFileLocation)
        Me.GroupBox2.Controls.Add(Me.txtLocation)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(30, 147)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(641, 65)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select File Location"
        '
        'cmdSelectFileLocation
        '
        Me.cmdSelectFileLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectFileLocation.Location = New System.Drawing.Point(606, 24)
        Me.cmdSelectFileLocation.Name = "cmdSelectFileLocation"
        Me.cmdSelectFileLocation.Size = New System.Drawing.Size(29, 22)
        Me.cmdSelectFileLocation.TabIndex = 1
        Me.cmdSelectFileLocation.Text = "..."
        Me.cmdSelectFileLocation.UseVisualStyleBackColor = True
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(30, 25)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(570, 20)
        Me.txtLocation.TabIndex = 0
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(483, 226)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(88, 36)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(577, 226)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 36)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmBACSFileFormat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(696, 279)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmBACSFileFormat"
        Me.Text = "BACS File Format"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optTALMEVIKGlobalBACSFile As System.Windows.Forms.RadioButton
    Friend WithEvents optNoOutputFile As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSelectFileLocation As System.Windows.Forms.Button
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
