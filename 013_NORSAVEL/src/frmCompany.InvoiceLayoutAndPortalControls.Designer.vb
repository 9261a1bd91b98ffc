Partial Class frmCompany
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	
		<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart12()
			'
			'_txtInvoiceLayout_11
			'
			Me._txtInvoiceLayout_11.Size = New System.Drawing.Size(33, 20)
			Me._txtInvoiceLayout_11.TabIndex = 2190
			'
			'_txtInvoiceLayout_12
			'
			Me._txtInvoiceLayout_12.AcceptsReturn = True
			Me._txtInvoiceLayout_12.BackColor = System.Drawing.SystemColors.Window
			Me._txtInvoiceLayout_12.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._txtInvoiceLayout_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._txtInvoiceLayout_12.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtInvoiceLayout.SetIndex(Me._txtInvoiceLayout_12, CType(12, Short))
			Me._txtInvoiceLayout_12.Location = New System.Drawing.Point(232, 20)
			Me._txtInvoiceLayout_12.MaxLength = 0
			Me._txtInvoiceLayout_12.Name = "_txtInvoiceLayout_12"
			Me._txtInvoiceLayout_12.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._txtInvoiceLayout_12.Size = New System.Drawing.Size(33, 20)
			Me._txtInvoiceLayout_12.TabIndex = 2200
			'
			'_txtInvoiceLayout_13
			'
			Me._txtInvoiceLayout_13.AcceptsReturn = True
			Me._txtInvoiceLayout_13.BackColor = System.Drawing.SystemColors.Window
			Me._txtInvoiceLayout_13.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._txtInvoiceLayout_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._txtInvoiceLayout_13.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtInvoiceLayout.SetIndex(Me._txtInvoiceLayout_13, CType(13, Short))
			Me._txtInvoiceLayout_13.Location = New System.Drawing.Point(232, 40)
			Me._txtInvoiceLayout_13.MaxLength = 0
			Me._txtInvoiceLayout_13.Name = "_txtInvoiceLayout_13"
			Me._txtInvoiceLayout_13.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._txtInvoiceLayout_13.Size = New System.Drawing.Size(33, 20)
			Me._txtInvoiceLayout_13.TabIndex = 2210
			'
			'_txtInvoiceLayout_14
			'
			Me._txtInvoiceLayout_14.AcceptsReturn = True
			Me._txtInvoiceLayout_14.BackColor = System.Drawing.SystemColors.Window
			Me._txtInvoiceLayout_14.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._txtInvoiceLayout_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._txtInvoiceLayout_14.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtInvoiceLayout.SetIndex(Me._txtInvoiceLayout_14, CType(14, Short))
			Me._txtInvoiceLayout_14.Location = New System.Drawing.Point(232, 60)
			Me._txtInvoiceLayout_14.MaxLength = 0
			Me._txtInvoiceLayout_14.Name = "_txtInvoiceLayout_14"
			Me._txtInvoiceLayout_14.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._txtInvoiceLayout_14.Size = New System.Drawing.Size(33, 20)
			Me._txtInvoiceLayout_14.TabIndex = 2220
			'
			'_txtInvoiceLayout_15
			'
			Me._txtInvoiceLayout_15.AcceptsReturn = True
			Me._txtInvoiceLayout_15.BackColor = System.Drawing.SystemColors.Window
			Me._txtInvoiceLayout_15.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._txtInvoiceLayout_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._txtInvoiceLayout_15.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtInvoiceLayout.SetIndex(Me._txtInvoiceLayout_15, CType(15, Short))
			Me._txtInvoiceLayout_15.Location = New System.Drawing.Point(232, 80)
			Me._txtInvoiceLayout_15.MaxLength = 0
			Me._txtInvoiceLayout_15.Name = "_txtInvoiceLayout_15"
			Me._txtInvoiceLayout_15.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._txtInvoiceLayout_15.Size = New System.Drawing.Size(33, 20)
			Me._txtInvoiceLayout_15.TabIndex = 2230
			'
			'_txtInvoiceLayout_16
			'
			Me._txtInvoiceLayout_16.AcceptsReturn = True
			Me._txtInvoiceLayout_16.BackColor = System.Drawing.SystemColors.Window
			Me._txtInvoiceLayout_16.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._txtInvoiceLayout_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._txtInvoiceLayout_16.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtInvoiceLayout.SetIndex(Me._txtInvoiceLayout_16, CType(16, Short))
			Me._txtInvoiceLayout_16.Location = New System.Drawing.Point(368, 24)
			Me._txtInvoiceLayout_16.MaxLength = 0
			Me._txtInvoiceLayout_16.Name = "_txtInvoiceLayout_16"
			Me._txtInvoiceLayout_16.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._txtInvoiceLayout_16.Size = New System.Drawing.Size(33, 20)
			Me._txtInvoiceLayout_16.TabIndex = 2240
			'
			'_txtInvoiceLayout_17
			'
			Me._txtInvoiceLayout_17.AcceptsReturn = True
			Me._txtInvoiceLayout_17.BackColor = System.Drawing.SystemColors.Window
			Me._txtInvoiceLayout_17.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._txtInvoiceLayout_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._txtInvoiceLayout_17.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtInvoiceLayout.SetIndex(Me._txtInvoiceLayout_17, CType(17, Short))
			Me._txtInvoiceLayout_17.Location = New System.Drawing.Point(368, 44)
			Me._txtInvoiceLayout_17.MaxLength = 0
			Me._txtInvoiceLayout_17.Name = "_txtInvoiceLayout_17"
			Me._txtInvoiceLayout_17.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._txtInvoiceLayout_17.Size = New System.Drawing.Size(33, 20)
			Me._txtInvoiceLayout_17.TabIndex = 2250
			'
			'_txtInvoiceLayout_18
			'
			Me._txtInvoiceLayout_18.AcceptsReturn = True
			Me._txtInvoiceLayout_18.BackColor = System.Drawing.SystemColors.Window
			Me._txtInvoiceLayout_18.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._txtInvoiceLayout_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._txtInvoiceLayout_18.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtInvoiceLayout.SetIndex(Me._txtInvoiceLayout_18, CType(18, Short))
			Me._txtInvoiceLayout_18.Location = New System.Drawing.Point(368, 64)
			Me._txtInvoiceLayout_18.MaxLength = 0
			Me._txtInvoiceLayout_18.Name = "_txtInvoiceLayout_18"
			Me._txtInvoiceLayout_18.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._txtInvoiceLayout_18.Size = New System.Drawing.Size(33, 20)
			Me._txtInvoiceLayout_18.TabIndex = 2260
			'
			'_lblInvoiceLayout_19
			'
			Me._lblInvoiceLayout_19.BackColor = System.Drawing.SystemColors.Control
			Me._lblInvoiceLayout_19.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblInvoiceLayout_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblInvoiceLayout_19.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_19, CType(19, Short))
			Me._lblInvoiceLayout_19.Location = New System.Drawing.Point(284, 88)
			Me._lblInvoiceLayout_19.Name = "_lblInvoiceLayout_19"
			Me._lblInvoiceLayout_19.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblInvoiceLayout_19.Size = New System.Drawing.Size(85, 17)
			Me._lblInvoiceLayout_19.TabIndex = 348
			Me._lblInvoiceLayout_19.Text = "Invoice Heading"
			'
			'_lblInvoiceLayout_7
			'
			Me._lblInvoiceLayout_7.BackColor = System.Drawing.SystemColors.Control
			Me._lblInvoiceLayout_7.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblInvoiceLayout_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblInvoiceLayout_7.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_7, CType(7, Short))
			Me._lblInvoiceLayout_7.Location = New System.Drawing.Point(8, 28)
			Me._lblInvoiceLayout_7.Name = "_lblInvoiceLayout_7"
			Me._lblInvoiceLayout_7.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblInvoiceLayout_7.Size = New System.Drawing.Size(73, 21)
			Me._lblInvoiceLayout_7.TabIndex = 335
			Me._lblInvoiceLayout_7.Text = "Co. Reg. No."
			'
			'_lblInvoiceLayout_8
			'
			Me._lblInvoiceLayout_8.BackColor = System.Drawing.SystemColors.Control
			Me._lblInvoiceLayout_8.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblInvoiceLayout_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblInvoiceLayout_8.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_8, CType(8, Short))
			Me._lblInvoiceLayout_8.Location = New System.Drawing.Point(8, 48)
			Me._lblInvoiceLayout_8.Name = "_lblInvoiceLayout_8"
			Me._lblInvoiceLayout_8.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblInvoiceLayout_8.Size = New System.Drawing.Size(73, 21)
			Me._lblInvoiceLayout_8.TabIndex = 334
			Me._lblInvoiceLayout_8.Text = "VAT No."
			'
			'_lblInvoiceLayout_9
			'
			Me._lblInvoiceLayout_9.BackColor = System.Drawing.SystemColors.Control
			Me._lblInvoiceLayout_9.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblInvoiceLayout_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblInvoiceLayout_9.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_9, CType(9, Short))
			Me._lblInvoiceLayout_9.Location = New System.Drawing.Point(8, 68)
			Me._lblInvoiceLayout_9.Name = "_lblInvoiceLayout_9"
			Me._lblInvoiceLayout_9.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblInvoiceLayout_9.Size = New System.Drawing.Size(73, 21)
			Me._lblInvoiceLayout_9.TabIndex = 333
			Me._lblInvoiceLayout_9.Text = "Invoice No."
			'
			'_lblInvoiceLayout_10
			'
			Me._lblInvoiceLayout_10.BackColor = System.Drawing.SystemColors.Control
			Me._lblInvoiceLayout_10.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblInvoiceLayout_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblInvoiceLayout_10.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_10, CType(10, Short))
			Me._lblInvoiceLayout_10.Location = New System.Drawing.Point(8, 88)
			Me._lblInvoiceLayout_10.Name = "_lblInvoiceLayout_10"
			Me._lblInvoiceLayout_10.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblInvoiceLayout_10.Size = New System.Drawing.Size(73, 17)
			Me._lblInvoiceLayout_10.TabIndex = 332
			Me._lblInvoiceLayout_10.Text = "Invoice Date"
			'
			'_lblInvoiceLayout_11
			'
			Me._lblInvoiceLayout_11.BackColor = System.Drawing.SystemColors.Control
			Me._lblInvoiceLayout_11.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblInvoiceLayout_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblInvoiceLayout_11.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_11, CType(11, Short))
			Me._lblInvoiceLayout_11.Location = New System.Drawing.Point(152, 24)
			Me._lblInvoiceLayout_11.Name = "_lblInvoiceLayout_11"
			Me._lblInvoiceLayout_11.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblInvoiceLayout_11.Size = New System.Drawing.Size(73, 21)
			Me._lblInvoiceLayout_11.TabIndex = 331
			Me._lblInvoiceLayout_11.Text = "PO Number"
			'
			'_lblInvoiceLayout_12
			'
			Me._lblInvoiceLayout_12.BackColor = System.Drawing.SystemColors.Control
			Me._lblInvoiceLayout_12.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblInvoiceLayout_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblInvoiceLayout_12.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_12, CType(12, Short))
			Me._lblInvoiceLayout_12.Location = New System.Drawing.Point(152, 44)
			Me._lblInvoiceLayout_12.Name = "_lblInvoiceLayout_12"
			Me._lblInvoiceLayout_12.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblInvoiceLayout_12.Size = New System.Drawing.Size(73, 21)
			Me._lblInvoiceLayout_12.TabIndex = 330
			Me._lblInvoiceLayout_12.Text = "Account No."
			'
			'_lblInvoiceLayout_13
			'
			Me._lblInvoiceLayout_13.BackColor = System.Drawing.SystemColors.Control
			Me._lblInvoiceLayout_13.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblInvoiceLayout_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblInvoiceLayout_13.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_13, CType(13, Short))
			Me._lblInvoiceLayout_13.Location = New System.Drawing.Point(152, 64)
			Me._lblInvoiceLayout_13.Name = "_lblInvoiceLayout_13"
			Me._lblInvoiceLayout_13.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblInvoiceLayout_13.Size = New System.Drawing.Size(82, 21)
			Me._lblInvoiceLayout_13.TabIndex = 329
			Me._lblInvoiceLayout_13.Text = "Payment Terms"
			'
			'_lblInvoiceLayout_14
			'
			Me._lblInvoiceLayout_14.BackColor = System.Drawing.SystemColors.Control
			Me._lblInvoiceLayout_14.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblInvoiceLayout_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblInvoiceLayout_14.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_14, CType(14, Short))
			Me._lblInvoiceLayout_14.Location = New System.Drawing.Point(134, 84)
			Me._lblInvoiceLayout_14.Name = "_lblInvoiceLayout_14"
			Me._lblInvoiceLayout_14.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblInvoiceLayout_14.Size = New System.Drawing.Size(99, 17)
			Me._lblInvoiceLayout_14.TabIndex = 328
			Me._lblInvoiceLayout_14.Text = "Customer Address"
			'
			'_lblInvoiceLayout_15
			'
			Me._lblInvoiceLayout_15.BackColor = System.Drawing.SystemColors.Control
			Me._lblInvoiceLayout_15.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblInvoiceLayout_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblInvoiceLayout_15.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_15, CType(15, Short))
			Me._lblInvoiceLayout_15.Location = New System.Drawing.Point(300, 28)
			Me._lblInvoiceLayout_15.Name = "_lblInvoiceLayout_15"
			Me._lblInvoiceLayout_15.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblInvoiceLayout_15.Size = New System.Drawing.Size(73, 21)
			Me._lblInvoiceLayout_15.TabIndex = 327
			Me._lblInvoiceLayout_15.Text = "Total Net"
			'
			'_lblInvoiceLayout_16
			'
			Me._lblInvoiceLayout_16.BackColor = System.Drawing.SystemColors.Control
			Me._lblInvoiceLayout_16.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblInvoiceLayout_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblInvoiceLayout_16.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_16, CType(16, Short))
			Me._lblInvoiceLayout_16.Location = New System.Drawing.Point(300, 48)
			Me._lblInvoiceLayout_16.Name = "_lblInvoiceLayout_16"
			Me._lblInvoiceLayout_16.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblInvoiceLayout_16.Size = New System.Drawing.Size(73, 21)
			Me._lblInvoiceLayout_16.TabIndex = 326
			Me._lblInvoiceLayout_16.Text = "Total VAT"
			'
			'_lblInvoiceLayout_17
			'
			Me._lblInvoiceLayout_17.BackColor = System.Drawing.SystemColors.Control
			Me._lblInvoiceLayout_17.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblInvoiceLayout_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblInvoiceLayout_17.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblInvoiceLayout.SetIndex(Me._lblInvoiceLayout_17, CType(17, Short))
			Me._lblInvoiceLayout_17.Location = New System.Drawing.Point(300, 68)
			Me._lblInvoiceLayout_17.Name = "_lblInvoiceLayout_17"
			Me._lblInvoiceLayout_17.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblInvoiceLayout_17.Size = New System.Drawing.Size(73, 21)
			Me._lblInvoiceLayout_17.TabIndex = 325
			Me._lblInvoiceLayout_17.Text = "Invoice Total"
			'
			'txtInvoiceTemplate
			'
			Me.txtInvoiceTemplate.AcceptsReturn = True
			Me.txtInvoiceTemplate.BackColor = System.Drawing.SystemColors.Window
			Me.txtInvoiceTemplate.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtInvoiceTemplate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtInvoiceTemplate.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtInvoiceTemplate.Location = New System.Drawing.Point(136, 32)
			Me.txtInvoiceTemplate.MaxLength = 0
			Me.txtInvoiceTemplate.Name = "txtInvoiceTemplate"
			Me.txtInvoiceTemplate.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtInvoiceTemplate.Size = New System.Drawing.Size(113, 20)
			Me.txtInvoiceTemplate.TabIndex = 2080
			'
			'txtPaymentTerms
			'
			Me.txtPaymentTerms.AcceptsReturn = True
			Me.txtPaymentTerms.BackColor = System.Drawing.SystemColors.Window
			Me.txtPaymentTerms.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtPaymentTerms.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtPaymentTerms.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtPaymentTerms.Location = New System.Drawing.Point(8, 260)
			Me.txtPaymentTerms.MaxLength = 0
			Me.txtPaymentTerms.Name = "txtPaymentTerms"
			Me.txtPaymentTerms.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtPaymentTerms.Size = New System.Drawing.Size(121, 20)
			Me.txtPaymentTerms.TabIndex = 2070
			'
			'txtNextInvoiceNumber
			'
			Me.txtNextInvoiceNumber.AcceptsReturn = True
			Me.txtNextInvoiceNumber.BackColor = System.Drawing.SystemColors.Window
			Me.txtNextInvoiceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtNextInvoiceNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtNextInvoiceNumber.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtNextInvoiceNumber.Location = New System.Drawing.Point(8, 216)
			Me.txtNextInvoiceNumber.MaxLength = 0
			Me.txtNextInvoiceNumber.Name = "txtNextInvoiceNumber"
			Me.txtNextInvoiceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtNextInvoiceNumber.Size = New System.Drawing.Size(89, 20)
			Me.txtNextInvoiceNumber.TabIndex = 2060
			'
			'chkNonDisclosure
			'
			Me.chkNonDisclosure.BackColor = System.Drawing.SystemColors.Control
			Me.chkNonDisclosure.Cursor = System.Windows.Forms.Cursors.Default
			Me.chkNonDisclosure.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.chkNonDisclosure.ForeColor = System.Drawing.SystemColors.ControlText
			Me.chkNonDisclosure.Location = New System.Drawing.Point(12, 172)
			Me.chkNonDisclosure.Name = "chkNonDisclosure"
			Me.chkNonDisclosure.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.chkNonDisclosure.Size = New System.Drawing.Size(125, 21)
			Me.chkNonDisclosure.TabIndex = 2050
			Me.chkNonDisclosure.Text = "Non Disclosure"
			Me.chkNonDisclosure.UseVisualStyleBackColor = False
			'
			'chkPrePrinted
			'
			Me.chkPrePrinted.BackColor = System.Drawing.SystemColors.Control
			Me.chkPrePrinted.Cursor = System.Windows.Forms.Cursors.Default
			Me.chkPrePrinted.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.chkPrePrinted.ForeColor = System.Drawing.SystemColors.ControlText
			Me.chkPrePrinted.Location = New System.Drawing.Point(12, 148)
			Me.chkPrePrinted.Name = "chkPrePrinted"
			Me.chkPrePrinted.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.chkPrePrinted.Size = New System.Drawing.Size(131, 21)
			Me.chkPrePrinted.TabIndex = 2040
			Me.chkPrePrinted.Text = "Pre-printed Stationery"
			Me.chkPrePrinted.UseVisualStyleBackColor = False
			'
			'txtAccountNo
			'
			Me.txtAccountNo.AcceptsReturn = True
			Me.txtAccountNo.BackColor = System.Drawing.SystemColors.Window
			Me.txtAccountNo.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtAccountNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtAccountNo.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtAccountNo.Location = New System.Drawing.Point(12, 120)
			Me.txtAccountNo.MaxLength = 0
			Me.txtAccountNo.Name = "txtAccountNo"
			Me.txtAccountNo.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtAccountNo.Size = New System.Drawing.Size(89, 20)
			Me.txtAccountNo.TabIndex = 2030
			'
			'txtVATNo
			'
			Me.txtVATNo.AcceptsReturn = True
			Me.txtVATNo.BackColor = System.Drawing.SystemColors.Window
			Me.txtVATNo.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtVATNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtVATNo.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtVATNo.Location = New System.Drawing.Point(12, 76)
			Me.txtVATNo.MaxLength = 9
			Me.txtVATNo.Name = "txtVATNo"
			Me.txtVATNo.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtVATNo.Size = New System.Drawing.Size(89, 20)
			Me.txtVATNo.TabIndex = 2020
			'
			'txtCoRegNo
			'
			Me.txtCoRegNo.AcceptsReturn = True
			Me.txtCoRegNo.BackColor = System.Drawing.SystemColors.Window
			Me.txtCoRegNo.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtCoRegNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtCoRegNo.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtCoRegNo.Location = New System.Drawing.Point(12, 32)
			Me.txtCoRegNo.MaxLength = 0
			Me.txtCoRegNo.Name = "txtCoRegNo"
			Me.txtCoRegNo.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtCoRegNo.Size = New System.Drawing.Size(89, 20)
			Me.txtCoRegNo.TabIndex = 2010
			'
			'_lblBilling_9
			'
			Me._lblBilling_9.BackColor = System.Drawing.SystemColors.Control
			Me._lblBilling_9.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblBilling_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblBilling_9.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblBilling.SetIndex(Me._lblBilling_9, CType(9, Short))
			Me._lblBilling_9.Location = New System.Drawing.Point(440, 16)
			Me._lblBilling_9.Name = "_lblBilling_9"
			Me._lblBilling_9.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblBilling_9.Size = New System.Drawing.Size(93, 21)
			Me._lblBilling_9.TabIndex = 349
			Me._lblBilling_9.Text = "Invoice Folder"
			'
			'_lblBilling_5
			'
			Me._lblBilling_5.BackColor = System.Drawing.SystemColors.Control
			Me._lblBilling_5.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblBilling_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblBilling_5.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblBilling.SetIndex(Me._lblBilling_5, CType(5, Short))
			Me._lblBilling_5.Location = New System.Drawing.Point(276, 16)
			Me._lblBilling_5.Name = "_lblBilling_5"
			Me._lblBilling_5.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblBilling_5.Size = New System.Drawing.Size(137, 21)
			Me._lblBilling_5.TabIndex = 323
			Me._lblBilling_5.Text = "Invoice Schedule Template"
			'
			'_lblBilling_6
			'
			Me._lblBilling_6.BackColor = System.Drawing.SystemColors.Control
			Me._lblBilling_6.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblBilling_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblBilling_6.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblBilling.SetIndex(Me._lblBilling_6, CType(6, Short))
			Me._lblBilling_6.Location = New System.Drawing.Point(136, 16)
			Me._lblBilling_6.Name = "_lblBilling_6"
			Me._lblBilling_6.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblBilling_6.Size = New System.Drawing.Size(93, 21)
			Me._lblBilling_6.TabIndex = 321
			Me._lblBilling_6.Text = "Invoice Template"
			'
			'_lblBilling_4
			'
			Me._lblBilling_4.BackColor = System.Drawing.SystemColors.Control
			Me._lblBilling_4.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblBilling_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblBilling_4.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblBilling.SetIndex(Me._lblBilling_4, CType(4, Short))
			Me._lblBilling_4.Location = New System.Drawing.Point(8, 244)
			Me._lblBilling_4.Name = "_lblBilling_4"
			Me._lblBilling_4.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblBilling_4.Size = New System.Drawing.Size(81, 21)
			Me._lblBilling_4.TabIndex = 320
			Me._lblBilling_4.Text = "Payment terms"
			'
			'_lblBilling_3
			'
			Me._lblBilling_3.BackColor = System.Drawing.SystemColors.Control
			Me._lblBilling_3.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblBilling_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblBilling_3.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblBilling.SetIndex(Me._lblBilling_3, CType(3, Short))
			Me._lblBilling_3.Location = New System.Drawing.Point(8, 200)
			Me._lblBilling_3.Name = "_lblBilling_3"
			Me._lblBilling_3.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblBilling_3.Size = New System.Drawing.Size(101, 21)
			Me._lblBilling_3.TabIndex = 319
			Me._lblBilling_3.Text = "Next Invoice Number"
			'
			'_lblBilling_2
			'
			Me._lblBilling_2.BackColor = System.Drawing.SystemColors.Control
			Me._lblBilling_2.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblBilling_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblBilling_2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblBilling.SetIndex(Me._lblBilling_2, CType(2, Short))
			Me._lblBilling_2.Location = New System.Drawing.Point(12, 104)
			Me._lblBilling_2.Name = "_lblBilling_2"
			Me._lblBilling_2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblBilling_2.Size = New System.Drawing.Size(81, 21)
			Me._lblBilling_2.TabIndex = 318
			Me._lblBilling_2.Text = "Account No."
			'
			'_lblBilling_1
			'
			Me._lblBilling_1.BackColor = System.Drawing.SystemColors.Control
			Me._lblBilling_1.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblBilling_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblBilling_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblBilling.SetIndex(Me._lblBilling_1, CType(1, Short))
			Me._lblBilling_1.Location = New System.Drawing.Point(12, 60)
			Me._lblBilling_1.Name = "_lblBilling_1"
			Me._lblBilling_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblBilling_1.Size = New System.Drawing.Size(81, 21)
			Me._lblBilling_1.TabIndex = 317
			Me._lblBilling_1.Text = "VAT No."
			'
			'_lblBilling_0
			'
			Me._lblBilling_0.BackColor = System.Drawing.SystemColors.Control
			Me._lblBilling_0.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblBilling_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblBilling_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblBilling.SetIndex(Me._lblBilling_0, CType(0, Short))
			Me._lblBilling_0.Location = New System.Drawing.Point(12, 16)
			Me._lblBilling_0.Name = "_lblBilling_0"
			Me._lblBilling_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblBilling_0.Size = New System.Drawing.Size(81, 21)
			Me._lblBilling_0.TabIndex = 316
			Me._lblBilling_0.Text = "Co. Reg No."
			'
			'TabPage2
			'
			Me.TabPage2.Controls.Add(Me.fraPortal)
			Me.TabPage2.Location = New System.Drawing.Point(4, 40)
			Me.TabPage2.Name = "TabPage2"
			Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
			Me.TabPage2.Size = New System.Drawing.Size(820, 368)
			Me.TabPage2.TabIndex = 17
			Me.TabPage2.Text = "Portal"
			Me.TabPage2.UseVisualStyleBackColor = True
			'
			'fraPortal
			'
			Me.fraPortal.BackColor = System.Drawing.SystemColors.Control
			Me.fraPortal.Controls.Add(Me.GroupBox25)
			Me.fraPortal.Controls.Add(Me.GroupBox27)
			Me.fraPortal.Controls.Add(Me.grpCyteFen)
			Me.fraPortal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.fraPortal.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraPortal.Location = New System.Drawing.Point(2, 0)
			Me.fraPortal.Name = "fraPortal"
			Me.fraPortal.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.fraPortal.Size = New System.Drawing.Size(814, 362)
			Me.fraPortal.TabIndex = 2001
			Me.fraPortal.TabStop = False
			'
			'GroupBox25
			'
			Me.GroupBox25.Controls.Add(Me.Label115)
			Me.GroupBox25.Controls.Add(Me.cboAllowCompanyToSetRemittancePaid)
			Me.GroupBox25.Controls.Add(Me.Label119)
			Me.GroupBox25.Controls.Add(Me.cboCompanyPortalAccess)
			Me.GroupBox25.Location = New System.Drawing.Point(6, 96)
			Me.GroupBox25.Name = "GroupBox25"
			Me.GroupBox25.Size = New System.Drawing.Size(385, 183)
			Me.GroupBox25.TabIndex = 2144
			Me.GroupBox25.TabStop = False
			Me.GroupBox25.Text = "Company Settings"
			'
			'Label115
			'
			Me.Label115.BackColor = System.Drawing.SystemColors.Control
			Me.Label115.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label115.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label115.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label115.Location = New System.Drawing.Point(34, 89)
			Me.Label115.Name = "Label115"
			Me.Label115.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label115.Size = New System.Drawing.Size(250, 21)
			Me.Label115.TabIndex = 2560
			Me.Label115.Text = "Allow company to set HMRC Remittance as paid"
			Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'cboAllowCompanyToSetRemittancePaid
			'
			Me.cboAllowCompanyToSetRemittancePaid.BackColor = System.Drawing.SystemColors.Window
			Me.cboAllowCompanyToSetRemittancePaid.Cursor = System.Windows.Forms.Cursors.Default
			Me.cboAllowCompanyToSetRemittancePaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboAllowCompanyToSetRemittancePaid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.cboAllowCompanyToSetRemittancePaid.ForeColor = System.Drawing.SystemColors.WindowText
			Me.cboAllowCompanyToSetRemittancePaid.Items.AddRange(New Object() {"Never", "On upload of remittance", "On last day of current month", "On 6th day of following month"})
			Me.cboAllowCompanyToSetRemittancePaid.Location = New System.Drawing.Point(37, 113)
			Me.cboAllowCompanyToSetRemittancePaid.Name = "cboAllowCompanyToSetRemittancePaid"
			Me.cboAllowCompanyToSetRemittancePaid.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.cboAllowCompanyToSetRemittancePaid.Size = New System.Drawing.Size(233, 22)
			Me.cboAllowCompanyToSetRemittancePaid.TabIndex = 2559
			'
			'Label119
			'
			Me.Label119.BackColor = System.Drawing.SystemColors.Control
			Me.Label119.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label119.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label119.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label119.Location = New System.Drawing.Point(34, 30)
			Me.Label119.Name = "Label119"
			Me.Label119.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label119.Size = New System.Drawing.Size(136, 21)
			Me.Label119.TabIndex = 2552
			Me.Label119.Text = "Company access level"
			Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'cboCompanyPortalAccess
			'
			Me.cboCompanyPortalAccess.BackColor = System.Drawing.SystemColors.Window
			Me.cboCompanyPortalAccess.Cursor = System.Windows.Forms.Cursors.Default
			Me.cboCompanyPortalAccess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboCompanyPortalAccess.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.cboCompanyPortalAccess.ForeColor = System.Drawing.SystemColors.WindowText
			Me.cboCompanyPortalAccess.Items.AddRange(New Object() {"No Access", "Access to company and employee reports", "Self-service and access to reports"})
			Me.cboCompanyPortalAccess.Location = New System.Drawing.Point(37, 54)
			Me.cboCompanyPortalAccess.Name = "cboCompanyPortalAccess"
			Me.cboCompanyPortalAccess.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.cboCompanyPortalAccess.Size = New System.Drawing.Size(233, 22)
			Me.cboCompanyPortalAccess.TabIndex = 2551
			'
			'GroupBox27
			'
			Me.GroupBox27.Controls.Add(Me.Label114)
			Me.GroupBox27.Controls.Add(Me.cboReleasePayslipToEmployee)
			Me.GroupBox27.Controls.Add(Me.Label113)
			Me.GroupBox27.Controls.Add(Me.cboReleaseP60ToEmployee)
			Me.GroupBox27.Controls.Add(Me.Label112)
			Me.GroupBox27.Controls.Add(Me.cboReleaseP45ToEmployee)
			Me.GroupBox27.Controls.Add(Me.Label111)
			Me.GroupBox27.Controls.Add(Me.cboPrintablePayslipType)
			Me.GroupBox27.Controls.Add(Me.Label96)
			Me.GroupBox27.Controls.Add(Me.cboEmployeeAccessLevel)
			Me.GroupBox27.Location = New System.Drawing.Point(397, 19)
			Me.GroupBox27.Name = "GroupBox27"
			Me.GroupBox27.Size = New System.Drawing.Size(412, 260)
			Me.GroupBox27.TabIndex = 2143
			Me.GroupBox27.TabStop = False
			Me.GroupBox27.Text = "Default Employee Settings"
			'
			'Label114
			'
			Me.Label114.BackColor = System.Drawing.SystemColors.Control
			Me.Label114.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label114.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label114.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label114.Location = New System.Drawing.Point(6, 77)
			Me.Label114.Name = "Label114"
			Me.Label114.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label114.Size = New System.Drawing.Size(152, 21)
			Me.Label114.TabIndex = 2560
			Me.Label114.Text = "Release payslip to employee"
			Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
			'
			'cboReleasePayslipToEmployee
			'
			Me.cboReleasePayslipToEmployee.BackColor = System.Drawing.SystemColors.Window
			Me.cboReleasePayslipToEmployee.Cursor = System.Windows.Forms.Cursors.Default
			Me.cboReleasePayslipToEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboReleasePayslipToEmployee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.cboReleasePayslipToEmployee.ForeColor = System.Drawing.SystemColors.WindowText
			Me.cboReleasePayslipToEmployee.Location = New System.Drawing.Point(164, 77)
			Me.cboReleasePayslipToEmployee.Name = "cboReleasePayslipToEmployee"
			Me.cboReleasePayslipToEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.cboReleasePayslipToEmployee.Size = New System.Drawing.Size(221, 22)
			Me.cboReleasePayslipToEmployee.TabIndex = 2559
			'
			'Label113
			'
			Me.Label113.BackColor = System.Drawing.SystemColors.Control
			Me.Label113.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label113.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label113.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label113.Location = New System.Drawing.Point(22, 191)
			Me.Label113.Name = "Label113"
			Me.Label113.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label113.Size = New System.Drawing.Size(136, 21)
			Me.Label113.TabIndex = 2558
			Me.Label113.Text = "Release P60 to employee"
			Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
			'
			'cboReleaseP60ToEmployee
			'
			Me.cboReleaseP60ToEmployee.BackColor = System.Drawing.SystemColors.Window
			Me.cboReleaseP60ToEmployee.Cursor = System.Windows.Forms.Cursors.Default
			Me.cboReleaseP60ToEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboReleaseP60ToEmployee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.cboReleaseP60ToEmployee.ForeColor = System.Drawing.SystemColors.WindowText
			Me.cboReleaseP60ToEmployee.Location = New System.Drawing.Point(164, 191)
			Me.cboReleaseP60ToEmployee.Name = "cboReleaseP60ToEmployee"
			Me.cboReleaseP60ToEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.cboReleaseP60ToEmployee.Size = New System.Drawing.Size(221, 22)
			Me.cboReleaseP60ToEmployee.TabIndex = 2557
			'
			'Label112
			'
			Me.Label112.BackColor = System.Drawing.SystemColors.Control
			Me.Label112.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label112.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label112.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label112.Location = New System.Drawing.Point(22, 153)
			Me.Label112.Name = "Label112"
			Me.Label112.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label112.Size = New System.Drawing.Size(136, 21)
			Me.Label112.TabIndex = 2556
			Me.Label112.Text = "Release P45 to employee"
			Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
			'
			'cboReleaseP45ToEmployee
			'
			Me.cboReleaseP45ToEmployee.BackColor = System.Drawing.SystemColors.Window
			Me.cboReleaseP45ToEmployee.Cursor = System.Windows.Forms.Cursors.Default
			Me.cboReleaseP45ToEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboReleaseP45ToEmployee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.cboReleaseP45ToEmployee.ForeColor = System.Drawing.SystemColors.WindowText
			Me.cboReleaseP45ToEmployee.Location = New System.Drawing.Point(164, 153)
			Me.cboReleaseP45ToEmployee.Name = "cboReleaseP45ToEmployee"
			Me.cboReleaseP45ToEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.cboReleaseP45ToEmployee.Size = New System.Drawing.Size(221, 22)
			Me.cboReleaseP45ToEmployee.TabIndex = 2555
			'
			'Label111
			'
			Me.Label111.BackColor = System.Drawing.SystemColors.Control
			Me.Label111.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label111.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label111.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label111.Location = New System.Drawing.Point(22, 115)
			Me.Label111.Name = "Label111"
			Me.Label111.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label111.Size = New System.Drawing.Size(136, 21)
			Me.Label111.TabIndex = 2554
			Me.Label111.Text = "Printable payslip type"
			Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
			'
			'cboPrintablePayslipType
			'
			Me.cboPrintablePayslipType.BackColor = System.Drawing.SystemColors.Window
			Me.cboPrintablePayslipType.Cursor = System.Windows.Forms.Cursors.Default
			Me.cboPrintablePayslipType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboPrintablePayslipType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.cboPrintablePayslipType.ForeColor = System.Drawing.SystemColors.WindowText
		End Sub
	
#End Region 
End Class
