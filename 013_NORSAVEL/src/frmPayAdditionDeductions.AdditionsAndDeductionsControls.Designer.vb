Partial Friend Class frmPayAdditionDeductions
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayAdditionDeductions))
		Me.cboGLCodeAddition.Size = New System.Drawing.Size(95, 22)
		Me.cboGLCodeAddition.TabIndex = 1786
		Me.ToolTip1.SetToolTip(Me.cboGLCodeAddition, "GL Code associated with this deduction")
		Me.txtPension.AcceptsReturn = True
		Me.txtPension.BackColor = System.Drawing.SystemColors.Window
		Me.txtPension.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPension.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPension.Location = New System.Drawing.Point(520, 16)
		Me.txtPension.MaxLength = 0
		Me.txtPension.Name = "txtPension"
		Me.txtPension.ReadOnly = True
		Me.txtPension.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPension.Size = New System.Drawing.Size(113, 20)
		Me.txtPension.TabIndex = 77
		Me.txtPension.TabStop = False
		Me.txtPension.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtBasicPay.AcceptsReturn = True
		Me.txtBasicPay.BackColor = System.Drawing.SystemColors.Window
		Me.txtBasicPay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBasicPay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBasicPay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBasicPay.Location = New System.Drawing.Point(328, 16)
		Me.txtBasicPay.MaxLength = 0
		Me.txtBasicPay.Name = "txtBasicPay"
		Me.txtBasicPay.ReadOnly = True
		Me.txtBasicPay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBasicPay.Size = New System.Drawing.Size(113, 20)
		Me.txtBasicPay.TabIndex = 76
		Me.txtBasicPay.TabStop = False
		Me.txtBasicPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtEmployee.AcceptsReturn = True
		Me.txtEmployee.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtEmployee.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmployee.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmployee.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployee.Location = New System.Drawing.Point(80, 16)
		Me.txtEmployee.MaxLength = 0
		Me.txtEmployee.Name = "txtEmployee"
		Me.txtEmployee.ReadOnly = True
		Me.txtEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEmployee.Size = New System.Drawing.Size(177, 20)
		Me.txtEmployee.TabIndex = 73
		Me.txtEmployee.TabStop = False
		Me.tabPayAdditionDeduction.Controls.Add(Me._tabPayAdditionDeduction_TabPage0)
		Me.tabPayAdditionDeduction.Controls.Add(Me._tabPayAdditionDeduction_TabPage1)
		Me.tabPayAdditionDeduction.Controls.Add(Me._tabPayAdditionDeduction_TabPage2)
		Me.tabPayAdditionDeduction.Controls.Add(Me._tabPayAdditionDeduction_TabPage3)
		Me.tabPayAdditionDeduction.Controls.Add(Me._tabPayAdditionDeduction_TabPage4)
		Me.tabPayAdditionDeduction.Controls.Add(Me._tabPayAdditionDeduction_TabPage5)
		Me.tabPayAdditionDeduction.Controls.Add(Me.tabAEPension)
		Me.tabPayAdditionDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tabPayAdditionDeduction.ItemSize = New System.Drawing.Size(42, 18)
		Me.tabPayAdditionDeduction.Location = New System.Drawing.Point(8, 40)
		Me.tabPayAdditionDeduction.Name = "tabPayAdditionDeduction"
		Me.tabPayAdditionDeduction.SelectedIndex = 0
		Me.tabPayAdditionDeduction.Size = New System.Drawing.Size(816, 425)
		Me.tabPayAdditionDeduction.TabIndex = 82
		Me.tabPayAdditionDeduction.Tag = "Description|1"
		Me._tabPayAdditionDeduction_TabPage0.Controls.Add(Me.fraAdditions)
		Me._tabPayAdditionDeduction_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._tabPayAdditionDeduction_TabPage0.Name = "_tabPayAdditionDeduction_TabPage0"
		Me._tabPayAdditionDeduction_TabPage0.Size = New System.Drawing.Size(808, 399)
		Me._tabPayAdditionDeduction_TabPage0.TabIndex = 0
		Me._tabPayAdditionDeduction_TabPage0.Text = "Additions"
		Me._tabPayAdditionDeduction_TabPage0.UseVisualStyleBackColor = True
		Me.fraAdditions.BackColor = System.Drawing.SystemColors.Control
		Me.fraAdditions.Controls.Add(Me.cboGLCodeAddition)
		Me.fraAdditions.Controls.Add(Me.cboAddDepartment)
		Me.fraAdditions.Controls.Add(Me.lblAddGLCode)
		Me.fraAdditions.Controls.Add(Me.lblDeptCosting)
		Me.fraAdditions.Controls.Add(Me.chkUmbrellaExp)
		Me.fraAdditions.Controls.Add(Me.txtPayandBillRef)
		Me.fraAdditions.Controls.Add(Me.chkCISDedn)
		Me.fraAdditions.Controls.Add(Me.cboCustomerCode)
		Me.fraAdditions.Controls.Add(Me.cboBillingRateCode)
		Me.fraAdditions.Controls.Add(Me.chkAdditionNI)
		Me.fraAdditions.Controls.Add(Me.chkAdditionTax)
		Me.fraAdditions.Controls.Add(Me.chkAdditionPension)
		Me.fraAdditions.Controls.Add(Me.chkAdditionGrossUp)
		Me.fraAdditions.Controls.Add(Me.cmdUndoAddition)
		Me.fraAdditions.Controls.Add(Me.cmdSaveAddition)
		Me.fraAdditions.Controls.Add(Me.cmdDeleteAddition)
		Me.fraAdditions.Controls.Add(Me.cmdAddNewAddition)
		Me.fraAdditions.Controls.Add(Me.txtAdditionRateHours)
		Me.fraAdditions.Controls.Add(Me.cboAdditionDescription)
		Me.fraAdditions.Controls.Add(Me.txtAdditionRateFactor)
		Me.fraAdditions.Controls.Add(Me.txtAdditionAmount)
		Me.fraAdditions.Controls.Add(Me._fraAdditionCheckBoxUnderline_0)
		Me.fraAdditions.Controls.Add(Me.cmdCreateAddition)
		Me.fraAdditions.Controls.Add(Me.chkAdditionHol)
		Me.fraAdditions.Controls.Add(Me.chkAdditionHolCredit)
		Me.fraAdditions.Controls.Add(Me.chkAdditionHours)
		Me.fraAdditions.Controls.Add(Me.lvwAddition)
		Me.fraAdditions.Controls.Add(Me.lblUmbrellaExpenses)
		Me.fraAdditions.Controls.Add(Me._lblPayandBill_2)
		Me.fraAdditions.Controls.Add(Me._lblPayandBill_0)
		Me.fraAdditions.Controls.Add(Me._lblPayandBill_1)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_58)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_57)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_2)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_56)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_39)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_37)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_35)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_32)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_7)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_11)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_52)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_50)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_51)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_10)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_8)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_9)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_5)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_4)
		Me.fraAdditions.Controls.Add(Me._lblFormLabel_3)
		Me.fraAdditions.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraAdditions.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAdditions.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAdditions.Location = New System.Drawing.Point(8, 24)
		Me.fraAdditions.Name = "fraAdditions"
		Me.fraAdditions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAdditions.Size = New System.Drawing.Size(802, 372)
		Me.fraAdditions.TabIndex = 118
		Me.lblAddGLCode.BackColor = System.Drawing.SystemColors.Control
		Me.lblAddGLCode.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddGLCode.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAddGLCode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAddGLCode.Location = New System.Drawing.Point(696, 29)
		Me.lblAddGLCode.Name = "lblAddGLCode"
		Me.lblAddGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddGLCode.Size = New System.Drawing.Size(53, 16)
		Me.lblAddGLCode.TabIndex = 1784
		Me.lblAddGLCode.Text = "GL Code"
		Me.lblDeptCosting.BackColor = System.Drawing.SystemColors.Control
		Me.lblDeptCosting.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDeptCosting.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDeptCosting.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDeptCosting.Location = New System.Drawing.Point(608, 16)
		Me.lblDeptCosting.Name = "lblDeptCosting"
		Me.lblDeptCosting.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDeptCosting.Size = New System.Drawing.Size(68, 29)
		Me.lblDeptCosting.TabIndex = 1783
		Me.lblDeptCosting.Text = "Department Costing"
		Me.txtPayandBillRef.AcceptsReturn = True
		Me.txtPayandBillRef.BackColor = System.Drawing.SystemColors.Window
		Me.txtPayandBillRef.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPayandBillRef.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPayandBillRef.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPayandBillRef.Location = New System.Drawing.Point(504, 336)
		Me.txtPayandBillRef.MaxLength = 15
		Me.txtPayandBillRef.Name = "txtPayandBillRef"
		Me.txtPayandBillRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPayandBillRef.Size = New System.Drawing.Size(177, 20)
		Me.txtPayandBillRef.TabIndex = 231
		Me.txtPayandBillRef.Text = "WWWWWWWWWWWWWWW"
		Me.cmdUndoAddition.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndoAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndoAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndoAddition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndoAddition.Location = New System.Drawing.Point(152, 328)
		Me.cmdUndoAddition.Name = "cmdUndoAddition"
		Me.cmdUndoAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndoAddition.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 36)
		Me.cmdUndoAddition.TabIndex = 17
		Me.cmdUndoAddition.Text = "Und&o Addition"
		Me.cmdUndoAddition.UseVisualStyleBackColor = False
		Me.cmdSaveAddition.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSaveAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSaveAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSaveAddition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSaveAddition.Location = New System.Drawing.Point(224, 328)
		Me.cmdSaveAddition.Name = "cmdSaveAddition"
		Me.cmdSaveAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSaveAddition.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 36)
		Me.cmdSaveAddition.TabIndex = 18
		Me.cmdSaveAddition.Text = "&Save Addition"
		Me.cmdSaveAddition.UseVisualStyleBackColor = False
		Me.cmdDeleteAddition.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDeleteAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDeleteAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDeleteAddition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDeleteAddition.Location = New System.Drawing.Point(80, 328)
		Me.cmdDeleteAddition.Name = "cmdDeleteAddition"
		Me.cmdDeleteAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDeleteAddition.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 36)
		Me.cmdDeleteAddition.TabIndex = 16
		Me.cmdDeleteAddition.Text = "&Delete Addition"
		Me.cmdDeleteAddition.UseVisualStyleBackColor = False
		Me.cmdAddNewAddition.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddNewAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddNewAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAddNewAddition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddNewAddition.Location = New System.Drawing.Point(8, 328)
		Me.cmdAddNewAddition.Name = "cmdAddNewAddition"
		Me.cmdAddNewAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddNewAddition.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 36)
		Me.cmdAddNewAddition.TabIndex = 15
		Me.cmdAddNewAddition.Text = "Add &New Addition"
		Me.cmdAddNewAddition.UseVisualStyleBackColor = False
		Me._fraAdditionCheckBoxUnderline_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraAdditionCheckBoxUnderline_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraAdditionCheckBoxUnderline_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAdditionCheckBoxUnderline.SetIndex(Me._fraAdditionCheckBoxUnderline_0, CType(0, Short))
		Me._fraAdditionCheckBoxUnderline_0.Location = New System.Drawing.Point(275, 312)
		Me._fraAdditionCheckBoxUnderline_0.Name = "_fraAdditionCheckBoxUnderline_0"
		Me._fraAdditionCheckBoxUnderline_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraAdditionCheckBoxUnderline_0.Size = New System.Drawing.Size(13, 1)
		Me._fraAdditionCheckBoxUnderline_0.TabIndex = 119
		Me._fraAdditionCheckBoxUnderline_0.TabStop = False
		Me._fraAdditionCheckBoxUnderline_0.Visible = False
		Me.cmdCreateAddition.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCreateAddition.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCreateAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCreateAddition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCreateAddition.Location = New System.Drawing.Point(688, 328)
		Me.cmdCreateAddition.Name = "cmdCreateAddition"
		Me.cmdCreateAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCreateAddition.Size = New System.Drawing.Size(70, 41)
		Me.cmdCreateAddition.TabIndex = 19
		Me.cmdCreateAddition.Text = "&Create Addition"
		Me.cmdCreateAddition.UseVisualStyleBackColor = False
		Me.lvwAddition.BackColor = System.Drawing.SystemColors.Window
		Me.lvwAddition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvwAddition.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvwAddition.FullRowSelect = True
		Me.lvwAddition.HideSelection = False
		Me.lvwAddition.LargeImageList = Me.ilsIcons
		Me.lvwAddition.Location = New System.Drawing.Point(2, 48)
		Me.lvwAddition.Name = "lvwAddition"
		Me.lvwAddition.Size = New System.Drawing.Size(792, 227)
		Me.lvwAddition.SmallImageList = Me.ilsIcons
		Me.lvwAddition.TabIndex = 0
		Me.lvwAddition.UseCompatibleStateImageBehavior = False
		Me.ilsIcons.ImageStream = CType(resources.GetObject("ilsIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ilsIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ilsIcons.Images.SetKeyName(0, "tick1")
		Me.ilsIcons.Images.SetKeyName(1, "tick2")
		Me.ilsIcons.Images.SetKeyName(2, "tick")
		Me.ilsIcons.Images.SetKeyName(3, "tick3")
		Me.lblUmbrellaExpenses.BackColor = System.Drawing.SystemColors.Control
		Me.lblUmbrellaExpenses.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUmbrellaExpenses.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUmbrellaExpenses.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUmbrellaExpenses.Location = New System.Drawing.Point(328, 6)
		Me.lblUmbrellaExpenses.Name = "lblUmbrellaExpenses"
		Me.lblUmbrellaExpenses.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUmbrellaExpenses.Size = New System.Drawing.Size(33, 41)
		Me.lblUmbrellaExpenses.TabIndex = 234
		Me.lblUmbrellaExpenses.Text = "Post Tax Exp"
		Me._lblPayandBill_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblPayandBill_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPayandBill_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblPayandBill_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPayandBill.SetIndex(Me._lblPayandBill_2, CType(2, Short))
		Me._lblPayandBill_2.Location = New System.Drawing.Point(473, 340)
		Me._lblPayandBill_2.Name = "_lblPayandBill_2"
		Me._lblPayandBill_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPayandBill_2.Size = New System.Drawing.Size(25, 14)
		Me._lblPayandBill_2.TabIndex = 232
		Me._lblPayandBill_2.Text = "Ref"
		Me._lblPayandBill_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblPayandBill_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPayandBill_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblPayandBill_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPayandBill.SetIndex(Me._lblPayandBill_0, CType(0, Short))
		Me._lblPayandBill_0.Location = New System.Drawing.Point(596, 16)
		Me._lblPayandBill_0.Name = "_lblPayandBill_0"
		Me._lblPayandBill_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPayandBill_0.Size = New System.Drawing.Size(54, 30)
		Me._lblPayandBill_0.TabIndex = 230
		Me._lblPayandBill_0.Text = "Customer Code"
		Me._lblPayandBill_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblPayandBill_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPayandBill_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblPayandBill_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPayandBill.SetIndex(Me._lblPayandBill_1, CType(1, Short))
		Me._lblPayandBill_1.Location = New System.Drawing.Point(696, 16)
		Me._lblPayandBill_1.Name = "_lblPayandBill_1"
		Me._lblPayandBill_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPayandBill_1.Size = New System.Drawing.Size(45, 30)
		Me._lblPayandBill_1.TabIndex = 229
		Me._lblPayandBill_1.Text = "Billing Rate"
		Me._lblFormLabel_58.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_58.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_58.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_58.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_58, CType(58, Short))
		Me._lblFormLabel_58.Location = New System.Drawing.Point(289, 32)
		Me._lblFormLabel_58.Name = "_lblFormLabel_58"
		Me._lblFormLabel_58.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_58.Size = New System.Drawing.Size(9, 11)
		Me._lblFormLabel_58.TabIndex = 228
		Me._lblFormLabel_58.Text = "l"
		Me._lblFormLabel_57.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_57.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_57.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_57.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_57, CType(57, Short))
		Me._lblFormLabel_57.Location = New System.Drawing.Point(289, 19)
		Me._lblFormLabel_57.Name = "_lblFormLabel_57"
		Me._lblFormLabel_57.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_57.Size = New System.Drawing.Size(9, 11)
		Me._lblFormLabel_57.TabIndex = 227
		Me._lblFormLabel_57.Text = "o"
		Me._lblFormLabel_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_2, CType(2, Short))
		Me._lblFormLabel_2.Location = New System.Drawing.Point(289, 6)
		Me._lblFormLabel_2.Name = "_lblFormLabel_2"
		Me._lblFormLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_2.Size = New System.Drawing.Size(9, 11)
		Me._lblFormLabel_2.TabIndex = 226
		Me._lblFormLabel_2.Text = "H"
		Me._lblFormLabel_56.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_56.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_56.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_56.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_56, CType(56, Short))
		Me._lblFormLabel_56.Location = New System.Drawing.Point(272, 32)
		Me._lblFormLabel_56.Name = "_lblFormLabel_56"
		Me._lblFormLabel_56.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_56.Size = New System.Drawing.Size(9, 11)
		Me._lblFormLabel_56.TabIndex = 225
		Me._lblFormLabel_56.Text = "s"
		Me._lblFormLabel_39.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_39.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_39.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_39, CType(39, Short))
		Me._lblFormLabel_39.Location = New System.Drawing.Point(272, 19)
		Me._lblFormLabel_39.Name = "_lblFormLabel_39"
		Me._lblFormLabel_39.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_39.Size = New System.Drawing.Size(9, 11)
		Me._lblFormLabel_39.TabIndex = 224
		Me._lblFormLabel_39.Text = "r"
		Me._lblFormLabel_37.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_37.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_37.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_37, CType(37, Short))
		Me._lblFormLabel_37.Location = New System.Drawing.Point(330, 16)
		Me._lblFormLabel_37.Name = "_lblFormLabel_37"
		Me._lblFormLabel_37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_37.Size = New System.Drawing.Size(25, 13)
		Me._lblFormLabel_37.TabIndex = 223
		Me._lblFormLabel_37.Text = "CIS"
		Me._lblFormLabel_35.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_35.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_35.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_35, CType(35, Short))
		Me._lblFormLabel_35.Location = New System.Drawing.Point(330, 32)
		Me._lblFormLabel_35.Name = "_lblFormLabel_35"
		Me._lblFormLabel_35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_35.Size = New System.Drawing.Size(25, 13)
		Me._lblFormLabel_35.TabIndex = 222
		Me._lblFormLabel_35.Text = "Mtl"
		Me._lblFormLabel_32.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_32.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_32.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_32.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_32, CType(32, Short))
		Me._lblFormLabel_32.Location = New System.Drawing.Point(272, 6)
		Me._lblFormLabel_32.Name = "_lblFormLabel_32"
		Me._lblFormLabel_32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_32.Size = New System.Drawing.Size(9, 11)
		Me._lblFormLabel_32.TabIndex = 123
		Me._lblFormLabel_32.Text = "H"
		Me._lblFormLabel_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_7, CType(7, Short))
		Me._lblFormLabel_7.Location = New System.Drawing.Point(250, 30)
		Me._lblFormLabel_7.Name = "_lblFormLabel_7"
		Me._lblFormLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_7.Size = New System.Drawing.Size(25, 19)
		Me._lblFormLabel_7.TabIndex = 126
		Me._lblFormLabel_7.Text = "up"
		Me._lblFormLabel_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_11, CType(11, Short))
		Me._lblFormLabel_11.Location = New System.Drawing.Point(226, 30)
		Me._lblFormLabel_11.Name = "_lblFormLabel_11"
		Me._lblFormLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_11.Size = New System.Drawing.Size(25, 19)
		Me._lblFormLabel_11.TabIndex = 128
		Me._lblFormLabel_11.Text = "Pen"
		Me._lblFormLabel_52.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_52.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_52.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_52.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_52, CType(52, Short))
		Me._lblFormLabel_52.Location = New System.Drawing.Point(64, 30)
		Me._lblFormLabel_52.Name = "_lblFormLabel_52"
		Me._lblFormLabel_52.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_52.Size = New System.Drawing.Size(99, 19)
		Me._lblFormLabel_52.TabIndex = 131
		Me._lblFormLabel_52.Text = "SUBJECT TO..."
		Me._lblFormLabel_52.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_50.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_50.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_50.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_50.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_50, CType(50, Short))
		Me._lblFormLabel_50.Location = New System.Drawing.Point(208, 30)
		Me._lblFormLabel_50.Name = "_lblFormLabel_50"
		Me._lblFormLabel_50.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_50.Size = New System.Drawing.Size(25, 19)
		Me._lblFormLabel_50.TabIndex = 129
		Me._lblFormLabel_50.Text = "NI"
		Me._lblFormLabel_51.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_51.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_51.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_51.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_51, CType(51, Short))
		Me._lblFormLabel_51.Location = New System.Drawing.Point(184, 30)
		Me._lblFormLabel_51.Name = "_lblFormLabel_51"
		Me._lblFormLabel_51.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_51.Size = New System.Drawing.Size(25, 19)
		Me._lblFormLabel_51.TabIndex = 130
		Me._lblFormLabel_51.Text = "Tax"
		Me._lblFormLabel_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_10, CType(10, Short))
		Me._lblFormLabel_10.Location = New System.Drawing.Point(242, 16)
		Me._lblFormLabel_10.Name = "_lblFormLabel_10"
		Me._lblFormLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_10.Size = New System.Drawing.Size(29, 15)
		Me._lblFormLabel_10.TabIndex = 127
		Me._lblFormLabel_10.Text = "Gross"
		Me._lblFormLabel_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_8, CType(8, Short))
		Me._lblFormLabel_8.Location = New System.Drawing.Point(376, 30)
		Me._lblFormLabel_8.Name = "_lblFormLabel_8"
		Me._lblFormLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_8.Size = New System.Drawing.Size(69, 19)
		Me._lblFormLabel_8.TabIndex = 125
		Me._lblFormLabel_8.Text = "Rate"
		Me._lblFormLabel_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_9, CType(9, Short))
		Me._lblFormLabel_9.Location = New System.Drawing.Point(448, 16)
		Me._lblFormLabel_9.Name = "_lblFormLabel_9"
		Me._lblFormLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_9.Size = New System.Drawing.Size(42, 31)
		Me._lblFormLabel_9.TabIndex = 124
		Me._lblFormLabel_9.Text = "Rate Factor"
		Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
		Me._lblFormLabel_5.Location = New System.Drawing.Point(520, 14)
		Me._lblFormLabel_5.Name = "_lblFormLabel_5"
		Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_5.Size = New System.Drawing.Size(59, 31)
		Me._lblFormLabel_5.TabIndex = 122
		Me._lblFormLabel_5.Text = "Amount / Hours"
		Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
		Me._lblFormLabel_4.Location = New System.Drawing.Point(306, 16)
		Me._lblFormLabel_4.Name = "_lblFormLabel_4"
		Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_4.Size = New System.Drawing.Size(25, 13)
		Me._lblFormLabel_4.TabIndex = 121
		Me._lblFormLabel_4.Text = "Hol"
		Me._lblFormLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_3, CType(3, Short))
		Me._lblFormLabel_3.Location = New System.Drawing.Point(303, 32)
		Me._lblFormLabel_3.Name = "_lblFormLabel_3"
		Me._lblFormLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_3.Size = New System.Drawing.Size(33, 19)
		Me._lblFormLabel_3.TabIndex = 120
		Me._lblFormLabel_3.Text = "Cred"
		Me._tabPayAdditionDeduction_TabPage1.Controls.Add(Me.fraDeduction)
		Me._tabPayAdditionDeduction_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._tabPayAdditionDeduction_TabPage1.Name = "_tabPayAdditionDeduction_TabPage1"
		Me._tabPayAdditionDeduction_TabPage1.Size = New System.Drawing.Size(808, 399)
		Me._tabPayAdditionDeduction_TabPage1.TabIndex = 1
		Me._tabPayAdditionDeduction_TabPage1.Text = "Deductions"
		Me._tabPayAdditionDeduction_TabPage1.UseVisualStyleBackColor = True
		Me.fraDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.fraDeduction.Controls.Add(Me.cmdUndoDeduction)
		Me.fraDeduction.Controls.Add(Me.cmdSaveDeduction)
		Me.fraDeduction.Controls.Add(Me.cmdDeleteDeduction)
		Me.fraDeduction.Controls.Add(Me.cmdAddNewDeduction)
		Me.fraDeduction.Controls.Add(Me.cmdCreateDeduction)
		Me.fraDeduction.Controls.Add(Me.cmdBankDetails)
		Me.fraDeduction.Controls.Add(Me.chkDeductionPension)
		Me.fraDeduction.Controls.Add(Me.chkDeductionTax)
		Me.fraDeduction.Controls.Add(Me.chkDeductionNI)
		Me.fraDeduction.Controls.Add(Me.cboDeductionDescription)
		Me.fraDeduction.Controls.Add(Me.txtDeductionAmount)
		Me.fraDeduction.Controls.Add(Me.chkDeductionBACS)
		Me.fraDeduction.Controls.Add(Me.chkDeductionHol)
		Me.fraDeduction.Controls.Add(Me.chkDeductionHolCredit)
		Me.fraDeduction.Controls.Add(Me.lvwDeduction)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_55)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_54)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_53)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_19)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_18)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_36)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_17)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_16)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_6)
		Me.fraDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDeduction.Location = New System.Drawing.Point(8, 24)
		Me.fraDeduction.Name = "fraDeduction"
		Me.fraDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDeduction.Size = New System.Drawing.Size(733, 363)
		Me.fraDeduction.TabIndex = 132
		Me.cmdUndoDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndoDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndoDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndoDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndoDeduction.Location = New System.Drawing.Point(160, 323)
		Me.cmdUndoDeduction.Name = "cmdUndoDeduction"
		Me.cmdUndoDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndoDeduction.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 36)
		Me.cmdUndoDeduction.TabIndex = 195
		Me.cmdUndoDeduction.Text = "Und&o Deduction"
		Me.cmdUndoDeduction.UseVisualStyleBackColor = False
		Me.cmdSaveDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSaveDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSaveDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSaveDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSaveDeduction.Location = New System.Drawing.Point(232, 323)
		Me.cmdSaveDeduction.Name = "cmdSaveDeduction"
		Me.cmdSaveDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSaveDeduction.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 36)
		Me.cmdSaveDeduction.TabIndex = 175
		Me.cmdSaveDeduction.Text = "&Save Deduction"
		Me.cmdSaveDeduction.UseVisualStyleBackColor = False
		Me.cmdDeleteDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDeleteDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDeleteDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDeleteDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDeleteDeduction.Location = New System.Drawing.Point(88, 323)
		Me.cmdDeleteDeduction.Name = "cmdDeleteDeduction"
		Me.cmdDeleteDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDeleteDeduction.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 36)
		Me.cmdDeleteDeduction.TabIndex = 174
		Me.cmdDeleteDeduction.Text = "&Delete Deduction"
		Me.cmdDeleteDeduction.UseVisualStyleBackColor = False
		Me.cmdAddNewDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddNewDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddNewDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAddNewDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddNewDeduction.Location = New System.Drawing.Point(16, 323)
		Me.cmdAddNewDeduction.Name = "cmdAddNewDeduction"
		Me.cmdAddNewDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddNewDeduction.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 36)
		Me.cmdAddNewDeduction.TabIndex = 172
		Me.cmdAddNewDeduction.Text = "Add &New Deduction"
		Me.cmdAddNewDeduction.UseVisualStyleBackColor = False
		Me.cmdCreateDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCreateDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCreateDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCreateDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCreateDeduction.Location = New System.Drawing.Point(576, 325)
		Me.cmdCreateDeduction.Name = "cmdCreateDeduction"
		Me.cmdCreateDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCreateDeduction.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 36)
		Me.cmdCreateDeduction.TabIndex = 171
		Me.cmdCreateDeduction.Text = "&Create Deduction"
		Me.cmdCreateDeduction.UseVisualStyleBackColor = False
		Me.cmdBankDetails.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBankDetails.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBankDetails.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBankDetails.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBankDetails.Location = New System.Drawing.Point(504, 325)
		Me.cmdBankDetails.Name = "cmdBankDetails"
		Me.cmdBankDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBankDetails.Size = New System.Drawing.Size(mlng_MALE_RETIRING_AGE, 36)
		Me.cmdBankDetails.TabIndex = 170
		Me.cmdBankDetails.Text = "&Bank Details"
		Me.cmdBankDetails.UseVisualStyleBackColor = False
		Me.lvwDeduction.BackColor = System.Drawing.SystemColors.Window
		Me.lvwDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvwDeduction.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvwDeduction.HideSelection = False
		Me.lvwDeduction.LabelWrap = False
		Me.lvwDeduction.LargeImageList = Me.ilsIcons
		Me.lvwDeduction.Location = New System.Drawing.Point(10, 48)
		Me.lvwDeduction.Name = "lvwDeduction"
		Me.lvwDeduction.Size = New System.Drawing.Size(711, 227)
		Me.lvwDeduction.SmallImageList = Me.ilsIcons
		Me.lvwDeduction.TabIndex = 20
		Me.lvwDeduction.UseCompatibleStateImageBehavior = False
		Me._lblFormLabel_55.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_55.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_55.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_55.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_55, CType(55, Short))
		Me._lblFormLabel_55.Location = New System.Drawing.Point(234, 26)
		Me._lblFormLabel_55.Name = "_lblFormLabel_55"
		Me._lblFormLabel_55.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_55.Size = New System.Drawing.Size(25, 20)
		Me._lblFormLabel_55.TabIndex = 141
		Me._lblFormLabel_55.Text = "Pen"
		Me._lblFormLabel_54.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_54.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_54.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_54.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_54, CType(54, Short))
		Me._lblFormLabel_54.Location = New System.Drawing.Point(219, 26)
		Me._lblFormLabel_54.Name = "_lblFormLabel_54"
		Me._lblFormLabel_54.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_54.Size = New System.Drawing.Size(16, 20)
		Me._lblFormLabel_54.TabIndex = 140
		Me._lblFormLabel_54.Text = "NI"
		Me._lblFormLabel_53.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_53.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_53.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_53.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_53, CType(53, Short))
		Me._lblFormLabel_53.Location = New System.Drawing.Point(195, 26)
		Me._lblFormLabel_53.Name = "_lblFormLabel_53"
		Me._lblFormLabel_53.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_53.Size = New System.Drawing.Size(25, 20)
		Me._lblFormLabel_53.TabIndex = 139
		Me._lblFormLabel_53.Text = "Tax"
		Me._lblFormLabel_19.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_19, CType(19, Short))
		Me._lblFormLabel_19.Location = New System.Drawing.Point(72, 26)
		Me._lblFormLabel_19.Name = "_lblFormLabel_19"
		Me._lblFormLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_19.Size = New System.Drawing.Size(108, 20)
		Me._lblFormLabel_19.TabIndex = 138
		Me._lblFormLabel_19.Text = "ALLOWABLE FOR..."
		Me._lblFormLabel_19.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_18, CType(18, Short))
		Me._lblFormLabel_18.Location = New System.Drawing.Point(312, 26)
		Me._lblFormLabel_18.Name = "_lblFormLabel_18"
		Me._lblFormLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_18.Size = New System.Drawing.Size(57, 20)
		Me._lblFormLabel_18.TabIndex = 137
		Me._lblFormLabel_18.Text = "Amount"
		Me._lblFormLabel_36.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_36.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_36.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_36.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_36, CType(36, Short))
		Me._lblFormLabel_36.Location = New System.Drawing.Point(454, 17)
		Me._lblFormLabel_36.Name = "_lblFormLabel_36"
		Me._lblFormLabel_36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_36.Size = New System.Drawing.Size(62, 29)
		Me._lblFormLabel_36.TabIndex = 136
		Me._lblFormLabel_36.Text = "BACS Deduction"
		Me._lblFormLabel_17.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_17, CType(17, Short))
		Me._lblFormLabel_17.Location = New System.Drawing.Point(275, 12)
		Me._lblFormLabel_17.Name = "_lblFormLabel_17"
		Me._lblFormLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_17.Size = New System.Drawing.Size(25, 14)
		Me._lblFormLabel_17.TabIndex = 135
		Me._lblFormLabel_17.Text = "Hol"
		Me._lblFormLabel_16.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_16, CType(16, Short))
		Me._lblFormLabel_16.Location = New System.Drawing.Point(275, 26)
		Me._lblFormLabel_16.Name = "_lblFormLabel_16"
		Me._lblFormLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_16.Size = New System.Drawing.Size(42, 20)
		Me._lblFormLabel_16.TabIndex = 134
		Me._lblFormLabel_16.Text = "Credits"
		Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
	End Sub
#End Region
End Class
