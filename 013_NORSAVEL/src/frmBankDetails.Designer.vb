<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBankDetails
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
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdUndo As System.Windows.Forms.Button
	Public WithEvents txtBSocRoleNumber As System.Windows.Forms.TextBox
	Public WithEvents txtAccountName As System.Windows.Forms.TextBox
	Public WithEvents txtAccountNumber As System.Windows.Forms.TextBox
	Public WithEvents cboBankSortCode As System.Windows.Forms.ComboBox
	Public WithEvents cmdAddBank As System.Windows.Forms.Button
	Public WithEvents lblPayMethod As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_23 As System.Windows.Forms.Label
	Public WithEvents lblBankBranch As System.Windows.Forms.Label
	Public WithEvents lblBankName As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_29 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_28 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_14 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_13 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_12 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
	Public WithEvents fraBankDetails As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBankDetails))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdUndo = New System.Windows.Forms.Button()
        Me.fraBankDetails = New System.Windows.Forms.GroupBox()
        Me.txtBSocRoleNumber = New System.Windows.Forms.TextBox()
        Me.txtAccountName = New System.Windows.Forms.TextBox()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.cboBankSortCode = New System.Windows.Forms.ComboBox()
        Me.cmdAddBank = New System.Windows.Forms.Button()
        Me.lblPayMethod = New System.Windows.Forms.Label()
        Me._lblFormLabel_23 = New System.Windows.Forms.Label()
        Me.lblBankBranch = New System.Windows.Forms.Label()
        Me.lblBankName = New System.Windows.Forms.Label()
        Me._lblFormLabel_29 = New System.Windows.Forms.Label()
        Me._lblFormLabel_28 = New System.Windows.Forms.Label()
        Me._lblFormLabel_14 = New System.Windows.Forms.Label()
        Me._lblFormLabel_13 = New System.Windows.Forms.Label()
        Me._lblFormLabel_12 = New System.Windows.Forms.Label()
        Me._lblFormLabel_11 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblFormLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.fraBankDetails.SuspendLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(264, 224)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(60, 33)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save all changes")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdUndo
        '
        Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndo.CausesValidation = False
        Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndo.Location = New System.Drawing.Point(136, 224)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndo.Size = New System.Drawing.Size(60, 33)
        Me.cmdUndo.TabIndex = 7
        Me.cmdUndo.Text = "&Undo"
        Me.ToolTip1.SetToolTip(Me.cmdUndo, "Undo all changes since the last save")
        Me.cmdUndo.UseVisualStyleBackColor = False
        '
        'fraBankDetails
        '
        Me.fraBankDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fraBankDetails.Controls.Add(Me.txtBSocRoleNumber)
        Me.fraBankDetails.Controls.Add(Me.txtAccountName)
        Me.fraBankDetails.Controls.Add(Me.txtAccountNumber)
        Me.fraBankDetails.Controls.Add(Me.cboBankSortCode)
        Me.fraBankDetails.Controls.Add(Me.cmdAddBank)
        Me.fraBankDetails.Controls.Add(Me.lblPayMethod)
        Me.fraBankDetails.Controls.Add(Me._lblFormLabel_23)
        Me.fraBankDetails.Controls.Add(Me.lblBankBranch)
        Me.fraBankDetails.Controls.Add(Me.lblBankName)
        Me.fraBankDetails.Controls.Add(Me._lblFormLabel_29)
        Me.fraBankDetails.Controls.Add(Me._lblFormLabel_28)
        Me.fraBankDetails.Controls.Add(Me._lblFormLabel_14)
        Me.fraBankDetails.Controls.Add(Me._lblFormLabel_13)
        Me.fraBankDetails.Controls.Add(Me._lblFormLabel_12)
        Me.fraBankDetails.Controls.Add(Me._lblFormLabel_11)
        Me.fraBankDetails.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBankDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBankDetails.Location = New System.Drawing.Point(8, 8)
        Me.fraBankDetails.Name = "fraBankDetails"
        Me.fraBankDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBankDetails.Size = New System.Drawing.Size(326, 209)
        Me.fraBankDetails.TabIndex = 1
        Me.fraBankDetails.TabStop = False
        Me.fraBankDetails.Text = "Bank Details"
        '
        'txtBSocRoleNumber
        '
        Me.txtBSocRoleNumber.AcceptsReturn = True
        Me.txtBSocRoleNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtBSocRoleNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBSocRoleNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBSocRoleNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBSocRoleNumber.Location = New System.Drawing.Point(123, 173)
        Me.txtBSocRoleNumber.MaxLength = 25
        Me.txtBSocRoleNumber.Name = "txtBSocRoleNumber"
        Me.txtBSocRoleNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBSocRoleNumber.Size = New System.Drawing.Size(193, 20)
        Me.txtBSocRoleNumber.TabIndex = 16
        '
        'txtAccountName
        '
        Me.txtAccountName.AcceptsReturn = True
        Me.txtAccountName.BackColor = System.Drawing.SystemColors.Window
        Me.txtAccountName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAccountName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAccountName.Location = New System.Drawing.Point(123, 149)
        Me.txtAccountName.MaxLength = 30
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAccountName.Size = New System.Drawing.Size(193, 20)
        Me.txtAccountName.TabIndex = 15
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.AcceptsReturn = True
        Me.txtAccountNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtAccountNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAccountNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAccountNumber.Location = New System.Drawing.Point(123, 125)
        Me.txtAccountNumber.MaxLength = 15
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAccountNumber.Size = New System.Drawing.Size(137, 20)
        Me.txtAccountNumber.TabIndex = 12
        '
        'cboBankSortCode
        '
        Me.cboBankSortCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboBankSortCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBankSortCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBankSortCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBankSortCode.Location = New System.Drawing.Point(123, 48)
        Me.cboBankSortCode.Name = "cboBankSortCode"
        Me.cboBankSortCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBankSortCode.Size = New System.Drawing.Size(97, 22)
        Me.cboBankSortCode.TabIndex = 11
        Me.cboBankSortCode.Text = "cboBankSortCode"
        '
        'cmdAddBank
        '
        Me.cmdAddBank.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddBank.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddBank.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddBank.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddBank.Location = New System.Drawing.Point(224, 45)
        Me.cmdAddBank.Name = "cmdAddBank"
        Me.cmdAddBank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddBank.Size = New System.Drawing.Size(89, 25)
        Me.cmdAddBank.TabIndex = 2
        Me.cmdAddBank.Text = "Add New Bank"
        Me.cmdAddBank.UseVisualStyleBackColor = False
        '
        'lblPayMethod
        '
        Me.lblPayMethod.BackColor = System.Drawing.SystemColors.Window
        Me.lblPayMethod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPayMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayMethod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayMethod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayMethod.Location = New System.Drawing.Point(123, 24)
        Me.lblPayMethod.Name = "lblPayMethod"
        Me.lblPayMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayMethod.Size = New System.Drawing.Size(93, 19)
        Me.lblPayMethod.TabIndex = 18
        '
        '_lblFormLabel_23
        '
        Me._lblFormLabel_23.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_23, CType(23, Short))
        Me._lblFormLabel_23.Location = New System.Drawing.Point(10, 24)
        Me._lblFormLabel_23.Name = "_lblFormLabel_23"
        Me._lblFormLabel_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_23.Size = New System.Drawing.Size(106, 17)
        Me._lblFormLabel_23.TabIndex = 17
        Me._lblFormLabel_23.Text = "Pay Method"
        Me._lblFormLabel_23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBankBranch
        '
        Me.lblBankBranch.BackColor = System.Drawing.SystemColors.Window
        Me.lblBankBranch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBankBranch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBankBranch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBankBranch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBankBranch.Location = New System.Drawing.Point(123, 101)
        Me.lblBankBranch.Name = "lblBankBranch"
        Me.lblBankBranch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBankBranch.Size = New System.Drawing.Size(181, 19)
        Me.lblBankBranch.TabIndex = 14
        '
        'lblBankName
        '
        Me.lblBankName.BackColor = System.Drawing.SystemColors.Window
        Me.lblBankName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBankName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBankName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBankName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBankName.Location = New System.Drawing.Point(123, 77)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBankName.Size = New System.Drawing.Size(181, 19)
        Me.lblBankName.TabIndex = 13
        '
        '_lblFormLabel_29
        '
        Me._lblFormLabel_29.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_29, CType(29, Short))
        Me._lblFormLabel_29.Location = New System.Drawing.Point(7, 176)
        Me._lblFormLabel_29.Name = "_lblFormLabel_29"
        Me._lblFormLabel_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_29.Size = New System.Drawing.Size(109, 17)
        Me._lblFormLabel_29.TabIndex = 10
        Me._lblFormLabel_29.Text = "B/Soc. Roll Number"
        Me._lblFormLabel_29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_28
        '
        Me._lblFormLabel_28.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_28, CType(28, Short))
        Me._lblFormLabel_28.Location = New System.Drawing.Point(6, 149)
        Me._lblFormLabel_28.Name = "_lblFormLabel_28"
        Me._lblFormLabel_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_28.Size = New System.Drawing.Size(110, 19)
        Me._lblFormLabel_28.TabIndex = 9
        Me._lblFormLabel_28.Text = "Account Name"
        Me._lblFormLabel_28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_14
        '
        Me._lblFormLabel_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_14, CType(14, Short))
        Me._lblFormLabel_14.Location = New System.Drawing.Point(7, 125)
        Me._lblFormLabel_14.Name = "_lblFormLabel_14"
        Me._lblFormLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_14.Size = New System.Drawing.Size(109, 18)
        Me._lblFormLabel_14.TabIndex = 6
        Me._lblFormLabel_14.Text = "Account Number"
        Me._lblFormLabel_14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_13
        '
        Me._lblFormLabel_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_13, CType(13, Short))
        Me._lblFormLabel_13.Location = New System.Drawing.Point(7, 101)
        Me._lblFormLabel_13.Name = "_lblFormLabel_13"
        Me._lblFormLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_13.Size = New System.Drawing.Size(109, 16)
        Me._lblFormLabel_13.TabIndex = 5
        Me._lblFormLabel_13.Text = "Bank Branch"
        Me._lblFormLabel_13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_12
        '
        Me._lblFormLabel_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_12, CType(12, Short))
        Me._lblFormLabel_12.Location = New System.Drawing.Point(4, 77)
        Me._lblFormLabel_12.Name = "_lblFormLabel_12"
        Me._lblFormLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_12.Size = New System.Drawing.Size(112, 15)
        Me._lblFormLabel_12.TabIndex = 4
        Me._lblFormLabel_12.Text = "Bank Name"
        Me._lblFormLabel_12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormLabel_11
        '
        Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(11, Short))
        Me._lblFormLabel_11.Location = New System.Drawing.Point(6, 48)
        Me._lblFormLabel_11.Name = "_lblFormLabel_11"
        Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_11.Size = New System.Drawing.Size(110, 19)
        Me._lblFormLabel_11.TabIndex = 3
        Me._lblFormLabel_11.Text = "Bank Sort Code"
        Me._lblFormLabel_11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(201, 224)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(57, 33)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'frmBankDetails
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(341, 266)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.fraBankDetails)
        Me.Controls.Add(Me.cmdClose)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBankDetails"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bank Maintenance"
        Me.fraBankDetails.ResumeLayout(False)
        Me.fraBankDetails.PerformLayout()
        CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
