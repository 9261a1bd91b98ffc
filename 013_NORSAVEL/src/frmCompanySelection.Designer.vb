<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCompanySelection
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
  Public WithEvents cmdContinue As System.Windows.Forms.Button
  Public WithEvents cmdSelectAll As System.Windows.Forms.Button
  Public WithEvents cmdRemove As System.Windows.Forms.Button
  Public WithEvents cmdAdd As System.Windows.Forms.Button
  Public WithEvents List1 As System.Windows.Forms.ListBox
  Public WithEvents lstCompany As System.Windows.Forms.ListBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.cmdCancel = New System.Windows.Forms.Button()
    Me.cmdContinue = New System.Windows.Forms.Button()
    Me.cmdSelectAll = New System.Windows.Forms.Button()
    Me.cmdRemove = New System.Windows.Forms.Button()
    Me.cmdAdd = New System.Windows.Forms.Button()
    Me.List1 = New System.Windows.Forms.ListBox()
    Me.lstCompany = New System.Windows.Forms.ListBox()
    Me.SuspendLayout()
    '
    'cmdCancel
    '
    Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
    Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdCancel.Location = New System.Drawing.Point(384, 256)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdCancel.Size = New System.Drawing.Size(73, 33)
    Me.cmdCancel.TabIndex = 6
    Me.cmdCancel.Text = "C&ancel"
    Me.cmdCancel.UseVisualStyleBackColor = False
    '
    'cmdContinue
    '
    Me.cmdContinue.BackColor = System.Drawing.SystemColors.Control
    Me.cmdContinue.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdContinue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdContinue.Location = New System.Drawing.Point(464, 256)
    Me.cmdContinue.Name = "cmdContinue"
    Me.cmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdContinue.Size = New System.Drawing.Size(73, 33)
    Me.cmdContinue.TabIndex = 5
    Me.cmdContinue.Text = "&Continue"
    Me.cmdContinue.UseVisualStyleBackColor = False
    '
    'cmdSelectAll
    '
    Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
    Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdSelectAll.Location = New System.Drawing.Point(232, 64)
    Me.cmdSelectAll.Name = "cmdSelectAll"
    Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdSelectAll.Size = New System.Drawing.Size(81, 25)
    Me.cmdSelectAll.TabIndex = 4
    Me.cmdSelectAll.Text = "Select A&ll"
    Me.cmdSelectAll.UseVisualStyleBackColor = False
    '
    'cmdRemove
    '
    Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
    Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdRemove.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdRemove.Location = New System.Drawing.Point(232, 104)
    Me.cmdRemove.Name = "cmdRemove"
    Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdRemove.Size = New System.Drawing.Size(81, 25)
    Me.cmdRemove.TabIndex = 3
    Me.cmdRemove.Text = "<<< &Remove"
    Me.cmdRemove.UseVisualStyleBackColor = False
    '
    'cmdAdd
    '
    Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
    Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdAdd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdAdd.Location = New System.Drawing.Point(232, 24)
    Me.cmdAdd.Name = "cmdAdd"
    Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdAdd.Size = New System.Drawing.Size(81, 25)
    Me.cmdAdd.TabIndex = 2
    Me.cmdAdd.Text = "&Add >>>"
    Me.cmdAdd.UseVisualStyleBackColor = False
    '
    'List1
    '
    Me.List1.BackColor = System.Drawing.SystemColors.Window
    Me.List1.Cursor = System.Windows.Forms.Cursors.Default
    Me.List1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.List1.ItemHeight = 14
    Me.List1.Location = New System.Drawing.Point(336, 8)
    Me.List1.Name = "List1"
    Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.List1.Size = New System.Drawing.Size(201, 228)
    Me.List1.TabIndex = 1
    '
    'lstCompany
    '
    Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
    Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
    Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lstCompany.ItemHeight = 14
    Me.lstCompany.Location = New System.Drawing.Point(8, 8)
    Me.lstCompany.Name = "lstCompany"
    Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lstCompany.Size = New System.Drawing.Size(201, 228)
    Me.lstCompany.TabIndex = 0
    '
    'frmCompanySelection
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(546, 296)
    Me.Controls.Add(Me.cmdCancel)
    Me.Controls.Add(Me.cmdContinue)
    Me.Controls.Add(Me.cmdSelectAll)
    Me.Controls.Add(Me.cmdRemove)
    Me.Controls.Add(Me.cmdAdd)
    Me.Controls.Add(Me.List1)
    Me.Controls.Add(Me.lstCompany)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.KeyPreview = True
    Me.Location = New System.Drawing.Point(3, 22)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmCompanySelection"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Select Companies to Backup"
    Me.ResumeLayout(False)

  End Sub
#End Region 
End Class
