<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmYesToAll
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdNoToAll As System.Windows.Forms.Button
	Public WithEvents cmdNo As System.Windows.Forms.Button
	Public WithEvents _cmdYes_0 As System.Windows.Forms.Button
	Public WithEvents _cmdYesToAll_1 As System.Windows.Forms.Button
	Public WithEvents lblCaption As System.Windows.Forms.Label
	Public WithEvents cmdYes As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents cmdYesToAll As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdNoToAll = New System.Windows.Forms.Button()
        Me.cmdNo = New System.Windows.Forms.Button()
        Me._cmdYes_0 = New System.Windows.Forms.Button()
        Me._cmdYesToAll_1 = New System.Windows.Forms.Button()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.cmdYes = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdYesToAll = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        CType(Me.cmdYes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdYesToAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdNoToAll
        '
        Me.cmdNoToAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNoToAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNoToAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNoToAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNoToAll.Location = New System.Drawing.Point(248, 112)
        Me.cmdNoToAll.Name = "cmdNoToAll"
        Me.cmdNoToAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNoToAll.Size = New System.Drawing.Size(73, 33)
        Me.cmdNoToAll.TabIndex = 4
        Me.cmdNoToAll.Text = "N&o To All"
        Me.cmdNoToAll.UseVisualStyleBackColor = False
        '
        'cmdNo
        '
        Me.cmdNo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNo.Location = New System.Drawing.Point(168, 112)
        Me.cmdNo.Name = "cmdNo"
        Me.cmdNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNo.Size = New System.Drawing.Size(73, 33)
        Me.cmdNo.TabIndex = 3
        Me.cmdNo.Text = "&No"
        Me.cmdNo.UseVisualStyleBackColor = False
        '
        '_cmdYes_0
        '
        Me._cmdYes_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdYes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdYes_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdYes_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdYes.SetIndex(Me._cmdYes_0, CType(0, Short))
        Me._cmdYes_0.Location = New System.Drawing.Point(88, 112)
        Me._cmdYes_0.Name = "_cmdYes_0"
        Me._cmdYes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdYes_0.Size = New System.Drawing.Size(73, 33)
        Me._cmdYes_0.TabIndex = 2
        Me._cmdYes_0.Text = "&Yes"
        Me._cmdYes_0.UseVisualStyleBackColor = False
        '
        '_cmdYesToAll_1
        '
        Me._cmdYesToAll_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdYesToAll_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdYesToAll_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdYesToAll_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdYesToAll.SetIndex(Me._cmdYesToAll_1, CType(1, Short))
        Me._cmdYesToAll_1.Location = New System.Drawing.Point(8, 112)
        Me._cmdYesToAll_1.Name = "_cmdYesToAll_1"
        Me._cmdYesToAll_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdYesToAll_1.Size = New System.Drawing.Size(73, 33)
        Me._cmdYesToAll_1.TabIndex = 1
        Me._cmdYesToAll_1.Text = "&Yes To All"
        Me._cmdYesToAll_1.UseVisualStyleBackColor = False
        '
        'lblCaption
        '
        Me.lblCaption.BackColor = System.Drawing.SystemColors.Control
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCaption.Location = New System.Drawing.Point(16, 16)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCaption.Size = New System.Drawing.Size(313, 81)
        Me.lblCaption.TabIndex = 0
        '
        'frmYesToAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(341, 156)
        Me.Controls.Add(Me.cmdNoToAll)
        Me.Controls.Add(Me.cmdNo)
        Me.Controls.Add(Me._cmdYes_0)
        Me.Controls.Add(Me._cmdYesToAll_1)
        Me.Controls.Add(Me.lblCaption)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmYesToAll"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.cmdYes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdYesToAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
