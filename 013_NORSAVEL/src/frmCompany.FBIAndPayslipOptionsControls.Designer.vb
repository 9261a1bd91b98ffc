Partial Class frmCompany
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart8()
        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.
        'Do not modify it using the code editor.
		Me.txtEmailOptionsSenderName.Location = New System.Drawing.Point(92, 48)
		Me.txtEmailOptionsSenderName.Name = "txtEmailOptionsSenderName"
        Me.txtEmailOptionsSenderName.Size = New System.Drawing.Size(127, 20)
		Me.txtEmailOptionsSenderName.TabIndex = 1252
		Me.Label100.AutoSize = True
		Me.Label100.Location = New System.Drawing.Point(13, 51)
		Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(75, 14)
		Me.Label100.TabIndex = 3
		Me.Label100.Text = "Sender Name:"
		Me.lblEmailOptionsDistribution.AutoSize = True
		Me.lblEmailOptionsDistribution.Location = New System.Drawing.Point(13, 22)
		Me.lblEmailOptionsDistribution.Name = "lblEmailOptionsDistribution"
        Me.lblEmailOptionsDistribution.Size = New System.Drawing.Size(101, 14)
		Me.lblEmailOptionsDistribution.TabIndex = 1
		Me.lblEmailOptionsDistribution.Text = "Distribution Method:"
		Me.cboEmailOptionsDistributionType.FormattingEnabled = True
		Me.cboEmailOptionsDistributionType.Location = New System.Drawing.Point(120, 19)
		Me.cboEmailOptionsDistributionType.Name = "cboEmailOptionsDistributionType"
        Me.cboEmailOptionsDistributionType.Size = New System.Drawing.Size(204, 22)
		Me.cboEmailOptionsDistributionType.TabIndex = 1251
		Me.grpEmailingReports.Controls.Add(btnSendCompanyPassword)
		Me.grpEmailingReports.Controls.Add(btnEmailConfigureCompanyMessage)
		Me.grpEmailingReports.Controls.Add(btnEmailConfigureMessage)
		Me.grpEmailingReports.Controls.Add(chkEmailPayslip)
		Me.grpEmailingReports.Controls.Add(txtRetypePassword)
		Me.grpEmailingReports.Controls.Add(txtEmailPassword)
		Me.grpEmailingReports.Controls.Add(txtEmailAddress)
		Me.grpEmailingReports.Controls.Add(Label15)
		Me.grpEmailingReports.Controls.Add(Label14)
		Me.grpEmailingReports.Controls.Add(Label12)
		Me.grpEmailingReports.Location = New System.Drawing.Point(4, 187)
		Me.grpEmailingReports.Name = "grpEmailingReports"
		Me.grpEmailingReports.Size = New System.Drawing.Size(315, 152)
		Me.grpEmailingReports.TabIndex = 1246
		Me.grpEmailingReports.TabStop = False
		Me.grpEmailingReports.Text = "Emailing"
		Me.btnSendCompanyPassword.Location = New System.Drawing.Point(175, 98)
		Me.btnSendCompanyPassword.Name = "btnSendCompanyPassword"
        Me.btnSendCompanyPassword.Size = New System.Drawing.Size(127, 23)
		Me.btnSendCompanyPassword.TabIndex = 1253
		Me.btnSendCompanyPassword.Text = "Send Password"
		Me.btnSendCompanyPassword.UseVisualStyleBackColor = True
		Me.btnEmailConfigureCompanyMessage.Location = New System.Drawing.Point(13, 123)
		Me.btnEmailConfigureCompanyMessage.Name = "btnEmailConfigureCompanyMessage"
        Me.btnEmailConfigureCompanyMessage.Size = New System.Drawing.Size(144, 23)
		Me.btnEmailConfigureCompanyMessage.TabIndex = 1251
		Me.btnEmailConfigureCompanyMessage.Text = "Configure Co Message"
		Me.btnEmailConfigureCompanyMessage.UseVisualStyleBackColor = True
		Me.btnEmailConfigureMessage.Location = New System.Drawing.Point(163, 123)
		Me.btnEmailConfigureMessage.Name = "btnEmailConfigureMessage"
        Me.btnEmailConfigureMessage.Size = New System.Drawing.Size(139, 23)
		Me.btnEmailConfigureMessage.TabIndex = 1250
		Me.btnEmailConfigureMessage.Text = "Configure Emp Message"
		Me.btnEmailConfigureMessage.UseVisualStyleBackColor = True
		Me.chkEmailPayslip.BackColor = System.Drawing.SystemColors.Control
		Me.chkEmailPayslip.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkEmailPayslip.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkEmailPayslip.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkEmailPayslip.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEmailPayslip.Location = New System.Drawing.Point(9, 99)
		Me.chkEmailPayslip.Name = "chkEmailPayslip"
		Me.chkEmailPayslip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmailPayslip.Size = New System.Drawing.Size(160, 18)
		Me.chkEmailPayslip.TabIndex = 1249
		Me.chkEmailPayslip.Text = "Email Payslips to Employees"
		Me.chkEmailPayslip.UseVisualStyleBackColor = False
		Me.txtRetypePassword.AcceptsReturn = True
		Me.txtRetypePassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtRetypePassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRetypePassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRetypePassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRetypePassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtRetypePassword.Location = New System.Drawing.Point(140, 74)
		Me.txtRetypePassword.MaxLength = 40
		Me.txtRetypePassword.Name = "txtRetypePassword"
		Me.txtRetypePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtRetypePassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRetypePassword.Size = New System.Drawing.Size(162, 20)
		Me.txtRetypePassword.TabIndex = 1248
		Me.txtRetypePassword.Tag = "RetypePassword|4"
		Me.txtRetypePassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtEmailPassword.AcceptsReturn = True
		Me.txtEmailPassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtEmailPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmailPassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmailPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmailPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtEmailPassword.Location = New System.Drawing.Point(140, 48)
		Me.txtEmailPassword.MaxLength = 40
		Me.txtEmailPassword.Name = "txtEmailPassword"
		Me.txtEmailPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtEmailPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmailPassword.Size = New System.Drawing.Size(162, 20)
		Me.txtEmailPassword.TabIndex = 1247
		Me.txtEmailPassword.Tag = "EmailPassword|4"
		Me.txtEmailPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtEmailAddress.AcceptsReturn = True
		Me.txtEmailAddress.BackColor = System.Drawing.SystemColors.Window
		Me.txtEmailAddress.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmailAddress.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmailAddress.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmailAddress.Location = New System.Drawing.Point(140, 22)
		Me.txtEmailAddress.MaxLength = 255
		Me.txtEmailAddress.Name = "txtEmailAddress"
		Me.txtEmailAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmailAddress.Size = New System.Drawing.Size(162, 20)
		Me.txtEmailAddress.TabIndex = 1246
		Me.txtEmailAddress.Tag = "EmailAddress|4"
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(10, 77)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(134, 17)
		Me.Label15.TabIndex = 291
		Me.Label15.Text = "Retype Email Password"
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(10, 51)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(100, 20)
		Me.Label14.TabIndex = 290
		Me.Label14.Text = "Email Password"
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(10, 25)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(100, 17)
		Me.Label12.TabIndex = 285
		Me.Label12.Text = "Email Address"
		Me.txtQuarterlyTaxText.Location = New System.Drawing.Point(530, 14)
		Me.txtQuarterlyTaxText.Multiline = True
		Me.txtQuarterlyTaxText.Name = "txtQuarterlyTaxText"
        Me.txtQuarterlyTaxText.Size = New System.Drawing.Size(222, 166)
		Me.txtQuarterlyTaxText.TabIndex = 1245
		Me.lblQuarterlyTaxText.BackColor = System.Drawing.SystemColors.Control
		Me.lblQuarterlyTaxText.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblQuarterlyTaxText.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblQuarterlyTaxText.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblQuarterlyTaxText.Location = New System.Drawing.Point(533, 0)
		Me.lblQuarterlyTaxText.Name = "lblQuarterlyTaxText"
		Me.lblQuarterlyTaxText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblQuarterlyTaxText.Size = New System.Drawing.Size(200, 17)
		Me.lblQuarterlyTaxText.TabIndex = 1244
		Me.lblQuarterlyTaxText.Text = "Quarterly Tax Report Text"
		Me.fraOtherReports.BackColor = System.Drawing.SystemColors.Control
		Me.fraOtherReports.Controls.Add(chkOnePageCalcAuditReport)
		Me.fraOtherReports.Controls.Add(chkPayDirect)
		Me.fraOtherReports.Controls.Add(chkShowERNIOnCalcAudit)
		Me.fraOtherReports.Controls.Add(chkThreePartP45)
		Me.fraOtherReports.Controls.Add(_chkOtherReports_4)
		Me.fraOtherReports.Controls.Add(_chkOtherReports_3)
		Me.fraOtherReports.Controls.Add(_chkOtherReports_2)
		Me.fraOtherReports.Controls.Add(_chkOtherReports_1)
		Me.fraOtherReports.Controls.Add(_chkOtherReports_0)
		Me.fraOtherReports.Controls.Add(chkBACSListDates)
		Me.fraOtherReports.Controls.Add(chkCalcAudit)
		Me.fraOtherReports.Controls.Add(chkShowAddressOnPayrollLabels)
		Me.fraOtherReports.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraOtherReports.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOtherReports.Location = New System.Drawing.Point(3, 3)
		Me.fraOtherReports.Name = "fraOtherReports"
		Me.fraOtherReports.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraOtherReports.Size = New System.Drawing.Size(521, 177)
		Me.fraOtherReports.TabIndex = 1240
		Me.fraOtherReports.TabStop = False
		Me.fraOtherReports.Text = "Other Reports"
		Me.chkOnePageCalcAuditReport.BackColor = System.Drawing.SystemColors.Control
		Me.chkOnePageCalcAuditReport.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkOnePageCalcAuditReport.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkOnePageCalcAuditReport.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkOnePageCalcAuditReport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkOnePageCalcAuditReport.Location = New System.Drawing.Point(245, 137)
		Me.chkOnePageCalcAuditReport.Name = "chkOnePageCalcAuditReport"
		Me.chkOnePageCalcAuditReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOnePageCalcAuditReport.Size = New System.Drawing.Size(261, 19)
		Me.chkOnePageCalcAuditReport.TabIndex = 1101
		Me.chkOnePageCalcAuditReport.Text = "One Page Calc Audit Report"
		Me.chkOnePageCalcAuditReport.UseVisualStyleBackColor = False
		Me.chkPayDirect.BackColor = System.Drawing.SystemColors.Control
		Me.chkPayDirect.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkPayDirect.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPayDirect.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPayDirect.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPayDirect.Location = New System.Drawing.Point(9, 137)
		Me.chkPayDirect.Name = "chkPayDirect"
		Me.chkPayDirect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPayDirect.Size = New System.Drawing.Size(225, 19)
		Me.chkPayDirect.TabIndex = 1100
		Me.chkPayDirect.Text = "Pay Direct"
		Me.chkPayDirect.UseVisualStyleBackColor = False
		Me.chkShowERNIOnCalcAudit.BackColor = System.Drawing.SystemColors.Control
		Me.chkShowERNIOnCalcAudit.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkShowERNIOnCalcAudit.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowERNIOnCalcAudit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowERNIOnCalcAudit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowERNIOnCalcAudit.Location = New System.Drawing.Point(245, 111)
		Me.chkShowERNIOnCalcAudit.Name = "chkShowERNIOnCalcAudit"
		Me.chkShowERNIOnCalcAudit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowERNIOnCalcAudit.Size = New System.Drawing.Size(261, 25)
		Me.chkShowERNIOnCalcAudit.TabIndex = 1088
		Me.chkShowERNIOnCalcAudit.Text = "Show Employers NI Earnings on Calc Audit"
		Me.chkShowERNIOnCalcAudit.UseVisualStyleBackColor = False
		Me.chkThreePartP45.BackColor = System.Drawing.SystemColors.Control
		Me.chkThreePartP45.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkThreePartP45.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkThreePartP45.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkThreePartP45.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkThreePartP45.Location = New System.Drawing.Point(245, 18)
		Me.chkThreePartP45.Name = "chkThreePartP45"
		Me.chkThreePartP45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkThreePartP45.Size = New System.Drawing.Size(261, 15)
		Me.chkThreePartP45.TabIndex = 1080
		Me.chkThreePartP45.Text = "3-Part P45"
		Me.chkThreePartP45.UseVisualStyleBackColor = False
		Me._chkOtherReports_4.BackColor = System.Drawing.SystemColors.Control
		Me._chkOtherReports_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._chkOtherReports_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkOtherReports_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkOtherReports_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOtherReports.SetIndex(Me._chkOtherReports_4, CType(4, Short))
		Me._chkOtherReports_4.Location = New System.Drawing.Point(9, 116)
		Me._chkOtherReports_4.Name = "_chkOtherReports_4"
		Me._chkOtherReports_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOtherReports_4.Size = New System.Drawing.Size(225, 15)
		Me._chkOtherReports_4.TabIndex = 1078
		Me._chkOtherReports_4.Text = "Show Year to Date on IR Remittance"
		Me._chkOtherReports_4.UseVisualStyleBackColor = False
		Me._chkOtherReports_3.BackColor = System.Drawing.SystemColors.Control
		Me._chkOtherReports_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._chkOtherReports_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkOtherReports_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkOtherReports_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOtherReports.SetIndex(Me._chkOtherReports_3, CType(3, Short))
		Me._chkOtherReports_3.Location = New System.Drawing.Point(9, 91)
		Me._chkOtherReports_3.Name = "_chkOtherReports_3"
		Me._chkOtherReports_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOtherReports_3.Size = New System.Drawing.Size(225, 19)
		Me._chkOtherReports_3.TabIndex = 1076
		Me._chkOtherReports_3.Text = "Show Employers Cost on IR Remittance"
		Me._chkOtherReports_3.UseVisualStyleBackColor = False
		Me._chkOtherReports_2.BackColor = System.Drawing.SystemColors.Control
		Me._chkOtherReports_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._chkOtherReports_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkOtherReports_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkOtherReports_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOtherReports.SetIndex(Me._chkOtherReports_2, CType(2, Short))
		Me._chkOtherReports_2.Location = New System.Drawing.Point(9, 66)
		Me._chkOtherReports_2.Name = "_chkOtherReports_2"
		Me._chkOtherReports_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOtherReports_2.Size = New System.Drawing.Size(225, 19)
		Me._chkOtherReports_2.TabIndex = 1074
		Me._chkOtherReports_2.Text = "Suppress Title Shading"
		Me._chkOtherReports_2.UseVisualStyleBackColor = False
		Me._chkOtherReports_1.BackColor = System.Drawing.SystemColors.Control
		Me._chkOtherReports_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._chkOtherReports_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkOtherReports_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkOtherReports_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOtherReports.SetIndex(Me._chkOtherReports_1, CType(1, Short))
		Me._chkOtherReports_1.Location = New System.Drawing.Point(9, 41)
		Me._chkOtherReports_1.Name = "_chkOtherReports_1"
		Me._chkOtherReports_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOtherReports_1.Size = New System.Drawing.Size(225, 19)
		Me._chkOtherReports_1.TabIndex = 1072
		Me._chkOtherReports_1.Text = "Suppress Superceded Records on P11"
		Me._chkOtherReports_1.UseVisualStyleBackColor = False
		Me._chkOtherReports_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkOtherReports_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._chkOtherReports_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkOtherReports_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkOtherReports_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOtherReports.SetIndex(Me._chkOtherReports_0, CType(0, Short))
		Me._chkOtherReports_0.Location = New System.Drawing.Point(9, 16)
		Me._chkOtherReports_0.Name = "_chkOtherReports_0"
		Me._chkOtherReports_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOtherReports_0.Size = New System.Drawing.Size(225, 19)
		Me._chkOtherReports_0.TabIndex = 1070
		Me._chkOtherReports_0.Text = "Page Throw Between Report Sections"
		Me._chkOtherReports_0.UseVisualStyleBackColor = False
		Me.chkBACSListDates.BackColor = System.Drawing.SystemColors.Control
		Me.chkBACSListDates.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkBACSListDates.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkBACSListDates.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkBACSListDates.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkBACSListDates.Location = New System.Drawing.Point(245, 93)
		Me.chkBACSListDates.Name = "chkBACSListDates"
		Me.chkBACSListDates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBACSListDates.Size = New System.Drawing.Size(261, 15)
		Me.chkBACSListDates.TabIndex = 1086
		Me.chkBACSListDates.Text = "BACS List Dates"
		Me.chkBACSListDates.UseVisualStyleBackColor = False
		Me.chkCalcAudit.BackColor = System.Drawing.SystemColors.Control
		Me.chkCalcAudit.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkCalcAudit.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCalcAudit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkCalcAudit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCalcAudit.Location = New System.Drawing.Point(245, 66)
		Me.chkCalcAudit.Name = "chkCalcAudit"
		Me.chkCalcAudit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCalcAudit.Size = New System.Drawing.Size(261, 19)
		Me.chkCalcAudit.TabIndex = 1084
		Me.chkCalcAudit.Text = "Show Calculation Audit Report NI Net of Rebate"
		Me.chkCalcAudit.UseVisualStyleBackColor = False
		Me.chkShowAddressOnPayrollLabels.BackColor = System.Drawing.SystemColors.Control
		Me.chkShowAddressOnPayrollLabels.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkShowAddressOnPayrollLabels.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowAddressOnPayrollLabels.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowAddressOnPayrollLabels.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowAddressOnPayrollLabels.Location = New System.Drawing.Point(245, 41)
		Me.chkShowAddressOnPayrollLabels.Name = "chkShowAddressOnPayrollLabels"
		Me.chkShowAddressOnPayrollLabels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowAddressOnPayrollLabels.Size = New System.Drawing.Size(261, 19)
		Me.chkShowAddressOnPayrollLabels.TabIndex = 1082
		Me.chkShowAddressOnPayrollLabels.Text = "Show Address on Payroll Labels"
		Me.chkShowAddressOnPayrollLabels.UseVisualStyleBackColor = False
		Me.TabPage1.Controls.Add(fraPayslip)
		Me.TabPage1.Location = New System.Drawing.Point(4, 40)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(820, 368)
		Me.TabPage1.TabIndex = 10
		Me.TabPage1.Text = "Payslips"
		Me.TabPage1.UseVisualStyleBackColor = True
		Me.fraPayslip.BackColor = System.Drawing.SystemColors.Control
		Me.fraPayslip.Controls.Add(Frame1)
		Me.fraPayslip.Controls.Add(cmdPayslipReportsMoveNext)
		Me.fraPayslip.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraPayslip.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPayslip.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPayslip.Location = New System.Drawing.Point(0, 0)
		Me.fraPayslip.Name = "fraPayslip"
		Me.fraPayslip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPayslip.Size = New System.Drawing.Size(797, 351)
		Me.fraPayslip.TabIndex = 1091
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(chkTotalLinesOnUmbrella)
		Me.Frame1.Controls.Add(cboPayslipType)
		Me.Frame1.Controls.Add(Label10)
		Me.Frame1.Controls.Add(chkSuppressAddressOPHZ)
		Me.Frame1.Controls.Add(chkEncrypt)
		Me.Frame1.Controls.Add(chkMasterMailerBoxes)
		Me.Frame1.Controls.Add(chkShowERNI)
		Me.Frame1.Controls.Add(chkWindowedOHPZ1)
		Me.Frame1.Controls.Add(chkShowHolidayCredits)
		Me.Frame1.Controls.Add(chkSuppressTitles)
		Me.Frame1.Controls.Add(chkForenamesOnPayslip)
		Me.Frame1.Controls.Add(chkShowEmployersPension)
		Me.Frame1.Controls.Add(chkShowHolidayPay)
		Me.Frame1.Controls.Add(chkPrintSalutation)
		Me.Frame1.Controls.Add(chkSinglePayslip)
		Me.Frame1.Controls.Add(chkShowPayMethod)
		Me.Frame1.Controls.Add(chkPrintZeroNetPay)
		Me.Frame1.Controls.Add(chkPayslipBoxes)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(4, 11)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(568, 271)
		Me.Frame1.TabIndex = 1371
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Payslip Options"
		Me.chkTotalLinesOnUmbrella.BackColor = System.Drawing.SystemColors.Control
		Me.chkTotalLinesOnUmbrella.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkTotalLinesOnUmbrella.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTotalLinesOnUmbrella.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkTotalLinesOnUmbrella.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTotalLinesOnUmbrella.Location = New System.Drawing.Point(23, 228)
		Me.chkTotalLinesOnUmbrella.Name = "chkTotalLinesOnUmbrella"
		Me.chkTotalLinesOnUmbrella.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTotalLinesOnUmbrella.Size = New System.Drawing.Size(229, 19)
		Me.chkTotalLinesOnUmbrella.TabIndex = 1302
		Me.chkTotalLinesOnUmbrella.Text = "Total lines on Umbrella 2"
		Me.chkTotalLinesOnUmbrella.UseVisualStyleBackColor = False
		Me.cboPayslipType.BackColor = System.Drawing.SystemColors.Window
		Me.cboPayslipType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPayslipType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPayslipType.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPayslipType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPayslipType.Location = New System.Drawing.Point(280, 225)
		Me.cboPayslipType.Name = "cboPayslipType"
		Me.cboPayslipType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPayslipType.Size = New System.Drawing.Size(225, 22)
		Me.cboPayslipType.TabIndex = 1290
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(278, 205)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(113, 17)
		Me.Label10.TabIndex = 1301
		Me.Label10.Text = "Default Payslip type"
		Me.chkSuppressAddressOPHZ.BackColor = System.Drawing.SystemColors.Control
		Me.chkSuppressAddressOPHZ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkSuppressAddressOPHZ.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSuppressAddressOPHZ.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSuppressAddressOPHZ.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSuppressAddressOPHZ.Location = New System.Drawing.Point(277, 153)
		Me.chkSuppressAddressOPHZ.Name = "chkSuppressAddressOPHZ"
		Me.chkSuppressAddressOPHZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSuppressAddressOPHZ.Size = New System.Drawing.Size(214, 18)
		Me.chkSuppressAddressOPHZ.TabIndex = 1270
		Me.chkSuppressAddressOPHZ.Text = "Suppress Addresses on OPHZ"
		Me.chkSuppressAddressOPHZ.UseVisualStyleBackColor = False
		Me.chkEncrypt.BackColor = System.Drawing.SystemColors.Control
		Me.chkEncrypt.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkEncrypt.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkEncrypt.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkEncrypt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEncrypt.Location = New System.Drawing.Point(277, 130)
		Me.chkEncrypt.Name = "chkEncrypt"
		Me.chkEncrypt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEncrypt.Size = New System.Drawing.Size(214, 18)
		Me.chkEncrypt.TabIndex = 1260
		Me.chkEncrypt.Text = "Encrypt email payslips"
		Me.chkEncrypt.UseVisualStyleBackColor = False
		Me.chkMasterMailerBoxes.BackColor = System.Drawing.SystemColors.Control
		Me.chkMasterMailerBoxes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkMasterMailerBoxes.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMasterMailerBoxes.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkMasterMailerBoxes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMasterMailerBoxes.Location = New System.Drawing.Point(277, 107)
		Me.chkMasterMailerBoxes.Name = "chkMasterMailerBoxes"
		Me.chkMasterMailerBoxes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMasterMailerBoxes.Size = New System.Drawing.Size(214, 18)
		Me.chkMasterMailerBoxes.TabIndex = 1250
		Me.chkMasterMailerBoxes.Text = "Print boxes on Master Mailer"
		Me.chkMasterMailerBoxes.UseVisualStyleBackColor = False
		Me.chkShowERNI.BackColor = System.Drawing.SystemColors.Control
		Me.chkShowERNI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkShowERNI.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowERNI.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowERNI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowERNI.Location = New System.Drawing.Point(23, 109)
		Me.chkShowERNI.Name = "chkShowERNI"
		Me.chkShowERNI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowERNI.Size = New System.Drawing.Size(229, 17)
		Me.chkShowERNI.TabIndex = 1160
		Me.chkShowERNI.Text = "Show Employers NI (QC01\SE37)"
		Me.chkShowERNI.UseVisualStyleBackColor = False
		Me.chkWindowedOHPZ1.BackColor = System.Drawing.SystemColors.Control
		Me.chkWindowedOHPZ1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkWindowedOHPZ1.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWindowedOHPZ1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkWindowedOHPZ1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWindowedOHPZ1.Location = New System.Drawing.Point(277, 15)
		Me.chkWindowedOHPZ1.Name = "chkWindowedOHPZ1"
		Me.chkWindowedOHPZ1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWindowedOHPZ1.Size = New System.Drawing.Size(214, 18)
		Me.chkWindowedOHPZ1.TabIndex = 1210
		Me.chkWindowedOHPZ1.Text = "Windowed OHPZ1"
		Me.chkWindowedOHPZ1.UseVisualStyleBackColor = False
		Me.chkShowHolidayCredits.BackColor = System.Drawing.SystemColors.Control
		Me.chkShowHolidayCredits.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkShowHolidayCredits.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowHolidayCredits.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowHolidayCredits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowHolidayCredits.Location = New System.Drawing.Point(277, 38)
		Me.chkShowHolidayCredits.Name = "chkShowHolidayCredits"
		Me.chkShowHolidayCredits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowHolidayCredits.Size = New System.Drawing.Size(214, 18)
		Me.chkShowHolidayCredits.TabIndex = 1220
		Me.chkShowHolidayCredits.Text = "Show Holiday Credits"
		Me.chkShowHolidayCredits.UseVisualStyleBackColor = False
		Me.chkSuppressTitles.BackColor = System.Drawing.SystemColors.Control
		Me.chkSuppressTitles.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkSuppressTitles.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSuppressTitles.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSuppressTitles.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSuppressTitles.Location = New System.Drawing.Point(23, 157)
		Me.chkSuppressTitles.Name = "chkSuppressTitles"
		Me.chkSuppressTitles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSuppressTitles.Size = New System.Drawing.Size(229, 17)
		Me.chkSuppressTitles.TabIndex = 1180
		Me.chkSuppressTitles.Text = "Suppress Titles"
		Me.chkSuppressTitles.UseVisualStyleBackColor = False
		Me.chkForenamesOnPayslip.BackColor = System.Drawing.SystemColors.Control
		Me.chkForenamesOnPayslip.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkForenamesOnPayslip.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkForenamesOnPayslip.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkForenamesOnPayslip.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkForenamesOnPayslip.Location = New System.Drawing.Point(23, 37)
		Me.chkForenamesOnPayslip.Name = "chkForenamesOnPayslip"
		Me.chkForenamesOnPayslip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkForenamesOnPayslip.Size = New System.Drawing.Size(229, 17)
		Me.chkForenamesOnPayslip.TabIndex = 1120
		Me.chkForenamesOnPayslip.Text = "Print Forename on Payslip"
		Me.chkForenamesOnPayslip.UseVisualStyleBackColor = False
		Me.chkShowEmployersPension.BackColor = System.Drawing.SystemColors.Control
		Me.chkShowEmployersPension.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkShowEmployersPension.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowEmployersPension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowEmployersPension.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowEmployersPension.Location = New System.Drawing.Point(277, 61)
		Me.chkShowEmployersPension.Name = "chkShowEmployersPension"
		Me.chkShowEmployersPension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowEmployersPension.Size = New System.Drawing.Size(214, 18)
		Me.chkShowEmployersPension.TabIndex = 1230
		Me.chkShowEmployersPension.Text = "Show Employers Pension"
		Me.chkShowEmployersPension.UseVisualStyleBackColor = False
		Me.chkShowHolidayPay.BackColor = System.Drawing.SystemColors.Control
		Me.chkShowHolidayPay.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkShowHolidayPay.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowHolidayPay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowHolidayPay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowHolidayPay.Location = New System.Drawing.Point(23, 181)
		Me.chkShowHolidayPay.Name = "chkShowHolidayPay"
		Me.chkShowHolidayPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowHolidayPay.Size = New System.Drawing.Size(229, 17)
		Me.chkShowHolidayPay.TabIndex = 1190
		Me.chkShowHolidayPay.Text = "Show Holiday Entitlement"
		Me.chkShowHolidayPay.UseVisualStyleBackColor = False
		Me.chkPrintSalutation.BackColor = System.Drawing.SystemColors.Control
		Me.chkPrintSalutation.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkPrintSalutation.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPrintSalutation.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPrintSalutation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPrintSalutation.Location = New System.Drawing.Point(23, 133)
		Me.chkPrintSalutation.Name = "chkPrintSalutation"
		Me.chkPrintSalutation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPrintSalutation.Size = New System.Drawing.Size(229, 17)
		Me.chkPrintSalutation.TabIndex = 1170
		Me.chkPrintSalutation.Text = "Print Salutation"
		Me.chkPrintSalutation.UseVisualStyleBackColor = False
		Me.chkSinglePayslip.BackColor = System.Drawing.SystemColors.Control
		Me.chkSinglePayslip.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkSinglePayslip.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSinglePayslip.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSinglePayslip.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSinglePayslip.Location = New System.Drawing.Point(23, 15)
		Me.chkSinglePayslip.Name = "chkSinglePayslip"
		Me.chkSinglePayslip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSinglePayslip.Size = New System.Drawing.Size(229, 17)
		Me.chkSinglePayslip.TabIndex = 1110
		Me.chkSinglePayslip.Text = "Single Payslip Per Page"
		Me.chkSinglePayslip.UseVisualStyleBackColor = False
		Me.chkShowPayMethod.BackColor = System.Drawing.SystemColors.Control
		Me.chkShowPayMethod.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkShowPayMethod.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowPayMethod.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowPayMethod.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowPayMethod.Location = New System.Drawing.Point(23, 61)
		Me.chkShowPayMethod.Name = "chkShowPayMethod"
		Me.chkShowPayMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowPayMethod.Size = New System.Drawing.Size(229, 17)
		Me.chkShowPayMethod.TabIndex = 1130
		Me.chkShowPayMethod.Text = "Show Pay Method"
		Me.chkShowPayMethod.UseVisualStyleBackColor = False
		Me.chkPrintZeroNetPay.BackColor = System.Drawing.SystemColors.Control
		Me.chkPrintZeroNetPay.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkPrintZeroNetPay.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPrintZeroNetPay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPrintZeroNetPay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPrintZeroNetPay.Location = New System.Drawing.Point(23, 204)
		Me.chkPrintZeroNetPay.Name = "chkPrintZeroNetPay"
		Me.chkPrintZeroNetPay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPrintZeroNetPay.Size = New System.Drawing.Size(229, 18)
		Me.chkPrintZeroNetPay.TabIndex = 1200
		Me.chkPrintZeroNetPay.Text = "Print Zero Net Pay"
		Me.chkPrintZeroNetPay.UseVisualStyleBackColor = False
		Me.chkPayslipBoxes.BackColor = System.Drawing.SystemColors.Control
		Me.chkPayslipBoxes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkPayslipBoxes.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPayslipBoxes.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPayslipBoxes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPayslipBoxes.Location = New System.Drawing.Point(23, 85)
		Me.chkPayslipBoxes.Name = "chkPayslipBoxes"
		Me.chkPayslipBoxes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPayslipBoxes.Size = New System.Drawing.Size(229, 17)
		Me.chkPayslipBoxes.TabIndex = 1150
		Me.chkPayslipBoxes.Text = "Print Boxes on Security Payslip (QC33)"
		Me.chkPayslipBoxes.UseVisualStyleBackColor = False
		Me._tabCompany_TabPage5.Controls.Add(fraFBI)
		Me._tabCompany_TabPage5.Location = New System.Drawing.Point(4, 40)
		Me._tabCompany_TabPage5.Name = "_tabCompany_TabPage5"
        Me._tabCompany_TabPage5.Size = New System.Drawing.Size(820, 368)
		Me._tabCompany_TabPage5.TabIndex = 5
		Me._tabCompany_TabPage5.Text = "FBI"
		Me._tabCompany_TabPage5.UseVisualStyleBackColor = True
		Me.fraFBI.BackColor = System.Drawing.SystemColors.Control
		Me.fraFBI.Controls.Add(chkMicroEmployerTempRelaxation)
		Me.fraFBI.Controls.Add(chkRTIOnBoarded)
		Me.fraFBI.Controls.Add(chkRTIEnabled)
		Me.fraFBI.Controls.Add(chkFBIRegistered)
		Me.fraFBI.Controls.Add(txtPassword)
		Me.fraFBI.Controls.Add(txtSenderID)
		Me.fraFBI.Controls.Add(cmdFBIMoveNext)
		Me.fraFBI.Controls.Add(txtFaxExtension)
		Me.fraFBI.Controls.Add(chkFaxWork)
		Me.fraFBI.Controls.Add(chkFaxMobile)
		Me.fraFBI.Controls.Add(txtFax)
		Me.fraFBI.Controls.Add(txtTelephoneExtension)
		Me.fraFBI.Controls.Add(chkTelephoneWork)
		Me.fraFBI.Controls.Add(chkTelephoneMobile)
		Me.fraFBI.Controls.Add(txtTelephone)
		Me.fraFBI.Controls.Add(chkEmailWork)
		Me.fraFBI.Controls.Add(txtEmail)
		Me.fraFBI.Controls.Add(txtSurname)
		Me.fraFBI.Controls.Add(txtForename)
		Me.fraFBI.Controls.Add(chkEmailPreferred)
		Me.fraFBI.Controls.Add(chkTelephonePreferred)
		Me.fraFBI.Controls.Add(chkFaxPreferred)
		Me.fraFBI.Controls.Add(cboTitle)
		Me.fraFBI.Controls.Add(Label9)
		Me.fraFBI.Controls.Add(Label3)
		Me.fraFBI.Controls.Add(_lblFormLabel_39)
		Me.fraFBI.Controls.Add(_lblFormLabel_38)
		Me.fraFBI.Controls.Add(_lblFormLabel_37)
		Me.fraFBI.Controls.Add(lblFormaLabel)
		Me.fraFBI.Controls.Add(_lblFormLabel_36)
		Me.fraFBI.Controls.Add(_lblFormLabel_35)
		Me.fraFBI.Controls.Add(_lblFormLabel_34)
		Me.fraFBI.Controls.Add(_lblFormLabel_33)
		Me.fraFBI.Controls.Add(_lblFormLabel_32)
		Me.fraFBI.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraFBI.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraFBI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraFBI.Location = New System.Drawing.Point(0, 0)
		Me.fraFBI.Name = "fraFBI"
		Me.fraFBI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFBI.Size = New System.Drawing.Size(797, 343)
		Me.fraFBI.TabIndex = 1380
		Me.chkMicroEmployerTempRelaxation.AutoSize = True
		Me.chkMicroEmployerTempRelaxation.Location = New System.Drawing.Point(320, 258)
		Me.chkMicroEmployerTempRelaxation.Name = "chkMicroEmployerTempRelaxation"
        Me.chkMicroEmployerTempRelaxation.Size = New System.Drawing.Size(301, 18)
		Me.chkMicroEmployerTempRelaxation.TabIndex = 1733
		Me.chkMicroEmployerTempRelaxation.Text = "Micro Employer using temporary ""on or before"" relaxation"
		Me.chkMicroEmployerTempRelaxation.UseVisualStyleBackColor = True
		Me.chkMicroEmployerTempRelaxation.Visible = False
		Me.chkRTIOnBoarded.BackColor = System.Drawing.SystemColors.Control
		Me.chkRTIOnBoarded.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkRTIOnBoarded.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkRTIOnBoarded.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRTIOnBoarded.Location = New System.Drawing.Point(521, 235)
		Me.chkRTIOnBoarded.Name = "chkRTIOnBoarded"
		Me.chkRTIOnBoarded.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRTIOnBoarded.Size = New System.Drawing.Size(114, 17)
		Me.chkRTIOnBoarded.TabIndex = 1732
		Me.chkRTIOnBoarded.Text = "RTI On-boarded"
		Me.chkRTIOnBoarded.UseVisualStyleBackColor = False
		Me.chkRTIOnBoarded.Visible = False
		Me.chkRTIEnabled.BackColor = System.Drawing.SystemColors.Control
		Me.chkRTIEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkRTIEnabled.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkRTIEnabled.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRTIEnabled.Location = New System.Drawing.Point(439, 231)
		Me.chkRTIEnabled.Name = "chkRTIEnabled"
		Me.chkRTIEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRTIEnabled.Size = New System.Drawing.Size(90, 21)
		Me.chkRTIEnabled.TabIndex = 1575
		Me.chkRTIEnabled.Text = "RTI Enabled"
		Me.chkRTIEnabled.UseVisualStyleBackColor = False
		Me.chkFBIRegistered.BackColor = System.Drawing.SystemColors.Control
		Me.chkFBIRegistered.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkFBIRegistered.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkFBIRegistered.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFBIRegistered.Location = New System.Drawing.Point(320, 231)
		Me.chkFBIRegistered.Name = "chkFBIRegistered"
		Me.chkFBIRegistered.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFBIRegistered.Size = New System.Drawing.Size(113, 21)
		Me.chkFBIRegistered.TabIndex = 1570
		Me.chkFBIRegistered.Text = "FBI(2) Registered"
		Me.chkFBIRegistered.UseVisualStyleBackColor = False
		Me.txtPassword.AcceptsReturn = True
		Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPassword.Location = New System.Drawing.Point(128, 256)
		Me.txtPassword.MaxLength = 12
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(129, 20)
		Me.txtPassword.TabIndex = 1560
		Me.txtSenderID.AcceptsReturn = True
		Me.txtSenderID.BackColor = System.Drawing.SystemColors.Window
		Me.txtSenderID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSenderID.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSenderID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSenderID.Location = New System.Drawing.Point(128, 232)
		Me.txtSenderID.MaxLength = 50
		Me.txtSenderID.Name = "txtSenderID"
		Me.txtSenderID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSenderID.Size = New System.Drawing.Size(129, 20)
		Me.txtSenderID.TabIndex = 1550
		Me.txtFaxExtension.AcceptsReturn = True
		Me.txtFaxExtension.BackColor = System.Drawing.SystemColors.Window
		Me.txtFaxExtension.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFaxExtension.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFaxExtension.ForeColor = System.Drawing.SystemColors.WindowText
	End Sub
#End Region 
End Class
