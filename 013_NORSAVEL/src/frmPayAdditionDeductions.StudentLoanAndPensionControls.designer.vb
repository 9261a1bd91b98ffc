Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Friend WithEvents grpPlanType As System.Windows.Forms.GroupBox
    Friend WithEvents optPlanType2 As System.Windows.Forms.RadioButton
    Friend WithEvents optPlanType1 As System.Windows.Forms.RadioButton
	Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tabAEPension As System.Windows.Forms.TabPage

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Me._lblFormLabel_15.Size = New System.Drawing.Size(89, 20)
        Me._lblFormLabel_15.TabIndex = 86
        Me._lblFormLabel_15.Text = "Days OR Amount"
        '
        '_tabPayAdditionDeduction_TabPage4
        '
        Me._tabPayAdditionDeduction_TabPage4.Controls.Add(Me.fraStudentLoan)
        Me._tabPayAdditionDeduction_TabPage4.Location = New System.Drawing.Point(4, 22)
        Me._tabPayAdditionDeduction_TabPage4.Name = "_tabPayAdditionDeduction_TabPage4"
        Me._tabPayAdditionDeduction_TabPage4.Size = New System.Drawing.Size(808, 399)
        Me._tabPayAdditionDeduction_TabPage4.TabIndex = 4
        Me._tabPayAdditionDeduction_TabPage4.Text = "Student Loans"
        Me._tabPayAdditionDeduction_TabPage4.UseVisualStyleBackColor = True
        '
        'fraStudentLoan
        '
        Me.fraStudentLoan.BackColor = System.Drawing.SystemColors.Control
        Me.fraStudentLoan.Controls.Add(Me.grpPlanType)
        Me.fraStudentLoan.Controls.Add(Me.Label22)
        Me.fraStudentLoan.Controls.Add(Me.txtSLPreCalculated)
        Me.fraStudentLoan.Controls.Add(Me.chkSLCalc)
        Me.fraStudentLoan.Controls.Add(Me.cmdUndoStudentLoan)
        Me.fraStudentLoan.Controls.Add(Me.cmdSaveStudentLoan)
        Me.fraStudentLoan.Controls.Add(Me._lblFormLabel_26)
        Me.fraStudentLoan.Controls.Add(Me._lblFormLabel_25)
        Me.fraStudentLoan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStudentLoan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStudentLoan.Location = New System.Drawing.Point(235, 104)
        Me.fraStudentLoan.Name = "fraStudentLoan"
        Me.fraStudentLoan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStudentLoan.Size = New System.Drawing.Size(338, 177)
        Me.fraStudentLoan.TabIndex = 153
        Me.fraStudentLoan.TabStop = False
        Me.fraStudentLoan.Text = "Student Loan"
        '
        'grpPlanType
        '
        Me.grpPlanType.Controls.Add(Me.optPlanType2)
        Me.grpPlanType.Controls.Add(Me.optPlanType1)
        Me.grpPlanType.Location = New System.Drawing.Point(258, 19)
        Me.grpPlanType.Name = "grpPlanType"
        Me.grpPlanType.Size = New System.Drawing.Size(74, 77)
        Me.grpPlanType.TabIndex = 1482
        Me.grpPlanType.TabStop = False
        Me.grpPlanType.Text = "Plan Type"
        Me.grpPlanType.Visible = False
        '
        'optPlanType2
        '
        Me.optPlanType2.AutoSize = True
        Me.optPlanType2.Location = New System.Drawing.Point(13, 44)
        Me.optPlanType2.Name = "optPlanType2"
        Me.optPlanType2.Size = New System.Drawing.Size(31, 18)
        Me.optPlanType2.TabIndex = 1
        Me.optPlanType2.TabStop = True
        Me.optPlanType2.Text = "2"
        Me.optPlanType2.UseVisualStyleBackColor = True
        '
        'optPlanType1
        '
        Me.optPlanType1.AutoSize = True
        Me.optPlanType1.Checked = True
        Me.optPlanType1.Location = New System.Drawing.Point(13, 20)
        Me.optPlanType1.Name = "optPlanType1"
        Me.optPlanType1.Size = New System.Drawing.Size(31, 18)
        Me.optPlanType1.TabIndex = 0
        Me.optPlanType1.TabStop = True
        Me.optPlanType1.Text = "1"
        Me.optPlanType1.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(12, 101)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(225, 16)
        Me.Label22.TabIndex = 155
        Me.Label22.Text = "Student Loan must be whole pounds only."
        '
        'txtSLPreCalculated
        '
        Me.txtSLPreCalculated.AcceptsReturn = True
        Me.txtSLPreCalculated.BackColor = System.Drawing.SystemColors.Window
        Me.txtSLPreCalculated.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSLPreCalculated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSLPreCalculated.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSLPreCalculated.Location = New System.Drawing.Point(128, 64)
        Me.txtSLPreCalculated.MaxLength = 10
        Me.txtSLPreCalculated.Name = "txtSLPreCalculated"
        Me.txtSLPreCalculated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSLPreCalculated.Size = New System.Drawing.Size(113, 20)
        Me.txtSLPreCalculated.TabIndex = 69
        Me.txtSLPreCalculated.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkSLCalc
        '
        Me.chkSLCalc.BackColor = System.Drawing.SystemColors.Control
        Me.chkSLCalc.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSLCalc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSLCalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSLCalc.Location = New System.Drawing.Point(16, 40)
        Me.chkSLCalc.Name = "chkSLCalc"
        Me.chkSLCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSLCalc.Size = New System.Drawing.Size(73, 20)
        Me.chkSLCalc.TabIndex = 68
        Me.chkSLCalc.Text = "Calculate"
        Me.chkSLCalc.UseVisualStyleBackColor = False
        '
        'cmdUndoStudentLoan
        '
        Me.cmdUndoStudentLoan.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndoStudentLoan.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndoStudentLoan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndoStudentLoan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndoStudentLoan.Location = New System.Drawing.Point(72, 128)
        Me.cmdUndoStudentLoan.Name = "cmdUndoStudentLoan"
        Me.cmdUndoStudentLoan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndoStudentLoan.Size = New System.Drawing.Size(81, 36)
        Me.cmdUndoStudentLoan.TabIndex = 70
        Me.cmdUndoStudentLoan.Text = "  Und&o   Student Loan"
        Me.cmdUndoStudentLoan.UseVisualStyleBackColor = False
        '
        'cmdSaveStudentLoan
        '
        Me.cmdSaveStudentLoan.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveStudentLoan.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveStudentLoan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveStudentLoan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveStudentLoan.Location = New System.Drawing.Point(160, 128)
        Me.cmdSaveStudentLoan.Name = "cmdSaveStudentLoan"
        Me.cmdSaveStudentLoan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveStudentLoan.Size = New System.Drawing.Size(81, 36)
        Me.cmdSaveStudentLoan.TabIndex = 71
        Me.cmdSaveStudentLoan.Text = "  &Save  Student Loan"
        Me.cmdSaveStudentLoan.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_26
        '
        Me._lblFormLabel_26.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_26.Location = New System.Drawing.Point(16, 67)
        Me._lblFormLabel_26.Name = "_lblFormLabel_26"
        Me._lblFormLabel_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_26.Size = New System.Drawing.Size(113, 23)
        Me._lblFormLabel_26.TabIndex = 66
        Me._lblFormLabel_26.Text = "Pre-calculated Amount"
        '
        '_lblFormLabel_25
        '
        Me._lblFormLabel_25.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFormLabel_25.Location = New System.Drawing.Point(104, 44)
        Me._lblFormLabel_25.Name = "_lblFormLabel_25"
        Me._lblFormLabel_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_25.Size = New System.Drawing.Size(41, 20)
        Me._lblFormLabel_25.TabIndex = 154
        Me._lblFormLabel_25.Text = "OR"
        '
        '_tabPayAdditionDeduction_TabPage5
        '
        Me._tabPayAdditionDeduction_TabPage5.Controls.Add(Me.cmdUndoPension)
        Me._tabPayAdditionDeduction_TabPage5.Controls.Add(Me.cmdSavePension)
        Me._tabPayAdditionDeduction_TabPage5.Controls.Add(Me.fraAdditionalPensioonFund)
        Me._tabPayAdditionDeduction_TabPage5.Controls.Add(Me.fraMainPensionFund)
        Me._tabPayAdditionDeduction_TabPage5.Controls.Add(Me.fraPay)
        Me._tabPayAdditionDeduction_TabPage5.Location = New System.Drawing.Point(4, 22)
        Me._tabPayAdditionDeduction_TabPage5.Name = "_tabPayAdditionDeduction_TabPage5"
        Me._tabPayAdditionDeduction_TabPage5.Size = New System.Drawing.Size(808, 399)
        Me._tabPayAdditionDeduction_TabPage5.TabIndex = 5
        Me._tabPayAdditionDeduction_TabPage5.Text = "Occ Pension"
        Me._tabPayAdditionDeduction_TabPage5.UseVisualStyleBackColor = True
        '
        'cmdUndoPension
        '
        Me.cmdUndoPension.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndoPension.CausesValidation = False
        Me.cmdUndoPension.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndoPension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndoPension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndoPension.Location = New System.Drawing.Point(7, 348)
        Me.cmdUndoPension.Name = "cmdUndoPension"
        Me.cmdUndoPension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndoPension.Size = New System.Drawing.Size(65, 37)
        Me.cmdUndoPension.TabIndex = 88
        Me.cmdUndoPension.Text = "Und&o Pension"
        Me.cmdUndoPension.UseVisualStyleBackColor = False
        '
        'cmdSavePension
        '
        Me.cmdSavePension.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSavePension.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSavePension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSavePension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSavePension.Location = New System.Drawing.Point(79, 348)
        Me.cmdSavePension.Name = "cmdSavePension"
        Me.cmdSavePension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSavePension.Size = New System.Drawing.Size(65, 37)
        Me.cmdSavePension.TabIndex = 89
        Me.cmdSavePension.Text = "&Save Pension"
        Me.cmdSavePension.UseVisualStyleBackColor = False
        '
        'fraAdditionalPensioonFund
        '
        Me.fraAdditionalPensioonFund.BackColor = System.Drawing.SystemColors.Control
        Me.fraAdditionalPensioonFund.Controls.Add(Me._cboFundName_1)
        Me.fraAdditionalPensioonFund.Controls.Add(Me._txtSchemeReference_1)
        Me.fraAdditionalPensioonFund.Controls.Add(Me._cboSchemeType_1)
        Me.fraAdditionalPensioonFund.Controls.Add(Me._chkEmployeePercentage_1)
        Me.fraAdditionalPensioonFund.Controls.Add(Me._txtEmployeeValue_1)
        Me.fraAdditionalPensioonFund.Controls.Add(Me._chkEmployerPercentage_1)
        Me.fraAdditionalPensioonFund.Controls.Add(Me._txtEmployerValue_1)
        Me.fraAdditionalPensioonFund.Controls.Add(Me._lblFormLabel_68)
        Me.fraAdditionalPensioonFund.Controls.Add(Me._lblFormLabel_69)
        Me.fraAdditionalPensioonFund.Controls.Add(Me._lblFormLabel_70)
        Me.fraAdditionalPensioonFund.Controls.Add(Me._lblFormLabel_71)
        Me.fraAdditionalPensioonFund.Controls.Add(Me._lblFormLabel_72)
        Me.fraAdditionalPensioonFund.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAdditionalPensioonFund.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAdditionalPensioonFund.Location = New System.Drawing.Point(368, 52)
        Me.fraAdditionalPensioonFund.Name = "fraAdditionalPensioonFund"
        Me.fraAdditionalPensioonFund.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAdditionalPensioonFund.Size = New System.Drawing.Size(297, 259)
        Me.fraAdditionalPensioonFund.TabIndex = 158
        Me.fraAdditionalPensioonFund.TabStop = False
        Me.fraAdditionalPensioonFund.Text = "Additional Pension Fund"
        '
        '_cboFundName_1
        '
        Me._cboFundName_1.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me._cboFundName_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboFundName_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboFundName_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboFundName_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFundName.SetIndex(Me._cboFundName_1, CType(1, Short))
        Me._cboFundName_1.Location = New System.Drawing.Point(24, 32)
        Me._cboFundName_1.Name = "_cboFundName_1"
        Me._cboFundName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboFundName_1.Size = New System.Drawing.Size(185, 22)
        Me._cboFundName_1.TabIndex = 81
        '
        '_txtSchemeReference_1
        '
        Me._txtSchemeReference_1.AcceptsReturn = True
        Me._txtSchemeReference_1.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me._txtSchemeReference_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSchemeReference_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSchemeReference_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchemeReference.SetIndex(Me._txtSchemeReference_1, CType(1, Short))
        Me._txtSchemeReference_1.Location = New System.Drawing.Point(24, 72)
        Me._txtSchemeReference_1.MaxLength = 40
        Me._txtSchemeReference_1.Name = "_txtSchemeReference_1"
        Me._txtSchemeReference_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSchemeReference_1.Size = New System.Drawing.Size(185, 20)
        Me._txtSchemeReference_1.TabIndex = 82
        '
        '_cboSchemeType_1
        '
        Me._cboSchemeType_1.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me._cboSchemeType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSchemeType_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSchemeType_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSchemeType_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSchemeType.SetIndex(Me._cboSchemeType_1, CType(1, Short))
        Me._cboSchemeType_1.Location = New System.Drawing.Point(24, 112)
        Me._cboSchemeType_1.Name = "_cboSchemeType_1"
        Me._cboSchemeType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSchemeType_1.Size = New System.Drawing.Size(185, 22)
        Me._cboSchemeType_1.TabIndex = 83
        '
        '_chkEmployeePercentage_1
        '
        Me._chkEmployeePercentage_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkEmployeePercentage_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkEmployeePercentage_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEmployeePercentage_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEmployeePercentage_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmployeePercentage.SetIndex(Me._chkEmployeePercentage_1, CType(1, Short))
        Me._chkEmployeePercentage_1.Location = New System.Drawing.Point(24, 149)
        Me._chkEmployeePercentage_1.Name = "_chkEmployeePercentage_1"
        Me._chkEmployeePercentage_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEmployeePercentage_1.Size = New System.Drawing.Size(57, 21)
        Me._chkEmployeePercentage_1.TabIndex = 84
        Me._chkEmployeePercentage_1.Text = "%age?"
        Me._chkEmployeePercentage_1.UseVisualStyleBackColor = False
        '
        '_txtEmployeeValue_1
        '
        Me._txtEmployeeValue_1.AcceptsReturn = True
        Me._txtEmployeeValue_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtEmployeeValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtEmployeeValue_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtEmployeeValue_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeValue.SetIndex(Me._txtEmployeeValue_1, CType(1, Short))
        Me._txtEmployeeValue_1.Location = New System.Drawing.Point(96, 149)
        Me._txtEmployeeValue_1.MaxLength = 10
        Me._txtEmployeeValue_1.Name = "_txtEmployeeValue_1"
        Me._txtEmployeeValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtEmployeeValue_1.Size = New System.Drawing.Size(113, 20)
        Me._txtEmployeeValue_1.TabIndex = 85
        Me._txtEmployeeValue_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_chkEmployerPercentage_1
        '
        Me._chkEmployerPercentage_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkEmployerPercentage_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkEmployerPercentage_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEmployerPercentage_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEmployerPercentage_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmployerPercentage.SetIndex(Me._chkEmployerPercentage_1, CType(1, Short))
        Me._chkEmployerPercentage_1.Location = New System.Drawing.Point(24, 192)
        Me._chkEmployerPercentage_1.Name = "_chkEmployerPercentage_1"
        Me._chkEmployerPercentage_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEmployerPercentage_1.Size = New System.Drawing.Size(57, 21)
        Me._chkEmployerPercentage_1.TabIndex = 86
        Me._chkEmployerPercentage_1.Text = "%age?"
        Me._chkEmployerPercentage_1.UseVisualStyleBackColor = False
        '
        '_txtEmployerValue_1
        '
        Me._txtEmployerValue_1.AcceptsReturn = True
        Me._txtEmployerValue_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtEmployerValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtEmployerValue_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtEmployerValue_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployerValue.SetIndex(Me._txtEmployerValue_1, CType(1, Short))
        Me._txtEmployerValue_1.Location = New System.Drawing.Point(96, 192)
        Me._txtEmployerValue_1.MaxLength = 10
        Me._txtEmployerValue_1.Name = "_txtEmployerValue_1"
        Me._txtEmployerValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtEmployerValue_1.Size = New System.Drawing.Size(113, 20)
        Me._txtEmployerValue_1.TabIndex = 87
        Me._txtEmployerValue_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_68
        '
        Me._lblFormLabel_68.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_68.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_68.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_68, CType(68, Short))
        Me._lblFormLabel_68.Location = New System.Drawing.Point(24, 56)
        Me._lblFormLabel_68.Name = "_lblFormLabel_68"
        Me._lblFormLabel_68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_68.Size = New System.Drawing.Size(169, 17)
        Me._lblFormLabel_68.TabIndex = 163
        Me._lblFormLabel_68.Text = "Employee Scheme Reference"
        '
        '_lblFormLabel_69
        '
        Me._lblFormLabel_69.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_69.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_69.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_69, CType(69, Short))
        Me._lblFormLabel_69.Location = New System.Drawing.Point(24, 96)
        Me._lblFormLabel_69.Name = "_lblFormLabel_69"
        Me._lblFormLabel_69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_69.Size = New System.Drawing.Size(113, 17)
        Me._lblFormLabel_69.TabIndex = 162
        Me._lblFormLabel_69.Text = "Scheme Type"
        '
        '_lblFormLabel_70
        '
        Me._lblFormLabel_70.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_70.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_70.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_70, CType(70, Short))
        Me._lblFormLabel_70.Location = New System.Drawing.Point(24, 136)
        Me._lblFormLabel_70.Name = "_lblFormLabel_70"
        Me._lblFormLabel_70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_70.Size = New System.Drawing.Size(81, 17)
        Me._lblFormLabel_70.TabIndex = 161
        Me._lblFormLabel_70.Text = "Employee Value"
        '
        '_lblFormLabel_71
        '
        Me._lblFormLabel_71.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_71.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_71.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_71, CType(71, Short))
        Me._lblFormLabel_71.Location = New System.Drawing.Point(24, 179)
        Me._lblFormLabel_71.Name = "_lblFormLabel_71"
        Me._lblFormLabel_71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_71.Size = New System.Drawing.Size(81, 17)
        Me._lblFormLabel_71.TabIndex = 160
        Me._lblFormLabel_71.Text = "Employer Value"
        '
        '_lblFormLabel_72
        '
        Me._lblFormLabel_72.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_72.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_72.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_72, CType(72, Short))
        Me._lblFormLabel_72.Location = New System.Drawing.Point(24, 16)
        Me._lblFormLabel_72.Name = "_lblFormLabel_72"
        Me._lblFormLabel_72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_72.Size = New System.Drawing.Size(121, 17)
        Me._lblFormLabel_72.TabIndex = 159
        Me._lblFormLabel_72.Text = "Fund Name"
        '
        'fraMainPensionFund
        '
        Me.fraMainPensionFund.BackColor = System.Drawing.SystemColors.Control
        Me.fraMainPensionFund.Controls.Add(Me._cboFundName_0)
        Me.fraMainPensionFund.Controls.Add(Me._txtSchemeReference_0)
        Me.fraMainPensionFund.Controls.Add(Me._cboSchemeType_0)
        Me.fraMainPensionFund.Controls.Add(Me._chkEmployeePercentage_0)
        Me.fraMainPensionFund.Controls.Add(Me._txtEmployeeValue_0)
        Me.fraMainPensionFund.Controls.Add(Me._chkEmployerPercentage_0)
        Me.fraMainPensionFund.Controls.Add(Me._txtEmployerValue_0)
        Me.fraMainPensionFund.Controls.Add(Me.chkLimits)
        Me.fraMainPensionFund.Controls.Add(Me.chkErPaysEe)
        Me.fraMainPensionFund.Controls.Add(Me._lblFormLabel_63)
        Me.fraMainPensionFund.Controls.Add(Me._lblFormLabel_64)
        Me.fraMainPensionFund.Controls.Add(Me._lblFormLabel_65)
        Me.fraMainPensionFund.Controls.Add(Me._lblFormLabel_66)
        Me.fraMainPensionFund.Controls.Add(Me._lblFormLabel_67)
        Me.fraMainPensionFund.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMainPensionFund.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMainPensionFund.Location = New System.Drawing.Point(48, 52)
        Me.fraMainPensionFund.Name = "fraMainPensionFund"
        Me.fraMainPensionFund.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMainPensionFund.Size = New System.Drawing.Size(297, 259)
        Me.fraMainPensionFund.TabIndex = 164
        Me.fraMainPensionFund.TabStop = False
        Me.fraMainPensionFund.Text = "Main Pension Fund"
        '
        '_cboFundName_0
        '
        Me._cboFundName_0.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me._cboFundName_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboFundName_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboFundName_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboFundName_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFundName.SetIndex(Me._cboFundName_0, CType(0, Short))
        Me._cboFundName_0.Location = New System.Drawing.Point(27, 32)
        Me._cboFundName_0.Name = "_cboFundName_0"
        Me._cboFundName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboFundName_0.Size = New System.Drawing.Size(185, 22)
        Me._cboFundName_0.TabIndex = 72
        '
        '_txtSchemeReference_0
        '
        Me._txtSchemeReference_0.AcceptsReturn = True
        Me._txtSchemeReference_0.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me._txtSchemeReference_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSchemeReference_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSchemeReference_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchemeReference.SetIndex(Me._txtSchemeReference_0, CType(0, Short))
        Me._txtSchemeReference_0.Location = New System.Drawing.Point(24, 72)
        Me._txtSchemeReference_0.MaxLength = 40
        Me._txtSchemeReference_0.Name = "_txtSchemeReference_0"
        Me._txtSchemeReference_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSchemeReference_0.Size = New System.Drawing.Size(185, 20)
        Me._txtSchemeReference_0.TabIndex = 73
        '
        '_cboSchemeType_0
        '
        Me._cboSchemeType_0.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me._cboSchemeType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSchemeType_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSchemeType_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSchemeType_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSchemeType.SetIndex(Me._cboSchemeType_0, CType(0, Short))
        Me._cboSchemeType_0.Location = New System.Drawing.Point(24, 112)
        Me._cboSchemeType_0.Name = "_cboSchemeType_0"
        Me._cboSchemeType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSchemeType_0.Size = New System.Drawing.Size(185, 22)
        Me._cboSchemeType_0.TabIndex = 74
        '
        '_chkEmployeePercentage_0
        '
        Me._chkEmployeePercentage_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkEmployeePercentage_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkEmployeePercentage_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEmployeePercentage_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEmployeePercentage_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmployeePercentage.SetIndex(Me._chkEmployeePercentage_0, CType(0, Short))
        Me._chkEmployeePercentage_0.Location = New System.Drawing.Point(24, 149)
        Me._chkEmployeePercentage_0.Name = "_chkEmployeePercentage_0"
        Me._chkEmployeePercentage_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEmployeePercentage_0.Size = New System.Drawing.Size(57, 21)
        Me._chkEmployeePercentage_0.TabIndex = 75
        Me._chkEmployeePercentage_0.Text = "%age?"
        Me._chkEmployeePercentage_0.UseVisualStyleBackColor = False
        '
        '_txtEmployeeValue_0
        '
        Me._txtEmployeeValue_0.AcceptsReturn = True
        Me._txtEmployeeValue_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtEmployeeValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtEmployeeValue_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtEmployeeValue_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeValue.SetIndex(Me._txtEmployeeValue_0, CType(0, Short))
        Me._txtEmployeeValue_0.Location = New System.Drawing.Point(96, 149)
        Me._txtEmployeeValue_0.MaxLength = 10
        Me._txtEmployeeValue_0.Name = "_txtEmployeeValue_0"
        Me._txtEmployeeValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtEmployeeValue_0.Size = New System.Drawing.Size(113, 20)
        Me._txtEmployeeValue_0.TabIndex = 76
        Me._txtEmployeeValue_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_chkEmployerPercentage_0
        '
        Me._chkEmployerPercentage_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkEmployerPercentage_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkEmployerPercentage_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEmployerPercentage_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEmployerPercentage_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmployerPercentage.SetIndex(Me._chkEmployerPercentage_0, CType(0, Short))
        Me._chkEmployerPercentage_0.Location = New System.Drawing.Point(24, 192)
        Me._chkEmployerPercentage_0.Name = "_chkEmployerPercentage_0"
        Me._chkEmployerPercentage_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEmployerPercentage_0.Size = New System.Drawing.Size(57, 21)
        Me._chkEmployerPercentage_0.TabIndex = 77
        Me._chkEmployerPercentage_0.Text = "%age?"
        Me._chkEmployerPercentage_0.UseVisualStyleBackColor = False
        '
        '_txtEmployerValue_0
        '
        Me._txtEmployerValue_0.AcceptsReturn = True
        Me._txtEmployerValue_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtEmployerValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtEmployerValue_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtEmployerValue_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployerValue.SetIndex(Me._txtEmployerValue_0, CType(0, Short))
        Me._txtEmployerValue_0.Location = New System.Drawing.Point(96, 192)
        Me._txtEmployerValue_0.MaxLength = 10
        Me._txtEmployerValue_0.Name = "_txtEmployerValue_0"
        Me._txtEmployerValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtEmployerValue_0.Size = New System.Drawing.Size(113, 20)
        Me._txtEmployerValue_0.TabIndex = 78
        Me._txtEmployerValue_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkLimits
        '
        Me.chkLimits.BackColor = System.Drawing.SystemColors.Control
        Me.chkLimits.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLimits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLimits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLimits.Location = New System.Drawing.Point(16, 216)
        Me.chkLimits.Name = "chkLimits"
        Me.chkLimits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLimits.Size = New System.Drawing.Size(121, 33)
        Me.chkLimits.TabIndex = 79
        Me.chkLimits.Text = "Calculate between LEL and UEL"
        Me.chkLimits.UseVisualStyleBackColor = False
        '
        'chkErPaysEe
        '
        Me.chkErPaysEe.BackColor = System.Drawing.SystemColors.Control
        Me.chkErPaysEe.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkErPaysEe.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkErPaysEe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkErPaysEe.Location = New System.Drawing.Point(144, 216)
        Me.chkErPaysEe.Name = "chkErPaysEe"
        Me.chkErPaysEe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkErPaysEe.Size = New System.Drawing.Size(145, 33)
        Me.chkErPaysEe.TabIndex = 80
        Me.chkErPaysEe.Text = "Employer pays Employee's NI Rebate?"
        Me.chkErPaysEe.UseVisualStyleBackColor = False
        '
        '_lblFormLabel_63
        '
        Me._lblFormLabel_63.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_63.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_63.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_63, CType(63, Short))
        Me._lblFormLabel_63.Location = New System.Drawing.Point(24, 56)
        Me._lblFormLabel_63.Name = "_lblFormLabel_63"
        Me._lblFormLabel_63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_63.Size = New System.Drawing.Size(169, 17)
        Me._lblFormLabel_63.TabIndex = 169
        Me._lblFormLabel_63.Text = "Employee Scheme Reference"
        '
        '_lblFormLabel_64
        '
        Me._lblFormLabel_64.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_64.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_64.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_64, CType(64, Short))
        Me._lblFormLabel_64.Location = New System.Drawing.Point(24, 96)
        Me._lblFormLabel_64.Name = "_lblFormLabel_64"
        Me._lblFormLabel_64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_64.Size = New System.Drawing.Size(113, 17)
        Me._lblFormLabel_64.TabIndex = 168
        Me._lblFormLabel_64.Text = "Scheme Type"
        '
        '_lblFormLabel_65
        '
        Me._lblFormLabel_65.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_65.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_65.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_65, CType(65, Short))
        Me._lblFormLabel_65.Location = New System.Drawing.Point(24, 136)
        Me._lblFormLabel_65.Name = "_lblFormLabel_65"
        Me._lblFormLabel_65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_65.Size = New System.Drawing.Size(81, 17)
        Me._lblFormLabel_65.TabIndex = 167
        Me._lblFormLabel_65.Text = "Employee Value"
        '
        '_lblFormLabel_66
        '
        Me._lblFormLabel_66.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_66.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_66.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_66, CType(66, Short))
        Me._lblFormLabel_66.Location = New System.Drawing.Point(24, 179)
        Me._lblFormLabel_66.Name = "_lblFormLabel_66"
        Me._lblFormLabel_66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_66.Size = New System.Drawing.Size(81, 17)
        Me._lblFormLabel_66.TabIndex = 166
        Me._lblFormLabel_66.Text = "Employer Value"
        '
        '_lblFormLabel_67
        '
        Me._lblFormLabel_67.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_67.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_67.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_67, CType(67, Short))
        Me._lblFormLabel_67.Location = New System.Drawing.Point(24, 16)
        Me._lblFormLabel_67.Name = "_lblFormLabel_67"
        Me._lblFormLabel_67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_67.Size = New System.Drawing.Size(121, 17)
        Me._lblFormLabel_67.TabIndex = 165
        Me._lblFormLabel_67.Text = "Fund Name"
        '
        'fraPay
        '
        Me.fraPay.BackColor = System.Drawing.SystemColors.Control
        Me.fraPay.Controls.Add(Me.txtSMPAmount)
        Me.fraPay.Controls.Add(Me.cmdSavePay)
        Me.fraPay.Controls.Add(Me.cmdUndoPay)
        Me.fraPay.Controls.Add(Me.txtSAPAmount)
        Me.fraPay.Controls.Add(Me.txtSPPAmount)
        Me.fraPay.Controls.Add(Me._lblFormLabel_27)
        Me.fraPay.Controls.Add(Me.lblSAP)
        Me.fraPay.Controls.Add(Me.lblSPP)
        Me.fraPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraPay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPay.Location = New System.Drawing.Point(392, 180)
        Me.fraPay.Name = "fraPay"
        Me.fraPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPay.Size = New System.Drawing.Size(153, 48)
        Me.fraPay.TabIndex = 97
        '
        'txtSMPAmount
        '
        Me.txtSMPAmount.AcceptsReturn = True
        Me.txtSMPAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtSMPAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSMPAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMPAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSMPAmount.Location = New System.Drawing.Point(128, -68)
        Me.txtSMPAmount.MaxLength = 10
        Me.txtSMPAmount.Multiline = True
        Me.txtSMPAmount.Name = "txtSMPAmount"
        Me.txtSMPAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSMPAmount.Size = New System.Drawing.Size(113, 20)
        Me.txtSMPAmount.TabIndex = 102
        Me.txtSMPAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdSavePay
        '
        Me.cmdSavePay.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSavePay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSavePay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSavePay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSavePay.Location = New System.Drawing.Point(80, 8)
        Me.cmdSavePay.Name = "cmdSavePay"
        Me.cmdSavePay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSavePay.Size = New System.Drawing.Size(65, 37)
        Me.cmdSavePay.TabIndex = 101
        Me.cmdSavePay.Text = "Save Pay Record"
        Me.cmdSavePay.UseVisualStyleBackColor = False
        '
        'cmdUndoPay
        '
        Me.cmdUndoPay.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndoPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndoPay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndoPay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndoPay.Location = New System.Drawing.Point(8, 8)
        Me.cmdUndoPay.Name = "cmdUndoPay"
        Me.cmdUndoPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndoPay.Size = New System.Drawing.Size(65, 36)
        Me.cmdUndoPay.TabIndex = 100
        Me.cmdUndoPay.Text = "Undo Pay Record"
        Me.cmdUndoPay.UseVisualStyleBackColor = False
        '
        'txtSAPAmount
        '
        Me.txtSAPAmount.AcceptsReturn = True
        Me.txtSAPAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtSAPAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSAPAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAPAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSAPAmount.Location = New System.Drawing.Point(128, -20)
        Me.txtSAPAmount.MaxLength = 10
        Me.txtSAPAmount.Multiline = True
        Me.txtSAPAmount.Name = "txtSAPAmount"
        Me.txtSAPAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSAPAmount.Size = New System.Drawing.Size(113, 20)
        Me.txtSAPAmount.TabIndex = 99
        Me.txtSAPAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSPPAmount
        '
        Me.txtSPPAmount.AcceptsReturn = True
        Me.txtSPPAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtSPPAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSPPAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSPPAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSPPAmount.Location = New System.Drawing.Point(128, -44)
        Me.txtSPPAmount.MaxLength = 10
        Me.txtSPPAmount.Multiline = True
        Me.txtSPPAmount.Name = "txtSPPAmount"
        Me.txtSPPAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSPPAmount.Size = New System.Drawing.Size(113, 20)
        Me.txtSPPAmount.TabIndex = 98
        Me.txtSPPAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblFormLabel_27
        '
        Me._lblFormLabel_27.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_27, CType(27, Short))
        Me._lblFormLabel_27.Location = New System.Drawing.Point(32, -64)
        Me._lblFormLabel_27.Name = "_lblFormLabel_27"
        Me._lblFormLabel_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_27.Size = New System.Drawing.Size(81, 20)
        Me._lblFormLabel_27.TabIndex = 105
        Me._lblFormLabel_27.Text = "SMP Amount"
        '
        'lblSAP
        '
        Me.lblSAP.BackColor = System.Drawing.SystemColors.Control
        Me.lblSAP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSAP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSAP.Location = New System.Drawing.Point(32, -20)
        Me.lblSAP.Name = "lblSAP"
        Me.lblSAP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSAP.Size = New System.Drawing.Size(81, 20)
        Me.lblSAP.TabIndex = 104
        Me.lblSAP.Text = "SAP Amount"
        '
        'lblSPP
        '
        Me.lblSPP.BackColor = System.Drawing.SystemColors.Control
        Me.lblSPP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSPP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSPP.Location = New System.Drawing.Point(32, -44)
        Me.lblSPP.Name = "lblSPP"
        Me.lblSPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSPP.Size = New System.Drawing.Size(81, 20)
        Me.lblSPP.TabIndex = 103
        Me.lblSPP.Text = "SPP Amount"
        '
        'tabAEPension
        '
        Me.tabAEPension.Controls.Add(Me.cmdSaveAEPension)
        Me.tabAEPension.Controls.Add(Me.cmdUndoAePension)
        Me.tabAEPension.Controls.Add(Me.fraAEPension)
        Me.tabAEPension.Location = New System.Drawing.Point(4, 22)
        Me.tabAEPension.Name = "tabAEPension"
        Me.tabAEPension.Size = New System.Drawing.Size(808, 399)
        Me.tabAEPension.TabIndex = 6
        Me.tabAEPension.Text = "AE Pension"
        Me.tabAEPension.UseVisualStyleBackColor = True
        '
        'cmdSaveAEPension
        '
        Me.cmdSaveAEPension.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveAEPension.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveAEPension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAEPension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveAEPension.Location = New System.Drawing.Point(78, 349)
        Me.cmdSaveAEPension.Name = "cmdSaveAEPension"
        Me.cmdSaveAEPension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveAEPension.Size = New System.Drawing.Size(65, 37)
        Me.cmdSaveAEPension.TabIndex = 161
        Me.cmdSaveAEPension.Text = "&Save Pension"
        Me.cmdSaveAEPension.UseVisualStyleBackColor = False
        '
        'cmdUndoAePension
        '
        Me.cmdUndoAePension.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndoAePension.CausesValidation = False
        Me.cmdUndoAePension.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndoAePension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndoAePension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndoAePension.Location = New System.Drawing.Point(7, 349)
        Me.cmdUndoAePension.Name = "cmdUndoAePension"
        Me.cmdUndoAePension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndoAePension.Size = New System.Drawing.Size(65, 37)
        Me.cmdUndoAePension.TabIndex = 160
        Me.cmdUndoAePension.Text = "Und&o Pension"
        Me.cmdUndoAePension.UseVisualStyleBackColor = False
        '
        'fraAEPension
        '
        Me.fraAEPension.BackColor = System.Drawing.SystemColors.Control
        Me.fraAEPension.Controls.Add(Me.chkSalaryExchange)
        Me.fraAEPension.Controls.Add(Me.grpAEPension)
        Me.fraAEPension.Controls.Add(Me.cboAEFundName)
        Me.fraAEPension.Controls.Add(Me.txtAESchemeReference)
        Me.fraAEPension.Controls.Add(Me.Label17)
        Me.fraAEPension.Controls.Add(Me.Label21)
        Me.fraAEPension.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAEPension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAEPension.Location = New System.Drawing.Point(43, 15)
        Me.fraAEPension.Name = "fraAEPension"
        Me.fraAEPension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAEPension.Size = New System.Drawing.Size(701, 328)
        Me.fraAEPension.TabIndex = 159
        Me.fraAEPension.TabStop = False
        Me.fraAEPension.Text = "AE Pension Fund"
        '
        'chkSalaryExchange
        '
        Me.chkSalaryExchange.BackColor = System.Drawing.SystemColors.Control
        Me.chkSalaryExchange.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSalaryExchange.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSalaryExchange.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSalaryExchange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSalaryExchange.Location = New System.Drawing.Point(27, 100)
        Me.chkSalaryExchange.Name = "chkSalaryExchange"
        Me.chkSalaryExchange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSalaryExchange.Size = New System.Drawing.Size(193, 20)
        Me.chkSalaryExchange.TabIndex = 6050
        Me.chkSalaryExchange.Text = "Salary Exchange"
        Me.chkSalaryExchange.UseVisualStyleBackColor = False
        '
        'grpAEPension
        '
        Me.grpAEPension.BackColor = System.Drawing.SystemColors.Control
        Me.grpAEPension.Controls.Add(Me.chkERNISavingIncluded)
        Me.grpAEPension.Controls.Add(Me.Label18)
        Me.grpAEPension.Controls.Add(Me.txtEmployeeAVCValue)
        Me.grpAEPension.Controls.Add(Me.chkEeAVCPercentage)
        Me.grpAEPension.Controls.Add(Me.Label24)
        Me.grpAEPension.Controls.Add(Me.chkAEEmployeePercentage)
        Me.grpAEPension.Controls.Add(Me.txtAEEmployeeValue)
        Me.grpAEPension.Controls.Add(Me.chkAEEmployerPercentage)
        Me.grpAEPension.Controls.Add(Me.txtAEEmployerValue)
        Me.grpAEPension.Controls.Add(Me.Label19)
        Me.grpAEPension.Controls.Add(Me.Label20)
        Me.grpAEPension.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAEPension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpAEPension.Location = New System.Drawing.Point(25, 126)
        Me.grpAEPension.Name = "grpAEPension"
        Me.grpAEPension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpAEPension.Size = New System.Drawing.Size(439, 182)
        Me.grpAEPension.TabIndex = 6049
        Me.grpAEPension.TabStop = False
        Me.grpAEPension.Text = "AE Pension"
        '
        'chkERNISavingIncluded
        '
        Me.chkERNISavingIncluded.BackColor = System.Drawing.SystemColors.Control
        Me.chkERNISavingIncluded.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkERNISavingIncluded.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkERNISavingIncluded.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkERNISavingIncluded.Location = New System.Drawing.Point(217, 72)
        Me.chkERNISavingIncluded.Name = "chkERNISavingIncluded"
        Me.chkERNISavingIncluded.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub
#End Region
End Class
