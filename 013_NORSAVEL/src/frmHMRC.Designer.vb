<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHMRC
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
	Public WithEvents lstCompany As System.Windows.Forms.ListBox
	Public WithEvents cmdSelectAll As System.Windows.Forms.Button
	Public WithEvents cmdInverseSelection As System.Windows.Forms.Button
	Public WithEvents cmdDeselectAll As System.Windows.Forms.Button
	Public WithEvents fraCompanySel As System.Windows.Forms.GroupBox
	Public WithEvents fraCompany As System.Windows.Forms.GroupBox
	Public WithEvents cmdExport As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.cmdInverseSelection = New System.Windows.Forms.Button()
        Me.cmdDeselectAll = New System.Windows.Forms.Button()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.fraCompany = New System.Windows.Forms.GroupBox()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.fraCompanySel = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fraCompany.SuspendLayout()
        Me.fraCompanySel.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(8, 16)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(67, 47)
        Me.cmdSelectAll.TabIndex = 7
        Me.cmdSelectAll.Text = "&Select All"
        Me.ToolTip1.SetToolTip(Me.cmdSelectAll, "Click to exit without making any changes")
        Me.cmdSelectAll.UseVisualStyleBackColor = False
        '
        'cmdInverseSelection
        '
        Me.cmdInverseSelection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInverseSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInverseSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInverseSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInverseSelection.Location = New System.Drawing.Point(152, 16)
        Me.cmdInverseSelection.Name = "cmdInverseSelection"
        Me.cmdInverseSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInverseSelection.Size = New System.Drawing.Size(67, 47)
        Me.cmdInverseSelection.TabIndex = 6
        Me.cmdInverseSelection.Text = "&Inverse Selection"
        Me.ToolTip1.SetToolTip(Me.cmdInverseSelection, "Click to exit without making any changes")
        Me.cmdInverseSelection.UseVisualStyleBackColor = False
        '
        'cmdDeselectAll
        '
        Me.cmdDeselectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeselectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeselectAll.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdDeselectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeselectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeselectAll.Location = New System.Drawing.Point(80, 16)
        Me.cmdDeselectAll.Name = "cmdDeselectAll"
        Me.cmdDeselectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeselectAll.Size = New System.Drawing.Size(67, 47)
        Me.cmdDeselectAll.TabIndex = 5
        Me.cmdDeselectAll.Text = "&Deselect All"
        Me.ToolTip1.SetToolTip(Me.cmdDeselectAll, "Click to exit without making any changes")
        Me.cmdDeselectAll.UseVisualStyleBackColor = False
        '
        'cmdExport
        '
        Me.cmdExport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExport.CausesValidation = False
        Me.cmdExport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExport.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExport.Location = New System.Drawing.Point(144, 345)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExport.Size = New System.Drawing.Size(60, 33)
        Me.cmdExport.TabIndex = 1
        Me.cmdExport.Text = "&Export"
        Me.ToolTip1.SetToolTip(Me.cmdExport, "Undo all changes since the last save")
        Me.cmdExport.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(213, 345)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(60, 33)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "C&lose"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'fraCompany
        '
        Me.fraCompany.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompany.Controls.Add(Me.lstCompany)
        Me.fraCompany.Controls.Add(Me.fraCompanySel)
        Me.fraCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompany.Location = New System.Drawing.Point(24, 40)
        Me.fraCompany.Name = "fraCompany"
        Me.fraCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompany.Size = New System.Drawing.Size(249, 299)
        Me.fraCompany.TabIndex = 3
        Me.fraCompany.TabStop = False
        '
        'lstCompany
        '
        Me.lstCompany.BackColor = System.Drawing.SystemColors.Window
        Me.lstCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCompany.ItemHeight = 14
        Me.lstCompany.Location = New System.Drawing.Point(8, 16)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCompany.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCompany.Size = New System.Drawing.Size(217, 200)
        Me.lstCompany.TabIndex = 8
        '
        'fraCompanySel
        '
        Me.fraCompanySel.BackColor = System.Drawing.SystemColors.Control
        Me.fraCompanySel.Controls.Add(Me.cmdSelectAll)
        Me.fraCompanySel.Controls.Add(Me.cmdInverseSelection)
        Me.fraCompanySel.Controls.Add(Me.cmdDeselectAll)
        Me.fraCompanySel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompanySel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCompanySel.Location = New System.Drawing.Point(8, 224)
        Me.fraCompanySel.Name = "fraCompanySel"
        Me.fraCompanySel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCompanySel.Size = New System.Drawing.Size(233, 69)
        Me.fraCompanySel.TabIndex = 4
        Me.fraCompanySel.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(225, 25)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Select Companies to Export"
        '
        'frmHMRC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(308, 390)
        Me.Controls.Add(Me.fraCompany)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHMRC"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "HMRC Compliance Export"
        Me.fraCompany.ResumeLayout(False)
        Me.fraCompanySel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
