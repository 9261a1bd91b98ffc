Partial Class frmCompany
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
		'
		'txtContractorUTR
		'
		Me.txtContractorUTR.MaxLength = 10
		Me.txtContractorUTR.Name = "txtContractorUTR"
		Me.txtContractorUTR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtContractorUTR.Size = New System.Drawing.Size(89, 20)
		Me.txtContractorUTR.TabIndex = 365
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(txtTaxRefSearch)
		Me.Frame6.Controls.Add(cmdTaxRefSearch)
		Me.Frame6.Controls.Add(cmdClear)
		Me.Frame6.Controls.Add(cmdNext)
		Me.Frame6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(675, 234)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(114, 73)
		Me.Frame6.TabIndex = 460
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "Tax Ref."
		'
		'txtTaxRefSearch
		'
		Me.txtTaxRefSearch.AcceptsReturn = True
		Me.txtTaxRefSearch.BackColor = System.Drawing.SystemColors.Window
		Me.txtTaxRefSearch.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaxRefSearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTaxRefSearch.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxRefSearch.Location = New System.Drawing.Point(9, 19)
		Me.txtTaxRefSearch.MaxLength = 15
		Me.txtTaxRefSearch.Name = "txtTaxRefSearch"
		Me.txtTaxRefSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaxRefSearch.Size = New System.Drawing.Size(100, 20)
		Me.txtTaxRefSearch.TabIndex = 380
		'
		'cmdTaxRefSearch
		'
		Me.cmdTaxRefSearch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTaxRefSearch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTaxRefSearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTaxRefSearch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTaxRefSearch.Location = New System.Drawing.Point(9, 42)
		Me.cmdTaxRefSearch.Name = "cmdTaxRefSearch"
		Me.cmdTaxRefSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdTaxRefSearch.Size = New System.Drawing.Size(60, 25)
		Me.cmdTaxRefSearch.TabIndex = 381
		Me.cmdTaxRefSearch.Text = "Search"
		Me.cmdTaxRefSearch.UseVisualStyleBackColor = False
		'
		'cmdClear
		'
		Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClear.Location = New System.Drawing.Point(9, 42)
		Me.cmdClear.Name = "cmdClear"
		Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClear.Size = New System.Drawing.Size(60, 25)
		Me.cmdClear.TabIndex = 192
		Me.cmdClear.Text = "Clear"
		Me.cmdClear.UseVisualStyleBackColor = False
		'
		'cmdNext
		'
		Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNext.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNext.Location = New System.Drawing.Point(9, 42)
		Me.cmdNext.Name = "cmdNext"
		Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNext.Size = New System.Drawing.Size(60, 25)
		Me.cmdNext.TabIndex = 193
		Me.cmdNext.Text = "Next"
		Me.cmdNext.UseVisualStyleBackColor = False
		'
		'fraTaxDistrict
		'
		Me.fraTaxDistrict.BackColor = System.Drawing.SystemColors.Control
		Me.fraTaxDistrict.Controls.Add(cboTaxDistrict)
		Me.fraTaxDistrict.Controls.Add(cmdTaxDistrict)
		Me.fraTaxDistrict.Controls.Add(txtTaxDistrictRef)
		Me.fraTaxDistrict.Controls.Add(lblTaxDistrictName)
		Me.fraTaxDistrict.Controls.Add(_lblFormLabel_4)
		Me.fraTaxDistrict.Controls.Add(_lblFormLabel_5)
		Me.fraTaxDistrict.Controls.Add(_lblFormLabel_6)
		Me.fraTaxDistrict.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTaxDistrict.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTaxDistrict.Location = New System.Drawing.Point(8, 8)
		Me.fraTaxDistrict.Name = "fraTaxDistrict"
		Me.fraTaxDistrict.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTaxDistrict.Size = New System.Drawing.Size(313, 89)
		Me.fraTaxDistrict.TabIndex = 340
		Me.fraTaxDistrict.TabStop = False
		Me.fraTaxDistrict.Text = "Tax District"
		'
		'cboTaxDistrict
		'
		Me.cboTaxDistrict.BackColor = System.Drawing.SystemColors.Window
		Me.cboTaxDistrict.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTaxDistrict.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboTaxDistrict.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTaxDistrict.Location = New System.Drawing.Point(48, 24)
		Me.cboTaxDistrict.MaxLength = 3
		Me.cboTaxDistrict.Name = "cboTaxDistrict"
		Me.cboTaxDistrict.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTaxDistrict.Size = New System.Drawing.Size(73, 22)
		Me.cboTaxDistrict.Sorted = True
		Me.cboTaxDistrict.TabIndex = 350
		'
		'cmdTaxDistrict
		'
		Me.cmdTaxDistrict.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTaxDistrict.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTaxDistrict.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTaxDistrict.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTaxDistrict.Location = New System.Drawing.Point(128, 11)
		Me.cmdTaxDistrict.Name = "cmdTaxDistrict"
		Me.cmdTaxDistrict.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdTaxDistrict.Size = New System.Drawing.Size(38, 36)
		Me.cmdTaxDistrict.TabIndex = 351
		Me.cmdTaxDistrict.Text = "Add New"
		Me.cmdTaxDistrict.UseVisualStyleBackColor = False
		'
		'txtTaxDistrictRef
		'
		Me.txtTaxDistrictRef.AcceptsReturn = True
		Me.txtTaxDistrictRef.BackColor = System.Drawing.SystemColors.Window
		Me.txtTaxDistrictRef.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTaxDistrictRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTaxDistrictRef.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTaxDistrictRef.Location = New System.Drawing.Point(192, 24)
		Me.txtTaxDistrictRef.MaxLength = 10
		Me.txtTaxDistrictRef.Name = "txtTaxDistrictRef"
		Me.txtTaxDistrictRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTaxDistrictRef.Size = New System.Drawing.Size(105, 20)
		Me.txtTaxDistrictRef.TabIndex = 352
		Me.txtTaxDistrictRef.Tag = "TaxDistrictRef|1"
		'
		'lblTaxDistrictName
		'
		Me.lblTaxDistrictName.BackColor = System.Drawing.SystemColors.Window
		Me.lblTaxDistrictName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTaxDistrictName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTaxDistrictName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTaxDistrictName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTaxDistrictName.Location = New System.Drawing.Point(48, 48)
		Me.lblTaxDistrictName.Name = "lblTaxDistrictName"
		Me.lblTaxDistrictName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTaxDistrictName.Size = New System.Drawing.Size(249, 19)
		Me.lblTaxDistrictName.TabIndex = 353
		'
		'_lblFormLabel_4
		'
		Me._lblFormLabel_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_4, CType(4, Short))
		Me._lblFormLabel_4.Location = New System.Drawing.Point(8, 26)
		Me._lblFormLabel_4.Name = "_lblFormLabel_4"
		Me._lblFormLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_4.Size = New System.Drawing.Size(45, 20)
		Me._lblFormLabel_4.TabIndex = 203
		Me._lblFormLabel_4.Text = "Number"
		'
		'_lblFormLabel_5
		'
		Me._lblFormLabel_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_5, CType(5, Short))
		Me._lblFormLabel_5.Location = New System.Drawing.Point(168, 25)
		Me._lblFormLabel_5.Name = "_lblFormLabel_5"
		Me._lblFormLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_5.Size = New System.Drawing.Size(25, 17)
		Me._lblFormLabel_5.TabIndex = 202
		Me._lblFormLabel_5.Text = "Ref."
		Me._lblFormLabel_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFormLabel_6
		'
		Me._lblFormLabel_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_6, CType(6, Short))
		Me._lblFormLabel_6.Location = New System.Drawing.Point(8, 48)
		Me._lblFormLabel_6.Name = "_lblFormLabel_6"
		Me._lblFormLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_6.Size = New System.Drawing.Size(51, 17)
		Me._lblFormLabel_6.TabIndex = 201
		Me._lblFormLabel_6.Text = "Name"
		'
		'fraAccountsOffice
		'
		Me.fraAccountsOffice.BackColor = System.Drawing.SystemColors.Control
		Me.fraAccountsOffice.Controls.Add(txtAccountsRef5)
		Me.fraAccountsOffice.Controls.Add(txtAccountsRef1)
		Me.fraAccountsOffice.Controls.Add(txtAccountsRef3)
		Me.fraAccountsOffice.Controls.Add(txtAccountsRef4)
		Me.fraAccountsOffice.Controls.Add(lblAccountsRef2)
		Me.fraAccountsOffice.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAccountsOffice.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAccountsOffice.Location = New System.Drawing.Point(8, 102)
		Me.fraAccountsOffice.Name = "fraAccountsOffice"
		Me.fraAccountsOffice.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAccountsOffice.Size = New System.Drawing.Size(209, 39)
		Me.fraAccountsOffice.TabIndex = 550
		Me.fraAccountsOffice.TabStop = False
		Me.fraAccountsOffice.Text = "Accounts Office Reference"
		'
		'txtAccountsRef5
		'
		Me.txtAccountsRef5.AcceptsReturn = True
		Me.txtAccountsRef5.BackColor = System.Drawing.SystemColors.Window
		Me.txtAccountsRef5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAccountsRef5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAccountsRef5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAccountsRef5.Location = New System.Drawing.Point(144, 15)
		Me.txtAccountsRef5.MaxLength = 1
		Me.txtAccountsRef5.Name = "txtAccountsRef5"
		Me.txtAccountsRef5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAccountsRef5.Size = New System.Drawing.Size(17, 20)
		Me.txtAccountsRef5.TabIndex = 357
		Me.txtAccountsRef5.Tag = "AccountsRef1|1"
		'
		'txtAccountsRef1
		'
		Me.txtAccountsRef1.AcceptsReturn = True
		Me.txtAccountsRef1.BackColor = System.Drawing.SystemColors.Window
		Me.txtAccountsRef1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAccountsRef1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAccountsRef1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAccountsRef1.Location = New System.Drawing.Point(8, 15)
		Me.txtAccountsRef1.MaxLength = 3
		Me.txtAccountsRef1.Name = "txtAccountsRef1"
		Me.txtAccountsRef1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAccountsRef1.Size = New System.Drawing.Size(33, 20)
		Me.txtAccountsRef1.TabIndex = 354
		Me.txtAccountsRef1.Tag = "AccountOfficeRef|1"
		'
		'txtAccountsRef3
		'
		Me.txtAccountsRef3.AcceptsReturn = True
		Me.txtAccountsRef3.BackColor = System.Drawing.SystemColors.Window
		Me.txtAccountsRef3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAccountsRef3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAccountsRef3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAccountsRef3.Location = New System.Drawing.Point(64, 15)
		Me.txtAccountsRef3.MaxLength = 1
		Me.txtAccountsRef3.Name = "txtAccountsRef3"
		Me.txtAccountsRef3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAccountsRef3.Size = New System.Drawing.Size(25, 20)
		Me.txtAccountsRef3.TabIndex = 355
		Me.txtAccountsRef3.Tag = "AccountsRef2|1"
		'
		'txtAccountsRef4
		'
		Me.txtAccountsRef4.AcceptsReturn = True
		Me.txtAccountsRef4.BackColor = System.Drawing.SystemColors.Window
		Me.txtAccountsRef4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAccountsRef4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAccountsRef4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAccountsRef4.Location = New System.Drawing.Point(92, 15)
		Me.txtAccountsRef4.MaxLength = 7
		Me.txtAccountsRef4.Name = "txtAccountsRef4"
		Me.txtAccountsRef4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAccountsRef4.Size = New System.Drawing.Size(49, 20)
		Me.txtAccountsRef4.TabIndex = 356
		Me.txtAccountsRef4.Tag = "AccountsRef4"
		'
		'lblAccountsRef2
		'
		Me.lblAccountsRef2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblAccountsRef2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblAccountsRef2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAccountsRef2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAccountsRef2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblAccountsRef2.Location = New System.Drawing.Point(46, 15)
		Me.lblAccountsRef2.Name = "lblAccountsRef2"
		Me.lblAccountsRef2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAccountsRef2.Size = New System.Drawing.Size(17, 19)
		Me.lblAccountsRef2.TabIndex = 570
		Me.lblAccountsRef2.Text = "P"
		Me.lblAccountsRef2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'fraDefaultNIMethod
		'
		Me.fraDefaultNIMethod.BackColor = System.Drawing.SystemColors.Control
		Me.fraDefaultNIMethod.Controls.Add(cboNIMethod)
		Me.fraDefaultNIMethod.Controls.Add(chkSmallEmployer)
		Me.fraDefaultNIMethod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraDefaultNIMethod.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDefaultNIMethod.Location = New System.Drawing.Point(221, 103)
		Me.fraDefaultNIMethod.Name = "fraDefaultNIMethod"
		Me.fraDefaultNIMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDefaultNIMethod.Size = New System.Drawing.Size(259, 87)
		Me.fraDefaultNIMethod.TabIndex = 430
		Me.fraDefaultNIMethod.TabStop = False
		Me.fraDefaultNIMethod.Text = "NI Method"
		'
		'cboNIMethod
		'
		Me.cboNIMethod.BackColor = System.Drawing.SystemColors.Window
		Me.cboNIMethod.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboNIMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboNIMethod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboNIMethod.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboNIMethod.Items.AddRange(New Object(){"Exact", "Table"})
		Me.cboNIMethod.Location = New System.Drawing.Point(11, 19)
		Me.cboNIMethod.Name = "cboNIMethod"
		Me.cboNIMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboNIMethod.Size = New System.Drawing.Size(118, 22)
		Me.cboNIMethod.TabIndex = 368
		'
		'chkSmallEmployer
		'
		Me.chkSmallEmployer.BackColor = System.Drawing.SystemColors.Control
		Me.chkSmallEmployer.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSmallEmployer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSmallEmployer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSmallEmployer.Location = New System.Drawing.Point(8, 45)
		Me.chkSmallEmployer.Name = "chkSmallEmployer"
		Me.chkSmallEmployer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSmallEmployer.Size = New System.Drawing.Size(206, 39)
		Me.chkSmallEmployer.TabIndex = 369
		Me.chkSmallEmployer.Text = "Calculate small employer relief on SMP, SPP, ShPP, SAP payments"
		Me.chkSmallEmployer.UseVisualStyleBackColor = False
		'
		'TabPage4
		'
		Me.TabPage4.Controls.Add(fraPension)
		Me.TabPage4.Location = New System.Drawing.Point(4, 40)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Size = New System.Drawing.Size(820, 368)
		Me.TabPage4.TabIndex = 13
		Me.TabPage4.Text = "Pension"
		Me.TabPage4.UseVisualStyleBackColor = True
		'
		'fraPension
		'
		Me.fraPension.BackColor = System.Drawing.SystemColors.Control
		Me.fraPension.Controls.Add(GroupBox23)
		Me.fraPension.Controls.Add(GroupBox22)
		Me.fraPension.Controls.Add(fraProRata)
		Me.fraPension.Controls.Add(fraPayReference)
		Me.fraPension.Controls.Add(fraDefaultAEScheme)
		Me.fraPension.Controls.Add(fraAE)
		Me.fraPension.Controls.Add(cmdPensionMovenext)
		Me.fraPension.Controls.Add(Label46)
		Me.fraPension.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraPension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPension.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPension.Location = New System.Drawing.Point(0, 0)
		Me.fraPension.Name = "fraPension"
		Me.fraPension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPension.Size = New System.Drawing.Size(817, 365)
		Me.fraPension.TabIndex = 321
		'
		'GroupBox23
		'
		Me.GroupBox23.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox23.Controls.Add(GroupBox26)
		Me.GroupBox23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox23.Location = New System.Drawing.Point(11, 287)
		Me.GroupBox23.Name = "GroupBox23"
		Me.GroupBox23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox23.Size = New System.Drawing.Size(228, 75)
		Me.GroupBox23.TabIndex = 999
		Me.GroupBox23.TabStop = False
		Me.GroupBox23.Text = "Target Net Pay Calculation"
		'
		'GroupBox26
		'
		Me.GroupBox26.Controls.Add(optDeductPensionFromNet)
		Me.GroupBox26.Controls.Add(optIncludePensionInGross)
		Me.GroupBox26.Location = New System.Drawing.Point(13, 13)
		Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(200, 59)
		Me.GroupBox26.TabIndex = 1000
		Me.GroupBox26.TabStop = False
		'
		'optDeductPensionFromNet
		'
		Me.optDeductPensionFromNet.AutoSize = True
		Me.optDeductPensionFromNet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optDeductPensionFromNet.Location = New System.Drawing.Point(12, 32)
		Me.optDeductPensionFromNet.Name = "optDeductPensionFromNet"
		Me.optDeductPensionFromNet.Size = New System.Drawing.Size(165, 18)
		Me.optDeductPensionFromNet.TabIndex = 3
		Me.optDeductPensionFromNet.TabStop = True
		Me.optDeductPensionFromNet.Text = "Deduct Pension from Net Pay"
		Me.optDeductPensionFromNet.UseVisualStyleBackColor = True
		'
		'optIncludePensionInGross
		'
		Me.optIncludePensionInGross.AutoSize = True
		Me.optIncludePensionInGross.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optIncludePensionInGross.Location = New System.Drawing.Point(12, 11)
		Me.optIncludePensionInGross.Name = "optIncludePensionInGross"
		Me.optIncludePensionInGross.Size = New System.Drawing.Size(165, 18)
		Me.optIncludePensionInGross.TabIndex = 2
		Me.optIncludePensionInGross.TabStop = True
		Me.optIncludePensionInGross.Text = "Include Pension in Gross Pay"
		Me.optIncludePensionInGross.UseVisualStyleBackColor = True
		'
		'GroupBox22
		'
		Me.GroupBox22.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox22.Controls.Add(txtPensionRegLetterCode)
		Me.GroupBox22.Controls.Add(Label110)
		Me.GroupBox22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox22.Location = New System.Drawing.Point(11, 99)
		Me.GroupBox22.Name = "GroupBox22"
		Me.GroupBox22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox22.Size = New System.Drawing.Size(345, 63)
		Me.GroupBox22.TabIndex = 998
		Me.GroupBox22.TabStop = False
		Me.GroupBox22.Text = "Letter Code"
		'
		'txtPensionRegLetterCode
		'
		Me.txtPensionRegLetterCode.AcceptsReturn = True
		Me.txtPensionRegLetterCode.BackColor = System.Drawing.SystemColors.Window
		Me.txtPensionRegLetterCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPensionRegLetterCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPensionRegLetterCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPensionRegLetterCode.Location = New System.Drawing.Point(9, 38)
		Me.txtPensionRegLetterCode.MaxLength = 10
		Me.txtPensionRegLetterCode.Name = "txtPensionRegLetterCode"
		Me.txtPensionRegLetterCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPensionRegLetterCode.Size = New System.Drawing.Size(167, 20)
		Me.txtPensionRegLetterCode.TabIndex = 998
		'
		'Label110
		'
		Me.Label110.BackColor = System.Drawing.SystemColors.Control
		Me.Label110.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label110.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label110.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label110.Location = New System.Drawing.Point(6, 18)
		Me.Label110.Name = "Label110"
		Me.Label110.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label110.Size = New System.Drawing.Size(307, 17)
		Me.Label110.TabIndex = 993
		Me.Label110.Text = "The unique code provided by the MiraRex."
		'
		'fraProRata
		'
		Me.fraProRata.BackColor = System.Drawing.SystemColors.Control
		Me.fraProRata.Controls.Add(Label62)
		Me.fraProRata.Controls.Add(Label61)
		Me.fraProRata.Controls.Add(Label60)
		Me.fraProRata.Controls.Add(Label59)
		Me.fraProRata.Controls.Add(chkProRataAgreement)
		Me.fraProRata.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraProRata.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraProRata.Location = New System.Drawing.Point(362, 169)
		Me.fraProRata.Name = "fraProRata"
		Me.fraProRata.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraProRata.Size = New System.Drawing.Size(443, 112)
		Me.fraProRata.TabIndex = 621
		Me.fraProRata.TabStop = False
		Me.fraProRata.Text = "Pro-rata Agreement"
		'
		'Label62
		'
		Me.Label62.AutoSize = True
		Me.Label62.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label62.Location = New System.Drawing.Point(14, 33)
		Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(407, 14)
		Me.Label62.TabIndex = 4
		Me.Label62.Text = "need to be calculated on a pro-rata basis. If your pension scheme rules dictate t" & _
			"hat"
		'
		'Label61
		'
		Me.Label61.AutoSize = True
		Me.Label61.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label61.Location = New System.Drawing.Point(14, 61)
		Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(259, 14)
		Me.Label61.TabIndex = 3
		Me.Label61.Text = "calculation manually and enter the contributions due."
		'
		'Label60
		'
		Me.Label60.AutoSize = True
		Me.Label60.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label60.Location = New System.Drawing.Point(14, 47)
		Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(366, 14)
		Me.Label60.TabIndex = 2
		Me.Label60.Text = "pension deductions should be pro-rated, then you will have to perform this"
		'
		'Label59
		'
		Me.Label59.AutoSize = True
		Me.Label59.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label59.Location = New System.Drawing.Point(14, 19)
		Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(401, 14)
		Me.Label59.TabIndex = 1
		Me.Label59.Text = "You have configured postponement in such a way that pension contributions may"
		'
		'chkProRataAgreement
		'
		Me.chkProRataAgreement.AutoSize = True
		Me.chkProRataAgreement.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkProRataAgreement.Location = New System.Drawing.Point(17, 86)
		Me.chkProRataAgreement.Name = "chkProRataAgreement"
        Me.chkProRataAgreement.Size = New System.Drawing.Size(383, 18)
		Me.chkProRataAgreement.TabIndex = 622
		Me.chkProRataAgreement.Text = "Please tick this box if you have read and understood the statement above."
		Me.chkProRataAgreement.UseVisualStyleBackColor = True
		'
		'fraPayReference
		'
		Me.fraPayReference.BackColor = System.Drawing.SystemColors.Control
		Me.fraPayReference.Controls.Add(fraAlignPRPPayPeriod)
		Me.fraPayReference.Controls.Add(radPRPAlignRelevantPayPeriod)
		Me.fraPayReference.Controls.Add(radPRPAlignTaxPeriod)
		Me.fraPayReference.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPayReference.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPayReference.Location = New System.Drawing.Point(362, 16)
		Me.fraPayReference.Name = "fraPayReference"
		Me.fraPayReference.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayReference.Size = New System.Drawing.Size(443, 146)
		Me.fraPayReference.TabIndex = 619
		Me.fraPayReference.TabStop = False
		Me.fraPayReference.Text = "Pay Reference Period Alignment"
		'
		'fraAlignPRPPayPeriod
		'
		Me.fraAlignPRPPayPeriod.Controls.Add(radAlignPayPeriodEnd)
		Me.fraAlignPRPPayPeriod.Controls.Add(radAlignPayslipDate)
		Me.fraAlignPRPPayPeriod.Location = New System.Drawing.Point(33, 64)
		Me.fraAlignPRPPayPeriod.Name = "fraAlignPRPPayPeriod"
        Me.fraAlignPRPPayPeriod.Size = New System.Drawing.Size(275, 46)
		Me.fraAlignPRPPayPeriod.TabIndex = 625
		'
		'radAlignPayPeriodEnd
		'
		Me.radAlignPayPeriodEnd.AutoSize = True
		Me.radAlignPayPeriodEnd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.radAlignPayPeriodEnd.Location = New System.Drawing.Point(3, 23)
		Me.radAlignPayPeriodEnd.Name = "radAlignPayPeriodEnd"
		Me.radAlignPayPeriodEnd.Size = New System.Drawing.Size(161, 18)
		Me.radAlignPayPeriodEnd.TabIndex = 625
		Me.radAlignPayPeriodEnd.TabStop = True
		Me.radAlignPayPeriodEnd.Text = "Align to Pay Period End Date"
		Me.radAlignPayPeriodEnd.UseVisualStyleBackColor = True
		'
		'radAlignPayslipDate
		'
		Me.radAlignPayslipDate.AutoSize = True
		Me.radAlignPayslipDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.radAlignPayslipDate.Location = New System.Drawing.Point(3, 1)
		Me.radAlignPayslipDate.Name = "radAlignPayslipDate"
		Me.radAlignPayslipDate.Size = New System.Drawing.Size(123, 18)
		Me.radAlignPayslipDate.TabIndex = 624
		Me.radAlignPayslipDate.TabStop = True
		Me.radAlignPayslipDate.Text = "Align to Payslip Date"
		Me.radAlignPayslipDate.UseVisualStyleBackColor = True
		'
		'radPRPAlignRelevantPayPeriod
		'
		Me.radPRPAlignRelevantPayPeriod.AutoSize = True
		Me.radPRPAlignRelevantPayPeriod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.radPRPAlignRelevantPayPeriod.Location = New System.Drawing.Point(18, 43)
		Me.radPRPAlignRelevantPayPeriod.Name = "radPRPAlignRelevantPayPeriod"
		Me.radPRPAlignRelevantPayPeriod.Size = New System.Drawing.Size(207, 18)
		Me.radPRPAlignRelevantPayPeriod.TabIndex = 621
		Me.radPRPAlignRelevantPayPeriod.TabStop = True
		Me.radPRPAlignRelevantPayPeriod.Text = "PRP aligned to the relevant pay period"
		Me.radPRPAlignRelevantPayPeriod.UseVisualStyleBackColor = True
		'
		'radPRPAlignTaxPeriod
		'
		Me.radPRPAlignTaxPeriod.AutoSize = True
		Me.radPRPAlignTaxPeriod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.radPRPAlignTaxPeriod.Location = New System.Drawing.Point(18, 17)
		Me.radPRPAlignTaxPeriod.Name = "radPRPAlignTaxPeriod"
		Me.radPRPAlignTaxPeriod.Size = New System.Drawing.Size(307, 18)
		Me.radPRPAlignTaxPeriod.TabIndex = 620
		Me.radPRPAlignTaxPeriod.TabStop = True
		Me.radPRPAlignTaxPeriod.Text = "PRP aligned to tax weeks or months (new rules, Nov2013)"
		Me.radPRPAlignTaxPeriod.UseVisualStyleBackColor = True
		'
		'fraDefaultAEScheme
		'
		Me.fraDefaultAEScheme.BackColor = System.Drawing.SystemColors.Control
		Me.fraDefaultAEScheme.Controls.Add(Label34)
		Me.fraDefaultAEScheme.Controls.Add(chkAllowTalmevikToAssessWorkers)
		Me.fraDefaultAEScheme.Controls.Add(cboAEFundName)
		Me.fraDefaultAEScheme.Controls.Add(_lblFormLabel_67)
		Me.fraDefaultAEScheme.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraDefaultAEScheme.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDefaultAEScheme.Location = New System.Drawing.Point(11, 169)
		Me.fraDefaultAEScheme.Name = "fraDefaultAEScheme"
		Me.fraDefaultAEScheme.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDefaultAEScheme.Size = New System.Drawing.Size(345, 112)
		Me.fraDefaultAEScheme.TabIndex = 617
		Me.fraDefaultAEScheme.TabStop = False
		Me.fraDefaultAEScheme.Text = "Default AE Scheme"
		'
		'Label34
		'
		Me.Label34.BackColor = System.Drawing.SystemColors.Control
		Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label34.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label34.Location = New System.Drawing.Point(8, 22)
		Me.Label34.Name = "Label34"
		Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label34.Size = New System.Drawing.Size(331, 21)
		Me.Label34.TabIndex = 3096
		Me.Label34.Text = "Enter the Auto Enrolment Duty Start Date to enable this section"
		'
		'chkAllowTalmevikToAssessWorkers
		'
		Me.chkAllowTalmevikToAssessWorkers.AutoSize = True
		Me.chkAllowTalmevikToAssessWorkers.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAllowTalmevikToAssessWorkers.Location = New System.Drawing.Point(13, 92)
		Me.chkAllowTalmevikToAssessWorkers.Name = "chkAllowTalmevikToAssessWorkers"
        Me.chkAllowTalmevikToAssessWorkers.Size = New System.Drawing.Size(178, 18)
		Me.chkAllowTalmevikToAssessWorkers.TabIndex = 619
		Me.chkAllowTalmevikToAssessWorkers.Text = "Allow Talmevik To Assess Workers"
		Me.chkAllowTalmevikToAssessWorkers.UseVisualStyleBackColor = True
		'
		'cboAEFundName
		'
		Me.cboAEFundName.BackColor = System.Drawing.SystemColors.Window
		Me.cboAEFundName.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAEFundName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAEFundName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboAEFundName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAEFundName.Location = New System.Drawing.Point(11, 59)
		Me.cboAEFundName.Name = "cboAEFundName"
		Me.cboAEFundName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAEFundName.Size = New System.Drawing.Size(231, 22)
		Me.cboAEFundName.TabIndex = 618
		'
		'_lblFormLabel_67
		'
		Me._lblFormLabel_67.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_67.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_67.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_67.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFormLabel_67.Location = New System.Drawing.Point(8, 43)
		Me._lblFormLabel_67.Name = "_lblFormLabel_67"
		Me._lblFormLabel_67.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_67.Size = New System.Drawing.Size(122, 17)
		Me._lblFormLabel_67.TabIndex = 3093
		Me._lblFormLabel_67.Text = "Fund Name"
		'
		'fraAE
		'
		Me.fraAE.BackColor = System.Drawing.SystemColors.Control
		Me.fraAE.Controls.Add(Label109)
		Me.fraAE.Controls.Add(Label35)
		Me.fraAE.Controls.Add(mecStagingDate)
		Me.fraAE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAE.Location = New System.Drawing.Point(11, 16)
		Me.fraAE.Name = "fraAE"
		Me.fraAE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraAE.Size = New System.Drawing.Size(345, 83)
		Me.fraAE.TabIndex = 616
		Me.fraAE.TabStop = False
		Me.fraAE.Text = "Auto Enrolment"
		'
		'Label109
		'
		Me.Label109.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label109.Location = New System.Drawing.Point(6, 45)
		Me.Label109.Name = "Label109"
		Me.Label109.Size = New System.Drawing.Size(333, 35)
		Me.Label109.TabIndex = 995
		Me.Label109.Text = "(The date of the first day the first member of staff started working for the comp" & _
			"any. Previously known as Staging Date.)"
		'
		'Label35
		'
		Me.Label35.BackColor = System.Drawing.SystemColors.Control
		Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label35.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label35.Location = New System.Drawing.Point(9, 19)
		Me.Label35.Name = "Label35"
		Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label35.Size = New System.Drawing.Size(81, 20)
		Me.Label35.TabIndex = 993
		Me.Label35.Text = "Duty Start Date"
		'
		'mecStagingDate
		'
		Me.mecStagingDate.AllowPromptAsInput = False
		Me.mecStagingDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecStagingDate.Location = New System.Drawing.Point(103, 15)
		Me.mecStagingDate.Mask = mstr_DATE_MASK
		Me.mecStagingDate.Name = "mecStagingDate"
		Me.mecStagingDate.Size = New System.Drawing.Size(73, 20)
		Me.mecStagingDate.TabIndex = 617
		'
		'Label46
		'
		Me.Label46.BackColor = System.Drawing.SystemColors.Control
		Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label46.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label46.Location = New System.Drawing.Point(8, 256)
		Me.Label46.Name = "Label46"
		Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label46.Size = New System.Drawing.Size(105, 33)
		Me.Label46.TabIndex = 305
		'
		'_tabCompany_TabPage3
		'
		Me._tabCompany_TabPage3.BackColor = System.Drawing.Color.Transparent
		Me._tabCompany_TabPage3.Controls.Add(grpAcceptCalDates)
		Me._tabCompany_TabPage3.Controls.Add(grpOtherPayFreq)
		Me._tabCompany_TabPage3.Controls.Add(_fraCalendar_0)
		Me._tabCompany_TabPage3.Controls.Add(_fraCalendar_1)
		Me._tabCompany_TabPage3.Controls.Add(cmdCalendarMoveNext)
		Me._tabCompany_TabPage3.Location = New System.Drawing.Point(4, 40)
		Me._tabCompany_TabPage3.Name = "_tabCompany_TabPage3"
		Me._tabCompany_TabPage3.Size = New System.Drawing.Size(820, 368)
		Me._tabCompany_TabPage3.TabIndex = 3
		Me._tabCompany_TabPage3.Text = "Calendar"
		Me._tabCompany_TabPage3.UseVisualStyleBackColor = True
		'
		'grpAcceptCalDates
		'
		Me.grpAcceptCalDates.BackColor = System.Drawing.SystemColors.Control
		Me.grpAcceptCalDates.Controls.Add(Label102)
		Me.grpAcceptCalDates.Controls.Add(chkAcceptDates)
		Me.grpAcceptCalDates.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpAcceptCalDates.Location = New System.Drawing.Point(504, 147)
		Me.grpAcceptCalDates.Name = "grpAcceptCalDates"
		Me.grpAcceptCalDates.Size = New System.Drawing.Size(244, 92)
		Me.grpAcceptCalDates.TabIndex = 1083
		Me.grpAcceptCalDates.TabStop = False
		Me.grpAcceptCalDates.Text = "Confirm Calendar Dates"
		'
		'Label102
		'
		Me.Label102.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label102.Location = New System.Drawing.Point(18, 24)
		Me.Label102.Name = "Label102"
		Me.Label102.Size = New System.Drawing.Size(189, 32)
		Me.Label102.TabIndex = 1082
		Me.Label102.Text = "Before processing payrolls you must confirm your calendar dates"
		'
		'chkAcceptDates
		'
		Me.chkAcceptDates.BackColor = System.Drawing.SystemColors.Control
		Me.chkAcceptDates.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAcceptDates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAcceptDates.ForeColor = System.Drawing.Color.Red
		Me.chkAcceptDates.Location = New System.Drawing.Point(23, 59)
		Me.chkAcceptDates.Name = "chkAcceptDates"
		Me.chkAcceptDates.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAcceptDates.Size = New System.Drawing.Size(115, 17)
		Me.chkAcceptDates.TabIndex = 1081
		Me.chkAcceptDates.Text = "Accept all Dates"
		Me.chkAcceptDates.UseVisualStyleBackColor = False
		'
		'grpOtherPayFreq
		'
		Me.grpOtherPayFreq.BackColor = System.Drawing.SystemColors.Control
		Me.grpOtherPayFreq.Controls.Add(mecMth12PayslipDate)
		Me.grpOtherPayFreq.Controls.Add(mecMth12PayPeriodEnd)
		Me.grpOtherPayFreq.Controls.Add(txtMth12)
		Me.grpOtherPayFreq.Controls.Add(txtMth9)
		Me.grpOtherPayFreq.Controls.Add(txtMth6)
		Me.grpOtherPayFreq.Controls.Add(txtMth3)
		Me.grpOtherPayFreq.Controls.Add(mecMth3PayslipDate)
		Me.grpOtherPayFreq.Controls.Add(mecMth3PayPeriodEnd)
		Me.grpOtherPayFreq.Controls.Add(mecMth6PayslipDate)
		Me.grpOtherPayFreq.Controls.Add(mecMth6PayPeriodEnd)
		Me.grpOtherPayFreq.Controls.Add(mecMth9PayslipDate)
		Me.grpOtherPayFreq.Controls.Add(mecMth9PayPeriodEnd)
		Me.grpOtherPayFreq.Controls.Add(Label49)
		Me.grpOtherPayFreq.Controls.Add(Label50)
		Me.grpOtherPayFreq.Controls.Add(Label51)
		Me.grpOtherPayFreq.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpOtherPayFreq.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpOtherPayFreq.Location = New System.Drawing.Point(504, 3)
		Me.grpOtherPayFreq.Name = "grpOtherPayFreq"
		Me.grpOtherPayFreq.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpOtherPayFreq.Size = New System.Drawing.Size(244, 142)
		Me.grpOtherPayFreq.TabIndex = 1000
		Me.grpOtherPayFreq.TabStop = False
		Me.grpOtherPayFreq.Text = "Other"
		'
		'mecMth12PayslipDate
		'
		Me.mecMth12PayslipDate.AllowPromptAsInput = False
		Me.mecMth12PayslipDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecMth12PayslipDate.Location = New System.Drawing.Point(73, 116)
		Me.mecMth12PayslipDate.Mask = mstr_DATE_MASK
		Me.mecMth12PayslipDate.Name = "mecMth12PayslipDate"
		Me.mecMth12PayslipDate.Size = New System.Drawing.Size(73, 20)
		Me.mecMth12PayslipDate.TabIndex = 1062
		'
		'mecMth12PayPeriodEnd
		'
		Me.mecMth12PayPeriodEnd.AllowPromptAsInput = False
		Me.mecMth12PayPeriodEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecMth12PayPeriodEnd.Location = New System.Drawing.Point(153, 116)
		Me.mecMth12PayPeriodEnd.Mask = mstr_DATE_MASK
		Me.mecMth12PayPeriodEnd.Name = "mecMth12PayPeriodEnd"
		Me.mecMth12PayPeriodEnd.Size = New System.Drawing.Size(73, 20)
		Me.mecMth12PayPeriodEnd.TabIndex = 1063
		'
		'txtMth12
		'
		Me.txtMth12.AcceptsReturn = True
		Me.txtMth12.BackColor = System.Drawing.SystemColors.Window
		Me.txtMth12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMth12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMth12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMth12.Location = New System.Drawing.Point(21, 119)
		Me.txtMth12.MaxLength = 2
		Me.txtMth12.Name = "txtMth12"
		Me.txtMth12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMth12.Size = New System.Drawing.Size(25, 20)
		Me.txtMth12.TabIndex = 1024
		Me.txtMth12.Text = "12"
		Me.txtMth12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMth9
		'
		Me.txtMth9.AcceptsReturn = True
		Me.txtMth9.BackColor = System.Drawing.SystemColors.Window
		Me.txtMth9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMth9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMth9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMth9.Location = New System.Drawing.Point(21, 94)
		Me.txtMth9.MaxLength = 2
		Me.txtMth9.Name = "txtMth9"
		Me.txtMth9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMth9.Size = New System.Drawing.Size(25, 20)
		Me.txtMth9.TabIndex = 1023
		Me.txtMth9.Text = "9"
		Me.txtMth9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMth6
		'
		Me.txtMth6.AcceptsReturn = True
		Me.txtMth6.BackColor = System.Drawing.SystemColors.Window
		Me.txtMth6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMth6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMth6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMth6.Location = New System.Drawing.Point(21, 71)
		Me.txtMth6.MaxLength = 2
		Me.txtMth6.Name = "txtMth6"
		Me.txtMth6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMth6.Size = New System.Drawing.Size(25, 20)
		Me.txtMth6.TabIndex = 1022
		Me.txtMth6.Text = "6"
		Me.txtMth6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMth3
		'
		Me.txtMth3.AcceptsReturn = True
		Me.txtMth3.BackColor = System.Drawing.SystemColors.Window
		Me.txtMth3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMth3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMth3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMth3.Location = New System.Drawing.Point(21, 48)
		Me.txtMth3.MaxLength = 2
		Me.txtMth3.Name = "txtMth3"
		Me.txtMth3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMth3.Size = New System.Drawing.Size(25, 20)
		Me.txtMth3.TabIndex = 1055
		Me.txtMth3.Text = "3"
		Me.txtMth3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'mecMth3PayslipDate
		'
		Me.mecMth3PayslipDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecMth3PayslipDate.Location = New System.Drawing.Point(73, 48)
		Me.mecMth3PayslipDate.Mask = mstr_DATE_MASK
		Me.mecMth3PayslipDate.Name = "mecMth3PayslipDate"
		Me.mecMth3PayslipDate.Size = New System.Drawing.Size(73, 20)
		Me.mecMth3PayslipDate.TabIndex = 1056
		Me.mecMth3PayslipDate.Tag = "DOB|0"
		'
		'mecMth3PayPeriodEnd
		'
		Me.mecMth3PayPeriodEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecMth3PayPeriodEnd.Location = New System.Drawing.Point(153, 48)
		Me.mecMth3PayPeriodEnd.Mask = mstr_DATE_MASK
		Me.mecMth3PayPeriodEnd.Name = "mecMth3PayPeriodEnd"
		Me.mecMth3PayPeriodEnd.Size = New System.Drawing.Size(73, 20)
		Me.mecMth3PayPeriodEnd.TabIndex = 1057
		Me.mecMth3PayPeriodEnd.Tag = "DOB|0"
		'
		'mecMth6PayslipDate
		'
		Me.mecMth6PayslipDate.AllowPromptAsInput = False
		Me.mecMth6PayslipDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecMth6PayslipDate.Location = New System.Drawing.Point(73, 71)
		Me.mecMth6PayslipDate.Mask = mstr_DATE_MASK
		Me.mecMth6PayslipDate.Name = "mecMth6PayslipDate"
		Me.mecMth6PayslipDate.Size = New System.Drawing.Size(73, 20)
		Me.mecMth6PayslipDate.TabIndex = 1058
		'
		'mecMth6PayPeriodEnd
		'
		Me.mecMth6PayPeriodEnd.AllowPromptAsInput = False
		Me.mecMth6PayPeriodEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mecMth6PayPeriodEnd.Location = New System.Drawing.Point(153, 71)
		Me.mecMth6PayPeriodEnd.Mask = mstr_DATE_MASK
		Me.mecMth6PayPeriodEnd.Name = "mecMth6PayPeriodEnd"
	End Sub
#End Region
End Class
