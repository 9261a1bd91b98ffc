Partial Class frmBatchRecordMaintenance
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBatchRecordMaintenance))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboStaffNumber = New System.Windows.Forms.ComboBox()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.txtBatchCode = New System.Windows.Forms.TextBox()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.cmdAdditionDeduction = New System.Windows.Forms.Button()
        Me.txtSequenceNumber = New System.Windows.Forms.TextBox()
        Me.txtHours = New System.Windows.Forms.TextBox()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.txtAdditionDeductionDescription = New System.Windows.Forms.TextBox()
        Me.cboAdditionDeductionShortDesc = New System.Windows.Forms.ComboBox()
        Me.cboEmployee = New System.Windows.Forms.ComboBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdAddNew = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdUndo = New System.Windows.Forms.Button()
        Me.txtNoWeeks = New System.Windows.Forms.TextBox()
        Me.txtTaxWM = New System.Windows.Forms.TextBox()
        Me.frame1 = New System.Windows.Forms.GroupBox()
        Me.chkProcessed = New System.Windows.Forms.CheckBox()
        Me.chkFileImport = New System.Windows.Forms.CheckBox()
        Me.chkAutoFillSeq = New System.Windows.Forms.CheckBox()
        Me.cmdSaveAddNew = New System.Windows.Forms.Button()
        Me.chkAutoFillStaffNumber = New System.Windows.Forms.CheckBox()
        Me.chkAutoFillAdditionDeduction = New System.Windows.Forms.CheckBox()
        Me.lvwBatch = New System.Windows.Forms.ListView()
        Me.ilsIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblNoWeeks = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboStaffNumber
        '
        Me.cboStaffNumber.BackColor = System.Drawing.SystemColors.Window
        Me.cboStaffNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStaffNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cboStaffNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStaffNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStaffNumber.Location = New System.Drawing.Point(139, 304)
        Me.cboStaffNumber.Name = "cboStaffNumber"
        Me.cboStaffNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStaffNumber.Size = New System.Drawing.Size(67, 21)
        Me.cboStaffNumber.TabIndex = 90
        Me.ToolTip1.SetToolTip(Me.cboStaffNumber, "Staff Number")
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
        Me.txtCompany.Size = New System.Drawing.Size(177, 20)
        Me.txtCompany.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtCompany, "Company")
        '
        'txtBatchCode
        '
        Me.txtBatchCode.AcceptsReturn = True
        Me.txtBatchCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBatchCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBatchCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBatchCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBatchCode.Location = New System.Drawing.Point(16, 304)
        Me.txtBatchCode.MaxLength = 0
        Me.txtBatchCode.Name = "txtBatchCode"
        Me.txtBatchCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBatchCode.Size = New System.Drawing.Size(49, 20)
        Me.txtBatchCode.TabIndex = 50
        Me.txtBatchCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtBatchCode, "Batch Number")
        '
        'txtValue
        '
        Me.txtValue.AcceptsReturn = True
        Me.txtValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue.Location = New System.Drawing.Point(634, 280)
        Me.txtValue.MaxLength = 0
        Me.txtValue.Name = "txtValue"
        Me.txtValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue.Size = New System.Drawing.Size(62, 20)
        Me.txtValue.TabIndex = 170
        Me.txtValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtValue, "Value")
        '
        'cmdAdditionDeduction
        '
        Me.cmdAdditionDeduction.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdditionDeduction.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdditionDeduction.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdditionDeduction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdditionDeduction.Location = New System.Drawing.Point(662, 304)
        Me.cmdAdditionDeduction.Name = "cmdAdditionDeduction"
        Me.cmdAdditionDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdditionDeduction.Size = New System.Drawing.Size(72, 41)
        Me.cmdAdditionDeduction.TabIndex = 200
        Me.cmdAdditionDeduction.Text = "&Addition Deduction"
        Me.ToolTip1.SetToolTip(Me.cmdAdditionDeduction, "Save all changes")
        Me.cmdAdditionDeduction.UseVisualStyleBackColor = False
        '
        'txtSequenceNumber
        '
        Me.txtSequenceNumber.AcceptsReturn = True
        Me.txtSequenceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtSequenceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSequenceNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSequenceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSequenceNumber.Location = New System.Drawing.Point(80, 280)
        Me.txtSequenceNumber.MaxLength = 0
        Me.txtSequenceNumber.Name = "txtSequenceNumber"
        Me.txtSequenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSequenceNumber.Size = New System.Drawing.Size(49, 20)
        Me.txtSequenceNumber.TabIndex = 70
        Me.txtSequenceNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtSequenceNumber, "Sequence Number")
        '
        'txtHours
        '
        Me.txtHours.AcceptsReturn = True
        Me.txtHours.BackColor = System.Drawing.SystemColors.Window
        Me.txtHours.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHours.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHours.Location = New System.Drawing.Point(524, 280)
        Me.txtHours.MaxLength = 0
        Me.txtHours.Name = "txtHours"
        Me.txtHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHours.Size = New System.Drawing.Size(46, 20)
        Me.txtHours.TabIndex = 150
        Me.txtHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtHours, "Hours")
        '
        'txtAmount
        '
        Me.txtAmount.AcceptsReturn = True
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmount.Location = New System.Drawing.Point(570, 280)
        Me.txtAmount.MaxLength = 0
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmount.Size = New System.Drawing.Size(66, 20)
        Me.txtAmount.TabIndex = 160
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtAmount, "Amount")
        '
        'txtAdditionDeductionDescription
        '
        Me.txtAdditionDeductionDescription.AcceptsReturn = True
        Me.txtAdditionDeductionDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdditionDeductionDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdditionDeductionDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdditionDeductionDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdditionDeductionDescription.Location = New System.Drawing.Point(408, 280)
        Me.txtAdditionDeductionDescription.MaxLength = 0
        Me.txtAdditionDeductionDescription.Name = "txtAdditionDeductionDescription"
        Me.txtAdditionDeductionDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdditionDeductionDescription.Size = New System.Drawing.Size(116, 20)
        Me.txtAdditionDeductionDescription.TabIndex = 140
        Me.txtAdditionDeductionDescription.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtAdditionDeductionDescription, "Short Description")
        '
        'cboAdditionDeductionShortDesc
        '
        Me.cboAdditionDeductionShortDesc.BackColor = System.Drawing.SystemColors.Window
        Me.cboAdditionDeductionShortDesc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAdditionDeductionShortDesc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAdditionDeductionShortDesc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAdditionDeductionShortDesc.Location = New System.Drawing.Point(344, 280)
        Me.cboAdditionDeductionShortDesc.Name = "cboAdditionDeductionShortDesc"
        Me.cboAdditionDeductionShortDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAdditionDeductionShortDesc.Size = New System.Drawing.Size(64, 21)
        Me.cboAdditionDeductionShortDesc.TabIndex = 120
        Me.ToolTip1.SetToolTip(Me.cboAdditionDeductionShortDesc, "Addition Description")
        '
        'cboEmployee
        '
        Me.cboEmployee.BackColor = System.Drawing.SystemColors.Window
        Me.cboEmployee.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmployee.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEmployee.Location = New System.Drawing.Point(198, 280)
        Me.cboEmployee.Name = "cboEmployee"
        Me.cboEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEmployee.Size = New System.Drawing.Size(147, 22)
        Me.cboEmployee.TabIndex = 110
        Me.ToolTip1.SetToolTip(Me.cboEmployee, "Employee")
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(693, 387)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(60, 42)
        Me.cmdClose.TabIndex = 250
        Me.cmdClose.Text = "C&lose"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the form")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.CausesValidation = False
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(501, 387)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(60, 42)
        Me.cmdDelete.TabIndex = 220
        Me.cmdDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete a company and all its related employee and pay records")
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdAddNew
        '
        Me.cmdAddNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNew.Location = New System.Drawing.Point(437, 387)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNew.Size = New System.Drawing.Size(60, 42)
        Me.cmdAddNew.TabIndex = 210
        Me.cmdAddNew.Text = "Add &New"
        Me.ToolTip1.SetToolTip(Me.cmdAddNew, "Add a new company record")
        Me.cmdAddNew.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(629, 387)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(60, 42)
        Me.cmdSave.TabIndex = 240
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
        Me.cmdUndo.Location = New System.Drawing.Point(565, 387)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndo.Size = New System.Drawing.Size(60, 42)
        Me.cmdUndo.TabIndex = 230
        Me.cmdUndo.Text = "&Undo"
        Me.ToolTip1.SetToolTip(Me.cmdUndo, "Undo all changes since the last save")
        Me.cmdUndo.UseVisualStyleBackColor = False
        '
        'txtNoWeeks
        '
        Me.txtNoWeeks.AcceptsReturn = True
        Me.txtNoWeeks.BackColor = System.Drawing.SystemColors.Window
        Me.txtNoWeeks.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNoWeeks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoWeeks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNoWeeks.Location = New System.Drawing.Point(440, 8)
        Me.txtNoWeeks.MaxLength = 0
        Me.txtNoWeeks.Name = "txtNoWeeks"
        Me.txtNoWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoWeeks.Size = New System.Drawing.Size(33, 20)
        Me.txtNoWeeks.TabIndex = 30
        Me.txtNoWeeks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxWM
        '
        Me.txtTaxWM.AcceptsReturn = True
        Me.txtTaxWM.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxWM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxWM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxWM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxWM.Location = New System.Drawing.Point(304, 8)
        Me.txtTaxWM.MaxLength = 0
        Me.txtTaxWM.Name = "txtTaxWM"
        Me.txtTaxWM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxWM.Size = New System.Drawing.Size(33, 20)
        Me.txtTaxWM.TabIndex = 20
        Me.txtTaxWM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frame1
        '
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Controls.Add(Me.chkProcessed)
        Me.frame1.Controls.Add(Me.txtValue)
        Me.frame1.Controls.Add(Me.cmdAdditionDeduction)
        Me.frame1.Controls.Add(Me.chkFileImport)
        Me.frame1.Controls.Add(Me.chkAutoFillSeq)
        Me.frame1.Controls.Add(Me.txtSequenceNumber)
        Me.frame1.Controls.Add(Me.cmdSaveAddNew)
        Me.frame1.Controls.Add(Me.chkAutoFillStaffNumber)
        Me.frame1.Controls.Add(Me.chkAutoFillAdditionDeduction)
        Me.frame1.Controls.Add(Me.txtHours)
        Me.frame1.Controls.Add(Me.txtAmount)
        Me.frame1.Controls.Add(Me.txtAdditionDeductionDescription)
        Me.frame1.Controls.Add(Me.cboAdditionDeductionShortDesc)
        Me.frame1.Controls.Add(Me.cboEmployee)
        Me.frame1.Controls.Add(Me.lvwBatch)
        Me.frame1.Controls.Add(Me.Label13)
        Me.frame1.Controls.Add(Me.Label11)
        Me.frame1.Controls.Add(Me.Label10)
        Me.frame1.Controls.Add(Me.Label9)
        Me.frame1.Controls.Add(Me.Label8)
        Me.frame1.Controls.Add(Me.Label7)
        Me.frame1.Controls.Add(Me.Label6)
        Me.frame1.Controls.Add(Me.Label5)
        Me.frame1.Controls.Add(Me.Label4)
        Me.frame1.Controls.Add(Me.Label3)
        Me.frame1.Controls.Add(Me.Label1)
        Me.frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.Location = New System.Drawing.Point(8, 24)
        Me.frame1.Name = "frame1"
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Size = New System.Drawing.Size(745, 357)
        Me.frame1.TabIndex = 23
        Me.frame1.TabStop = False
        '
        'chkProcessed
        '
        Me.chkProcessed.BackColor = System.Drawing.SystemColors.Control
        Me.chkProcessed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkProcessed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProcessed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProcessed.Location = New System.Drawing.Point(699, 280)
        Me.chkProcessed.Name = "chkProcessed"
        Me.chkProcessed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkProcessed.Size = New System.Drawing.Size(17, 17)
        Me.chkProcessed.TabIndex = 180
        Me.chkProcessed.UseVisualStyleBackColor = False
        '
        'chkFileImport
        '
        Me.chkFileImport.BackColor = System.Drawing.SystemColors.Control
        Me.chkFileImport.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFileImport.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFileImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFileImport.Location = New System.Drawing.Point(62, 280)
        Me.chkFileImport.Name = "chkFileImport"
        Me.chkFileImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFileImport.Size = New System.Drawing.Size(17, 17)
        Me.chkFileImport.TabIndex = 60
        Me.chkFileImport.UseVisualStyleBackColor = False
        '
        'chkAutoFillSeq
        '
        Me.chkAutoFillSeq.BackColor = System.Drawing.SystemColors.Control
        Me.chkAutoFillSeq.Checked = True
        Me.chkAutoFillSeq.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoFillSeq.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoFillSeq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoFillSeq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutoFillSeq.Location = New System.Drawing.Point(80, 324)
        Me.chkAutoFillSeq.Name = "chkAutoFillSeq"
        Me.chkAutoFillSeq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoFillSeq.Size = New System.Drawing.Size(193, 21)
        Me.chkAutoFillSeq.TabIndex = 80
        Me.chkAutoFillSeq.Text = "Auto Fill Sequence number"
        Me.chkAutoFillSeq.UseVisualStyleBackColor = False
        '
        'cmdSaveAddNew
        '
        Me.cmdSaveAddNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveAddNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveAddNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveAddNew.Location = New System.Drawing.Point(582, 304)
        Me.cmdSaveAddNew.Name = "cmdSaveAddNew"
        Me.cmdSaveAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveAddNew.Size = New System.Drawing.Size(74, 41)
        Me.cmdSaveAddNew.TabIndex = 190
        Me.cmdSaveAddNew.Text = "Save and AddNew"
        Me.cmdSaveAddNew.UseVisualStyleBackColor = False
        '
        'chkAutoFillStaffNumber
        '
        Me.chkAutoFillStaffNumber.BackColor = System.Drawing.SystemColors.Control
        Me.chkAutoFillStaffNumber.Checked = True
        Me.chkAutoFillStaffNumber.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoFillStaffNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoFillStaffNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoFillStaffNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutoFillStaffNumber.Location = New System.Drawing.Point(136, 304)
        Me.chkAutoFillStaffNumber.Name = "chkAutoFillStaffNumber"
        Me.chkAutoFillStaffNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoFillStaffNumber.Size = New System.Drawing.Size(137, 17)
        Me.chkAutoFillStaffNumber.TabIndex = 100
        Me.chkAutoFillStaffNumber.Text = "Auto Fill Staff Number"
        Me.chkAutoFillStaffNumber.UseVisualStyleBackColor = False
        '
        'chkAutoFillAdditionDeduction
        '
        Me.chkAutoFillAdditionDeduction.BackColor = System.Drawing.SystemColors.Control
        Me.chkAutoFillAdditionDeduction.Checked = True
        Me.chkAutoFillAdditionDeduction.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoFillAdditionDeduction.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoFillAdditionDeduction.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoFillAdditionDeduction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutoFillAdditionDeduction.Location = New System.Drawing.Point(344, 304)
        Me.chkAutoFillAdditionDeduction.Name = "chkAutoFillAdditionDeduction"
        Me.chkAutoFillAdditionDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoFillAdditionDeduction.Size = New System.Drawing.Size(185, 17)
        Me.chkAutoFillAdditionDeduction.TabIndex = 130
        Me.chkAutoFillAdditionDeduction.Text = "Auto Fill Addition Deduction"
        Me.chkAutoFillAdditionDeduction.UseVisualStyleBackColor = False
        '
        'lvwBatch
        '
        Me.lvwBatch.BackColor = System.Drawing.SystemColors.Window
        Me.lvwBatch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwBatch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwBatch.FullRowSelect = True
        Me.lvwBatch.HideSelection = False
        Me.lvwBatch.LabelWrap = False
        Me.lvwBatch.LargeImageList = Me.ilsIcons
        Me.lvwBatch.Location = New System.Drawing.Point(8, 40)
        Me.lvwBatch.Name = "lvwBatch"
        Me.lvwBatch.Size = New System.Drawing.Size(729, 227)
        Me.lvwBatch.SmallImageList = Me.ilsIcons
        Me.lvwBatch.TabIndex = 40
        Me.lvwBatch.UseCompatibleStateImageBehavior = False
        '
        'ilsIcons
        '
        Me.ilsIcons.ImageStream = CType(resources.GetObject("ilsIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ilsIcons.Images.SetKeyName(0, "tick1")
        Me.ilsIcons.Images.SetKeyName(1, "tick2")
        Me.ilsIcons.Images.SetKeyName(2, "tick")
        Me.ilsIcons.Images.SetKeyName(3, "tick3")
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(672, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(57, 12)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = "Processed"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(632, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(41, 17)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Value"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(48, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(40, 33)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "File Import"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(517, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(41, 17)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Hours"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(574, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(49, 17)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Amount"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(404, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(65, 17)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Description"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(336, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 17)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Short Desc"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(192, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(89, 17)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Employee"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(128, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(49, 17)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Staff No."
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(87, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(70, 17)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Sequence"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(33, 17)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Batch"
        '
        'lblNoWeeks
        '
        Me.lblNoWeeks.BackColor = System.Drawing.SystemColors.Control
        Me.lblNoWeeks.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNoWeeks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoWeeks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNoWeeks.Location = New System.Drawing.Point(344, 8)
        Me.lblNoWeeks.Name = "lblNoWeeks"
        Me.lblNoWeeks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNoWeeks.Size = New System.Drawing.Size(89, 25)
        Me.lblNoWeeks.TabIndex = 39
        Me.lblNoWeeks.Text = "Enter No. Weeks"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(256, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(49, 17)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Tax WM"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Company"
        '
        'frmBatchRecordMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(757, 438)
        Me.Controls.Add(Me.txtNoWeeks)
        Me.Controls.Add(Me.txtTaxWM)
        Me.Controls.Add(Me.cboStaffNumber)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.txtBatchCode)
        Me.Controls.Add(Me.frame1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdAddNew)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.lblNoWeeks)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = mstr_MODULE_NAME
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Batch Input"
        Me.frame1.ResumeLayout(False)
        Me.frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
