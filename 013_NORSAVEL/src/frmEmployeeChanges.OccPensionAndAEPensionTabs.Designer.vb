Partial Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart8()
		Me._lblFormLabel_110.Location = New System.Drawing.Point(448, 184)
		Me._lblFormLabel_110.Name = "_lblFormLabel_110"
		Me._lblFormLabel_110.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_110.Size = New System.Drawing.Size(58, 20)
		Me._lblFormLabel_110.TabIndex = 308
		Me._lblFormLabel_110.Text = "Issue Date"
		Me.lblProtectedEarings.BackColor = System.Drawing.SystemColors.Control
		Me.lblProtectedEarings.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProtectedEarings.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProtectedEarings.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me.lblProtectedEarings, CType(78, Short))
		Me.lblProtectedEarings.Location = New System.Drawing.Point(4, 192)
		Me.lblProtectedEarings.Name = "lblProtectedEarings"
		Me.lblProtectedEarings.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProtectedEarings.Size = New System.Drawing.Size(98, 19)
		Me.lblProtectedEarings.TabIndex = 307
		Me.lblProtectedEarings.Text = "Protected Earnings"
		Me.lblProtectedEarings.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_76.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_76.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_76.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_76.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_76, CType(76, Short))
		Me._lblFormLabel_76.Location = New System.Drawing.Point(4, 160)
		Me._lblFormLabel_76.Name = "_lblFormLabel_76"
		Me._lblFormLabel_76.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_76.Size = New System.Drawing.Size(64, 19)
		Me._lblFormLabel_76.TabIndex = 306
		Me._lblFormLabel_76.Text = "Order Type"
		Me._lblFormLabel_76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._lblFormLabel_91.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_91.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_91.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_91.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_91, CType(91, Short))
		Me._lblFormLabel_91.Location = New System.Drawing.Point(227, 226)
		Me._lblFormLabel_91.Name = "_lblFormLabel_91"
		Me._lblFormLabel_91.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_91.Size = New System.Drawing.Size(98, 17)
		Me._lblFormLabel_91.TabIndex = 305
		Me._lblFormLabel_91.Text = "Total to be Paid"
		Me._lblFormLabel_91.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblAEOReference.BackColor = System.Drawing.SystemColors.Control
		Me.lblAEOReference.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAEOReference.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAEOReference.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me.lblAEOReference, CType(80, Short))
		Me.lblAEOReference.Location = New System.Drawing.Point(230, 193)
		Me.lblAEOReference.Name = "lblAEOReference"
		Me.lblAEOReference.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAEOReference.Size = New System.Drawing.Size(95, 32)
		Me.lblAEOReference.TabIndex = 304
		Me.lblAEOReference.Text = "AEO Reference"
		Me.lblAEOReference.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_79.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_79.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_79.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_79.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_79, CType(79, Short))
		Me._lblFormLabel_79.Location = New System.Drawing.Point(249, 154)
		Me._lblFormLabel_79.Name = "_lblFormLabel_79"
		Me._lblFormLabel_79.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_79.Size = New System.Drawing.Size(76, 29)
		Me._lblFormLabel_79.TabIndex = 303
		Me._lblFormLabel_79.Text = "Issuing Body Reference"
		Me._lblFormLabel_79.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_108.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_108.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_108.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_108.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_108, CType(108, Short))
		Me._lblFormLabel_108.Location = New System.Drawing.Point(424, 232)
		Me._lblFormLabel_108.Name = "_lblFormLabel_108"
		Me._lblFormLabel_108.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_108.Size = New System.Drawing.Size(81, 17)
		Me._lblFormLabel_108.TabIndex = 302
		Me._lblFormLabel_108.Text = "Finish Date"
		Me._lblFormLabel_108.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_107.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_107.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_107.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_107.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_107, CType(107, Short))
		Me._lblFormLabel_107.Location = New System.Drawing.Point(416, 208)
		Me._lblFormLabel_107.Name = "_lblFormLabel_107"
		Me._lblFormLabel_107.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_107.Size = New System.Drawing.Size(88, 17)
		Me._lblFormLabel_107.TabIndex = 301
		Me._lblFormLabel_107.Text = "Start Date"
		Me._lblFormLabel_107.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblDailyAmount.BackColor = System.Drawing.SystemColors.Control
		Me.lblDailyAmount.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDailyAmount.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDailyAmount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDailyAmount.Location = New System.Drawing.Point(590, 152)
		Me.lblDailyAmount.Name = "lblDailyAmount"
		Me.lblDailyAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDailyAmount.Size = New System.Drawing.Size(51, 32)
		Me.lblDailyAmount.TabIndex = 297
		Me.lblDailyAmount.Text = "Amount"
		Me.lblDailyAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._lblFormLabel_102.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_102.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_102.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_102.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_102, CType(102, Short))
		Me._lblFormLabel_102.Location = New System.Drawing.Point(424, 160)
		Me._lblFormLabel_102.Name = "_lblFormLabel_102"
		Me._lblFormLabel_102.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_102.Size = New System.Drawing.Size(81, 18)
		Me._lblFormLabel_102.TabIndex = 291
		Me._lblFormLabel_102.Text = "Date Received"
		Me._lblFormLabel_102.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_99.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_99.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_99.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_99.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_99, CType(99, Short))
		Me._lblFormLabel_99.Location = New System.Drawing.Point(526, 2)
		Me._lblFormLabel_99.Name = "_lblFormLabel_99"
		Me._lblFormLabel_99.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_99.Size = New System.Drawing.Size(50, 17)
		Me._lblFormLabel_99.TabIndex = 288
		Me._lblFormLabel_99.Text = "Finished"
		Me._lblFormLabel_34.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_34.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_34.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_34.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_34, CType(34, Short))
		Me._lblFormLabel_34.Location = New System.Drawing.Point(464, 16)
		Me._lblFormLabel_34.Name = "_lblFormLabel_34"
		Me._lblFormLabel_34.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_34.Size = New System.Drawing.Size(57, 29)
		Me._lblFormLabel_34.TabIndex = 287
		Me._lblFormLabel_34.Text = "Finish Date"
		Me._lblFormLabel_98.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_98.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_98.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_98.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_98, CType(98, Short))
		Me._lblFormLabel_98.Location = New System.Drawing.Point(392, 9)
		Me._lblFormLabel_98.Name = "_lblFormLabel_98"
		Me._lblFormLabel_98.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_98.Size = New System.Drawing.Size(57, 34)
		Me._lblFormLabel_98.TabIndex = 286
		Me._lblFormLabel_98.Text = "Deduction Start Date"
		Me._lblFormLabel_97.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_97.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_97.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_97.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_97, CType(97, Short))
		Me._lblFormLabel_97.Location = New System.Drawing.Point(136, 2)
		Me._lblFormLabel_97.Name = "_lblFormLabel_97"
		Me._lblFormLabel_97.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_97.Size = New System.Drawing.Size(64, 43)
		Me._lblFormLabel_97.TabIndex = 285
		Me._lblFormLabel_97.Text = "Issuing Body Reference"
		Me._lblFormLabel_96.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_96.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_96.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_96.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_96, CType(96, Short))
		Me._lblFormLabel_96.Location = New System.Drawing.Point(8, 29)
		Me._lblFormLabel_96.Name = "_lblFormLabel_96"
		Me._lblFormLabel_96.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_96.Size = New System.Drawing.Size(64, 14)
		Me._lblFormLabel_96.TabIndex = 284
		Me._lblFormLabel_96.Text = "Order Type"
		Me._lblFormLabel_59.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_59.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_59.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_59.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_59, CType(59, Short))
		Me._lblFormLabel_59.Location = New System.Drawing.Point(200, 13)
		Me._lblFormLabel_59.Name = "_lblFormLabel_59"
		Me._lblFormLabel_59.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_59.Size = New System.Drawing.Size(58, 30)
		Me._lblFormLabel_59.TabIndex = 282
		Me._lblFormLabel_59.Text = "AEO Reference"
		Me._lblFormLabel_35.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_35.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_35.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_35, CType(35, Short))
		Me._lblFormLabel_35.Location = New System.Drawing.Point(80, 14)
		Me._lblFormLabel_35.Name = "_lblFormLabel_35"
		Me._lblFormLabel_35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_35.Size = New System.Drawing.Size(57, 30)
		Me._lblFormLabel_35.TabIndex = 281
		Me._lblFormLabel_35.Text = "Protected Earnings"
		Me._lblFormLabel_62.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_62.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_62.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_62.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_62, CType(62, Short))
		Me._lblFormLabel_62.Location = New System.Drawing.Point(320, 26)
		Me._lblFormLabel_62.Name = "_lblFormLabel_62"
		Me._lblFormLabel_62.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_62.Size = New System.Drawing.Size(64, 18)
		Me._lblFormLabel_62.TabIndex = 280
		Me._lblFormLabel_62.Text = "Issue Date"
		Me._lblFormLabel_61.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_61.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_61.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_61.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_61, CType(61, Short))
		Me._lblFormLabel_61.Location = New System.Drawing.Point(264, 13)
		Me._lblFormLabel_61.Name = "_lblFormLabel_61"
		Me._lblFormLabel_61.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_61.Size = New System.Drawing.Size(57, 30)
		Me._lblFormLabel_61.TabIndex = 279
		Me._lblFormLabel_61.Text = "Starting Amount"
		Me._lblFormLabel_60.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_60.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_60.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_60.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_60, CType(mlng_FEMALE_RETIRING_AGE, Short))
		Me._lblFormLabel_60.Location = New System.Drawing.Point(560, 30)
		Me._lblFormLabel_60.Name = "_lblFormLabel_60"
		Me._lblFormLabel_60.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_60.Size = New System.Drawing.Size(50, 14)
		Me._lblFormLabel_60.TabIndex = 278
		Me._lblFormLabel_60.Text = "Amount"
		Me._lblFormLabel_33.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_33.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_33.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_33.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_33, CType(33, Short))
		Me._lblFormLabel_33.Location = New System.Drawing.Point(598, 16)
		Me._lblFormLabel_33.Name = "_lblFormLabel_33"
		Me._lblFormLabel_33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_33.Size = New System.Drawing.Size(48, 14)
		Me._lblFormLabel_33.TabIndex = 277
		Me._lblFormLabel_33.Text = "Balance"
		Me._tabEmployee_TabPage8.Controls.Add(Me.fraPension)
		Me._tabEmployee_TabPage8.Location = New System.Drawing.Point(4, 22)
		Me._tabEmployee_TabPage8.Name = "_tabEmployee_TabPage8"
		Me._tabEmployee_TabPage8.Size = New System.Drawing.Size(889, 480)
		Me._tabEmployee_TabPage8.TabIndex = 8
		Me._tabEmployee_TabPage8.Text = "Occ Pension"
		Me._tabEmployee_TabPage8.UseVisualStyleBackColor = True
		Me.fraPension.BackColor = System.Drawing.SystemColors.Control
		Me.fraPension.Controls.Add(Me.cmdSavePension)
		Me.fraPension.Controls.Add(Me.cmdUndoPension)
		Me.fraPension.Controls.Add(Me.cmdPensionMoveNext)
		Me.fraPension.Controls.Add(Me._txtPKEmployeePensionFund_0)
		Me.fraPension.Controls.Add(Me.fraAdditionalPensioonFund)
		Me.fraPension.Controls.Add(Me.fraMainPensionFund)
		Me.fraPension.Controls.Add(Me.chkAdditionalPayments)
		Me.fraPension.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPension.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPension.Location = New System.Drawing.Point(3, 3)
		Me.fraPension.Name = "fraPension"
		Me.fraPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPension.Size = New System.Drawing.Size(759, 380)
		Me.fraPension.TabIndex = 3080
		Me.fraPension.Text = "Frame7"
		Me.cmdSavePension.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSavePension.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSavePension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSavePension.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSavePension.Location = New System.Drawing.Point(96, 333)
		Me.cmdSavePension.Name = "cmdSavePension"
		Me.cmdSavePension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSavePension.Size = New System.Drawing.Size(83, 33)
		Me.cmdSavePension.TabIndex = 5090
		Me.cmdSavePension.Text = "Save Pension"
		Me.cmdSavePension.UseVisualStyleBackColor = False
		Me.cmdUndoPension.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndoPension.CausesValidation = False
		Me.cmdUndoPension.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndoPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndoPension.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndoPension.Location = New System.Drawing.Point(7, 332)
		Me.cmdUndoPension.Name = "cmdUndoPension"
		Me.cmdUndoPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndoPension.Size = New System.Drawing.Size(83, 33)
		Me.cmdUndoPension.TabIndex = 5080
		Me.cmdUndoPension.Text = "Undo Pension"
		Me.cmdUndoPension.UseVisualStyleBackColor = False
		Me.fraAdditionalPensioonFund.BackColor = System.Drawing.SystemColors.Control
		Me.fraAdditionalPensioonFund.Controls.Add(Me._txtPKEmployeePensionFund_1)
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
		Me.fraAdditionalPensioonFund.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAdditionalPensioonFund.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAdditionalPensioonFund.Location = New System.Drawing.Point(379, 0)
		Me.fraAdditionalPensioonFund.Name = "fraAdditionalPensioonFund"
		Me.fraAdditionalPensioonFund.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAdditionalPensioonFund.Size = New System.Drawing.Size(357, 222)
		Me.fraAdditionalPensioonFund.TabIndex = 4090
		Me.fraAdditionalPensioonFund.TabStop = False
		Me.fraAdditionalPensioonFund.Text = "Additional Pension Fund"
		Me._cboFundName_1.BackColor = System.Drawing.SystemColors.Window
		Me._cboFundName_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboFundName_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboFundName_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboFundName_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFundName.SetIndex(Me._cboFundName_1, CType(1, Short))
		Me._cboFundName_1.Location = New System.Drawing.Point(24, 32)
		Me._cboFundName_1.Name = "_cboFundName_1"
		Me._cboFundName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboFundName_1.Size = New System.Drawing.Size(246, 22)
		Me._cboFundName_1.TabIndex = 5010
		Me._txtSchemeReference_1.AcceptsReturn = True
		Me._txtSchemeReference_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtSchemeReference_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSchemeReference_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSchemeReference_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSchemeReference.SetIndex(Me._txtSchemeReference_1, CType(1, Short))
		Me._txtSchemeReference_1.Location = New System.Drawing.Point(24, 72)
		Me._txtSchemeReference_1.MaxLength = 50
		Me._txtSchemeReference_1.Name = "_txtSchemeReference_1"
		Me._txtSchemeReference_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSchemeReference_1.Size = New System.Drawing.Size(246, 20)
		Me._txtSchemeReference_1.TabIndex = 5020
		Me._cboSchemeType_1.BackColor = System.Drawing.SystemColors.Window
		Me._cboSchemeType_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboSchemeType_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboSchemeType_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboSchemeType_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSchemeType.SetIndex(Me._cboSchemeType_1, CType(1, Short))
		Me._cboSchemeType_1.Location = New System.Drawing.Point(24, 112)
		Me._cboSchemeType_1.MaxLength = 25
		Me._cboSchemeType_1.Name = "_cboSchemeType_1"
		Me._cboSchemeType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboSchemeType_1.Size = New System.Drawing.Size(246, 22)
		Me._cboSchemeType_1.TabIndex = 5030
		Me._chkEmployeePercentage_1.BackColor = System.Drawing.SystemColors.Control
		Me._chkEmployeePercentage_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._chkEmployeePercentage_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkEmployeePercentage_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkEmployeePercentage_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEmployeePercentage.SetIndex(Me._chkEmployeePercentage_1, CType(1, Short))
		Me._chkEmployeePercentage_1.Location = New System.Drawing.Point(24, 138)
		Me._chkEmployeePercentage_1.Name = "_chkEmployeePercentage_1"
		Me._chkEmployeePercentage_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkEmployeePercentage_1.Size = New System.Drawing.Size(122, 20)
		Me._chkEmployeePercentage_1.TabIndex = 5040
		Me._chkEmployeePercentage_1.Text = "Employee %age?"
		Me._chkEmployeePercentage_1.UseVisualStyleBackColor = False
		Me._txtEmployeeValue_1.AcceptsReturn = True
		Me._txtEmployeeValue_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtEmployeeValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtEmployeeValue_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtEmployeeValue_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployeeValue.SetIndex(Me._txtEmployeeValue_1, CType(1, Short))
		Me._txtEmployeeValue_1.Location = New System.Drawing.Point(209, 139)
		Me._txtEmployeeValue_1.MaxLength = 8
		Me._txtEmployeeValue_1.Name = "_txtEmployeeValue_1"
		Me._txtEmployeeValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtEmployeeValue_1.Size = New System.Drawing.Size(114, 20)
		Me._txtEmployeeValue_1.TabIndex = 5050
		Me._txtEmployeeValue_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._chkEmployerPercentage_1.BackColor = System.Drawing.SystemColors.Control
		Me._chkEmployerPercentage_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._chkEmployerPercentage_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkEmployerPercentage_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkEmployerPercentage_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEmployerPercentage.SetIndex(Me._chkEmployerPercentage_1, CType(1, Short))
		Me._chkEmployerPercentage_1.Location = New System.Drawing.Point(24, 164)
		Me._chkEmployerPercentage_1.Name = "_chkEmployerPercentage_1"
		Me._chkEmployerPercentage_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkEmployerPercentage_1.Size = New System.Drawing.Size(122, 20)
		Me._chkEmployerPercentage_1.TabIndex = 5060
		Me._chkEmployerPercentage_1.Text = "Employer %age?"
		Me._chkEmployerPercentage_1.UseVisualStyleBackColor = False
		Me._txtEmployerValue_1.AcceptsReturn = True
		Me._txtEmployerValue_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtEmployerValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtEmployerValue_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtEmployerValue_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployerValue.SetIndex(Me._txtEmployerValue_1, CType(1, Short))
		Me._txtEmployerValue_1.Location = New System.Drawing.Point(209, 166)
		Me._txtEmployerValue_1.MaxLength = 8
		Me._txtEmployerValue_1.Name = "_txtEmployerValue_1"
		Me._txtEmployerValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtEmployerValue_1.Size = New System.Drawing.Size(114, 20)
		Me._txtEmployerValue_1.TabIndex = 5070
		Me._txtEmployerValue_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblFormLabel_68.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_68.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_68.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_68.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_68, CType(68, Short))
		Me._lblFormLabel_68.Location = New System.Drawing.Point(24, 56)
		Me._lblFormLabel_68.Name = "_lblFormLabel_68"
		Me._lblFormLabel_68.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_68.Size = New System.Drawing.Size(170, 17)
		Me._lblFormLabel_68.TabIndex = 348
		Me._lblFormLabel_68.Text = "Employee Scheme Reference"
		Me._lblFormLabel_69.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_69.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_69.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_69.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_69, CType(69, Short))
		Me._lblFormLabel_69.Location = New System.Drawing.Point(24, 96)
		Me._lblFormLabel_69.Name = "_lblFormLabel_69"
		Me._lblFormLabel_69.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_69.Size = New System.Drawing.Size(112, 17)
		Me._lblFormLabel_69.TabIndex = 347
		Me._lblFormLabel_69.Text = "Scheme Type"
		Me._lblFormLabel_70.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_70.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_70.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_70.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_70, CType(70, Short))
		Me._lblFormLabel_70.Location = New System.Drawing.Point(161, 140)
		Me._lblFormLabel_70.Name = "_lblFormLabel_70"
		Me._lblFormLabel_70.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_70.Size = New System.Drawing.Size(42, 19)
		Me._lblFormLabel_70.TabIndex = 346
		Me._lblFormLabel_70.Text = "Value"
		Me._lblFormLabel_71.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_71.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_71.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_71.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_71, CType(71, Short))
		Me._lblFormLabel_71.Location = New System.Drawing.Point(161, 165)
		Me._lblFormLabel_71.Name = "_lblFormLabel_71"
		Me._lblFormLabel_71.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_71.Size = New System.Drawing.Size(42, 24)
		Me._lblFormLabel_71.TabIndex = 345
		Me._lblFormLabel_71.Text = "Value"
		Me._lblFormLabel_72.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_72.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_72.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_72.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_72, CType(72, Short))
		Me._lblFormLabel_72.Location = New System.Drawing.Point(24, 16)
		Me._lblFormLabel_72.Name = "_lblFormLabel_72"
		Me._lblFormLabel_72.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_72.Size = New System.Drawing.Size(122, 17)
		Me._lblFormLabel_72.TabIndex = 344
		Me._lblFormLabel_72.Text = "Fund Name"
		Me.fraMainPensionFund.BackColor = System.Drawing.SystemColors.Control
		Me.fraMainPensionFund.Controls.Add(Me.Label17)
		Me.fraMainPensionFund.Controls.Add(Me.mecOCPensionEndDate)
		Me.fraMainPensionFund.Controls.Add(Me._cboFundName_0)
		Me.fraMainPensionFund.Controls.Add(Me._txtSchemeReference_0)
		Me.fraMainPensionFund.Controls.Add(Me._cboSchemeType_0)
		Me.fraMainPensionFund.Controls.Add(Me._chkEmployeePercentage_0)
		Me.fraMainPensionFund.Controls.Add(Me._txtEmployeeValue_0)
		Me.fraMainPensionFund.Controls.Add(Me._chkEmployerPercentage_0)
		Me.fraMainPensionFund.Controls.Add(Me._txtEmployerValue_0)
		Me.fraMainPensionFund.Controls.Add(Me._lblFormLabel_63)
		Me.fraMainPensionFund.Controls.Add(Me._lblFormLabel_64)
		Me.fraMainPensionFund.Controls.Add(Me._lblFormLabel_65)
		Me.fraMainPensionFund.Controls.Add(Me._lblFormLabel_66)
		Me.fraMainPensionFund.Controls.Add(Me._lblFormLabel_67)
		Me.fraMainPensionFund.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraMainPensionFund.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMainPensionFund.Location = New System.Drawing.Point(8, 0)
		Me.fraMainPensionFund.Name = "fraMainPensionFund"
		Me.fraMainPensionFund.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMainPensionFund.Size = New System.Drawing.Size(365, 222)
		Me.fraMainPensionFund.TabIndex = 337
		Me.fraMainPensionFund.TabStop = False
		Me.fraMainPensionFund.Text = "Main Pension Fund"
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(93, 200)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(96, 19)
		Me.Label17.TabIndex = 6024
		Me.Label17.Text = "Pension End Date"
		Me.mecOCPensionEndDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecOCPensionEndDate.Location = New System.Drawing.Point(196, 197)
		Me.mecOCPensionEndDate.Mask = mstr_DATE_MASK
		Me.mecOCPensionEndDate.Name = "mecOCPensionEndDate"
		Me.mecOCPensionEndDate.Size = New System.Drawing.Size(62, 20)
		Me.mecOCPensionEndDate.TabIndex = 6023
		Me.mecOCPensionEndDate.Tag = "DOB|1"
		Me._cboFundName_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboFundName_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboFundName_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboFundName_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboFundName_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFundName.SetIndex(Me._cboFundName_0, CType(0, Short))
		Me._cboFundName_0.Location = New System.Drawing.Point(24, 32)
		Me._cboFundName_0.Name = "_cboFundName_0"
		Me._cboFundName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboFundName_0.Size = New System.Drawing.Size(246, 22)
		Me._cboFundName_0.TabIndex = 3090
		Me._txtSchemeReference_0.AcceptsReturn = True
		Me._txtSchemeReference_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtSchemeReference_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSchemeReference_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSchemeReference_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSchemeReference.SetIndex(Me._txtSchemeReference_0, CType(0, Short))
		Me._txtSchemeReference_0.Location = New System.Drawing.Point(24, 72)
		Me._txtSchemeReference_0.MaxLength = 50
		Me._txtSchemeReference_0.Name = "_txtSchemeReference_0"
		Me._txtSchemeReference_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSchemeReference_0.Size = New System.Drawing.Size(246, 20)
		Me._txtSchemeReference_0.TabIndex = 4010
		Me._cboSchemeType_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboSchemeType_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboSchemeType_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboSchemeType_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboSchemeType_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSchemeType.SetIndex(Me._cboSchemeType_0, CType(0, Short))
		Me._cboSchemeType_0.Location = New System.Drawing.Point(24, 112)
		Me._cboSchemeType_0.MaxLength = 25
		Me._cboSchemeType_0.Name = "_cboSchemeType_0"
		Me._cboSchemeType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboSchemeType_0.Size = New System.Drawing.Size(246, 22)
		Me._cboSchemeType_0.TabIndex = 4020
		Me._cboSchemeType_0.Tag = "FKLUPensionSchemeType|8"
		Me._chkEmployeePercentage_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkEmployeePercentage_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._chkEmployeePercentage_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkEmployeePercentage_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkEmployeePercentage_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEmployeePercentage.SetIndex(Me._chkEmployeePercentage_0, CType(0, Short))
		Me._chkEmployeePercentage_0.Location = New System.Drawing.Point(24, 140)
		Me._chkEmployeePercentage_0.Name = "_chkEmployeePercentage_0"
		Me._chkEmployeePercentage_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkEmployeePercentage_0.Size = New System.Drawing.Size(112, 20)
		Me._chkEmployeePercentage_0.TabIndex = 4030
		Me._chkEmployeePercentage_0.Text = "Employee %age?"
		Me._chkEmployeePercentage_0.UseVisualStyleBackColor = False
		Me._txtEmployeeValue_0.AcceptsReturn = True
		Me._txtEmployeeValue_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtEmployeeValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtEmployeeValue_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtEmployeeValue_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployeeValue.SetIndex(Me._txtEmployeeValue_0, CType(0, Short))
		Me._txtEmployeeValue_0.Location = New System.Drawing.Point(195, 136)
		Me._txtEmployeeValue_0.MaxLength = 8
		Me._txtEmployeeValue_0.Name = "_txtEmployeeValue_0"
		Me._txtEmployeeValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtEmployeeValue_0.Size = New System.Drawing.Size(114, 20)
		Me._txtEmployeeValue_0.TabIndex = 4040
		Me._txtEmployeeValue_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._chkEmployerPercentage_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkEmployerPercentage_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._chkEmployerPercentage_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkEmployerPercentage_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkEmployerPercentage_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEmployerPercentage.SetIndex(Me._chkEmployerPercentage_0, CType(0, Short))
		Me._chkEmployerPercentage_0.Location = New System.Drawing.Point(24, 166)
		Me._chkEmployerPercentage_0.Name = "_chkEmployerPercentage_0"
		Me._chkEmployerPercentage_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkEmployerPercentage_0.Size = New System.Drawing.Size(112, 20)
		Me._chkEmployerPercentage_0.TabIndex = 4050
		Me._chkEmployerPercentage_0.Text = "Employer %age?"
		Me._chkEmployerPercentage_0.UseVisualStyleBackColor = False
		Me._txtEmployerValue_0.AcceptsReturn = True
		Me._txtEmployerValue_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtEmployerValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtEmployerValue_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtEmployerValue_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployerValue.SetIndex(Me._txtEmployerValue_0, CType(0, Short))
		Me._txtEmployerValue_0.Location = New System.Drawing.Point(195, 162)
		Me._txtEmployerValue_0.MaxLength = 8
		Me._txtEmployerValue_0.Name = "_txtEmployerValue_0"
		Me._txtEmployerValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtEmployerValue_0.Size = New System.Drawing.Size(114, 20)
		Me._txtEmployerValue_0.TabIndex = 4060
		Me._txtEmployerValue_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblFormLabel_63.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_63.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_63.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_63.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_63, CType(63, Short))
		Me._lblFormLabel_63.Location = New System.Drawing.Point(24, 56)
		Me._lblFormLabel_63.Name = "_lblFormLabel_63"
		Me._lblFormLabel_63.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_63.Size = New System.Drawing.Size(170, 17)
		Me._lblFormLabel_63.TabIndex = 342
		Me._lblFormLabel_63.Text = "Employee Scheme Reference"
		Me._lblFormLabel_64.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_64.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_64.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_64.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_64, CType(64, Short))
		Me._lblFormLabel_64.Location = New System.Drawing.Point(24, 96)
		Me._lblFormLabel_64.Name = "_lblFormLabel_64"
		Me._lblFormLabel_64.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_64.Size = New System.Drawing.Size(112, 17)
		Me._lblFormLabel_64.TabIndex = 341
		Me._lblFormLabel_64.Text = "Scheme Type"
		Me._lblFormLabel_65.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_65.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_65.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_65.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_65, CType(mlng_MALE_RETIRING_AGE, Short))
		Me._lblFormLabel_65.Location = New System.Drawing.Point(153, 140)
		Me._lblFormLabel_65.Name = "_lblFormLabel_65"
		Me._lblFormLabel_65.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_65.Size = New System.Drawing.Size(36, 17)
		Me._lblFormLabel_65.TabIndex = 340
		Me._lblFormLabel_65.Text = "Value"
		Me._lblFormLabel_66.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_66.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_66.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_66.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_66, CType(66, Short))
		Me._lblFormLabel_66.Location = New System.Drawing.Point(154, 162)
		Me._lblFormLabel_66.Name = "_lblFormLabel_66"
		Me._lblFormLabel_66.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_66.Size = New System.Drawing.Size(40, 20)
		Me._lblFormLabel_66.TabIndex = 339
		Me._lblFormLabel_66.Text = "Value"
		Me._lblFormLabel_67.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_67.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_67.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_67.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_67, CType(67, Short))
		Me._lblFormLabel_67.Location = New System.Drawing.Point(24, 16)
		Me._lblFormLabel_67.Name = "_lblFormLabel_67"
		Me._lblFormLabel_67.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_67.Size = New System.Drawing.Size(122, 17)
		Me._lblFormLabel_67.TabIndex = 338
		Me._lblFormLabel_67.Text = "Fund Name"
		Me.chkAdditionalPayments.BackColor = System.Drawing.SystemColors.Control
		Me.chkAdditionalPayments.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAdditionalPayments.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAdditionalPayments.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAdditionalPayments.Location = New System.Drawing.Point(231, 333)
		Me.chkAdditionalPayments.Name = "chkAdditionalPayments"
		Me.chkAdditionalPayments.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAdditionalPayments.Size = New System.Drawing.Size(441, 33)
		Me.chkAdditionalPayments.TabIndex = 6000
		Me.chkAdditionalPayments.Text = "Do not take additional payments when Pay Weeks are greater than normal?"
		Me.chkAdditionalPayments.UseVisualStyleBackColor = False
		Me.chkAdditionalPayments.Visible = False
		Me.TabPage1.Controls.Add(Me.fraAEPension)
		Me.TabPage1.Location = New System.Drawing.Point(4, 22)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Size = New System.Drawing.Size(889, 480)
		Me.TabPage1.TabIndex = 10
		Me.TabPage1.Text = "AE Pension"
		Me.TabPage1.UseVisualStyleBackColor = True
		Me.fraAEPension.BackColor = System.Drawing.SystemColors.Control
		Me.fraAEPension.Controls.Add(Me.fraAEAlreadyPaid)
		Me.fraAEPension.Controls.Add(Me.grpSalaryExchange)
		Me.fraAEPension.Controls.Add(Me.lblAEInfo)
		Me.fraAEPension.Controls.Add(Me.chkExludedFromAE)
		Me.fraAEPension.Controls.Add(Me.fraAEBF)
		Me.fraAEPension.Controls.Add(Me.fraAutoEnrolment)
		Me.fraAEPension.Controls.Add(Me.cmdSaveAEPension)
		Me.fraAEPension.Controls.Add(Me.cmdUndoAEPension)
		Me.fraAEPension.Controls.Add(Me.cmdAEPensionMoveNext)
		Me.fraAEPension.Controls.Add(Me.fraAEPensionFund)
		Me.fraAEPension.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraAEPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAEPension.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAEPension.Location = New System.Drawing.Point(2, 3)
		Me.fraAEPension.Name = "fraAEPension"
		Me.fraAEPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAEPension.Size = New System.Drawing.Size(884, 477)
		Me.fraAEPension.TabIndex = 3081
		Me.fraAEPension.Text = "Frame7"
		Me.fraAEAlreadyPaid.Controls.Add(Me.txtAlreadyPaidAVCPension)
		Me.fraAEAlreadyPaid.Controls.Add(Me.txtAlreadyPaidERPension)
		Me.fraAEAlreadyPaid.Controls.Add(Me.txtAlreadyPaidEEPension)
		Me.fraAEAlreadyPaid.Controls.Add(Me.Label39)
		Me.fraAEAlreadyPaid.Controls.Add(Me.Label38)
		Me.fraAEAlreadyPaid.Controls.Add(Me.Label23)
		Me.fraAEAlreadyPaid.Location = New System.Drawing.Point(496, 364)
		Me.fraAEAlreadyPaid.Name = "fraAEAlreadyPaid"
		Me.fraAEAlreadyPaid.Size = New System.Drawing.Size(353, 100)
		Me.fraAEAlreadyPaid.TabIndex = 6511
		Me.fraAEAlreadyPaid.TabStop = False
		Me.fraAEAlreadyPaid.Text = "AE Brought Forward Already Paid "
		Me.txtAlreadyPaidAVCPension.AcceptsReturn = True
		Me.txtAlreadyPaidAVCPension.BackColor = System.Drawing.SystemColors.Window
		Me.txtAlreadyPaidAVCPension.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAlreadyPaidAVCPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAlreadyPaidAVCPension.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAlreadyPaidAVCPension.Location = New System.Drawing.Point(11, 69)
		Me.txtAlreadyPaidAVCPension.MaxLength = 11
		Me.txtAlreadyPaidAVCPension.Name = "txtAlreadyPaidAVCPension"
		Me.txtAlreadyPaidAVCPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAlreadyPaidAVCPension.Size = New System.Drawing.Size(75, 20)
		Me.txtAlreadyPaidAVCPension.TabIndex = 6153
		Me.txtAlreadyPaidAVCPension.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtAlreadyPaidERPension.AcceptsReturn = True
	End Sub
#End Region
End Class
