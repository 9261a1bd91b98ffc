Partial Class frmTaxRates
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart13()
		Me._lblA2_23.Location = New System.Drawing.Point(128, 248)
		Me._lblA2_23.Name = "_lblA2_23"
		Me._lblA2_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA2_23.Size = New System.Drawing.Size(33, 17)
		Me._lblA2_23.TabIndex = 211
		Me._lblA2_23.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblA1_23.BackColor = System.Drawing.SystemColors.Info
		Me._lblA1_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblA1_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblA1_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblA1_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblA1.SetIndex(Me._lblA1_23, CType(23, Short))
		Me._lblA1_23.Location = New System.Drawing.Point(88, 248)
		Me._lblA1_23.Name = "_lblA1_23"
		Me._lblA1_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblA1_23.Size = New System.Drawing.Size(33, 17)
		Me._lblA1_23.TabIndex = 212
		Me._lblA1_23.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_107.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_107.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_107.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_107.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_107, CType(107, Short))
		Me._lblFormLabel_107.Location = New System.Drawing.Point(56, 48)
		Me._lblFormLabel_107.Name = "_lblFormLabel_107"
		Me._lblFormLabel_107.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_107.Size = New System.Drawing.Size(17, 17)
		Me._lblFormLabel_107.TabIndex = 213
		Me._lblFormLabel_107.Text = "%"
		Me._tabRates_TabPage6.BackColor = System.Drawing.SystemColors.Control
		Me._tabRates_TabPage6.Controls.Add(lblSSPReclaimPercent)
		Me._tabRates_TabPage6.Controls.Add(lblSSPReclaim)
		Me._tabRates_TabPage6.Controls.Add(lblSSPReclaimPrompt)
		Me._tabRates_TabPage6.Controls.Add(lblSSPRBursePercent)
		Me._tabRates_TabPage6.Controls.Add(lblSSPRBurse)
		Me._tabRates_TabPage6.Controls.Add(lblReimbursement)
		Me._tabRates_TabPage6.Controls.Add(lblSSPRate)
		Me._tabRates_TabPage6.Controls.Add(_lblFormLabel_112)
		Me._tabRates_TabPage6.Controls.Add(lblSSPThreshold)
		Me._tabRates_TabPage6.Controls.Add(_lblFormLabel_113)
		Me._tabRates_TabPage6.Controls.Add(lblPIWLinkDays)
		Me._tabRates_TabPage6.Controls.Add(_lblFormLabel_75)
		Me._tabRates_TabPage6.Controls.Add(lblWaitingDays)
		Me._tabRates_TabPage6.Controls.Add(_lblFormLabel_84)
		Me._tabRates_TabPage6.Controls.Add(lblMaxWeeksSSP)
		Me._tabRates_TabPage6.Controls.Add(_lblFormLabel_86)
		Me._tabRates_TabPage6.Location = New System.Drawing.Point(4, 40)
		Me._tabRates_TabPage6.Name = "_tabRates_TabPage6"
		Me._tabRates_TabPage6.Size = New System.Drawing.Size(606, 395)
		Me._tabRates_TabPage6.TabIndex = 6
		Me._tabRates_TabPage6.Text = "SSP"
		lblSSPReclaimPercent.BackColor = System.Drawing.SystemColors.Control
		lblSSPReclaimPercent.Cursor = System.Windows.Forms.Cursors.Default
		lblSSPReclaimPercent.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSSPReclaimPercent.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(lblSSPReclaimPercent, CType(108, Short))
		lblSSPReclaimPercent.Location = New System.Drawing.Point(288, 241)
		lblSSPReclaimPercent.Name = "lblSSPReclaimPercent"
		lblSSPReclaimPercent.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSSPReclaimPercent.Size = New System.Drawing.Size(17, 17)
		lblSSPReclaimPercent.TabIndex = 214
		lblSSPReclaimPercent.Text = "%"
		lblSSPReclaim.BackColor = System.Drawing.SystemColors.Info
		lblSSPReclaim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSSPReclaim.Cursor = System.Windows.Forms.Cursors.Default
		lblSSPReclaim.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSSPReclaim.ForeColor = System.Drawing.SystemColors.ControlText
		lblSSPReclaim.Location = New System.Drawing.Point(240, 241)
		lblSSPReclaim.Name = "lblSSPReclaim"
		lblSSPReclaim.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSSPReclaim.Size = New System.Drawing.Size(41, 17)
		lblSSPReclaim.TabIndex = 215
		lblSSPReclaim.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSSPReclaimPrompt.BackColor = System.Drawing.SystemColors.Control
		lblSSPReclaimPrompt.Cursor = System.Windows.Forms.Cursors.Default
		lblSSPReclaimPrompt.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSSPReclaimPrompt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(lblSSPReclaimPrompt, CType(109, Short))
		lblSSPReclaimPrompt.Location = New System.Drawing.Point(15, 233)
		lblSSPReclaimPrompt.Name = "lblSSPReclaimPrompt"
		lblSSPReclaimPrompt.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSSPReclaimPrompt.Size = New System.Drawing.Size(210, 41)
		lblSSPReclaimPrompt.TabIndex = 216
		lblSSPReclaimPrompt.Text = "Reclaimable Rate as a %age of SSP value above the Reimbursement Threshold"
		lblSSPReclaimPrompt.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSSPRBursePercent.BackColor = System.Drawing.SystemColors.Control
		lblSSPRBursePercent.Cursor = System.Windows.Forms.Cursors.Default
		lblSSPRBursePercent.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSSPRBursePercent.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(lblSSPRBursePercent, CType(110, Short))
		lblSSPRBursePercent.Location = New System.Drawing.Point(288, 282)
		lblSSPRBursePercent.Name = "lblSSPRBursePercent"
		lblSSPRBursePercent.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSSPRBursePercent.Size = New System.Drawing.Size(17, 17)
		lblSSPRBursePercent.TabIndex = 217
		lblSSPRBursePercent.Text = "%"
		lblSSPRBurse.BackColor = System.Drawing.SystemColors.Info
		lblSSPRBurse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSSPRBurse.Cursor = System.Windows.Forms.Cursors.Default
		lblSSPRBurse.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSSPRBurse.ForeColor = System.Drawing.SystemColors.ControlText
		lblSSPRBurse.Location = New System.Drawing.Point(240, 282)
		lblSSPRBurse.Name = "lblSSPRBurse"
		lblSSPRBurse.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSSPRBurse.Size = New System.Drawing.Size(41, 17)
		lblSSPRBurse.TabIndex = 218
		lblSSPRBurse.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblReimbursement.BackColor = System.Drawing.SystemColors.Control
		lblReimbursement.Cursor = System.Windows.Forms.Cursors.Default
		lblReimbursement.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblReimbursement.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(lblReimbursement, CType(111, Short))
		lblReimbursement.Location = New System.Drawing.Point(7, 274)
		lblReimbursement.Name = "lblReimbursement"
		lblReimbursement.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblReimbursement.Size = New System.Drawing.Size(218, 41)
		lblReimbursement.TabIndex = 219
		lblReimbursement.Text = "Reimbursement Threshold as a %age of total NICs, excluding Class 1A "
		lblReimbursement.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSSPRate.BackColor = System.Drawing.SystemColors.Info
		lblSSPRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSSPRate.Cursor = System.Windows.Forms.Cursors.Default
		lblSSPRate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSSPRate.ForeColor = System.Drawing.SystemColors.ControlText
		lblSSPRate.Location = New System.Drawing.Point(240, 208)
		lblSSPRate.Name = "lblSSPRate"
		lblSSPRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSSPRate.Size = New System.Drawing.Size(41, 17)
		lblSSPRate.TabIndex = 220
		lblSSPRate.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_112.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_112.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_112.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_112.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_112, CType(112, Short))
		Me._lblFormLabel_112.Location = New System.Drawing.Point(63, 200)
		Me._lblFormLabel_112.Name = "_lblFormLabel_112"
		Me._lblFormLabel_112.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_112.Size = New System.Drawing.Size(162, 33)
		Me._lblFormLabel_112.TabIndex = 221
		Me._lblFormLabel_112.Text = "Weekly SSP Rate at and above the Threshold "
		Me._lblFormLabel_112.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSSPThreshold.BackColor = System.Drawing.SystemColors.Info
		lblSSPThreshold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSSPThreshold.Cursor = System.Windows.Forms.Cursors.Default
		lblSSPThreshold.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSSPThreshold.ForeColor = System.Drawing.SystemColors.ControlText
		lblSSPThreshold.Location = New System.Drawing.Point(240, 176)
		lblSSPThreshold.Name = "lblSSPThreshold"
		lblSSPThreshold.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSSPThreshold.Size = New System.Drawing.Size(41, 17)
		lblSSPThreshold.TabIndex = 222
		lblSSPThreshold.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_113.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_113.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_113.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_113.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_113, CType(113, Short))
		Me._lblFormLabel_113.Location = New System.Drawing.Point(37, 168)
		Me._lblFormLabel_113.Name = "_lblFormLabel_113"
		Me._lblFormLabel_113.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_113.Size = New System.Drawing.Size(188, 25)
		Me._lblFormLabel_113.TabIndex = 223
		Me._lblFormLabel_113.Text = "Average Weekly Earnings Threshold "
		Me._lblFormLabel_113.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblPIWLinkDays.BackColor = System.Drawing.SystemColors.Info
		lblPIWLinkDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblPIWLinkDays.Cursor = System.Windows.Forms.Cursors.Default
		lblPIWLinkDays.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblPIWLinkDays.ForeColor = System.Drawing.SystemColors.ControlText
		lblPIWLinkDays.Location = New System.Drawing.Point(240, 80)
		lblPIWLinkDays.Name = "lblPIWLinkDays"
		lblPIWLinkDays.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblPIWLinkDays.Size = New System.Drawing.Size(41, 17)
		lblPIWLinkDays.TabIndex = 250
		lblPIWLinkDays.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_75.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_75.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_75.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_75.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_75, CType(75, Short))
		Me._lblFormLabel_75.Location = New System.Drawing.Point(63, 80)
		Me._lblFormLabel_75.Name = "_lblFormLabel_75"
		Me._lblFormLabel_75.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_75.Size = New System.Drawing.Size(162, 17)
		Me._lblFormLabel_75.TabIndex = 251
		Me._lblFormLabel_75.Text = "PIW Link Days"
		Me._lblFormLabel_75.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblWaitingDays.BackColor = System.Drawing.SystemColors.Info
		lblWaitingDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblWaitingDays.Cursor = System.Windows.Forms.Cursors.Default
		lblWaitingDays.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblWaitingDays.ForeColor = System.Drawing.SystemColors.ControlText
		lblWaitingDays.Location = New System.Drawing.Point(240, 112)
		lblWaitingDays.Name = "lblWaitingDays"
		lblWaitingDays.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblWaitingDays.Size = New System.Drawing.Size(41, 17)
		lblWaitingDays.TabIndex = 252
		lblWaitingDays.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_84.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_84.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_84.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_84.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_84, CType(84, Short))
		Me._lblFormLabel_84.Location = New System.Drawing.Point(63, 112)
		Me._lblFormLabel_84.Name = "_lblFormLabel_84"
		Me._lblFormLabel_84.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_84.Size = New System.Drawing.Size(162, 17)
		Me._lblFormLabel_84.TabIndex = 253
		Me._lblFormLabel_84.Text = "Waiting Days"
		Me._lblFormLabel_84.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblMaxWeeksSSP.BackColor = System.Drawing.SystemColors.Info
		lblMaxWeeksSSP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblMaxWeeksSSP.Cursor = System.Windows.Forms.Cursors.Default
		lblMaxWeeksSSP.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblMaxWeeksSSP.ForeColor = System.Drawing.SystemColors.ControlText
		lblMaxWeeksSSP.Location = New System.Drawing.Point(240, 144)
		lblMaxWeeksSSP.Name = "lblMaxWeeksSSP"
		lblMaxWeeksSSP.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblMaxWeeksSSP.Size = New System.Drawing.Size(41, 17)
		lblMaxWeeksSSP.TabIndex = 254
		lblMaxWeeksSSP.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_86.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_86.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_86.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_86.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_86, CType(86, Short))
		Me._lblFormLabel_86.Location = New System.Drawing.Point(63, 144)
		Me._lblFormLabel_86.Name = "_lblFormLabel_86"
		Me._lblFormLabel_86.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_86.Size = New System.Drawing.Size(162, 17)
		Me._lblFormLabel_86.TabIndex = 255
		Me._lblFormLabel_86.Text = "Maximum weeks SSP Payable"
		Me._lblFormLabel_86.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._tabRates_TabPage7.BackColor = System.Drawing.SystemColors.Control
		Me._tabRates_TabPage7.Controls.Add(Frame2)
		Me._tabRates_TabPage7.Location = New System.Drawing.Point(4, 40)
		Me._tabRates_TabPage7.Name = "_tabRates_TabPage7"
		Me._tabRates_TabPage7.Size = New System.Drawing.Size(606, 395)
		Me._tabRates_TabPage7.TabIndex = 7
		Me._tabRates_TabPage7.Text = "SMP/SAP/SPP "
		Frame2.BackColor = System.Drawing.SystemColors.Control
		Frame2.Controls.Add(lblSAPMaxHigher)
		Frame2.Controls.Add(lblShPPSplitDays)
		Frame2.Controls.Add(lblSMPCol5)
		Frame2.Controls.Add(lblShPPHigher)
		Frame2.Controls.Add(lblShPPLower)
		Frame2.Controls.Add(lblShPPStd)
		Frame2.Controls.Add(lblShPPPrior)
		Frame2.Controls.Add(lblShPPMaxWksatStdRateAfterDate)
		Frame2.Controls.Add(lblKITDays)
		Frame2.Controls.Add(lblSMPKITDays)
		Frame2.Controls.Add(lblSPPKITDays)
		Frame2.Controls.Add(lblSPPAKITDays)
		Frame2.Controls.Add(lblSAPKITDays)
		Frame2.Controls.Add(_lblFormLabel_114)
		Frame2.Controls.Add(_lblFormLabel_115)
		Frame2.Controls.Add(_lblFormLabel_116)
		Frame2.Controls.Add(lblNoSERComp)
		Frame2.Controls.Add(_lblFormLabel_117)
		Frame2.Controls.Add(lblNoSERClaim)
		Frame2.Controls.Add(_lblFormLabel_118)
		Frame2.Controls.Add(_lblFormLabel_119)
		Frame2.Controls.Add(_lblFormLabel_120)
		Frame2.Controls.Add(_lblFormLabel_121)
		Frame2.Controls.Add(lblSERComp)
		Frame2.Controls.Add(_lblFormLabel_122)
		Frame2.Controls.Add(_lblFormLabel_123)
		Frame2.Controls.Add(lblSERClaim)
		Frame2.Controls.Add(_lblFormLabel_124)
		Frame2.Controls.Add(lblSMPLower)
		Frame2.Controls.Add(lblSMPHigher)
		Frame2.Controls.Add(lblSMPCol1)
		Frame2.Controls.Add(lblSMPCol4)
		Frame2.Controls.Add(lblSMPCol2)
		Frame2.Controls.Add(lblSMPCol3)
		Frame2.Controls.Add(_lblFormLabel_132)
		Frame2.Controls.Add(_lblFormLabel_133)
		Frame2.Controls.Add(_lblFormLabel_134)
		Frame2.Controls.Add(lblSPPAHigher)
		Frame2.Controls.Add(lblSPPHigher)
		Frame2.Controls.Add(lblSAPHigher)
		Frame2.Controls.Add(lblSPPLower)
		Frame2.Controls.Add(lblSPPALower)
		Frame2.Controls.Add(lblSAPLower)
		Frame2.Controls.Add(lblSMPStd)
		Frame2.Controls.Add(lblSPPStd)
		Frame2.Controls.Add(lblSPPAStd)
		Frame2.Controls.Add(lblSAPStd)
		Frame2.Controls.Add(lblSMPMaxHigher)
		Frame2.Controls.Add(lblSMPPrior)
		Frame2.Controls.Add(lblSPPAPrior)
		Frame2.Controls.Add(lblSPPPrior)
		Frame2.Controls.Add(lblSAPPrior)
		Frame2.Controls.Add(_lblFormLabel_135)
		Frame2.Controls.Add(Label18)
		Frame2.Controls.Add(Label17)
		Frame2.Controls.Add(lblAfterDate)
		Frame2.Controls.Add(lblSMPMaxWksatStdRateAfterDate)
		Frame2.Controls.Add(lblMaxWksatSTDRate2)
		Frame2.Controls.Add(lblSAPMaxWksatStdRateAfterDate)
		Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Frame2.Location = New System.Drawing.Point(8, 27)
		Frame2.Name = "Frame2"
		Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Frame2.Size = New System.Drawing.Size(425, 349)
		Frame2.TabIndex = 382
		Frame2.TabStop = False
		lblSAPMaxHigher.BackColor = System.Drawing.SystemColors.Info
		lblSAPMaxHigher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSAPMaxHigher.Cursor = System.Windows.Forms.Cursors.Default
		lblSAPMaxHigher.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSAPMaxHigher.ForeColor = System.Drawing.SystemColors.ControlText
		lblSAPMaxHigher.Location = New System.Drawing.Point(308, 73)
		lblSAPMaxHigher.Name = "lblSAPMaxHigher"
		lblSAPMaxHigher.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSAPMaxHigher.Size = New System.Drawing.Size(43, 21)
		lblSAPMaxHigher.TabIndex = 441
		lblSAPMaxHigher.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblShPPSplitDays.BackColor = System.Drawing.SystemColors.Info
		lblShPPSplitDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblShPPSplitDays.Cursor = System.Windows.Forms.Cursors.Default
		lblShPPSplitDays.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblShPPSplitDays.ForeColor = System.Drawing.SystemColors.ControlText
		lblShPPSplitDays.Location = New System.Drawing.Point(356, 156)
		lblShPPSplitDays.Name = "lblShPPSplitDays"
		lblShPPSplitDays.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblShPPSplitDays.Size = New System.Drawing.Size(43, 21)
		lblShPPSplitDays.TabIndex = 440
		lblShPPSplitDays.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSMPCol5.BackColor = System.Drawing.SystemColors.Control
		lblSMPCol5.Cursor = System.Windows.Forms.Cursors.Default
		lblSMPCol5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSMPCol5.ForeColor = System.Drawing.SystemColors.ControlText
		lblSMPCol5.Location = New System.Drawing.Point(367, 17)
		lblSMPCol5.Name = "lblSMPCol5"
		lblSMPCol5.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSMPCol5.Size = New System.Drawing.Size(34, 13)
		lblSMPCol5.TabIndex = 439
		lblSMPCol5.Text = "ShPP"
		lblSMPCol5.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblShPPHigher.BackColor = System.Drawing.SystemColors.Info
		lblShPPHigher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblShPPHigher.Cursor = System.Windows.Forms.Cursors.Default
		lblShPPHigher.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblShPPHigher.ForeColor = System.Drawing.SystemColors.ControlText
		lblShPPHigher.Location = New System.Drawing.Point(358, 217)
		lblShPPHigher.Name = "lblShPPHigher"
		lblShPPHigher.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblShPPHigher.Size = New System.Drawing.Size(43, 21)
		lblShPPHigher.TabIndex = 438
		lblShPPHigher.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblShPPLower.BackColor = System.Drawing.SystemColors.Info
		lblShPPLower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblShPPLower.Cursor = System.Windows.Forms.Cursors.Default
		lblShPPLower.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblShPPLower.ForeColor = System.Drawing.SystemColors.ControlText
		lblShPPLower.Location = New System.Drawing.Point(358, 193)
		lblShPPLower.Name = "lblShPPLower"
		lblShPPLower.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblShPPLower.Size = New System.Drawing.Size(43, 21)
		lblShPPLower.TabIndex = 437
		lblShPPLower.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblShPPStd.BackColor = System.Drawing.SystemColors.Info
		lblShPPStd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblShPPStd.Cursor = System.Windows.Forms.Cursors.Default
		lblShPPStd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblShPPStd.ForeColor = System.Drawing.SystemColors.ControlText
		lblShPPStd.Location = New System.Drawing.Point(357, 101)
		lblShPPStd.Name = "lblShPPStd"
		lblShPPStd.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblShPPStd.Size = New System.Drawing.Size(43, 21)
		lblShPPStd.TabIndex = 436
		lblShPPStd.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblShPPPrior.BackColor = System.Drawing.SystemColors.Info
		lblShPPPrior.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblShPPPrior.Cursor = System.Windows.Forms.Cursors.Default
		lblShPPPrior.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblShPPPrior.ForeColor = System.Drawing.SystemColors.ControlText
		lblShPPPrior.Location = New System.Drawing.Point(357, 45)
		lblShPPPrior.Name = "lblShPPPrior"
		lblShPPPrior.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblShPPPrior.Size = New System.Drawing.Size(43, 21)
		lblShPPPrior.TabIndex = 435
		lblShPPPrior.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblShPPMaxWksatStdRateAfterDate.BackColor = System.Drawing.SystemColors.Info
		lblShPPMaxWksatStdRateAfterDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblShPPMaxWksatStdRateAfterDate.Cursor = System.Windows.Forms.Cursors.Default
		lblShPPMaxWksatStdRateAfterDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblShPPMaxWksatStdRateAfterDate.ForeColor = System.Drawing.SystemColors.ControlText
		lblShPPMaxWksatStdRateAfterDate.Location = New System.Drawing.Point(357, 128)
		lblShPPMaxWksatStdRateAfterDate.Name = "lblShPPMaxWksatStdRateAfterDate"
		lblShPPMaxWksatStdRateAfterDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblShPPMaxWksatStdRateAfterDate.Size = New System.Drawing.Size(43, 21)
		lblShPPMaxWksatStdRateAfterDate.TabIndex = 434
		lblShPPMaxWksatStdRateAfterDate.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblKITDays.BackColor = System.Drawing.SystemColors.Control
		lblKITDays.Cursor = System.Windows.Forms.Cursors.Default
		lblKITDays.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblKITDays.ForeColor = System.Drawing.SystemColors.ControlText
		lblKITDays.Location = New System.Drawing.Point(26, 160)
		lblKITDays.Name = "lblKITDays"
		lblKITDays.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblKITDays.Size = New System.Drawing.Size(113, 23)
		lblKITDays.TabIndex = 433
		lblKITDays.Text = "Max KIT/SPLIT Days"
		lblKITDays.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSMPKITDays.BackColor = System.Drawing.SystemColors.Info
		lblSMPKITDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSMPKITDays.Cursor = System.Windows.Forms.Cursors.Default
		lblSMPKITDays.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSMPKITDays.ForeColor = System.Drawing.SystemColors.ControlText
		lblSMPKITDays.Location = New System.Drawing.Point(164, 154)
		lblSMPKITDays.Name = "lblSMPKITDays"
		lblSMPKITDays.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSMPKITDays.Size = New System.Drawing.Size(43, 21)
		lblSMPKITDays.TabIndex = 432
		lblSMPKITDays.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSPPKITDays.BackColor = System.Drawing.SystemColors.Info
		lblSPPKITDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSPPKITDays.Cursor = System.Windows.Forms.Cursors.Default
		lblSPPKITDays.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSPPKITDays.ForeColor = System.Drawing.SystemColors.ControlText
		lblSPPKITDays.Location = New System.Drawing.Point(211, 155)
		lblSPPKITDays.Name = "lblSPPKITDays"
		lblSPPKITDays.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSPPKITDays.Size = New System.Drawing.Size(43, 21)
		lblSPPKITDays.TabIndex = 431
		lblSPPKITDays.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSPPAKITDays.BackColor = System.Drawing.SystemColors.Info
		lblSPPAKITDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSPPAKITDays.Cursor = System.Windows.Forms.Cursors.Default
		lblSPPAKITDays.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSPPAKITDays.ForeColor = System.Drawing.SystemColors.ControlText
		lblSPPAKITDays.Location = New System.Drawing.Point(259, 155)
		lblSPPAKITDays.Name = "lblSPPAKITDays"
		lblSPPAKITDays.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSPPAKITDays.Size = New System.Drawing.Size(43, 21)
		lblSPPAKITDays.TabIndex = 430
		lblSPPAKITDays.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSAPKITDays.BackColor = System.Drawing.SystemColors.Info
		lblSAPKITDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSAPKITDays.Cursor = System.Windows.Forms.Cursors.Default
		lblSAPKITDays.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSAPKITDays.ForeColor = System.Drawing.SystemColors.ControlText
		lblSAPKITDays.Location = New System.Drawing.Point(307, 155)
		lblSAPKITDays.Name = "lblSAPKITDays"
		lblSAPKITDays.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSAPKITDays.Size = New System.Drawing.Size(43, 21)
		lblSAPKITDays.TabIndex = 429
		lblSAPKITDays.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_114.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_114.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_114.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_114.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_114, CType(114, Short))
		Me._lblFormLabel_114.Location = New System.Drawing.Point(88, 296)
		Me._lblFormLabel_114.Name = "_lblFormLabel_114"
		Me._lblFormLabel_114.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_114.Size = New System.Drawing.Size(151, 23)
		Me._lblFormLabel_114.TabIndex = 428
		Me._lblFormLabel_114.Text = "If SER does NOT apply ..."
		Me._lblFormLabel_114.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_115.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_115.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_115.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_115.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_115, CType(115, Short))
		Me._lblFormLabel_115.Location = New System.Drawing.Point(402, 296)
		Me._lblFormLabel_115.Name = "_lblFormLabel_115"
		Me._lblFormLabel_115.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_115.Size = New System.Drawing.Size(17, 21)
		Me._lblFormLabel_115.TabIndex = 427
		Me._lblFormLabel_115.Text = "%"
		Me._lblFormLabel_116.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_116.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_116.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_116.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_116, CType(116, Short))
		Me._lblFormLabel_116.Location = New System.Drawing.Point(402, 320)
		Me._lblFormLabel_116.Name = "_lblFormLabel_116"
		Me._lblFormLabel_116.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_116.Size = New System.Drawing.Size(17, 21)
		Me._lblFormLabel_116.TabIndex = 426
		Me._lblFormLabel_116.Text = "%"
		lblNoSERComp.BackColor = System.Drawing.SystemColors.Info
		lblNoSERComp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblNoSERComp.Cursor = System.Windows.Forms.Cursors.Default
		lblNoSERComp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblNoSERComp.ForeColor = System.Drawing.SystemColors.ControlText
		lblNoSERComp.Location = New System.Drawing.Point(356, 320)
		lblNoSERComp.Name = "lblNoSERComp"
		lblNoSERComp.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblNoSERComp.Size = New System.Drawing.Size(43, 21)
		lblNoSERComp.TabIndex = 425
		lblNoSERComp.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_117.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_117.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_117.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_117.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_117, CType(117, Short))
		Me._lblFormLabel_117.Location = New System.Drawing.Point(181, 320)
		Me._lblFormLabel_117.Name = "_lblFormLabel_117"
		Me._lblFormLabel_117.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_117.Size = New System.Drawing.Size(166, 21)
		Me._lblFormLabel_117.TabIndex = 424
		Me._lblFormLabel_117.Text = "NIC Compensation"
		Me._lblFormLabel_117.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblNoSERClaim.BackColor = System.Drawing.SystemColors.Info
		lblNoSERClaim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblNoSERClaim.Cursor = System.Windows.Forms.Cursors.Default
		lblNoSERClaim.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblNoSERClaim.ForeColor = System.Drawing.SystemColors.ControlText
		lblNoSERClaim.Location = New System.Drawing.Point(356, 296)
		lblNoSERClaim.Name = "lblNoSERClaim"
		lblNoSERClaim.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblNoSERClaim.Size = New System.Drawing.Size(43, 21)
		lblNoSERClaim.TabIndex = 423
		lblNoSERClaim.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_118.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_118.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_118.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_118.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_118, CType(118, Short))
		Me._lblFormLabel_118.Location = New System.Drawing.Point(253, 296)
		Me._lblFormLabel_118.Name = "_lblFormLabel_118"
		Me._lblFormLabel_118.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_118.Size = New System.Drawing.Size(94, 21)
		Me._lblFormLabel_118.TabIndex = 422
		Me._lblFormLabel_118.Text = "SMP Reclaimable"
		Me._lblFormLabel_118.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_119.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_119.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_119.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_119.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_119, CType(119, Short))
		Me._lblFormLabel_119.Location = New System.Drawing.Point(112, 248)
		Me._lblFormLabel_119.Name = "_lblFormLabel_119"
		Me._lblFormLabel_119.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_119.Size = New System.Drawing.Size(127, 23)
		Me._lblFormLabel_119.TabIndex = 421
		Me._lblFormLabel_119.Text = "If SER applies ..."
		Me._lblFormLabel_119.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_120.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_120.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_120.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_120.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_120, CType(120, Short))
		Me._lblFormLabel_120.Location = New System.Drawing.Point(402, 248)
		Me._lblFormLabel_120.Name = "_lblFormLabel_120"
		Me._lblFormLabel_120.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_120.Size = New System.Drawing.Size(17, 21)
		Me._lblFormLabel_120.TabIndex = 420
		Me._lblFormLabel_120.Text = "%"
		Me._lblFormLabel_121.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_121.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_121.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_121.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_121, CType(121, Short))
		Me._lblFormLabel_121.Location = New System.Drawing.Point(402, 272)
		Me._lblFormLabel_121.Name = "_lblFormLabel_121"
		Me._lblFormLabel_121.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_121.Size = New System.Drawing.Size(17, 21)
		Me._lblFormLabel_121.TabIndex = 419
		Me._lblFormLabel_121.Text = "%"
		lblSERComp.BackColor = System.Drawing.SystemColors.Info
		lblSERComp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSERComp.Cursor = System.Windows.Forms.Cursors.Default
		lblSERComp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSERComp.ForeColor = System.Drawing.SystemColors.ControlText
		lblSERComp.Location = New System.Drawing.Point(356, 272)
		lblSERComp.Name = "lblSERComp"
		lblSERComp.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSERComp.Size = New System.Drawing.Size(43, 21)
		lblSERComp.TabIndex = 418
		lblSERComp.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_122.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_122.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_122.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_122.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_122, CType(122, Short))
		Me._lblFormLabel_122.Location = New System.Drawing.Point(178, 272)
		Me._lblFormLabel_122.Name = "_lblFormLabel_122"
		Me._lblFormLabel_122.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_122.Size = New System.Drawing.Size(169, 21)
		Me._lblFormLabel_122.TabIndex = 417
		Me._lblFormLabel_122.Text = "NIC Compensation"
		Me._lblFormLabel_122.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_123.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_123.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_123.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_123.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_123, CType(123, Short))
		Me._lblFormLabel_123.Location = New System.Drawing.Point(402, 216)
		Me._lblFormLabel_123.Name = "_lblFormLabel_123"
		Me._lblFormLabel_123.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_123.Size = New System.Drawing.Size(17, 21)
		Me._lblFormLabel_123.TabIndex = 416
		Me._lblFormLabel_123.Text = "%"
		lblSERClaim.BackColor = System.Drawing.SystemColors.Info
		lblSERClaim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSERClaim.Cursor = System.Windows.Forms.Cursors.Default
		lblSERClaim.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSERClaim.ForeColor = System.Drawing.SystemColors.ControlText
		lblSERClaim.Location = New System.Drawing.Point(356, 248)
		lblSERClaim.Name = "lblSERClaim"
		lblSERClaim.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSERClaim.Size = New System.Drawing.Size(43, 21)
		lblSERClaim.TabIndex = 415
		lblSERClaim.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblFormLabel_124.BackColor = System.Drawing.SystemColors.Control
		Me._lblFormLabel_124.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFormLabel_124.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFormLabel_124.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(Me._lblFormLabel_124, CType(124, Short))
		Me._lblFormLabel_124.Location = New System.Drawing.Point(245, 248)
		Me._lblFormLabel_124.Name = "_lblFormLabel_124"
		Me._lblFormLabel_124.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFormLabel_124.Size = New System.Drawing.Size(102, 21)
		Me._lblFormLabel_124.TabIndex = 414
		Me._lblFormLabel_124.Text = "SMP Reclaimable"
		Me._lblFormLabel_124.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSMPLower.BackColor = System.Drawing.SystemColors.Info
		lblSMPLower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSMPLower.Cursor = System.Windows.Forms.Cursors.Default
		lblSMPLower.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSMPLower.ForeColor = System.Drawing.SystemColors.ControlText
		lblSMPLower.Location = New System.Drawing.Point(164, 192)
		lblSMPLower.Name = "lblSMPLower"
		lblSMPLower.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSMPLower.Size = New System.Drawing.Size(43, 21)
		lblSMPLower.TabIndex = 413
		lblSMPLower.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSMPHigher.BackColor = System.Drawing.SystemColors.Info
		lblSMPHigher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		lblSMPHigher.Cursor = System.Windows.Forms.Cursors.Default
		lblSMPHigher.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSMPHigher.ForeColor = System.Drawing.SystemColors.ControlText
		lblSMPHigher.Location = New System.Drawing.Point(164, 216)
		lblSMPHigher.Name = "lblSMPHigher"
		lblSMPHigher.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSMPHigher.Size = New System.Drawing.Size(43, 21)
		lblSMPHigher.TabIndex = 412
		lblSMPHigher.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSMPCol1.BackColor = System.Drawing.SystemColors.Control
		lblSMPCol1.Cursor = System.Windows.Forms.Cursors.Default
		lblSMPCol1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSMPCol1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(lblSMPCol1, CType(87, Short))
		lblSMPCol1.Location = New System.Drawing.Point(160, 16)
		lblSMPCol1.Name = "lblSMPCol1"
		lblSMPCol1.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSMPCol1.Size = New System.Drawing.Size(41, 13)
		lblSMPCol1.TabIndex = 411
		lblSMPCol1.Text = "SMP"
		lblSMPCol1.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSMPCol4.BackColor = System.Drawing.SystemColors.Control
		lblSMPCol4.Cursor = System.Windows.Forms.Cursors.Default
		lblSMPCol4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSMPCol4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(lblSMPCol4, CType(98, Short))
		lblSMPCol4.Location = New System.Drawing.Point(320, 16)
		lblSMPCol4.Name = "lblSMPCol4"
		lblSMPCol4.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSMPCol4.Size = New System.Drawing.Size(29, 13)
		lblSMPCol4.TabIndex = 410
		lblSMPCol4.Text = "SAP"
		lblSMPCol4.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSMPCol2.BackColor = System.Drawing.SystemColors.Control
		lblSMPCol2.Cursor = System.Windows.Forms.Cursors.Default
		lblSMPCol2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		lblSMPCol2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFormLabel.SetIndex(lblSMPCol2, CType(130, Short))
		lblSMPCol2.Location = New System.Drawing.Point(216, 16)
		lblSMPCol2.Name = "lblSMPCol2"
		lblSMPCol2.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblSMPCol2.Size = New System.Drawing.Size(36, 13)
		lblSMPCol2.TabIndex = 409
		lblSMPCol2.Text = "SPP"
		lblSMPCol2.TextAlign = System.Drawing.ContentAlignment.TopRight
		lblSMPCol3.BackColor = System.Drawing.SystemColors.Control
		lblSMPCol3.Cursor = System.Windows.Forms.Cursors.Default
		lblSMPCol3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
	End Sub
#End Region 
End Class
