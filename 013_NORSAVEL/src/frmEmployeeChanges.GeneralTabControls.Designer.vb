Partial Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponentPart2()

        Me.txtAdditionRateFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdditionRateFactor.Size = New System.Drawing.Size(73, 20)
        Me.txtAdditionRateFactor.TabIndex = 1670
        Me.txtAdditionRateFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtAdditionRateFactor, "Rate Factor")
        Me.txtAdditionAmount.AcceptsReturn = True
        Me.txtAdditionAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdditionAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdditionAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdditionAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdditionAmount.Location = New System.Drawing.Point(512, 230)
        Me.txtAdditionAmount.MaxLength = 11
        Me.txtAdditionAmount.Name = "txtAdditionAmount"
        Me.txtAdditionAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdditionAmount.Size = New System.Drawing.Size(121, 20)
        Me.txtAdditionAmount.TabIndex = 1680
        Me.txtAdditionAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtAdditionAmount, "Addition Amount")
        Me.chkDeductionHolCredits.BackColor = System.Drawing.SystemColors.Control
        Me.chkDeductionHolCredits.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDeductionHolCredits.Enabled = False
        Me.chkDeductionHolCredits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeductionHolCredits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDeductionHolCredits.Location = New System.Drawing.Point(284, 234)
        Me.chkDeductionHolCredits.Name = "chkDeductionHolCredits"
        Me.chkDeductionHolCredits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDeductionHolCredits.Size = New System.Drawing.Size(14, 13)
        Me.chkDeductionHolCredits.TabIndex = 1860
        Me.ToolTip1.SetToolTip(Me.chkDeductionHolCredits, "Deduction allowable for Pension")
        Me.chkDeductionHolCredits.UseVisualStyleBackColor = False
        Me.chkDeductionHol.BackColor = System.Drawing.SystemColors.Control
        Me.chkDeductionHol.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDeductionHol.Enabled = False
        Me.chkDeductionHol.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeductionHol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDeductionHol.Location = New System.Drawing.Point(264, 234)
        Me.chkDeductionHol.Name = "chkDeductionHol"
        Me.chkDeductionHol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDeductionHol.Size = New System.Drawing.Size(14, 13)
        Me.chkDeductionHol.TabIndex = 1850
        Me.ToolTip1.SetToolTip(Me.chkDeductionHol, "Deduction allowable for Pension")
        Me.chkDeductionHol.UseVisualStyleBackColor = False
        Me.txtDeductionBalance.AcceptsReturn = True
        Me.txtDeductionBalance.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeductionBalance.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeductionBalance.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeductionBalance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeductionBalance.Location = New System.Drawing.Point(530, 230)
        Me.txtDeductionBalance.MaxLength = 20
        Me.txtDeductionBalance.Name = "txtDeductionBalance"
        Me.txtDeductionBalance.ReadOnly = True
        Me.txtDeductionBalance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeductionBalance.Size = New System.Drawing.Size(78, 20)
        Me.txtDeductionBalance.TabIndex = 1900
        Me.txtDeductionBalance.TabStop = False
        Me.txtDeductionBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtDeductionBalance, "Deduction Amount")
        Me.cmdDeductionMoveNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeductionMoveNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeductionMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeductionMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeductionMoveNext.Location = New System.Drawing.Point(718, 313)
        Me.cmdDeductionMoveNext.Name = "cmdDeductionMoveNext"
        Me.cmdDeductionMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeductionMoveNext.Size = New System.Drawing.Size(26, 22)
        Me.cmdDeductionMoveNext.TabIndex = 1960
        Me.cmdDeductionMoveNext.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdDeductionMoveNext, "Move to Next Tab")
        Me.cmdDeductionMoveNext.UseVisualStyleBackColor = False
        Me.cboDeductionDescription.BackColor = System.Drawing.SystemColors.Window
        Me.cboDeductionDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDeductionDescription.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeductionDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeductionDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDeductionDescription.Location = New System.Drawing.Point(10, 230)
        Me.cboDeductionDescription.Name = "cboDeductionDescription"
        Me.cboDeductionDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDeductionDescription.Size = New System.Drawing.Size(184, 21)
        Me.cboDeductionDescription.TabIndex = 1810
        Me.cboDeductionDescription.Tag = "FKDeduction|6"
        Me.ToolTip1.SetToolTip(Me.cboDeductionDescription, "Deduction Description")
        Me.txtDeductionAmount.AcceptsReturn = True
        Me.txtDeductionAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeductionAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeductionAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeductionAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeductionAmount.Location = New System.Drawing.Point(450, 230)
        Me.txtDeductionAmount.MaxLength = 11
        Me.txtDeductionAmount.Name = "txtDeductionAmount"
        Me.txtDeductionAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeductionAmount.Size = New System.Drawing.Size(78, 20)
        Me.txtDeductionAmount.TabIndex = 1890
        Me.txtDeductionAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtDeductionAmount, "Deduction Amount")
        Me.txtDeductionStartingAmount.AcceptsReturn = True
        Me.txtDeductionStartingAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeductionStartingAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeductionStartingAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeductionStartingAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeductionStartingAmount.Location = New System.Drawing.Point(304, 230)
        Me.txtDeductionStartingAmount.MaxLength = 11
        Me.txtDeductionStartingAmount.Name = "txtDeductionStartingAmount"
        Me.txtDeductionStartingAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeductionStartingAmount.Size = New System.Drawing.Size(78, 20)
        Me.txtDeductionStartingAmount.TabIndex = 1870
        Me.txtDeductionStartingAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtDeductionStartingAmount, "Starting Amount")
        Me.chkDeductionNi.BackColor = System.Drawing.SystemColors.Control
        Me.chkDeductionNi.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDeductionNi.Enabled = False
        Me.chkDeductionNi.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeductionNi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDeductionNi.Location = New System.Drawing.Point(220, 234)
        Me.chkDeductionNi.Name = "chkDeductionNi"
        Me.chkDeductionNi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDeductionNi.Size = New System.Drawing.Size(14, 13)
        Me.chkDeductionNi.TabIndex = 1830
        Me.ToolTip1.SetToolTip(Me.chkDeductionNi, "Deduction allowable for NI")
        Me.chkDeductionNi.UseVisualStyleBackColor = False
        Me.chkDeductionTax.BackColor = System.Drawing.SystemColors.Control
        Me.chkDeductionTax.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDeductionTax.Enabled = False
        Me.chkDeductionTax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeductionTax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDeductionTax.Location = New System.Drawing.Point(200, 234)
        Me.chkDeductionTax.Name = "chkDeductionTax"
        Me.chkDeductionTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDeductionTax.Size = New System.Drawing.Size(14, 13)
        Me.chkDeductionTax.TabIndex = 1820
        Me.ToolTip1.SetToolTip(Me.chkDeductionTax, "Deduction allowable for Tax")
        Me.chkDeductionTax.UseVisualStyleBackColor = False
        Me.chkDeductionPension.BackColor = System.Drawing.SystemColors.Control
        Me.chkDeductionPension.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDeductionPension.Enabled = False
        Me.chkDeductionPension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeductionPension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDeductionPension.Location = New System.Drawing.Point(243, 234)
        Me.chkDeductionPension.Name = "chkDeductionPension"
        Me.chkDeductionPension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDeductionPension.Size = New System.Drawing.Size(14, 13)
        Me.chkDeductionPension.TabIndex = 1840
        Me.ToolTip1.SetToolTip(Me.chkDeductionPension, "Deduction allowable for Pension")
        Me.chkDeductionPension.UseVisualStyleBackColor = False
        Me.chkCAOEARequired.BackColor = System.Drawing.SystemColors.Control
        Me.chkCAOEARequired.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCAOEARequired.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCAOEARequired.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCAOEARequired.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCAOEARequired.Location = New System.Drawing.Point(7, 227)
        Me.chkCAOEARequired.Name = "chkCAOEARequired"
        Me.chkCAOEARequired.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCAOEARequired.Size = New System.Drawing.Size(156, 16)
        Me.chkCAOEARequired.TabIndex = 2010
        Me.chkCAOEARequired.Text = "EA Required in CAO"
        Me.ToolTip1.SetToolTip(Me.chkCAOEARequired, "Payment Finished")
        Me.chkCAOEARequired.UseVisualStyleBackColor = False
        Me.chkApplyAdminCharge.BackColor = System.Drawing.SystemColors.Control
        Me.chkApplyAdminCharge.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkApplyAdminCharge.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkApplyAdminCharge.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkApplyAdminCharge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkApplyAdminCharge.Location = New System.Drawing.Point(590, 208)
        Me.chkApplyAdminCharge.Name = "chkApplyAdminCharge"
        Me.chkApplyAdminCharge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkApplyAdminCharge.Size = New System.Drawing.Size(108, 18)
        Me.chkApplyAdminCharge.TabIndex = 3010
        Me.chkApplyAdminCharge.Text = "Admin Charge"
        Me.ToolTip1.SetToolTip(Me.chkApplyAdminCharge, "Apply Admin Charge")
        Me.chkApplyAdminCharge.UseVisualStyleBackColor = False
        Me.cmdAEOMoveNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAEOMoveNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAEOMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAEOMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAEOMoveNext.Location = New System.Drawing.Point(724, 337)
        Me.cmdAEOMoveNext.Name = "cmdAEOMoveNext"
        Me.cmdAEOMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAEOMoveNext.Size = New System.Drawing.Size(26, 23)
        Me.cmdAEOMoveNext.TabIndex = 3070
        Me.cmdAEOMoveNext.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdAEOMoveNext, "Move to Next Tab")
        Me.cmdAEOMoveNext.UseVisualStyleBackColor = False
        Me.mecAEODateReceived.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecAEODateReceived.Location = New System.Drawing.Point(512, 160)
        Me.mecAEODateReceived.Mask = mstr_DATE_MASK
        Me.mecAEODateReceived.Name = "mecAEODateReceived"
        Me.mecAEODateReceived.Size = New System.Drawing.Size(72, 20)
        Me.mecAEODateReceived.TabIndex = 2050
        Me.ToolTip1.SetToolTip(Me.mecAEODateReceived, "Date AEO Received")
        Me.cmdPensionMoveNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPensionMoveNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPensionMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPensionMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPensionMoveNext.Location = New System.Drawing.Point(730, 350)
        Me.cmdPensionMoveNext.Name = "cmdPensionMoveNext"
        Me.cmdPensionMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPensionMoveNext.Size = New System.Drawing.Size(26, 23)
        Me.cmdPensionMoveNext.TabIndex = 6010
        Me.cmdPensionMoveNext.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdPensionMoveNext, "Move to Next Tab")
        Me.cmdPensionMoveNext.UseVisualStyleBackColor = False
        Me._txtPKEmployeePensionFund_0.AcceptsReturn = True
        Me._txtPKEmployeePensionFund_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtPKEmployeePensionFund_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPKEmployeePensionFund_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPKEmployeePensionFund_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPKEmployeePensionFund.SetIndex(Me._txtPKEmployeePensionFund_0, CType(0, Short))
        Me._txtPKEmployeePensionFund_0.Location = New System.Drawing.Point(90, 26)
        Me._txtPKEmployeePensionFund_0.MaxLength = 0
        Me._txtPKEmployeePensionFund_0.Name = "_txtPKEmployeePensionFund_0"
        Me._txtPKEmployeePensionFund_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPKEmployeePensionFund_0.Size = New System.Drawing.Size(206, 20)
        Me._txtPKEmployeePensionFund_0.TabIndex = 4000
        Me.ToolTip1.SetToolTip(Me._txtPKEmployeePensionFund_0, "EmployeePensionFundPK (Hidden)")
        Me._txtPKEmployeePensionFund_0.Visible = False
        Me._txtPKEmployeePensionFund_1.AcceptsReturn = True
        Me._txtPKEmployeePensionFund_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtPKEmployeePensionFund_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPKEmployeePensionFund_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPKEmployeePensionFund_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPKEmployeePensionFund.SetIndex(Me._txtPKEmployeePensionFund_1, CType(1, Short))
        Me._txtPKEmployeePensionFund_1.Location = New System.Drawing.Point(84, 12)
        Me._txtPKEmployeePensionFund_1.MaxLength = 0
        Me._txtPKEmployeePensionFund_1.Name = "_txtPKEmployeePensionFund_1"
        Me._txtPKEmployeePensionFund_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPKEmployeePensionFund_1.Size = New System.Drawing.Size(206, 20)
        Me._txtPKEmployeePensionFund_1.TabIndex = 5000
        Me.ToolTip1.SetToolTip(Me._txtPKEmployeePensionFund_1, "EmployeePensionFundPK - Additional (Hidden)")
        Me._txtPKEmployeePensionFund_1.Visible = False
        Me.cmdAEPensionMoveNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAEPensionMoveNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAEPensionMoveNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAEPensionMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAEPensionMoveNext.Location = New System.Drawing.Point(855, 345)
        Me.cmdAEPensionMoveNext.Name = "cmdAEPensionMoveNext"
        Me.cmdAEPensionMoveNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAEPensionMoveNext.Size = New System.Drawing.Size(26, 23)
        Me.cmdAEPensionMoveNext.TabIndex = 6510
        Me.cmdAEPensionMoveNext.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdAEPensionMoveNext, "Move to Next Tab")
        Me.cmdAEPensionMoveNext.UseVisualStyleBackColor = False
        Me.txtAEPKEmployeePensionFund.AcceptsReturn = True
        Me.txtAEPKEmployeePensionFund.BackColor = System.Drawing.SystemColors.Window
        Me.txtAEPKEmployeePensionFund.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAEPKEmployeePensionFund.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAEPKEmployeePensionFund.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAEPKEmployeePensionFund.Location = New System.Drawing.Point(208, 19)
        Me.txtAEPKEmployeePensionFund.MaxLength = 0
        Me.txtAEPKEmployeePensionFund.Name = "txtAEPKEmployeePensionFund"
        Me.txtAEPKEmployeePensionFund.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAEPKEmployeePensionFund.Size = New System.Drawing.Size(206, 20)
        Me.txtAEPKEmployeePensionFund.TabIndex = 4000
        Me.ToolTip1.SetToolTip(Me.txtAEPKEmployeePensionFund, "EmployeePensionFundPK (Hidden)")
        Me.txtAEPKEmployeePensionFund.Visible = False
        Me.cboAddDepartment.BackColor = System.Drawing.SystemColors.Window
        Me.cboAddDepartment.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAddDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAddDepartment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAddDepartment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAddDepartment.Location = New System.Drawing.Point(635, 230)
        Me.cboAddDepartment.Name = "cboAddDepartment"
        Me.cboAddDepartment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAddDepartment.Size = New System.Drawing.Size(104, 22)
        Me.cboAddDepartment.TabIndex = 1781
        Me.ToolTip1.SetToolTip(Me.cboAddDepartment, "Department Costing")
        Me.cboGLCodeAddition.BackColor = System.Drawing.SystemColors.Window
        Me.cboGLCodeAddition.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGLCodeAddition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGLCodeAddition.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGLCodeAddition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGLCodeAddition.Location = New System.Drawing.Point(742, 230)
        Me.cboGLCodeAddition.Name = "cboGLCodeAddition"
        Me.cboGLCodeAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGLCodeAddition.Size = New System.Drawing.Size(112, 22)
        Me.cboGLCodeAddition.TabIndex = 1784
        Me.ToolTip1.SetToolTip(Me.cboGLCodeAddition, "GL Code associated with this deduction")
        Me.txtIRPRNumber.AcceptsReturn = True
        Me.txtIRPRNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtIRPRNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIRPRNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIRPRNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIRPRNumber.Location = New System.Drawing.Point(480, 176)
        Me.txtIRPRNumber.MaxLength = 35
        Me.txtIRPRNumber.Name = "txtIRPRNumber"
        Me.txtIRPRNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIRPRNumber.Size = New System.Drawing.Size(260, 20)
        Me.txtIRPRNumber.TabIndex = 1111
        Me.ToolTip1.SetToolTip(Me.txtIRPRNumber, "This is used by HMRC to distiguish between employee employments within a single e" &
                "mployer, or to identify an employee with no NINO")
        Me.chkOldPayrollIDUnknown.AutoSize = True
        Me.chkOldPayrollIDUnknown.Location = New System.Drawing.Point(480, 210)
        Me.chkOldPayrollIDUnknown.Name = "chkOldPayrollIDUnknown"
        Me.chkOldPayrollIDUnknown.Size = New System.Drawing.Size(137, 18)
        Me.chkOldPayrollIDUnknown.TabIndex = 1112
        Me.chkOldPayrollIDUnknown.Text = "Old Payroll ID unknown"
        Me.chkOldPayrollIDUnknown.UseVisualStyleBackColor = True
        Me.txtPrevTaxCode.AcceptsReturn = True
        Me.txtPrevTaxCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrevTaxCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrevTaxCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrevTaxCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrevTaxCode.Location = New System.Drawing.Point(224, 40)
        Me.txtPrevTaxCode.MaxLength = 7
        Me.txtPrevTaxCode.Name = "txtPrevTaxCode"
        Me.txtPrevTaxCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrevTaxCode.Size = New System.Drawing.Size(72, 20)
        Me.txtPrevTaxCode.TabIndex = 880
        Me.txtPrevTaxCode.Tag = "PrevTaxCode|2"
        Me.txtPrevPAYERef.AcceptsReturn = True
        Me.txtPrevPAYERef.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrevPAYERef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrevPAYERef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrevPAYERef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrevPAYERef.Location = New System.Drawing.Point(136, 104)
        Me.txtPrevPAYERef.MaxLength = 10
        Me.txtPrevPAYERef.Name = "txtPrevPAYERef"
        Me.txtPrevPAYERef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrevPAYERef.Size = New System.Drawing.Size(72, 20)
        Me.txtPrevPAYERef.TabIndex = 960
        Me.txtPrevPAYERef.Tag = "PrevPAYERef|2"
        Me.cmdEmployeeBF.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEmployeeBF.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEmployeeBF.Enabled = False
        Me.cmdEmployeeBF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEmployeeBF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEmployeeBF.Location = New System.Drawing.Point(13, 539)
        Me.cmdEmployeeBF.Name = "cmdEmployeeBF"
        Me.cmdEmployeeBF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEmployeeBF.Size = New System.Drawing.Size(108, 42)
        Me.cmdEmployeeBF.TabIndex = 6340
        Me.cmdEmployeeBF.Text = "&Employee Brought Forward..."
        Me.cmdEmployeeBF.UseVisualStyleBackColor = False
        Me.cboStaffNumber.BackColor = System.Drawing.SystemColors.Window
        Me.cboStaffNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStaffNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStaffNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStaffNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStaffNumber.Location = New System.Drawing.Point(392, 8)
        Me.cboStaffNumber.Name = "cboStaffNumber"
        Me.cboStaffNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStaffNumber.Size = New System.Drawing.Size(214, 22)
        Me.cboStaffNumber.TabIndex = 20
        Me.txtStaffNo.AcceptsReturn = True
        Me.txtStaffNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtStaffNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStaffNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStaffNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStaffNo.Location = New System.Drawing.Point(392, 8)
        Me.txtStaffNo.MaxLength = 0
        Me.txtStaffNo.Name = "txtStaffNo"
        Me.txtStaffNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStaffNo.Size = New System.Drawing.Size(211, 20)
        Me.txtStaffNo.TabIndex = 322
        Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndo.CausesValidation = False
        Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndo.Location = New System.Drawing.Point(564, 544)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndo.Size = New System.Drawing.Size(64, 33)
        Me.cmdUndo.TabIndex = 6370
        Me.cmdUndo.Text = "&Undo"
        Me.cmdUndo.UseVisualStyleBackColor = False
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.CausesValidation = False
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(638, 544)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(64, 33)
        Me.cmdClose.TabIndex = 6380
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(710, 544)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(64, 33)
        Me.cmdSave.TabIndex = 6400
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        Me.cmdAddNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNew.Location = New System.Drawing.Point(490, 544)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNew.Size = New System.Drawing.Size(64, 33)
        Me.cmdAddNew.TabIndex = 6360
        Me.cmdAddNew.Text = "Add &New"
        Me.cmdAddNew.UseVisualStyleBackColor = False
        Me.chkSuppressErrors.BackColor = System.Drawing.SystemColors.Control
        Me.chkSuppressErrors.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSuppressErrors.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSuppressErrors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSuppressErrors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuppressErrors.Location = New System.Drawing.Point(215, 553)
        Me.chkSuppressErrors.Name = "chkSuppressErrors"
        Me.chkSuppressErrors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSuppressErrors.Size = New System.Drawing.Size(146, 17)
        Me.chkSuppressErrors.TabIndex = 6350
        Me.chkSuppressErrors.Text = "Suppress Error Messages"
        Me.chkSuppressErrors.UseVisualStyleBackColor = False
        Me.tabEmployee.Controls.Add(Me._tabEmployee_TabPage0)
        Me.tabEmployee.Controls.Add(Me._tabEmployee_TabPage1)
        Me.tabEmployee.Controls.Add(Me._tabEmployee_TabPage2)
        Me.tabEmployee.Controls.Add(Me._tabEmployee_TabPage3)
        Me.tabEmployee.Controls.Add(Me._tabEmployee_TabPage4)
        Me.tabEmployee.Controls.Add(Me._tabEmployee_TabPage5)
        Me.tabEmployee.Controls.Add(Me._tabEmployee_TabPage6)
        Me.tabEmployee.Controls.Add(Me._tabEmployee_TabPage7)
        Me.tabEmployee.Controls.Add(Me._tabEmployee_TabPage8)
        Me.tabEmployee.Controls.Add(Me.TabPage1)
        Me.tabEmployee.Controls.Add(Me._tabEmployee_TabPage9)
        Me.tabEmployee.Controls.Add(Me.tabBenefitsInKind)
        Me.tabEmployee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabEmployee.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabEmployee.Location = New System.Drawing.Point(6, 32)
        Me.tabEmployee.Name = "tabEmployee"
        Me.tabEmployee.SelectedIndex = 4
        Me.tabEmployee.Size = New System.Drawing.Size(897, 506)
        Me.tabEmployee.TabIndex = 30
        Me._tabEmployee_TabPage0.Controls.Add(Me.fraGeneral)
        Me._tabEmployee_TabPage0.ImeMode = System.Windows.Forms.ImeMode.On
        Me._tabEmployee_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._tabEmployee_TabPage0.Name = "_tabEmployee_TabPage0"
        Me._tabEmployee_TabPage0.Size = New System.Drawing.Size(889, 480)
        Me._tabEmployee_TabPage0.TabIndex = 0
        Me._tabEmployee_TabPage0.Text = "General"
        Me._tabEmployee_TabPage0.UseVisualStyleBackColor = True
        Me.fraGeneral.BackColor = System.Drawing.SystemColors.Control
        Me.fraGeneral.Controls.Add(Me.GroupBox4)
        Me.fraGeneral.Controls.Add(Me.GroupBox1)
        Me.fraGeneral.Controls.Add(Me.Frame7)
        Me.fraGeneral.Controls.Add(Me.fraUserDefinedFlags)
        Me.fraGeneral.Controls.Add(Me.Frame6)
        Me.fraGeneral.Controls.Add(Me.fraDeptCosting)
        Me.fraGeneral.Controls.Add(Me.txtSalutation)
        Me.fraGeneral.Controls.Add(Me.txtStaffNumber)
        Me.fraGeneral.Controls.Add(Me.cboPersonnelDatabaseName)
        Me.fraGeneral.Controls.Add(Me.fraGender)
        Me.fraGeneral.Controls.Add(Me.cboTitle)
        Me.fraGeneral.Controls.Add(Me.txtSurname)
        Me.fraGeneral.Controls.Add(Me.cmdGeneralMoveNext)
        Me.fraGeneral.Controls.Add(Me.txtForenames)
        Me.fraGeneral.Controls.Add(Me._lblFormLabel_94)
        Me.fraGeneral.Controls.Add(Me._lblFormLabel_0)
        Me.fraGeneral.Controls.Add(Me.lblPersonnelDatabaseName)
        Me.fraGeneral.Controls.Add(Me._lblFormLabel_2)
        Me.fraGeneral.Controls.Add(Me._lblFormLabel_3)
        Me.fraGeneral.Controls.Add(Me._lblFormLabel_4)
        Me.fraGeneral.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraGeneral.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGeneral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraGeneral.Location = New System.Drawing.Point(14, 23)
        Me.fraGeneral.Name = "fraGeneral"
        Me.fraGeneral.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraGeneral.Size = New System.Drawing.Size(746, 402)
        Me.fraGeneral.TabIndex = 40
        Me.fraGeneral.Text = "Frame1"
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.chkCasual)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Location = New System.Drawing.Point(248, 230)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(163, 62)
        Me.GroupBox4.TabIndex = 382
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Casual Worker"
        Me.chkCasual.BackColor = System.Drawing.SystemColors.Control
        Me.chkCasual.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCasual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCasual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCasual.Location = New System.Drawing.Point(16, 16)
        Me.chkCasual.Name = "chkCasual"
        Me.chkCasual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCasual.Size = New System.Drawing.Size(141, 40)
        Me.chkCasual.TabIndex = 221
        Me.chkCasual.Text = "Harvest Casual / Casual Beater"
        Me.chkCasual.UseVisualStyleBackColor = False
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.mecApprenticeshipEndDate)
        Me.GroupBox1.Controls.Add(Me.chkApprentice)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(248, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(163, 88)
        Me.GroupBox1.TabIndex = 381
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Apprentice"
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(13, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(133, 17)
        Me.Label15.TabIndex = 522
        Me.Label15.Text = "Apprenticeship end date"
        Me.mecApprenticeshipEndDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mecApprenticeshipEndDate.Location = New System.Drawing.Point(16, 62)
        Me.mecApprenticeshipEndDate.Mask = mstr_DATE_MASK
        Me.mecApprenticeshipEndDate.Name = "mecApprenticeshipEndDate"
        Me.mecApprenticeshipEndDate.Size = New System.Drawing.Size(97, 20)
        Me.mecApprenticeshipEndDate.TabIndex = 521
        Me.mecApprenticeshipEndDate.Tag = "DOB|1"
        Me.chkApprentice.BackColor = System.Drawing.SystemColors.Control
        Me.chkApprentice.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkApprentice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkApprentice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkApprentice.Location = New System.Drawing.Point(16, 16)
        Me.chkApprentice.Name = "chkApprentice"
        Me.chkApprentice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkApprentice.Size = New System.Drawing.Size(98, 17)
        Me.chkApprentice.TabIndex = 210
        Me.chkApprentice.Text = "Apprentice"
        Me.chkApprentice.UseVisualStyleBackColor = False
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.chkSubcontractor)
        Me.Frame7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(247, 175)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(164, 49)
        Me.Frame7.TabIndex = 210
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Contractor"
        Me.chkSubcontractor.BackColor = System.Drawing.SystemColors.Control
        Me.chkSubcontractor.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSubcontractor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSubcontractor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSubcontractor.Location = New System.Drawing.Point(16, 16)
        Me.chkSubcontractor.Name = "chkSubcontractor"
        Me.chkSubcontractor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSubcontractor.Size = New System.Drawing.Size(97, 25)
        Me.chkSubcontractor.TabIndex = 220
        Me.chkSubcontractor.Text = "Subcontractor"
        Me.chkSubcontractor.UseVisualStyleBackColor = False
        Me.fraUserDefinedFlags.BackColor = System.Drawing.SystemColors.Control
        Me.fraUserDefinedFlags.Controls.Add(Me.chkUserDefinedFlag1)
        Me.fraUserDefinedFlags.Controls.Add(Me.chkUserDefinedFlag2)
        Me.fraUserDefinedFlags.Controls.Add(Me.chkUserDefinedFlag3)
        Me.fraUserDefinedFlags.Controls.Add(Me.chkUserDefinedFlag4)
        Me.fraUserDefinedFlags.Controls.Add(Me.chkUserDefinedFlag5)
        Me.fraUserDefinedFlags.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraUserDefinedFlags.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUserDefinedFlags.Location = New System.Drawing.Point(16, 92)
        Me.fraUserDefinedFlags.Name = "fraUserDefinedFlags"
        Me.fraUserDefinedFlags.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraUserDefinedFlags.Size = New System.Drawing.Size(218, 121)
        Me.fraUserDefinedFlags.TabIndex = 130
        Me.fraUserDefinedFlags.TabStop = False
        Me.fraUserDefinedFlags.Text = "User Defined Flags"
        Me.chkUserDefinedFlag1.BackColor = System.Drawing.SystemColors.Control
        Me.chkUserDefinedFlag1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUserDefinedFlag1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUserDefinedFlag1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUserDefinedFlag1.Location = New System.Drawing.Point(8, 16)
        Me.chkUserDefinedFlag1.Name = "chkUserDefinedFlag1"
        Me.chkUserDefinedFlag1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUserDefinedFlag1.Size = New System.Drawing.Size(206, 20)
        Me.chkUserDefinedFlag1.TabIndex = 140
        Me.chkUserDefinedFlag1.Text = "Label 1 set at runtime (upto 28 chars)"
        Me.chkUserDefinedFlag1.UseVisualStyleBackColor = False
        Me.chkUserDefinedFlag2.BackColor = System.Drawing.SystemColors.Control
        Me.chkUserDefinedFlag2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUserDefinedFlag2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUserDefinedFlag2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUserDefinedFlag2.Location = New System.Drawing.Point(8, 36)
        Me.chkUserDefinedFlag2.Name = "chkUserDefinedFlag2"
        Me.chkUserDefinedFlag2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUserDefinedFlag2.Size = New System.Drawing.Size(206, 20)
        Me.chkUserDefinedFlag2.TabIndex = 150
        Me.chkUserDefinedFlag2.Text = "Label 2 set at runtime "
        Me.chkUserDefinedFlag2.UseVisualStyleBackColor = False
        Me.chkUserDefinedFlag3.BackColor = System.Drawing.SystemColors.Control
        Me.chkUserDefinedFlag3.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUserDefinedFlag3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUserDefinedFlag3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUserDefinedFlag3.Location = New System.Drawing.Point(8, 56)
        Me.chkUserDefinedFlag3.Name = "chkUserDefinedFlag3"
        Me.chkUserDefinedFlag3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUserDefinedFlag3.Size = New System.Drawing.Size(206, 20)
        Me.chkUserDefinedFlag3.TabIndex = 160
        Me.chkUserDefinedFlag3.Text = "Label 3 set at runtime "
        Me.chkUserDefinedFlag3.UseVisualStyleBackColor = False
        Me.chkUserDefinedFlag4.BackColor = System.Drawing.SystemColors.Control
        Me.chkUserDefinedFlag4.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUserDefinedFlag4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUserDefinedFlag4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUserDefinedFlag4.Location = New System.Drawing.Point(8, 76)
        Me.chkUserDefinedFlag4.Name = "chkUserDefinedFlag4"
        Me.chkUserDefinedFlag4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUserDefinedFlag4.Size = New System.Drawing.Size(206, 20)
        Me.chkUserDefinedFlag4.TabIndex = 170
        Me.chkUserDefinedFlag4.Text = "Label 4 set at runtime "
        Me.chkUserDefinedFlag4.UseVisualStyleBackColor = False
        Me.chkUserDefinedFlag5.BackColor = System.Drawing.SystemColors.Control
        Me.chkUserDefinedFlag5.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUserDefinedFlag5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUserDefinedFlag5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUserDefinedFlag5.Location = New System.Drawing.Point(8, 96)
        Me.chkUserDefinedFlag5.Name = "chkUserDefinedFlag5"
        Me.chkUserDefinedFlag5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUserDefinedFlag5.Size = New System.Drawing.Size(206, 20)
        Me.chkUserDefinedFlag5.TabIndex = 180
        Me.chkUserDefinedFlag5.Text = "Label 5 set at runtime "
        Me.chkUserDefinedFlag5.UseVisualStyleBackColor = False
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.cboLocation)
        Me.Frame6.Controls.Add(Me.cboDepartment)
        Me.Frame6.Controls.Add(Me.cboDivision)
        Me.Frame6.Controls.Add(Me._lblFormLabel_7)
        Me.Frame6.Controls.Add(Me._lblFormLabel_6)
        Me.Frame6.Controls.Add(Me._lblFormLabel_5)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(16, 298)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(304, 101)
        Me.Frame6.TabIndex = 340
        Me.Frame6.TabStop = False
        Me.cboLocation.BackColor = System.Drawing.SystemColors.Window
        Me.cboLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLocation.Location = New System.Drawing.Point(72, 70)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLocation.Size = New System.Drawing.Size(215, 22)
        Me.cboLocation.TabIndex = 370
        Me.cboDepartment.BackColor = System.Drawing.SystemColors.Window
        Me.cboDepartment.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepartment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDepartment.Location = New System.Drawing.Point(72, 43)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDepartment.Size = New System.Drawing.Size(215, 22)
        Me.cboDepartment.TabIndex = 360
        Me.cboDivision.BackColor = System.Drawing.SystemColors.Window
        Me.cboDivision.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDivision.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDivision.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDivision.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDivision.Location = New System.Drawing.Point(72, 16)
        Me.cboDivision.Name = "cboDivision"
        Me.cboDivision.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDivision.Size = New System.Drawing.Size(215, 22)
        Me.cboDivision.TabIndex = 350
        Me._lblFormLabel_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_7, CType(7, Short))
        Me._lblFormLabel_7.Location = New System.Drawing.Point(8, 72)
        Me._lblFormLabel_7.Name = "_lblFormLabel_7"
        Me._lblFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_7.Size = New System.Drawing.Size(58, 17)
        Me._lblFormLabel_7.TabIndex = 313
        Me._lblFormLabel_7.Text = "Location"
        Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
        Me._lblFormLabel_6.Location = New System.Drawing.Point(8, 43)
        Me._lblFormLabel_6.Name = "_lblFormLabel_6"
        Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_6.Size = New System.Drawing.Size(71, 20)
        Me._lblFormLabel_6.TabIndex = 312
        Me._lblFormLabel_6.Text = "Department"
        Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
        Me._lblFormLabel_5.Location = New System.Drawing.Point(8, 21)
        Me._lblFormLabel_5.Name = "_lblFormLabel_5"
        Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_5.Size = New System.Drawing.Size(58, 17)
        Me._lblFormLabel_5.TabIndex = 311
        Me._lblFormLabel_5.Text = "Division"
    End Sub
End Class
