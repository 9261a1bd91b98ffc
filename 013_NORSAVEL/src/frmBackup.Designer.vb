<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackup
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        
		'This code is required by the Windows Form Designer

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
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdRestore As System.Windows.Forms.Button
    Public WithEvents cmdArchive As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public dlgArchiveRestoreOpen As System.Windows.Forms.OpenFileDialog
	Public dlgArchiveRestoreSave As System.Windows.Forms.SaveFileDialog
	Public dlgArchiveRestoreFont As System.Windows.Forms.FontDialog
	Public dlgArchiveRestoreColor As System.Windows.Forms.ColorDialog
	Public dlgArchiveRestorePrint As System.Windows.Forms.PrintDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBackup))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdClose = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cmdRestore = New System.Windows.Forms.Button
		Me.cmdArchive = New System.Windows.Forms.Button
		Me.dlgArchiveRestoreOpen = New System.Windows.Forms.OpenFileDialog
		Me.dlgArchiveRestoreSave = New System.Windows.Forms.SaveFileDialog
		Me.dlgArchiveRestoreFont = New System.Windows.Forms.FontDialog
		Me.dlgArchiveRestoreColor = New System.Windows.Forms.ColorDialog
		Me.dlgArchiveRestorePrint = New System.Windows.Forms.PrintDialog
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(288, 72)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(81, 25)
		Me.cmdClose.TabIndex = 3
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cmdRestore)
		Me.Frame1.Controls.Add(Me.cmdArchive)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(4, 4)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(365, 61)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		Me.cmdRestore.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRestore.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRestore.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRestore.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRestore.Location = New System.Drawing.Point(104, 20)
		Me.cmdRestore.Name = "cmdRestore"
		Me.cmdRestore.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRestore.Size = New System.Drawing.Size(81, 25)
		Me.cmdRestore.TabIndex = 1
		Me.cmdRestore.Text = "&Restore"
		Me.cmdRestore.UseVisualStyleBackColor = False
		Me.cmdArchive.BackColor = System.Drawing.SystemColors.Control
		Me.cmdArchive.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdArchive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdArchive.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdArchive.Location = New System.Drawing.Point(12, 20)
		Me.cmdArchive.Name = "cmdArchive"
		Me.cmdArchive.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdArchive.Size = New System.Drawing.Size(81, 25)
		Me.cmdArchive.TabIndex = 0
		Me.cmdArchive.Text = "&Archive"
		Me.cmdArchive.UseVisualStyleBackColor = False
		Me.dlgArchiveRestoreOpen.FileName = "*.exe"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(376, 110)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmBackup"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Backup and Restore"
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
