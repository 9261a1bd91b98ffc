<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmImport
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
	Public WithEvents cmdClearLocks As System.Windows.Forms.Button
	Public WithEvents txtCompany As System.Windows.Forms.TextBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdSearch As System.Windows.Forms.Button
	Public WithEvents lblDestination As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdImport As System.Windows.Forms.Button
	Public WithEvents prgBatchProcessed As System.Windows.Forms.ProgressBar
	Public WithEvents Label2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdClearLocks = New System.Windows.Forms.Button
		Me.txtCompany = New System.Windows.Forms.TextBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cmdSearch = New System.Windows.Forms.Button
		Me.lblDestination = New System.Windows.Forms.Label
		Me.cmdImport = New System.Windows.Forms.Button
		Me.prgBatchProcessed = New System.Windows.Forms.ProgressBar
		Me.Label2 = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdClearLocks
		'
		Me.cmdClearLocks.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClearLocks.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClearLocks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClearLocks.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClearLocks.Location = New System.Drawing.Point(232, 112)
		Me.cmdClearLocks.Name = "cmdClearLocks"
		Me.cmdClearLocks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClearLocks.Size = New System.Drawing.Size(73, 33)
		Me.cmdClearLocks.TabIndex = 4
		Me.cmdClearLocks.Text = "&Clear Locks"
		Me.cmdClearLocks.UseVisualStyleBackColor = False
		'
		'txtCompany
		'
		Me.txtCompany.AcceptsReturn = True
		Me.txtCompany.BackColor = System.Drawing.SystemColors.Window
		Me.txtCompany.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCompany.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCompany.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCompany.Location = New System.Drawing.Point(72, 8)
		Me.txtCompany.MaxLength = 0
		Me.txtCompany.Name = "txtCompany"
		Me.txtCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCompany.Size = New System.Drawing.Size(393, 20)
		Me.txtCompany.TabIndex = 1
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(392, 112)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(73, 33)
		Me.cmdCancel.TabIndex = 6
		Me.cmdCancel.Text = "C&ancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cmdSearch)
		Me.Frame1.Controls.Add(Me.lblDestination)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 40)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(457, 57)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Select File Location"
		'
		'cmdSearch
		'
		Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSearch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSearch.Location = New System.Drawing.Point(424, 24)
		Me.cmdSearch.Name = "cmdSearch"
		Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSearch.Size = New System.Drawing.Size(27, 20)
		Me.cmdSearch.TabIndex = 3
		Me.cmdSearch.Text = "..."
		Me.cmdSearch.UseVisualStyleBackColor = False
		'
		'lblDestination
		'
		Me.lblDestination.BackColor = System.Drawing.SystemColors.HighlightText
		Me.lblDestination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDestination.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDestination.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDestination.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDestination.Location = New System.Drawing.Point(8, 24)
		Me.lblDestination.Name = "lblDestination"
		Me.lblDestination.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDestination.Size = New System.Drawing.Size(409, 20)
		Me.lblDestination.TabIndex = 2
		'
		'cmdImport
		'
		Me.cmdImport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdImport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdImport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImport.Location = New System.Drawing.Point(312, 112)
		Me.cmdImport.Name = "cmdImport"
		Me.cmdImport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdImport.Size = New System.Drawing.Size(73, 33)
		Me.cmdImport.TabIndex = 5
		Me.cmdImport.Text = "&Import"
		Me.cmdImport.UseVisualStyleBackColor = False
		'
		'prgBatchProcessed
		'
		Me.prgBatchProcessed.Location = New System.Drawing.Point(0, 152)
		Me.prgBatchProcessed.Name = "prgBatchProcessed"
		Me.prgBatchProcessed.Size = New System.Drawing.Size(469, 21)
		Me.prgBatchProcessed.TabIndex = 8
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 8)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(57, 17)
		Me.Label2.TabIndex = 6
		Me.Label2.Text = "Company"
		'
		'frmImport
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(473, 172)
		Me.Controls.Add(Me.cmdClearLocks)
		Me.Controls.Add(Me.txtCompany)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdImport)
		Me.Controls.Add(Me.prgBatchProcessed)
		Me.Controls.Add(Me.Label2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmImport"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Import File"
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
