<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmP11Export
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents chkOneSpreadsheet As System.Windows.Forms.CheckBox
	Public WithEvents chkIncLeavers As System.Windows.Forms.CheckBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents cmdSearch As System.Windows.Forms.Button
	Public WithEvents lblDestination As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdCreateFile As System.Windows.Forms.Button
	Public WithEvents prgPay As System.Windows.Forms.ProgressBar
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdCreateFile = New System.Windows.Forms.Button()
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.cmdInverseSelection = New System.Windows.Forms.Button()
        Me.cmdDeselectAll = New System.Windows.Forms.Button()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.chkOneSpreadsheet = New System.Windows.Forms.CheckBox()
        Me.chkIncLeavers = New System.Windows.Forms.CheckBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.lblDestination = New System.Windows.Forms.Label()
        Me.prgPay = New System.Windows.Forms.ProgressBar()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(296, 592)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(65, 42)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Click to exit")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdCreateFile
        '
        Me.cmdCreateFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCreateFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCreateFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCreateFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCreateFile.Location = New System.Drawing.Point(224, 592)
        Me.cmdCreateFile.Name = "cmdCreateFile"
        Me.cmdCreateFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCreateFile.Size = New System.Drawing.Size(65, 42)
        Me.cmdCreateFile.TabIndex = 1
        Me.cmdCreateFile.Text = "C&reate File"
        Me.ToolTip1.SetToolTip(Me.cmdCreateFile, "Click to Create Pay Spreadsheet")
        Me.cmdCreateFile.UseVisualStyleBackColor = False
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(76, 382)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(67, 37)
        Me.cmdSelectAll.TabIndex = 10
        Me.cmdSelectAll.Text = "&SelectAll"
        Me.ToolTip1.SetToolTip(Me.cmdSelectAll, "Click to exit without making any changes")
        Me.cmdSelectAll.UseVisualStyleBackColor = False
        '
        'cmdInverseSelection
        '
        Me.cmdInverseSelection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInverseSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInverseSelection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInverseSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInverseSelection.Location = New System.Drawing.Point(220, 382)
        Me.cmdInverseSelection.Name = "cmdInverseSelection"
        Me.cmdInverseSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInverseSelection.Size = New System.Drawing.Size(67, 37)
        Me.cmdInverseSelection.TabIndex = 12
        Me.cmdInverseSelection.Text = "&Inverse Selection"
        Me.ToolTip1.SetToolTip(Me.cmdInverseSelection, "Click to exit without making any changes")
        Me.cmdInverseSelection.UseVisualStyleBackColor = False
        '
        'cmdDeselectAll
        '
        Me.cmdDeselectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeselectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeselectAll.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdDeselectAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeselectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeselectAll.Location = New System.Drawing.Point(148, 382)
        Me.cmdDeselectAll.Name = "cmdDeselectAll"
        Me.cmdDeselectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeselectAll.Size = New System.Drawing.Size(67, 37)
        Me.cmdDeselectAll.TabIndex = 11
        Me.cmdDeselectAll.Text = "&Deselect All"
        Me.ToolTip1.SetToolTip(Me.cmdDeselectAll, "Click to exit without making any changes")
        Me.cmdDeselectAll.UseVisualStyleBackColor = False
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
        Me.lstCompany.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCompany.Size = New System.Drawing.Size(353, 368)
        Me.lstCompany.Sorted = True
        Me.lstCompany.TabIndex = 9
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkOneSpreadsheet)
        Me.Frame2.Controls.Add(Me.chkIncLeavers)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 432)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(352, 49)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        '
        'chkOneSpreadsheet
        '
        Me.chkOneSpreadsheet.BackColor = System.Drawing.SystemColors.Control
        Me.chkOneSpreadsheet.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOneSpreadsheet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOneSpreadsheet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOneSpreadsheet.Location = New System.Drawing.Point(8, 8)
        Me.chkOneSpreadsheet.Name = "chkOneSpreadsheet"
        Me.chkOneSpreadsheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOneSpreadsheet.Size = New System.Drawing.Size(145, 33)
        Me.chkOneSpreadsheet.TabIndex = 7
        Me.chkOneSpreadsheet.Text = "All Companies in One Spreadsheet"
        Me.chkOneSpreadsheet.UseVisualStyleBackColor = False
        '
        'chkIncLeavers
        '
        Me.chkIncLeavers.BackColor = System.Drawing.SystemColors.Control
        Me.chkIncLeavers.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIncLeavers.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncLeavers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIncLeavers.Location = New System.Drawing.Point(168, 16)
        Me.chkIncLeavers.Name = "chkIncLeavers"
        Me.chkIncLeavers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIncLeavers.Size = New System.Drawing.Size(145, 17)
        Me.chkIncLeavers.TabIndex = 6
        Me.chkIncLeavers.Text = "Include Leavers"
        Me.chkIncLeavers.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdSearch)
        Me.Frame1.Controls.Add(Me.lblDestination)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 488)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(353, 65)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "File Location"
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(320, 16)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(27, 20)
        Me.cmdSearch.TabIndex = 0
        Me.cmdSearch.Text = "..."
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'lblDestination
        '
        Me.lblDestination.BackColor = System.Drawing.SystemColors.Info
        Me.lblDestination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDestination.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDestination.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestination.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDestination.Location = New System.Drawing.Point(8, 16)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDestination.Size = New System.Drawing.Size(305, 36)
        Me.lblDestination.TabIndex = 3
        '
        'prgPay
        '
        Me.prgPay.Location = New System.Drawing.Point(8, 560)
        Me.prgPay.Name = "prgPay"
        Me.prgPay.Size = New System.Drawing.Size(353, 20)
        Me.prgPay.TabIndex = 8
        '
        'frmP11Export
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(372, 637)
        Me.Controls.Add(Me.cmdSelectAll)
        Me.Controls.Add(Me.cmdInverseSelection)
        Me.Controls.Add(Me.cmdDeselectAll)
        Me.Controls.Add(Me.lstCompany)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdCreateFile)
        Me.Controls.Add(Me.prgPay)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmP11Export"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create P11 Export"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents cmdSelectAll As Button
    Public WithEvents cmdInverseSelection As Button
    Public WithEvents cmdDeselectAll As Button
#End Region
End Class
