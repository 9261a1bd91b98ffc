Partial Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()>  Private Sub InitializeComponentPart7()
		Me.lblUmbrellaExpenses.Location = New System.Drawing.Point(328, 4)
		Me.lblUmbrellaExpenses.Name = "lblUmbrellaExpenses"
		Me.lblUmbrellaExpenses.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUmbrellaExpenses.Size = New System.Drawing.Size(40, 33)
		Me.lblUmbrellaExpenses.TabIndex = 391
		Me.lblUmbrellaExpenses.Text = "Post Tax Exp"
		'
		'_lblPayandBill_2
		'
		Me._lblPayandBill_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblPayandBill_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPayandBill_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblPayandBill_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPayandBill.SetIndex(Me._lblPayandBill_2, CType(2, Short))
		Me._lblPayandBill_2.Location = New System.Drawing.Point(400, 264)
		Me._lblPayandBill_2.Name = "_lblPayandBill_2"
		Me._lblPayandBill_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPayandBill_2.Size = New System.Drawing.Size(106, 19)
		Me._lblPayandBill_2.TabIndex = 381
		Me._lblPayandBill_2.Text = "Invoice Reference"
		Me._lblPayandBill_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_93
		'
		Me._lblFormLabel_93.BackColor = System.Drawing.Color.Transparent
		Me._lblFormLabel_93.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_93.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_93.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_93, CType(93, Short))
		Me._lblFormLabel_93.Location = New System.Drawing.Point(256, 16)
		Me._lblFormLabel_93.Name = "_lblFormLabel_93"
		Me._lblFormLabel_93.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_93.Size = New System.Drawing.Size(24, 13)
		Me._lblFormLabel_93.TabIndex = 380
		Me._lblFormLabel_93.Text = "Up"
		Me._lblFormLabel_93.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblFormLabel_90
		'
		Me._lblFormLabel_90.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_90.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_90.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_90.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_90, CType(90, Short))
		Me._lblFormLabel_90.Location = New System.Drawing.Point(328, 16)
		Me._lblFormLabel_90.Name = "_lblFormLabel_90"
		Me._lblFormLabel_90.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_90.Size = New System.Drawing.Size(33, 19)
		Me._lblFormLabel_90.TabIndex = 379
		Me._lblFormLabel_90.Text = "Mtl"
		'
		'_lblFormLabel_89
		'
		Me._lblFormLabel_89.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_89.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_89.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_89.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_89, CType(89, Short))
		Me._lblFormLabel_89.Location = New System.Drawing.Point(328, 4)
		Me._lblFormLabel_89.Name = "_lblFormLabel_89"
		Me._lblFormLabel_89.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_89.Size = New System.Drawing.Size(26, 13)
		Me._lblFormLabel_89.TabIndex = 378
		Me._lblFormLabel_89.Text = "CIS"
		'
		'_lblPayandBill_1
		'
		Me._lblPayandBill_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblPayandBill_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPayandBill_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblPayandBill_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPayandBill.SetIndex(Me._lblPayandBill_1, CType(1, Short))
		Me._lblPayandBill_1.Location = New System.Drawing.Point(704, 0)
		Me._lblPayandBill_1.Name = "_lblPayandBill_1"
		Me._lblPayandBill_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPayandBill_1.Size = New System.Drawing.Size(45, 30)
		Me._lblPayandBill_1.TabIndex = 377
		Me._lblPayandBill_1.Text = "Billing Rate"
		'
		'_lblPayandBill_0
		'
		Me._lblPayandBill_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblPayandBill_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPayandBill_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblPayandBill_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPayandBill.SetIndex(Me._lblPayandBill_0, CType(0, Short))
		Me._lblPayandBill_0.Location = New System.Drawing.Point(648, 0)
		Me._lblPayandBill_0.Name = "_lblPayandBill_0"
		Me._lblPayandBill_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPayandBill_0.Size = New System.Drawing.Size(52, 30)
		Me._lblPayandBill_0.TabIndex = 376
		Me._lblPayandBill_0.Text = "Customer Code"
		'
		'_lblFormLabel_111
		'
		Me._lblFormLabel_111.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_111.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_111.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_111.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_111, CType(111, Short))
		Me._lblFormLabel_111.Location = New System.Drawing.Point(304, 4)
		Me._lblFormLabel_111.Name = "_lblFormLabel_111"
		Me._lblFormLabel_111.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_111.Size = New System.Drawing.Size(26, 13)
		Me._lblFormLabel_111.TabIndex = 318
		Me._lblFormLabel_111.Text = "Hol"
		'
		'_lblFormLabel_109
		'
		Me._lblFormLabel_109.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_109.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_109.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_109.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_109, CType(109, Short))
		Me._lblFormLabel_109.Location = New System.Drawing.Point(304, 16)
		Me._lblFormLabel_109.Name = "_lblFormLabel_109"
		Me._lblFormLabel_109.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_109.Size = New System.Drawing.Size(33, 19)
		Me._lblFormLabel_109.TabIndex = 317
		Me._lblFormLabel_109.Text = "Cred"
		'
		'_lblFormLabel_106
		'
		Me._lblFormLabel_106.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_106.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_106.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_106.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_106, CType(106, Short))
		Me._lblFormLabel_106.Location = New System.Drawing.Point(280, 16)
		Me._lblFormLabel_106.Name = "_lblFormLabel_106"
		Me._lblFormLabel_106.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_106.Size = New System.Drawing.Size(22, 13)
		Me._lblFormLabel_106.TabIndex = 316
		Me._lblFormLabel_106.Text = "Hol"
		'
		'_lblFormLabel_38
		'
		Me._lblFormLabel_38.BackColor = System.Drawing.Color.Transparent
		Me._lblFormLabel_38.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_38, CType(38, Short))
		Me._lblFormLabel_38.Location = New System.Drawing.Point(234, 16)
		Me._lblFormLabel_38.Name = "_lblFormLabel_38"
		Me._lblFormLabel_38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_38.Size = New System.Drawing.Size(26, 14)
		Me._lblFormLabel_38.TabIndex = 272
		Me._lblFormLabel_38.Text = "Pen"
		Me._lblFormLabel_38.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblFormLabel_39
		'
		Me._lblFormLabel_39.BackColor = System.Drawing.Color.Transparent
		Me._lblFormLabel_39.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_39, CType(39, Short))
		Me._lblFormLabel_39.Location = New System.Drawing.Point(254, 4)
		Me._lblFormLabel_39.Name = "_lblFormLabel_39"
		Me._lblFormLabel_39.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_39.Size = New System.Drawing.Size(32, 13)
		Me._lblFormLabel_39.TabIndex = 271
		Me._lblFormLabel_39.Text = "Gross"
		Me._lblFormLabel_39.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblFormLabel_40
		'
		Me._lblFormLabel_40.BackColor = System.Drawing.Color.Transparent
		Me._lblFormLabel_40.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_40.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_40, CType(40, Short))
		Me._lblFormLabel_40.Location = New System.Drawing.Point(214, 16)
		Me._lblFormLabel_40.Name = "_lblFormLabel_40"
		Me._lblFormLabel_40.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_40.Size = New System.Drawing.Size(18, 14)
		Me._lblFormLabel_40.TabIndex = 270
		Me._lblFormLabel_40.Text = "NI"
		Me._lblFormLabel_40.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblFormLabel_41
		'
		Me._lblFormLabel_41.BackColor = System.Drawing.Color.Transparent
		Me._lblFormLabel_41.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_41.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_41, CType(41, Short))
		Me._lblFormLabel_41.Location = New System.Drawing.Point(186, 16)
		Me._lblFormLabel_41.Name = "_lblFormLabel_41"
		Me._lblFormLabel_41.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_41.Size = New System.Drawing.Size(26, 14)
		Me._lblFormLabel_41.TabIndex = 269
		Me._lblFormLabel_41.Text = "Tax"
		Me._lblFormLabel_41.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblFormLabel_42
		'
		Me._lblFormLabel_42.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_42.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_42.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_42, CType(42, Short))
		Me._lblFormLabel_42.Location = New System.Drawing.Point(376, 16)
		Me._lblFormLabel_42.Name = "_lblFormLabel_42"
		Me._lblFormLabel_42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_42.Size = New System.Drawing.Size(58, 14)
		Me._lblFormLabel_42.TabIndex = 268
		Me._lblFormLabel_42.Text = "Rate"
		'
		'_lblFormLabel_43
		'
		Me._lblFormLabel_43.BackColor = System.Drawing.Color.Transparent
		Me._lblFormLabel_43.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_43.ForeColor = System.Drawing.Color.Black
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_43, CType(43, Short))
		Me._lblFormLabel_43.Location = New System.Drawing.Point(74, 16)
		Me._lblFormLabel_43.Name = "_lblFormLabel_43"
		Me._lblFormLabel_43.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_43.Size = New System.Drawing.Size(105, 14)
		Me._lblFormLabel_43.TabIndex = 267
		Me._lblFormLabel_43.Text = "SUBJECT TO ..."
		Me._lblFormLabel_43.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_44
		'
		Me._lblFormLabel_44.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_44.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_44.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_44.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_44, CType(44, Short))
		Me._lblFormLabel_44.Location = New System.Drawing.Point(448, 16)
		Me._lblFormLabel_44.Name = "_lblFormLabel_44"
		Me._lblFormLabel_44.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_44.Size = New System.Drawing.Size(62, 14)
		Me._lblFormLabel_44.TabIndex = 266
		Me._lblFormLabel_44.Text = "Rate Factor"
		'
		'_lblFormLabel_45
		'
		Me._lblFormLabel_45.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_45.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_45.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_45.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_45, CType(45, Short))
		Me._lblFormLabel_45.Location = New System.Drawing.Point(536, 16)
		Me._lblFormLabel_45.Name = "_lblFormLabel_45"
		Me._lblFormLabel_45.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_45.Size = New System.Drawing.Size(97, 14)
		Me._lblFormLabel_45.TabIndex = 265
		Me._lblFormLabel_45.Text = "Amount / Hours"
		'
		'_tabEmployee_TabPage6
		'
		Me._tabEmployee_TabPage6.Controls.Add(Me.fraDeduction)
		Me._tabEmployee_TabPage6.Location = New System.Drawing.Point(4, 22)
		Me._tabEmployee_TabPage6.Name = "_tabEmployee_TabPage6"
		Me._tabEmployee_TabPage6.Size = New System.Drawing.Size(889, 480)
		Me._tabEmployee_TabPage6.TabIndex = 6
		Me._tabEmployee_TabPage6.Text = "Deductions"
		Me._tabEmployee_TabPage6.UseVisualStyleBackColor = True
		'
		'fraDeduction
		'
		Me.fraDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.fraDeduction.Controls.Add(Me.chkDeductionHolCredits)
		Me.fraDeduction.Controls.Add(Me.chkDeductionHol)
		Me.fraDeduction.Controls.Add(Me.cmdBankDetails)
		Me.fraDeduction.Controls.Add(Me.txtDeductionBalance)
		Me.fraDeduction.Controls.Add(Me.cmdDeductionMoveNext)
		Me.fraDeduction.Controls.Add(Me.cmdUndoDeduction)
		Me.fraDeduction.Controls.Add(Me.cmdSaveDeduction)
		Me.fraDeduction.Controls.Add(Me.cmdDeleteDeduction)
		Me.fraDeduction.Controls.Add(Me.cmdAddNewDeduction)
		Me.fraDeduction.Controls.Add(Me.lvwDeduction)
		Me.fraDeduction.Controls.Add(Me.cboDeductionDescription)
		Me.fraDeduction.Controls.Add(Me.txtDeductionAmount)
		Me.fraDeduction.Controls.Add(Me.txtDeductionStartingAmount)
		Me.fraDeduction.Controls.Add(Me.chkDeductionNi)
		Me.fraDeduction.Controls.Add(Me.chkDeductionTax)
		Me.fraDeduction.Controls.Add(Me.chkDeductionPension)
		Me.fraDeduction.Controls.Add(Me.mecStartDate)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_113)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_112)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_1)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_46)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_47)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_48)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_50)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_51)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_52)
		Me.fraDeduction.Controls.Add(Me._lblFormLabel_49)
		Me.fraDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDeduction.Location = New System.Drawing.Point(14, 40)
		Me.fraDeduction.Name = "fraDeduction"
		Me.fraDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDeduction.Size = New System.Drawing.Size(872, 336)
		Me.fraDeduction.TabIndex = 1790
		Me.fraDeduction.Text = "fraDeduction"
		'
		'cmdBankDetails
		'
		Me.cmdBankDetails.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBankDetails.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBankDetails.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBankDetails.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBankDetails.Location = New System.Drawing.Point(544, 262)
		Me.cmdBankDetails.Name = "cmdBankDetails"
		Me.cmdBankDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBankDetails.Size = New System.Drawing.Size(64, 37)
		Me.cmdBankDetails.TabIndex = 1950
		Me.cmdBankDetails.Text = "&Bank Details"
		Me.cmdBankDetails.UseVisualStyleBackColor = False
		'
		'cmdUndoDeduction
		'
		Me.cmdUndoDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndoDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndoDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndoDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndoDeduction.Location = New System.Drawing.Point(154, 262)
		Me.cmdUndoDeduction.Name = "cmdUndoDeduction"
		Me.cmdUndoDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndoDeduction.Size = New System.Drawing.Size(64, 36)
		Me.cmdUndoDeduction.TabIndex = 1930
		Me.cmdUndoDeduction.Text = "Undo Deduction"
		Me.cmdUndoDeduction.UseVisualStyleBackColor = False
		'
		'cmdSaveDeduction
		'
		Me.cmdSaveDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSaveDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSaveDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSaveDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSaveDeduction.Location = New System.Drawing.Point(226, 262)
		Me.cmdSaveDeduction.Name = "cmdSaveDeduction"
		Me.cmdSaveDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSaveDeduction.Size = New System.Drawing.Size(64, 36)
		Me.cmdSaveDeduction.TabIndex = 1940
		Me.cmdSaveDeduction.Text = "Save Deduction"
		Me.cmdSaveDeduction.UseVisualStyleBackColor = False
		'
		'cmdDeleteDeduction
		'
		Me.cmdDeleteDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDeleteDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDeleteDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDeleteDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDeleteDeduction.Location = New System.Drawing.Point(82, 262)
		Me.cmdDeleteDeduction.Name = "cmdDeleteDeduction"
		Me.cmdDeleteDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDeleteDeduction.Size = New System.Drawing.Size(64, 36)
		Me.cmdDeleteDeduction.TabIndex = 1920
		Me.cmdDeleteDeduction.Text = "Delete Deduction"
		Me.cmdDeleteDeduction.UseVisualStyleBackColor = False
		'
		'cmdAddNewDeduction
		'
		Me.cmdAddNewDeduction.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddNewDeduction.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddNewDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAddNewDeduction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddNewDeduction.Location = New System.Drawing.Point(10, 262)
		Me.cmdAddNewDeduction.Name = "cmdAddNewDeduction"
		Me.cmdAddNewDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddNewDeduction.Size = New System.Drawing.Size(64, 36)
		Me.cmdAddNewDeduction.TabIndex = 1910
		Me.cmdAddNewDeduction.Text = "Add New Deduction"
		Me.cmdAddNewDeduction.UseVisualStyleBackColor = False
		'
		'lvwDeduction
		'
		Me.lvwDeduction.BackColor = System.Drawing.SystemColors.Window
		Me.lvwDeduction.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvwDeduction.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvwDeduction.LargeImageList = Me.ilsIcons
		Me.lvwDeduction.Location = New System.Drawing.Point(10, 34)
		Me.lvwDeduction.Name = "lvwDeduction"
		Me.lvwDeduction.Size = New System.Drawing.Size(598, 187)
		Me.lvwDeduction.SmallImageList = Me.ilsIcons
		Me.lvwDeduction.TabIndex = 1800
		Me.lvwDeduction.UseCompatibleStateImageBehavior = False
		'
		'mecStartDate
		'
		Me.mecStartDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecStartDate.Location = New System.Drawing.Point(384, 230)
		Me.mecStartDate.Mask = mstr_DATE_MASK
		Me.mecStartDate.Name = "mecStartDate"
		Me.mecStartDate.Size = New System.Drawing.Size(64, 20)
		Me.mecStartDate.TabIndex = 1880
		'
		'_lblFormLabel_113
		'
		Me._lblFormLabel_113.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_113.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_113.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_113.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_113, CType(113, Short))
		Me._lblFormLabel_113.Location = New System.Drawing.Point(281, 6)
		Me._lblFormLabel_113.Name = "_lblFormLabel_113"
		Me._lblFormLabel_113.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_113.Size = New System.Drawing.Size(30, 28)
		Me._lblFormLabel_113.TabIndex = 320
		Me._lblFormLabel_113.Text = " Hol Cred"
		'
		'_lblFormLabel_112
		'
		Me._lblFormLabel_112.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_112.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_112.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_112.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_112, CType(112, Short))
		Me._lblFormLabel_112.Location = New System.Drawing.Point(264, 16)
		Me._lblFormLabel_112.Name = "_lblFormLabel_112"
		Me._lblFormLabel_112.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_112.Size = New System.Drawing.Size(22, 13)
		Me._lblFormLabel_112.TabIndex = 319
		Me._lblFormLabel_112.Text = "Hol"
		'
		'_lblFormLabel_1
		'
		Me._lblFormLabel_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_1, CType(1, Short))
		Me._lblFormLabel_1.Location = New System.Drawing.Point(558, 16)
		Me._lblFormLabel_1.Name = "_lblFormLabel_1"
		Me._lblFormLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_1.Size = New System.Drawing.Size(50, 14)
		Me._lblFormLabel_1.TabIndex = 275
		Me._lblFormLabel_1.Text = "Balance"
		'
		'_lblFormLabel_46
		'
		Me._lblFormLabel_46.BackColor = System.Drawing.Color.Transparent
		Me._lblFormLabel_46.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_46.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_46, CType(46, Short))
		Me._lblFormLabel_46.Location = New System.Drawing.Point(240, 16)
		Me._lblFormLabel_46.Name = "_lblFormLabel_46"
		Me._lblFormLabel_46.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_46.Size = New System.Drawing.Size(25, 14)
		Me._lblFormLabel_46.TabIndex = 263
		Me._lblFormLabel_46.Text = "Pen"
		Me._lblFormLabel_46.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblFormLabel_47
		'
		Me._lblFormLabel_47.BackColor = System.Drawing.Color.Transparent
		Me._lblFormLabel_47.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_47.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_47, CType(47, Short))
		Me._lblFormLabel_47.Location = New System.Drawing.Point(217, 16)
		Me._lblFormLabel_47.Name = "_lblFormLabel_47"
		Me._lblFormLabel_47.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_47.Size = New System.Drawing.Size(19, 14)
		Me._lblFormLabel_47.TabIndex = 262
		Me._lblFormLabel_47.Text = "NI"
		Me._lblFormLabel_47.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblFormLabel_48
		'
		Me._lblFormLabel_48.BackColor = System.Drawing.Color.Transparent
		Me._lblFormLabel_48.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_48.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_48, CType(48, Short))
		Me._lblFormLabel_48.Location = New System.Drawing.Point(193, 16)
		Me._lblFormLabel_48.Name = "_lblFormLabel_48"
		Me._lblFormLabel_48.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_48.Size = New System.Drawing.Size(25, 14)
		Me._lblFormLabel_48.TabIndex = 261
		Me._lblFormLabel_48.Text = "Tax"
		Me._lblFormLabel_48.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblFormLabel_50
		'
		Me._lblFormLabel_50.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_50.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_50.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_50.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_50, CType(50, Short))
		Me._lblFormLabel_50.Location = New System.Drawing.Point(474, 16)
		Me._lblFormLabel_50.Name = "_lblFormLabel_50"
		Me._lblFormLabel_50.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_50.Size = New System.Drawing.Size(50, 14)
		Me._lblFormLabel_50.TabIndex = 260
		Me._lblFormLabel_50.Text = "Amount"
		'
		'_lblFormLabel_51
		'
		Me._lblFormLabel_51.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_51.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_51.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_51.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_51, CType(51, Short))
		Me._lblFormLabel_51.Location = New System.Drawing.Point(317, 1)
		Me._lblFormLabel_51.Name = "_lblFormLabel_51"
		Me._lblFormLabel_51.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_51.Size = New System.Drawing.Size(61, 30)
		Me._lblFormLabel_51.TabIndex = 259
		Me._lblFormLabel_51.Text = "Starting Amount"
		'
		'_lblFormLabel_52
		'
		Me._lblFormLabel_52.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_52.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_52.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_52.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_52, CType(52, Short))
		Me._lblFormLabel_52.Location = New System.Drawing.Point(381, 16)
		Me._lblFormLabel_52.Name = "_lblFormLabel_52"
		Me._lblFormLabel_52.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_52.Size = New System.Drawing.Size(74, 18)
		Me._lblFormLabel_52.TabIndex = 258
		Me._lblFormLabel_52.Text = "Start Date"
		'
		'_lblFormLabel_49
		'
		Me._lblFormLabel_49.BackColor = System.Drawing.Color.Transparent
		Me._lblFormLabel_49.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_49.ForeColor = System.Drawing.Color.Black
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_49, CType(49, Short))
		Me._lblFormLabel_49.Location = New System.Drawing.Point(14, 16)
		Me._lblFormLabel_49.Name = "_lblFormLabel_49"
		Me._lblFormLabel_49.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_49.Size = New System.Drawing.Size(165, 14)
		Me._lblFormLabel_49.TabIndex = 257
		Me._lblFormLabel_49.Text = "ALLOWABLE AGAINST ..."
		Me._lblFormLabel_49.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_tabEmployee_TabPage7
		'
		Me._tabEmployee_TabPage7.Controls.Add(Me._lblFormLabel_100)
		Me._tabEmployee_TabPage7.Controls.Add(Me._lblFormLabel_101)
		Me._tabEmployee_TabPage7.Controls.Add(Me.fraAEO)
		Me._tabEmployee_TabPage7.Location = New System.Drawing.Point(4, 22)
		Me._tabEmployee_TabPage7.Name = "_tabEmployee_TabPage7"
		Me._tabEmployee_TabPage7.Size = New System.Drawing.Size(889, 480)
		Me._tabEmployee_TabPage7.TabIndex = 7
		Me._tabEmployee_TabPage7.Text = "AEOs"
		Me._tabEmployee_TabPage7.UseVisualStyleBackColor = True
		'
		'_lblFormLabel_100
		'
		Me._lblFormLabel_100.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_100.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_100.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_100.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_100, CType(100, Short))
		Me._lblFormLabel_100.Location = New System.Drawing.Point(532, 30)
		Me._lblFormLabel_100.Name = "_lblFormLabel_100"
		Me._lblFormLabel_100.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_100.Size = New System.Drawing.Size(57, 17)
		Me._lblFormLabel_100.TabIndex = 289
		Me._lblFormLabel_100.Text = "Payment "
		'
		'_lblFormLabel_101
		'
		Me._lblFormLabel_101.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_101.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_101.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_101.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_101, CType(101, Short))
		Me._lblFormLabel_101.Location = New System.Drawing.Point(656, 28)
		Me._lblFormLabel_101.Name = "_lblFormLabel_101"
		Me._lblFormLabel_101.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_101.Size = New System.Drawing.Size(68, 31)
		Me._lblFormLabel_101.TabIndex = 290
		Me._lblFormLabel_101.Text = "Admin Charge"
		'
		'fraAEO
		'
		Me.fraAEO.BackColor = System.Drawing.SystemColors.Control
		Me.fraAEO.Controls.Add(Me.lblPer)
		Me.fraAEO.Controls.Add(Me.Label2)
		Me.fraAEO.Controls.Add(Me.chkPaymentFinished)
		Me.fraAEO.Controls.Add(Me.chkCAOEARequired)
		Me.fraAEO.Controls.Add(Me.txtAOEIssuingBodyReference)
		Me.fraAEO.Controls.Add(Me.chkApplyAdminCharge)
		Me.fraAEO.Controls.Add(Me.txtReference)
		Me.fraAEO.Controls.Add(Me.txtProtectedEarnings)
		Me.fraAEO.Controls.Add(Me.txtAEOStartingAmount)
		Me.fraAEO.Controls.Add(Me.txtAEOAmount)
		Me.fraAEO.Controls.Add(Me.cboOrderType)
		Me.fraAEO.Controls.Add(Me.cmdAddNewAEO)
		Me.fraAEO.Controls.Add(Me.cmdDeleteAEO)
		Me.fraAEO.Controls.Add(Me.cmdSaveAEO)
		Me.fraAEO.Controls.Add(Me.cmdUndoAEO)
		Me.fraAEO.Controls.Add(Me.cmdAEOMoveNext)
		Me.fraAEO.Controls.Add(Me.txtAEOBalance)
		Me.fraAEO.Controls.Add(Me.lvwAEO)
		Me.fraAEO.Controls.Add(Me.mecDateofIssue)
		Me.fraAEO.Controls.Add(Me.mecAEOStartDate)
		Me.fraAEO.Controls.Add(Me.mecFinishDate)
		Me.fraAEO.Controls.Add(Me.mecAEODateReceived)
		Me.fraAEO.Controls.Add(Me.Line1)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_110)
		Me.fraAEO.Controls.Add(Me.lblProtectedEarings)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_76)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_91)
		Me.fraAEO.Controls.Add(Me.lblAEOReference)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_79)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_108)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_107)
		Me.fraAEO.Controls.Add(Me.lblDailyAmount)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_102)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_99)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_34)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_98)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_97)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_96)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_59)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_35)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_62)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_61)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_60)
		Me.fraAEO.Controls.Add(Me._lblFormLabel_33)
		Me.fraAEO.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraAEO.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAEO.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAEO.Location = New System.Drawing.Point(8, 16)
		Me.fraAEO.Name = "fraAEO"
		Me.fraAEO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAEO.Size = New System.Drawing.Size(751, 360)
		Me.fraAEO.TabIndex = 1970
		Me.fraAEO.Text = "fraAEO"
		'
		'lblPer
		'
		Me.lblPer.BackColor = System.Drawing.SystemColors.Control
		Me.lblPer.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPer.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPer.Location = New System.Drawing.Point(167, 191)
		Me.lblPer.Name = "lblPer"
		Me.lblPer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPer.Size = New System.Drawing.Size(21, 19)
		Me.lblPer.TabIndex = 3071
		Me.lblPer.Text = "%"
		Me.lblPer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblPer.Visible = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(590, 184)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(51, 20)
		Me.Label2.TabIndex = 309
		Me.Label2.Text = "Balance"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'chkPaymentFinished
		'
		Me.chkPaymentFinished.BackColor = System.Drawing.SystemColors.Control
		Me.chkPaymentFinished.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPaymentFinished.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPaymentFinished.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPaymentFinished.Location = New System.Drawing.Point(668, 240)
		Me.chkPaymentFinished.Name = "chkPaymentFinished"
		Me.chkPaymentFinished.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkPaymentFinished.Size = New System.Drawing.Size(16, 17)
		Me.chkPaymentFinished.TabIndex = 3020
		Me.chkPaymentFinished.Text = "Check1"
		Me.chkPaymentFinished.UseVisualStyleBackColor = False
		Me.chkPaymentFinished.Visible = False
		'
		'txtAOEIssuingBodyReference
		'
		Me.txtAOEIssuingBodyReference.AcceptsReturn = True
		Me.txtAOEIssuingBodyReference.BackColor = System.Drawing.SystemColors.Window
		Me.txtAOEIssuingBodyReference.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAOEIssuingBodyReference.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAOEIssuingBodyReference.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAOEIssuingBodyReference.Location = New System.Drawing.Point(327, 159)
		Me.txtAOEIssuingBodyReference.MaxLength = 20
		Me.txtAOEIssuingBodyReference.Name = "txtAOEIssuingBodyReference"
		Me.txtAOEIssuingBodyReference.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAOEIssuingBodyReference.Size = New System.Drawing.Size(96, 20)
		Me.txtAOEIssuingBodyReference.TabIndex = 2020
		Me.txtAOEIssuingBodyReference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtReference
		'
		Me.txtReference.AcceptsReturn = True
		Me.txtReference.BackColor = System.Drawing.SystemColors.Window
		Me.txtReference.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtReference.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtReference.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtReference.Location = New System.Drawing.Point(327, 191)
		Me.txtReference.MaxLength = 20
		Me.txtReference.Name = "txtReference"
		Me.txtReference.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtReference.Size = New System.Drawing.Size(96, 20)
		Me.txtReference.TabIndex = 2030
		Me.txtReference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtProtectedEarnings
		'
		Me.txtProtectedEarnings.AcceptsReturn = True
		Me.txtProtectedEarnings.BackColor = System.Drawing.SystemColors.Window
		Me.txtProtectedEarnings.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtProtectedEarnings.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtProtectedEarnings.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtProtectedEarnings.Location = New System.Drawing.Point(108, 192)
		Me.txtProtectedEarnings.MaxLength = 20
		Me.txtProtectedEarnings.Name = "txtProtectedEarnings"
		Me.txtProtectedEarnings.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtProtectedEarnings.Size = New System.Drawing.Size(55, 20)
		Me.txtProtectedEarnings.TabIndex = 2000
		Me.txtProtectedEarnings.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtAEOStartingAmount
		'
		Me.txtAEOStartingAmount.AcceptsReturn = True
		Me.txtAEOStartingAmount.BackColor = System.Drawing.SystemColors.Window
		Me.txtAEOStartingAmount.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAEOStartingAmount.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAEOStartingAmount.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAEOStartingAmount.Location = New System.Drawing.Point(327, 223)
		Me.txtAEOStartingAmount.MaxLength = 20
		Me.txtAEOStartingAmount.Name = "txtAEOStartingAmount"
		Me.txtAEOStartingAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAEOStartingAmount.Size = New System.Drawing.Size(55, 20)
		Me.txtAEOStartingAmount.TabIndex = 2040
		Me.txtAEOStartingAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtAEOAmount
		'
		Me.txtAEOAmount.AcceptsReturn = True
		Me.txtAEOAmount.BackColor = System.Drawing.SystemColors.Window
		Me.txtAEOAmount.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAEOAmount.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAEOAmount.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAEOAmount.Location = New System.Drawing.Point(644, 160)
		Me.txtAEOAmount.MaxLength = 20
		Me.txtAEOAmount.Name = "txtAEOAmount"
		Me.txtAEOAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAEOAmount.Size = New System.Drawing.Size(55, 20)
		Me.txtAEOAmount.TabIndex = 2090
		Me.txtAEOAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cboOrderType
		'
		Me.cboOrderType.BackColor = System.Drawing.SystemColors.Window
		Me.cboOrderType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboOrderType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboOrderType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboOrderType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboOrderType.Location = New System.Drawing.Point(67, 160)
		Me.cboOrderType.Name = "cboOrderType"
		Me.cboOrderType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboOrderType.Size = New System.Drawing.Size(185, 21)
		Me.cboOrderType.TabIndex = 1990
		Me.cboOrderType.Tag = "FKDeduction|6"
		'
		'cmdAddNewAEO
		'
		Me.cmdAddNewAEO.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddNewAEO.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddNewAEO.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAddNewAEO.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddNewAEO.Location = New System.Drawing.Point(16, 262)
		Me.cmdAddNewAEO.Name = "cmdAddNewAEO"
		Me.cmdAddNewAEO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddNewAEO.Size = New System.Drawing.Size(64, 36)
		Me.cmdAddNewAEO.TabIndex = 3030
		Me.cmdAddNewAEO.Text = "Add New AEO"
		Me.cmdAddNewAEO.UseVisualStyleBackColor = False
		'
		'cmdDeleteAEO
		'
		Me.cmdDeleteAEO.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDeleteAEO.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDeleteAEO.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDeleteAEO.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDeleteAEO.Location = New System.Drawing.Point(88, 262)
		Me.cmdDeleteAEO.Name = "cmdDeleteAEO"
		Me.cmdDeleteAEO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDeleteAEO.Size = New System.Drawing.Size(64, 36)
		Me.cmdDeleteAEO.TabIndex = 3040
		Me.cmdDeleteAEO.Text = "Delete  AEO"
		Me.cmdDeleteAEO.UseVisualStyleBackColor = False
		'
		'cmdSaveAEO
		'
		Me.cmdSaveAEO.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSaveAEO.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSaveAEO.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSaveAEO.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSaveAEO.Location = New System.Drawing.Point(232, 262)
		Me.cmdSaveAEO.Name = "cmdSaveAEO"
		Me.cmdSaveAEO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSaveAEO.Size = New System.Drawing.Size(64, 36)
		Me.cmdSaveAEO.TabIndex = 3060
		Me.cmdSaveAEO.Text = "Save AEO"
		Me.cmdSaveAEO.UseVisualStyleBackColor = False
		'
		'cmdUndoAEO
		'
		Me.cmdUndoAEO.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndoAEO.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndoAEO.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndoAEO.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndoAEO.Location = New System.Drawing.Point(160, 262)
		Me.cmdUndoAEO.Name = "cmdUndoAEO"
		Me.cmdUndoAEO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndoAEO.Size = New System.Drawing.Size(64, 36)
		Me.cmdUndoAEO.TabIndex = 3050
		Me.cmdUndoAEO.Text = "Undo AEO"
		Me.cmdUndoAEO.UseVisualStyleBackColor = False
		'
		'txtAEOBalance
		'
		Me.txtAEOBalance.AcceptsReturn = True
		Me.txtAEOBalance.BackColor = System.Drawing.SystemColors.Window
		Me.txtAEOBalance.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAEOBalance.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAEOBalance.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAEOBalance.Location = New System.Drawing.Point(644, 184)
		Me.txtAEOBalance.MaxLength = 20
		Me.txtAEOBalance.Name = "txtAEOBalance"
		Me.txtAEOBalance.ReadOnly = True
		Me.txtAEOBalance.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAEOBalance.Size = New System.Drawing.Size(55, 20)
		Me.txtAEOBalance.TabIndex = 3000
		Me.txtAEOBalance.TabStop = False
		Me.txtAEOBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lvwAEO
		'
		Me.lvwAEO.BackColor = System.Drawing.SystemColors.Window
		Me.lvwAEO.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvwAEO.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvwAEO.LargeImageList = Me.ilsIcons
		Me.lvwAEO.Location = New System.Drawing.Point(0, 58)
		Me.lvwAEO.Name = "lvwAEO"
		Me.lvwAEO.Size = New System.Drawing.Size(680, 91)
		Me.lvwAEO.SmallImageList = Me.ilsIcons
		Me.lvwAEO.TabIndex = 1980
		Me.lvwAEO.UseCompatibleStateImageBehavior = False
		'
		'mecDateofIssue
		'
		Me.mecDateofIssue.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecDateofIssue.Location = New System.Drawing.Point(512, 184)
		Me.mecDateofIssue.Mask = mstr_DATE_MASK
		Me.mecDateofIssue.Name = "mecDateofIssue"
		Me.mecDateofIssue.Size = New System.Drawing.Size(72, 20)
		Me.mecDateofIssue.TabIndex = 2060
		'
		'mecAEOStartDate
		'
		Me.mecAEOStartDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecAEOStartDate.Location = New System.Drawing.Point(512, 208)
		Me.mecAEOStartDate.Mask = mstr_DATE_MASK
		Me.mecAEOStartDate.Name = "mecAEOStartDate"
		Me.mecAEOStartDate.Size = New System.Drawing.Size(72, 20)
		Me.mecAEOStartDate.TabIndex = 2070
		'
		'mecFinishDate
		'
		Me.mecFinishDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecFinishDate.Location = New System.Drawing.Point(512, 232)
		Me.mecFinishDate.Mask = mstr_DATE_MASK
		Me.mecFinishDate.Name = "mecFinishDate"
		Me.mecFinishDate.Size = New System.Drawing.Size(72, 20)
		Me.mecFinishDate.TabIndex = 2080
		'
		'Line1
		'
		Me.Line1.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.Line1.Location = New System.Drawing.Point(0, 136)
		Me.Line1.Name = "Line1"
		Me.Line1.Size = New System.Drawing.Size(680, 1)
		Me.Line1.TabIndex = 222
		'
		'_lblFormLabel_110
		'
		Me._lblFormLabel_110.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_110.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_110.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_110.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_110, CType(110, Short))
	End Sub
#End Region 
End Class
