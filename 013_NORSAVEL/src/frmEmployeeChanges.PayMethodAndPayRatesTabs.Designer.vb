Partial Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
		Me.mecP46Received.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecP46Received.Location = New System.Drawing.Point(304, 16)
		Me.mecP46Received.Mask = mstr_DATE_MASK
		Me.mecP46Received.Name = "mecP46Received"
		Me.mecP46Received.Size = New System.Drawing.Size(97, 20)
		Me.mecP46Received.TabIndex = 1040
		Me.mecP46Received.Tag = "LastPIWDate|2"
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(8, 16)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(98, 13)
		Me.Label11.TabIndex = 325
		Me.Label11.Text = "P45 (3)  Received"
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(224, 16)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(76, 17)
		Me.Label12.TabIndex = 324
		Me.Label12.Text = "P46 Received"
		Me.fraTaxBasis.BackColor = System.Drawing.SystemColors.Control
		Me.fraTaxBasis.Controls.Add(_optTaxBasis_0)
		Me.fraTaxBasis.Controls.Add(_optTaxBasis_1)
		Me.fraTaxBasis.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTaxBasis.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTaxBasis.Location = New System.Drawing.Point(243, 8)
		Me.fraTaxBasis.Name = "fraTaxBasis"
		Me.fraTaxBasis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTaxBasis.Size = New System.Drawing.Size(225, 36)
		Me.fraTaxBasis.TabIndex = 790
		Me.fraTaxBasis.TabStop = False
		Me.fraTaxBasis.Text = "Tax Basis"
		Me._optTaxBasis_0.BackColor = System.Drawing.SystemColors.Control
		Me._optTaxBasis_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTaxBasis_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTaxBasis_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTaxBasis.SetIndex(_optTaxBasis_0, CType(0, Short))
		Me._optTaxBasis_0.Location = New System.Drawing.Point(16, 16)
		Me._optTaxBasis_0.Name = "_optTaxBasis_0"
		Me._optTaxBasis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTaxBasis_0.Size = New System.Drawing.Size(88, 17)
		Me._optTaxBasis_0.TabIndex = 800
		Me._optTaxBasis_0.TabStop = True
		Me._optTaxBasis_0.Text = "Cumulative"
		Me._optTaxBasis_0.UseVisualStyleBackColor = False
		Me._optTaxBasis_1.BackColor = System.Drawing.SystemColors.Control
		Me._optTaxBasis_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTaxBasis_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTaxBasis_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTaxBasis.SetIndex(_optTaxBasis_1, CType(1, Short))
		Me._optTaxBasis_1.Location = New System.Drawing.Point(112, 16)
		Me._optTaxBasis_1.Name = "_optTaxBasis_1"
		Me._optTaxBasis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTaxBasis_1.Size = New System.Drawing.Size(81, 17)
		Me._optTaxBasis_1.TabIndex = 810
		Me._optTaxBasis_1.TabStop = True
		Me._optTaxBasis_1.Text = "Wk1/Mth1"
		Me._optTaxBasis_1.UseVisualStyleBackColor = False
		Me.cboNICodeLetter.BackColor = System.Drawing.SystemColors.Window
		Me.cboNICodeLetter.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboNICodeLetter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboNICodeLetter.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboNICodeLetter.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboNICodeLetter.Location = New System.Drawing.Point(480, 21)
		Me.cboNICodeLetter.Name = "cboNICodeLetter"
		Me.cboNICodeLetter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboNICodeLetter.Size = New System.Drawing.Size(381, 22)
		Me.cboNICodeLetter.TabIndex = 1050
		Me.cboNICodeLetter.Tag = "FKLUNICode|2"
		Me.txtNINumber.AcceptsReturn = True
		Me.txtNINumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtNINumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNINumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNINumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNINumber.Location = New System.Drawing.Point(480, 131)
		Me.txtNINumber.MaxLength = 9
		Me.txtNINumber.Name = "txtNINumber"
		Me.txtNINumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNINumber.Size = New System.Drawing.Size(114, 20)
		Me.txtNINumber.TabIndex = 1060
		Me.txtNINumber.Tag = "NINumber|2"
		Me.mecTaxCodeEffectiveDate.AllowPromptAsInput = False
		Me.mecTaxCodeEffectiveDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecTaxCodeEffectiveDate.Location = New System.Drawing.Point(112, 72)
		Me.mecTaxCodeEffectiveDate.Mask = mstr_DATE_MASK
		Me.mecTaxCodeEffectiveDate.Name = "mecTaxCodeEffectiveDate"
		Me.mecTaxCodeEffectiveDate.Size = New System.Drawing.Size(80, 20)
		Me.mecTaxCodeEffectiveDate.TabIndex = 780
		Me._lblFormLabel_82.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_82.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_82.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_82.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_82, CType(82, Short))
		Me._lblFormLabel_82.Location = New System.Drawing.Point(16, 72)
		Me._lblFormLabel_82.Name = "_lblFormLabel_82"
		Me._lblFormLabel_82.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_82.Size = New System.Drawing.Size(105, 19)
		Me._lblFormLabel_82.TabIndex = 354
		Me._lblFormLabel_82.Text = "Effective Date"
		Me._lblFormLabel_81.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_81.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_81.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_81.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_81, CType(81, Short))
		Me._lblFormLabel_81.Location = New System.Drawing.Point(16, 48)
		Me._lblFormLabel_81.Name = "_lblFormLabel_81"
		Me._lblFormLabel_81.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_81.Size = New System.Drawing.Size(81, 19)
		Me._lblFormLabel_81.TabIndex = 353
		Me._lblFormLabel_81.Text = "New Tax Code"
		Me._lblNIMessage_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._lblNIMessage_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblNIMessage_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNIMessage_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNIMessage_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNIMessage.SetIndex(_lblNIMessage_2, CType(2, Short))
		Me._lblNIMessage_2.Location = New System.Drawing.Point(480, 91)
		Me._lblNIMessage_2.Name = "_lblNIMessage_2"
		Me._lblNIMessage_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNIMessage_2.Size = New System.Drawing.Size(260, 19)
		Me._lblNIMessage_2.TabIndex = 93
		Me._lblNIMessage_2.Text = "SCON missing in company record"
		Me._lblNIMessage_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._lblNIMessage_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblNIMessage_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNIMessage_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNIMessage_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNIMessage.SetIndex(_lblNIMessage_1, CType(1, Short))
		Me._lblNIMessage_1.Location = New System.Drawing.Point(480, 69)
		Me._lblNIMessage_1.Name = "_lblNIMessage_1"
		Me._lblNIMessage_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNIMessage_1.Size = New System.Drawing.Size(260, 19)
		Me._lblNIMessage_1.TabIndex = 92
		Me._lblNIMessage_1.Text = "ECON missing in company record"
		Me._lblNIMessage_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._lblNIMessage_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblNIMessage_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNIMessage_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNIMessage_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNIMessage.SetIndex(_lblNIMessage_0, CType(0, Short))
		Me._lblNIMessage_0.Location = New System.Drawing.Point(480, 47)
		Me._lblNIMessage_0.Name = "_lblNIMessage_0"
		Me._lblNIMessage_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNIMessage_0.Size = New System.Drawing.Size(260, 19)
		Me._lblNIMessage_0.TabIndex = 91
		Me._lblNIMessage_0.Text = "A Valid certificate must be held"
		Me._lblFormLabel_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_18, CType(18, Short))
		Me._lblFormLabel_18.Location = New System.Drawing.Point(24, 16)
		Me._lblFormLabel_18.Name = "_lblFormLabel_18"
		Me._lblFormLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_18.Size = New System.Drawing.Size(64, 19)
		Me._lblFormLabel_18.TabIndex = 243
		Me._lblFormLabel_18.Text = "Tax Code"
		Me._lblFormLabel_21.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_21, CType(21, Short))
		Me._lblFormLabel_21.Location = New System.Drawing.Point(480, 8)
		Me._lblFormLabel_21.Name = "_lblFormLabel_21"
		Me._lblFormLabel_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_21.Size = New System.Drawing.Size(105, 17)
		Me._lblFormLabel_21.TabIndex = 242
		Me._lblFormLabel_21.Text = "NI Code Letter"
		Me._lblFormLabel_22.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_22, CType(22, Short))
		Me._lblFormLabel_22.Location = New System.Drawing.Point(480, 113)
		Me._lblFormLabel_22.Name = "_lblFormLabel_22"
		Me._lblFormLabel_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_22.Size = New System.Drawing.Size(105, 17)
		Me._lblFormLabel_22.TabIndex = 241
		Me._lblFormLabel_22.Text = "NI Number"
		Me.lblLastProcessedAtTaxPeriod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblLastProcessedAtTaxPeriod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblLastProcessedAtTaxPeriod.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLastProcessedAtTaxPeriod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLastProcessedAtTaxPeriod.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLastProcessedAtTaxPeriod.Location = New System.Drawing.Point(480, 265)
		Me.lblLastProcessedAtTaxPeriod.Name = "lblLastProcessedAtTaxPeriod"
		Me.lblLastProcessedAtTaxPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLastProcessedAtTaxPeriod.Size = New System.Drawing.Size(208, 19)
		Me.lblLastProcessedAtTaxPeriod.TabIndex = 1080
		Me.lblLastProcessedAtTaxPeriod.Text = "Last Processed At Tax WM"
		Me.lblLastTaxedAtTaxPeriod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblLastTaxedAtTaxPeriod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblLastTaxedAtTaxPeriod.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLastTaxedAtTaxPeriod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLastTaxedAtTaxPeriod.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLastTaxedAtTaxPeriod.Location = New System.Drawing.Point(480, 289)
		Me.lblLastTaxedAtTaxPeriod.Name = "lblLastTaxedAtTaxPeriod"
		Me.lblLastTaxedAtTaxPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLastTaxedAtTaxPeriod.Size = New System.Drawing.Size(208, 19)
		Me.lblLastTaxedAtTaxPeriod.TabIndex = 1090
		Me.lblLastTaxedAtTaxPeriod.Text = "Last Taxed At Tax WM"
		Me._tabEmployee_TabPage3.Controls.Add(Me.fraPayMethod)
		Me._tabEmployee_TabPage3.Location = New System.Drawing.Point(4, 22)
		Me._tabEmployee_TabPage3.Name = "_tabEmployee_TabPage3"
		Me._tabEmployee_TabPage3.Size = New System.Drawing.Size(889, 480)
		Me._tabEmployee_TabPage3.TabIndex = 3
		Me._tabEmployee_TabPage3.Text = "Pay Method"
		Me._tabEmployee_TabPage3.UseVisualStyleBackColor = True
		Me.fraPayMethod.BackColor = System.Drawing.SystemColors.Control
		Me.fraPayMethod.Controls.Add(_optPaymentType_1)
		Me.fraPayMethod.Controls.Add(_optPaymentType_0)
		Me.fraPayMethod.Controls.Add(Me.cmdPayMethodMoveNext)
		Me.fraPayMethod.Controls.Add(Me.cmdAddBank)
		Me.fraPayMethod.Controls.Add(Me.cboBankSortCode)
		Me.fraPayMethod.Controls.Add(Me.cboPayMethod)
		Me.fraPayMethod.Controls.Add(Me.txtAccountNumber)
		Me.fraPayMethod.Controls.Add(Me.txtAccountName)
		Me.fraPayMethod.Controls.Add(Me.txtBSocRoleNumber)
		Me.fraPayMethod.Controls.Add(Me.txtAutopayNumber)
		Me.fraPayMethod.Controls.Add(Me._lblFormLabel_75)
		Me.fraPayMethod.Controls.Add(Me.lblBankBranch)
		Me.fraPayMethod.Controls.Add(Me.lblBankName)
		Me.fraPayMethod.Controls.Add(Me._lblFormLabel_23)
		Me.fraPayMethod.Controls.Add(Me._lblFormLabel_24)
		Me.fraPayMethod.Controls.Add(Me._lblFormLabel_25)
		Me.fraPayMethod.Controls.Add(Me._lblFormLabel_26)
		Me.fraPayMethod.Controls.Add(Me._lblFormLabel_27)
		Me.fraPayMethod.Controls.Add(Me._lblFormLabel_28)
		Me.fraPayMethod.Controls.Add(Me._lblFormLabel_29)
		Me.fraPayMethod.Controls.Add(Me._lblFormLabel_30)
		Me.fraPayMethod.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraPayMethod.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPayMethod.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPayMethod.Location = New System.Drawing.Point(14, 27)
		Me.fraPayMethod.Name = "fraPayMethod"
		Me.fraPayMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPayMethod.Size = New System.Drawing.Size(745, 349)
		Me.fraPayMethod.TabIndex = 1110
		Me.fraPayMethod.Text = "Frame4"
		Me._optPaymentType_1.BackColor = System.Drawing.SystemColors.Control
		Me._optPaymentType_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPaymentType_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPaymentType_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPaymentType.SetIndex(_optPaymentType_1, CType(1, Short))
		Me._optPaymentType_1.Location = New System.Drawing.Point(336, 256)
		Me._optPaymentType_1.Name = "_optPaymentType_1"
		Me._optPaymentType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPaymentType_1.Size = New System.Drawing.Size(74, 17)
		Me._optPaymentType_1.TabIndex = 1220
		Me._optPaymentType_1.TabStop = True
		Me._optPaymentType_1.Text = "Same Day"
		Me._optPaymentType_1.UseVisualStyleBackColor = False
		Me._optPaymentType_0.BackColor = System.Drawing.SystemColors.Control
		Me._optPaymentType_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPaymentType_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPaymentType_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPaymentType.SetIndex(_optPaymentType_0, CType(0, Short))
		Me._optPaymentType_0.Location = New System.Drawing.Point(272, 256)
		Me._optPaymentType_0.Name = "_optPaymentType_0"
		Me._optPaymentType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPaymentType_0.Size = New System.Drawing.Size(74, 17)
		Me._optPaymentType_0.TabIndex = 1210
		Me._optPaymentType_0.TabStop = True
		Me._optPaymentType_0.Text = "Normal"
		Me._optPaymentType_0.UseVisualStyleBackColor = False
		Me.cmdAddBank.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddBank.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddBank.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAddBank.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddBank.Location = New System.Drawing.Point(376, 56)
		Me.cmdAddBank.Name = "cmdAddBank"
		Me.cmdAddBank.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddBank.Size = New System.Drawing.Size(88, 33)
		Me.cmdAddBank.TabIndex = 1140
		Me.cmdAddBank.Text = "Add New Bank"
		Me.cmdAddBank.UseVisualStyleBackColor = False
		Me.cboBankSortCode.BackColor = System.Drawing.SystemColors.Window
		Me.cboBankSortCode.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBankSortCode.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBankSortCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBankSortCode.Location = New System.Drawing.Point(268, 64)
		Me.cboBankSortCode.MaxLength = 6
		Me.cboBankSortCode.Name = "cboBankSortCode"
		Me.cboBankSortCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBankSortCode.Size = New System.Drawing.Size(97, 22)
		Me.cboBankSortCode.TabIndex = 1130
		Me.cboBankSortCode.Text = "cboBankSortCode"
		Me.cboPayMethod.BackColor = System.Drawing.SystemColors.Window
		Me.cboPayMethod.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPayMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPayMethod.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPayMethod.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPayMethod.Location = New System.Drawing.Point(268, 32)
		Me.cboPayMethod.Name = "cboPayMethod"
		Me.cboPayMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPayMethod.Size = New System.Drawing.Size(97, 22)
		Me.cboPayMethod.TabIndex = 1120
		Me.txtAccountNumber.AcceptsReturn = True
		Me.txtAccountNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtAccountNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAccountNumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAccountNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAccountNumber.Location = New System.Drawing.Point(268, 145)
		Me.txtAccountNumber.MaxLength = 15
		Me.txtAccountNumber.Name = "txtAccountNumber"
		Me.txtAccountNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAccountNumber.Size = New System.Drawing.Size(104, 20)
		Me.txtAccountNumber.TabIndex = 1170
		Me.txtAccountName.AcceptsReturn = True
		Me.txtAccountName.BackColor = System.Drawing.SystemColors.Window
		Me.txtAccountName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAccountName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAccountName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAccountName.Location = New System.Drawing.Point(268, 170)
		Me.txtAccountName.MaxLength = 30
		Me.txtAccountName.Name = "txtAccountName"
		Me.txtAccountName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAccountName.Size = New System.Drawing.Size(193, 20)
		Me.txtAccountName.TabIndex = 1180
		Me.txtBSocRoleNumber.AcceptsReturn = True
		Me.txtBSocRoleNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtBSocRoleNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBSocRoleNumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBSocRoleNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBSocRoleNumber.Location = New System.Drawing.Point(268, 207)
		Me.txtBSocRoleNumber.MaxLength = 25
		Me.txtBSocRoleNumber.Name = "txtBSocRoleNumber"
		Me.txtBSocRoleNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBSocRoleNumber.Size = New System.Drawing.Size(193, 20)
		Me.txtBSocRoleNumber.TabIndex = 1190
		Me.txtAutopayNumber.AcceptsReturn = True
		Me.txtAutopayNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtAutopayNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAutopayNumber.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAutopayNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAutopayNumber.Location = New System.Drawing.Point(268, 232)
		Me.txtAutopayNumber.MaxLength = 25
		Me.txtAutopayNumber.Name = "txtAutopayNumber"
		Me.txtAutopayNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAutopayNumber.Size = New System.Drawing.Size(193, 20)
		Me.txtAutopayNumber.TabIndex = 1200
		Me._lblFormLabel_75.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_75.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_75.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_75.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_75, CType(75, Short))
		Me._lblFormLabel_75.Location = New System.Drawing.Point(112, 256)
		Me._lblFormLabel_75.Name = "_lblFormLabel_75"
		Me._lblFormLabel_75.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_75.Size = New System.Drawing.Size(146, 17)
		Me._lblFormLabel_75.TabIndex = 332
		Me._lblFormLabel_75.Text = "Payment Type"
		Me._lblFormLabel_75.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblBankBranch.BackColor = System.Drawing.SystemColors.Window
		Me.lblBankBranch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblBankBranch.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBankBranch.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBankBranch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBankBranch.Location = New System.Drawing.Point(268, 120)
		Me.lblBankBranch.Name = "lblBankBranch"
		Me.lblBankBranch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBankBranch.Size = New System.Drawing.Size(196, 19)
		Me.lblBankBranch.TabIndex = 1160
		Me.lblBankName.BackColor = System.Drawing.SystemColors.Window
		Me.lblBankName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblBankName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBankName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBankName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBankName.Location = New System.Drawing.Point(268, 96)
		Me.lblBankName.Name = "lblBankName"
		Me.lblBankName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBankName.Size = New System.Drawing.Size(196, 19)
		Me.lblBankName.TabIndex = 1150
		Me._lblFormLabel_23.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_23, CType(23, Short))
		Me._lblFormLabel_23.Location = New System.Drawing.Point(116, 37)
		Me._lblFormLabel_23.Name = "_lblFormLabel_23"
		Me._lblFormLabel_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_23.Size = New System.Drawing.Size(146, 17)
		Me._lblFormLabel_23.TabIndex = 252
		Me._lblFormLabel_23.Text = "Pay Method"
		Me._lblFormLabel_23.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_24.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_24, CType(24, Short))
		Me._lblFormLabel_24.Location = New System.Drawing.Point(116, 67)
		Me._lblFormLabel_24.Name = "_lblFormLabel_24"
		Me._lblFormLabel_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_24.Size = New System.Drawing.Size(146, 17)
		Me._lblFormLabel_24.TabIndex = 251
		Me._lblFormLabel_24.Text = "Bank Sort Code"
		Me._lblFormLabel_24.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_25.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_25.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_25, CType(25, Short))
		Me._lblFormLabel_25.Location = New System.Drawing.Point(116, 99)
		Me._lblFormLabel_25.Name = "_lblFormLabel_25"
		Me._lblFormLabel_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_25.Size = New System.Drawing.Size(146, 17)
		Me._lblFormLabel_25.TabIndex = 250
		Me._lblFormLabel_25.Text = "Bank Name"
		Me._lblFormLabel_25.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_26.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_26, CType(26, Short))
		Me._lblFormLabel_26.Location = New System.Drawing.Point(116, 123)
		Me._lblFormLabel_26.Name = "_lblFormLabel_26"
		Me._lblFormLabel_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_26.Size = New System.Drawing.Size(146, 17)
		Me._lblFormLabel_26.TabIndex = 249
		Me._lblFormLabel_26.Text = "Bank Branch"
		Me._lblFormLabel_26.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_27.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_27.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_27.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_27, CType(27, Short))
		Me._lblFormLabel_27.Location = New System.Drawing.Point(116, 148)
		Me._lblFormLabel_27.Name = "_lblFormLabel_27"
		Me._lblFormLabel_27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_27.Size = New System.Drawing.Size(146, 17)
		Me._lblFormLabel_27.TabIndex = 248
		Me._lblFormLabel_27.Text = "Account Number"
		Me._lblFormLabel_27.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_28.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_28.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_28.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_28, CType(28, Short))
		Me._lblFormLabel_28.Location = New System.Drawing.Point(116, 173)
		Me._lblFormLabel_28.Name = "_lblFormLabel_28"
		Me._lblFormLabel_28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_28.Size = New System.Drawing.Size(146, 17)
		Me._lblFormLabel_28.TabIndex = 247
		Me._lblFormLabel_28.Text = "Account Name"
		Me._lblFormLabel_28.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_29.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_29.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_29.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_29, CType(29, Short))
		Me._lblFormLabel_29.Location = New System.Drawing.Point(116, 210)
		Me._lblFormLabel_29.Name = "_lblFormLabel_29"
		Me._lblFormLabel_29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_29.Size = New System.Drawing.Size(146, 17)
		Me._lblFormLabel_29.TabIndex = 246
		Me._lblFormLabel_29.Text = "B/Soc. Roll Number"
		Me._lblFormLabel_29.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_30.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_30.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_30.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(_lblFormLabel_30, CType(30, Short))
		Me._lblFormLabel_30.Location = New System.Drawing.Point(19, 235)
		Me._lblFormLabel_30.Name = "_lblFormLabel_30"
		Me._lblFormLabel_30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_30.Size = New System.Drawing.Size(244, 25)
		Me._lblFormLabel_30.TabIndex = 245
		Me._lblFormLabel_30.Text = "Autopay/Pay Flow/Faxpay/Telepay Number"
		Me._lblFormLabel_30.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._tabEmployee_TabPage4.Controls.Add(Me.fraPayRates)
		Me._tabEmployee_TabPage4.Location = New System.Drawing.Point(4, 22)
		Me._tabEmployee_TabPage4.Name = "_tabEmployee_TabPage4"
		Me._tabEmployee_TabPage4.Size = New System.Drawing.Size(889, 480)
		Me._tabEmployee_TabPage4.TabIndex = 4
		Me._tabEmployee_TabPage4.Text = "Pay Rates"
		Me._tabEmployee_TabPage4.UseVisualStyleBackColor = True
		Me.fraPayRates.BackColor = System.Drawing.SystemColors.Control
		Me.fraPayRates.Controls.Add(Me.chkImpracticalToReportWork)
		Me.fraPayRates.Controls.Add(Me.GroupBox2)
		Me.fraPayRates.Controls.Add(Me.chkIrregularPayments)
		Me.fraPayRates.Controls.Add(Me.cmdSaveRate)
		Me.fraPayRates.Controls.Add(Me.cmdUndoRate)
		Me.fraPayRates.Controls.Add(Me.cmdDeleteRate)
		Me.fraPayRates.Controls.Add(Me.cmdAddRate)
		Me.fraPayRates.Controls.Add(Me.cmdProRata)
		Me.fraPayRates.Controls.Add(Me.fraPayRate)
		Me.fraPayRates.Controls.Add(Me.Frame9)
		Me.fraPayRates.Controls.Add(Me.fraSSP)
		Me.fraPayRates.Controls.Add(Me.txtStartPayWM)
		Me.fraPayRates.Controls.Add(Me.cmdPayRateMoveNext)
		Me.fraPayRates.Controls.Add(Me.lblStartPayWeekMonth)
		Me.fraPayRates.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraPayRates.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPayRates.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPayRates.Location = New System.Drawing.Point(14, 3)
		Me.fraPayRates.Name = "fraPayRates"
		Me.fraPayRates.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPayRates.Size = New System.Drawing.Size(771, 373)
		Me.fraPayRates.TabIndex = 1240
		Me.fraPayRates.Text = "Frame5"
		Me.chkImpracticalToReportWork.BackColor = System.Drawing.SystemColors.Control
		Me.chkImpracticalToReportWork.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkImpracticalToReportWork.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkImpracticalToReportWork.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkImpracticalToReportWork.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkImpracticalToReportWork.Location = New System.Drawing.Point(12, 289)
		Me.chkImpracticalToReportWork.Name = "chkImpracticalToReportWork"
		Me.chkImpracticalToReportWork.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkImpracticalToReportWork.Size = New System.Drawing.Size(232, 17)
		Me.chkImpracticalToReportWork.TabIndex = 1552
		Me.chkImpracticalToReportWork.Text = "Impractical to report work done on the day"
		Me.chkImpracticalToReportWork.UseVisualStyleBackColor = False
		Me.GroupBox2.Controls.Add(Me.opt24to29)
		Me.GroupBox2.Controls.Add(Me.optOther)
		Me.GroupBox2.Controls.Add(Me.opt30More)
		Me.GroupBox2.Controls.Add(Me.opt16to23)
		Me.GroupBox2.Controls.Add(Me.opt16)
		Me.GroupBox2.ForeColor = System.Drawing.Color.Black
		Me.GroupBox2.Location = New System.Drawing.Point(584, 221)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(166, 111)
		Me.GroupBox2.TabIndex = 1551
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Normal Hours Worked"
		Me.opt24to29.AutoSize = True
		Me.opt24to29.Location = New System.Drawing.Point(9, 55)
		Me.opt24to29.Name = "opt24to29"
		Me.opt24to29.Size = New System.Drawing.Size(123, 18)
		Me.opt24to29.TabIndex = 4
		Me.opt24to29.TabStop = True
		Me.opt24to29.Text = "C: 24 to 29.99 hours"
		Me.opt24to29.UseVisualStyleBackColor = True
		Me.optOther.AutoSize = True
		Me.optOther.Location = New System.Drawing.Point(9, 91)
		Me.optOther.Name = "optOther"
		Me.optOther.Size = New System.Drawing.Size(64, 18)
		Me.optOther.TabIndex = 3
		Me.optOther.TabStop = True
		Me.optOther.Text = "E: Other"
		Me.optOther.UseVisualStyleBackColor = True
		Me.opt30More.AutoSize = True
		Me.opt30More.Location = New System.Drawing.Point(9, 73)
		Me.opt30More.Name = "opt30More"
		Me.opt30More.Size = New System.Drawing.Size(121, 18)
		Me.opt30More.TabIndex = 2
		Me.opt30More.TabStop = True
		Me.opt30More.Text = "D: 30 hours or more"
		Me.opt30More.UseVisualStyleBackColor = True
		Me.opt16to23.AutoSize = True
		Me.opt16to23.Location = New System.Drawing.Point(9, 37)
		Me.opt16to23.Name = "opt16to23"
		Me.opt16to23.Size = New System.Drawing.Size(123, 18)
		Me.opt16to23.TabIndex = 1
		Me.opt16to23.TabStop = True
		Me.opt16to23.Text = "B: 16 to 23.99 hours"
		Me.opt16to23.UseVisualStyleBackColor = True
		Me.opt16.AutoSize = True
		Me.opt16.Location = New System.Drawing.Point(9, 19)
		Me.opt16.Name = "opt16"
		Me.opt16.Size = New System.Drawing.Size(125, 18)
		Me.opt16.TabIndex = 0
		Me.opt16.TabStop = True
		Me.opt16.Text = "A: Up to 15.99 hours"
		Me.opt16.UseVisualStyleBackColor = True
		Me.chkIrregularPayments.BackColor = System.Drawing.SystemColors.Control
		Me.chkIrregularPayments.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkIrregularPayments.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkIrregularPayments.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIrregularPayments.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIrregularPayments.Location = New System.Drawing.Point(108, 312)
		Me.chkIrregularPayments.Name = "chkIrregularPayments"
		Me.chkIrregularPayments.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkIrregularPayments.Size = New System.Drawing.Size(136, 17)
		Me.chkIrregularPayments.TabIndex = 1495
		Me.chkIrregularPayments.Text = "Irregular payment"
		Me.chkIrregularPayments.UseVisualStyleBackColor = False
		Me.cmdSaveRate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSaveRate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSaveRate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSaveRate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSaveRate.Location = New System.Drawing.Point(508, 312)
		Me.cmdSaveRate.Name = "cmdSaveRate"
		Me.cmdSaveRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSaveRate.Size = New System.Drawing.Size(70, 40)
		Me.cmdSaveRate.TabIndex = 1540
		Me.cmdSaveRate.Text = "&Save Rate"
		Me.cmdSaveRate.UseVisualStyleBackColor = False
		Me.cmdUndoRate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndoRate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndoRate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUndoRate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndoRate.Location = New System.Drawing.Point(436, 312)
		Me.cmdUndoRate.Name = "cmdUndoRate"
		Me.cmdUndoRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndoRate.Size = New System.Drawing.Size(70, 40)
		Me.cmdUndoRate.TabIndex = 1530
		Me.cmdUndoRate.Text = "&Undo Rate"
		Me.cmdUndoRate.UseVisualStyleBackColor = False
		Me.cmdDeleteRate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDeleteRate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDeleteRate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDeleteRate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDeleteRate.Location = New System.Drawing.Point(364, 312)
		Me.cmdDeleteRate.Name = "cmdDeleteRate"
		Me.cmdDeleteRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDeleteRate.Size = New System.Drawing.Size(70, 40)
		Me.cmdDeleteRate.TabIndex = 1520
		Me.cmdDeleteRate.Text = "&Delete Rate"
		Me.cmdDeleteRate.UseVisualStyleBackColor = False
		Me.cmdAddRate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddRate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddRate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAddRate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddRate.Location = New System.Drawing.Point(292, 312)
		Me.cmdAddRate.Name = "cmdAddRate"
		Me.cmdAddRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddRate.Size = New System.Drawing.Size(70, 40)
		Me.cmdAddRate.TabIndex = 1510
		Me.cmdAddRate.Text = "&Add Rate"
		Me.cmdAddRate.UseVisualStyleBackColor = False
		Me.cmdProRata.BackColor = System.Drawing.SystemColors.Control
		Me.cmdProRata.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdProRata.Font = New System.Drawing.Font("Arial", 8!)
		Me.cmdProRata.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdProRata.Location = New System.Drawing.Point(12, 312)
		Me.cmdProRata.Name = "cmdProRata"
		Me.cmdProRata.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdProRata.Size = New System.Drawing.Size(69, 40)
		Me.cmdProRata.TabIndex = 1490
		Me.cmdProRata.Text = "&Pro-Rata on Start "
		Me.cmdProRata.UseVisualStyleBackColor = False
		Me.fraPayRate.BackColor = System.Drawing.SystemColors.Control
		Me.fraPayRate.Controls.Add(Me.cboEffectiveDate)
		Me.fraPayRate.Controls.Add(Me.txtPayRate)
		Me.fraPayRate.Controls.Add(Me.txtRatePerHour)
		Me.fraPayRate.Controls.Add(Me.txtStandardHours)
		Me.fraPayRate.Controls.Add(Me.chkSalaried)
		Me.fraPayRate.Controls.Add(Me.cboCalculationType)
		Me.fraPayRate.Controls.Add(Me.cboPayFrequency)
		Me.fraPayRate.Controls.Add(Me.lvwPayHistory)
		Me.fraPayRate.Controls.Add(Me.mecEffectiveDate)
		Me.fraPayRate.Controls.Add(Me._lblFormLabel_20)
		Me.fraPayRate.Controls.Add(Me.lblStandardHours)
		Me.fraPayRate.Controls.Add(Me.lblPayRatePeriod)
		Me.fraPayRate.Controls.Add(Me._lblFormLabel_88)
		Me.fraPayRate.Controls.Add(Me._lblFormLabel_87)
		Me.fraPayRate.Controls.Add(Me._lblFormLabel_86)
		Me.fraPayRate.Controls.Add(Me._lblFormLabel_84)
		Me.fraPayRate.Controls.Add(Me._lblFormLabel_54)
		Me.fraPayRate.Controls.Add(Me._lblFormLabel_53)
		Me.fraPayRate.Controls.Add(Me._lblFormLabel_31)
		Me.fraPayRate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPayRate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPayRate.Location = New System.Drawing.Point(0, 72)
		Me.fraPayRate.Name = "fraPayRate"
		Me.fraPayRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPayRate.Size = New System.Drawing.Size(578, 214)
		Me.fraPayRate.TabIndex = 1370
		Me.fraPayRate.TabStop = False
		Me.fraPayRate.Text = "Pay Rates"
		Me.cboEffectiveDate.BackColor = System.Drawing.SystemColors.Window
		Me.cboEffectiveDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboEffectiveDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboEffectiveDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboEffectiveDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboEffectiveDate.Location = New System.Drawing.Point(104, 186)
		Me.cboEffectiveDate.Name = "cboEffectiveDate"
		Me.cboEffectiveDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboEffectiveDate.Size = New System.Drawing.Size(90, 22)
		Me.cboEffectiveDate.TabIndex = 1400
		Me.txtPayRate.AcceptsReturn = True
		Me.txtPayRate.BackColor = System.Drawing.SystemColors.Window
		Me.txtPayRate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPayRate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPayRate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPayRate.Location = New System.Drawing.Point(472, 186)
		Me.txtPayRate.MaxLength = 11
		Me.txtPayRate.Name = "txtPayRate"
		Me.txtPayRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPayRate.Size = New System.Drawing.Size(73, 20)
		Me.txtPayRate.TabIndex = 1450
		Me.txtPayRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtRatePerHour.AcceptsReturn = True
		Me.txtRatePerHour.BackColor = System.Drawing.SystemColors.Window
		Me.txtRatePerHour.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRatePerHour.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRatePerHour.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRatePerHour.Location = New System.Drawing.Point(397, 186)
		Me.txtRatePerHour.MaxLength = 11
		Me.txtRatePerHour.Name = "txtRatePerHour"
		Me.txtRatePerHour.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRatePerHour.Size = New System.Drawing.Size(72, 20)
		Me.txtRatePerHour.TabIndex = 1440
		Me.txtRatePerHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtStandardHours.AcceptsReturn = True
		Me.txtStandardHours.BackColor = System.Drawing.SystemColors.Window
		Me.txtStandardHours.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStandardHours.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStandardHours.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStandardHours.Location = New System.Drawing.Point(320, 186)
		Me.txtStandardHours.MaxLength = 7
		Me.txtStandardHours.Name = "txtStandardHours"
		Me.txtStandardHours.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStandardHours.Size = New System.Drawing.Size(74, 20)
		Me.txtStandardHours.TabIndex = 1430
		Me.txtStandardHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.chkSalaried.BackColor = System.Drawing.SystemColors.Control
		Me.chkSalaried.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSalaried.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSalaried.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSalaried.Location = New System.Drawing.Point(296, 186)
		Me.chkSalaried.Name = "chkSalaried"
		Me.chkSalaried.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSalaried.Size = New System.Drawing.Size(16, 17)
		Me.chkSalaried.TabIndex = 1420
		Me.chkSalaried.UseVisualStyleBackColor = False
		Me.cboCalculationType.BackColor = System.Drawing.SystemColors.Window
		Me.cboCalculationType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboCalculationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCalculationType.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
	End Sub
#End Region 
End Class
