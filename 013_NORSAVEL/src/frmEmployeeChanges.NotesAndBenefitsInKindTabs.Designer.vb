Partial Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form

#Region "windows ( Code"
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart10()
		Me.Label25.Size = New System.Drawing.Size(76, 13)
		Me.Label25.TabIndex = 342
		Me.Label25.Text = "Scheme Ref"

		Me.Label27.BackColor = System.Drawing.SystemColors.Control
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(148, 121)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(36, 17)
		Me.Label27.TabIndex = 340
		Me.Label27.Text = "Value"

		Me.Label28.BackColor = System.Drawing.SystemColors.Control
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(148, 146)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(40, 20)
		Me.Label28.TabIndex = 339
		Me.Label28.Text = "Value"

		Me.Label29.BackColor = System.Drawing.SystemColors.Control
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.Location = New System.Drawing.Point(13, 19)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(122, 17)
		Me.Label29.TabIndex = 338
		Me.Label29.Text = "Fund Name"
		Me._tabEmployee_TabPage9.Controls.Add(Me.fraNotes)
		Me._tabEmployee_TabPage9.Location = New System.Drawing.Point(4, 22)
		Me._tabEmployee_TabPage9.Name = "_tabEmployee_TabPage9"
		Me._tabEmployee_TabPage9.Size = New System.Drawing.Size(889, 480)
		Me._tabEmployee_TabPage9.TabIndex = 9
		Me._tabEmployee_TabPage9.Text = "Notes"
		Me._tabEmployee_TabPage9.UseVisualStyleBackColor = True
		Me.fraNotes.BackColor = System.Drawing.SystemColors.Control
		Me.fraNotes.Controls.Add(Me.txtNotes)
		Me.fraNotes.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraNotes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraNotes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraNotes.Location = New System.Drawing.Point(12, 32)
		Me.fraNotes.Name = "fraNotes"
		Me.fraNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraNotes.Size = New System.Drawing.Size(651, 311)
		Me.fraNotes.TabIndex = 6020
		Me.fraNotes.Text = "Frame9"
		Me.txtNotes.AcceptsReturn = True
		Me.txtNotes.BackColor = System.Drawing.SystemColors.Window
		Me.txtNotes.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNotes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNotes.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNotes.Location = New System.Drawing.Point(12, 8)
		Me.txtNotes.MaxLength = 0
		Me.txtNotes.Multiline = True
		Me.txtNotes.Name = "txtNotes"
		Me.txtNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNotes.Size = New System.Drawing.Size(625, 297)
		Me.txtNotes.TabIndex = 6030
		Me.tabBenefitsInKind.Controls.Add(Me.fraBenefitInKind)
		Me.tabBenefitsInKind.Location = New System.Drawing.Point(4, 22)
		Me.tabBenefitsInKind.Name = "tabBenefitsInKind"
		Me.tabBenefitsInKind.Size = New System.Drawing.Size(889, 480)
		Me.tabBenefitsInKind.TabIndex = 11
		Me.tabBenefitsInKind.Text = "Benefits In Kind"
		Me.tabBenefitsInKind.UseVisualStyleBackColor = True
		Me.fraBenefitInKind.Controls.Add(Me.btnDeleteBenefitInKind)
		Me.fraBenefitInKind.Controls.Add(Me.lvwBenefitInKind)
		Me.fraBenefitInKind.Controls.Add(Me.btnEditBenefitInKind)
		Me.fraBenefitInKind.Controls.Add(Me.btnAddBenefitInKind)
		Me.fraBenefitInKind.Location = New System.Drawing.Point(51, 23)
		Me.fraBenefitInKind.Name = "fraBenefitInKind"
		Me.fraBenefitInKind.Size = New System.Drawing.Size(775, 417)
		Me.fraBenefitInKind.TabIndex = 1
		Me.fraBenefitInKind.TabStop = False
		Me.btnDeleteBenefitInKind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnDeleteBenefitInKind.Location = New System.Drawing.Point(190, 365)
		Me.btnDeleteBenefitInKind.Name = "btnDeleteBenefitInKind"
		Me.btnDeleteBenefitInKind.Size = New System.Drawing.Size(81, 39)
		Me.btnDeleteBenefitInKind.TabIndex = 1982
		Me.btnDeleteBenefitInKind.Text = "&Delete benefit in kind"
		Me.btnDeleteBenefitInKind.UseVisualStyleBackColor = True
		Me.lvwBenefitInKind.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvwBenefitInKind.BackColor = System.Drawing.SystemColors.Window
		Me.lvwBenefitInKind.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvwBenefitInKind.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvwBenefitInKind.LargeImageList = Me.ilsIcons
		Me.lvwBenefitInKind.Location = New System.Drawing.Point(8, 19)
		Me.lvwBenefitInKind.Name = "lvwBenefitInKind"
		Me.lvwBenefitInKind.Size = New System.Drawing.Size(756, 335)
		Me.lvwBenefitInKind.SmallImageList = Me.ilsIcons
		Me.lvwBenefitInKind.TabIndex = 1981
		Me.lvwBenefitInKind.UseCompatibleStateImageBehavior = False
		Me.btnEditBenefitInKind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnEditBenefitInKind.Location = New System.Drawing.Point(98, 365)
		Me.btnEditBenefitInKind.Name = "btnEditBenefitInKind"
		Me.btnEditBenefitInKind.Size = New System.Drawing.Size(81, 39)
		Me.btnEditBenefitInKind.TabIndex = 2
		Me.btnEditBenefitInKind.Text = "&Edit benefit in kind"
		Me.btnEditBenefitInKind.UseVisualStyleBackColor = True
		Me.btnAddBenefitInKind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnAddBenefitInKind.Location = New System.Drawing.Point(8, 365)
		Me.btnAddBenefitInKind.Name = "btnAddBenefitInKind"
		Me.btnAddBenefitInKind.Size = New System.Drawing.Size(81, 39)
		Me.btnAddBenefitInKind.TabIndex = 1
		Me.btnAddBenefitInKind.Text = "&Add benefit in kind"
		Me.btnAddBenefitInKind.UseVisualStyleBackColor = True
		Me.cboEmployee.BackColor = System.Drawing.SystemColors.Window
		Me.cboEmployee.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboEmployee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboEmployee.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboEmployee.Location = New System.Drawing.Point(112, 8)
		Me.cboEmployee.Name = "cboEmployee"
		Me.cboEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboEmployee.Size = New System.Drawing.Size(214, 22)
		Me.cboEmployee.TabIndex = 10
		Me.txtEmployee.AcceptsReturn = True
		Me.txtEmployee.BackColor = System.Drawing.SystemColors.Window
		Me.txtEmployee.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEmployee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmployee.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEmployee.Location = New System.Drawing.Point(112, 8)
		Me.txtEmployee.MaxLength = 0
		Me.txtEmployee.Name = "txtEmployee"
		Me.txtEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEmployee.Size = New System.Drawing.Size(214, 20)
		Me.txtEmployee.TabIndex = 274
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(344, 10)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(50, 17)
		Me.Label8.TabIndex = 321
		Me.Label8.Text = "Staff No."
		Me.lblEmployee.BackColor = System.Drawing.SystemColors.Control
		Me.lblEmployee.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEmployee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEmployee.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEmployee.Location = New System.Drawing.Point(12, 8)
		Me.lblEmployee.Name = "lblEmployee"
		Me.lblEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEmployee.Size = New System.Drawing.Size(92, 23)
		Me.lblEmployee.TabIndex = 273
		Me.lblEmployee.Text = "Select Employee"
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(908, 593)
		Me.Controls.Add(Me.cmdEmployeeBF)
		Me.Controls.Add(Me.cboStaffNumber)
		Me.Controls.Add(Me.txtStaffNo)
		Me.Controls.Add(Me.cmdUndo)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdAddNew)
		Me.Controls.Add(Me.chkSuppressErrors)
		Me.Controls.Add(Me.tabEmployee)
		Me.Controls.Add(Me.cboEmployee)
		Me.Controls.Add(Me.txtEmployee)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.lblEmployee)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = mstr_MODULE_NAME
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Employee Changes"
		Me.tabEmployee.ResumeLayout(False)
		Me._tabEmployee_TabPage0.ResumeLayout(False)
		Me.fraGeneral.ResumeLayout(False)
		Me.fraGeneral.PerformLayout()
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.Frame7.ResumeLayout(False)
		Me.fraUserDefinedFlags.ResumeLayout(False)
		Me.Frame6.ResumeLayout(False)
		Me.fraDeptCosting.ResumeLayout(False)
		Me.fraDeptCosting.PerformLayout()
		Me.fraGender.ResumeLayout(False)
		Me._tabEmployee_TabPage1.ResumeLayout(False)
		Me.fraPersonal.ResumeLayout(False)
		Me.fraPersonal.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.fraDirector.ResumeLayout(False)
		Me.fraDirector.PerformLayout()
		Me.fraMaritalStatus.ResumeLayout(False)
		Me._tabEmployee_TabPage2.ResumeLayout(False)
		Me.fraTaxandNI.ResumeLayout(False)
		Me.fraTaxandNI.PerformLayout()
		Me.fraPreviousEmployment.ResumeLayout(False)
		Me.fraPreviousEmployment.PerformLayout()
		Me.Frame8.ResumeLayout(False)
		Me.fra1.ResumeLayout(False)
		Me.fra1.PerformLayout()
		Me.fraTaxBasis.ResumeLayout(False)
		Me._tabEmployee_TabPage3.ResumeLayout(False)
		Me.fraPayMethod.ResumeLayout(False)
		Me.fraPayMethod.PerformLayout()
		Me._tabEmployee_TabPage4.ResumeLayout(False)
		Me.fraPayRates.ResumeLayout(False)
		Me.fraPayRates.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.fraPayRate.ResumeLayout(False)
		Me.fraPayRate.PerformLayout()
		Me.Frame9.ResumeLayout(False)
		Me.Frame9.PerformLayout()
		Me.grpPlanType.ResumeLayout(False)
		Me.grpPlanType.PerformLayout()
		Me.fraSSP.ResumeLayout(False)
		Me.fraSSP.PerformLayout()
		Me._tabEmployee_TabPage5.ResumeLayout(False)
		Me.fraAddition.ResumeLayout(False)
		Me.fraAddition.PerformLayout()
		Me._tabEmployee_TabPage6.ResumeLayout(False)
		Me.fraDeduction.ResumeLayout(False)
		Me.fraDeduction.PerformLayout()
		Me._tabEmployee_TabPage7.ResumeLayout(False)
		Me.fraAEO.ResumeLayout(False)
		Me.fraAEO.PerformLayout()
		Me._tabEmployee_TabPage8.ResumeLayout(False)
		Me.fraPension.ResumeLayout(False)
		Me.fraPension.PerformLayout()
		Me.fraAdditionalPensioonFund.ResumeLayout(False)
		Me.fraAdditionalPensioonFund.PerformLayout()
		Me.fraMainPensionFund.ResumeLayout(False)
		Me.fraMainPensionFund.PerformLayout()
		Me.TabPage1.ResumeLayout(False)
		Me.fraAEPension.ResumeLayout(False)
		Me.fraAEAlreadyPaid.ResumeLayout(False)
		Me.fraAEAlreadyPaid.PerformLayout()
		Me.grpSalaryExchange.ResumeLayout(False)
		Me.grpSalaryExchange.PerformLayout()
		Me.fraAEBF.ResumeLayout(False)
		Me.fraAEBF.PerformLayout()
		Me.fraAutoEnrolment.ResumeLayout(False)
		Me.fraAutoEnrolment.PerformLayout()
		Me.fraAEPensionFund.ResumeLayout(False)
		Me.fraAEPensionFund.PerformLayout()
		Me._tabEmployee_TabPage9.ResumeLayout(False)
		Me.fraNotes.ResumeLayout(False)
		Me.fraNotes.PerformLayout()
		Me.tabBenefitsInKind.ResumeLayout(False)
		Me.fraBenefitInKind.ResumeLayout(False)
		CType(Me.cboFundName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cboSchemeType, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkEmployeePercentage, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkEmployerPercentage, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkQualifyingDays, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblNIMessage, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblPayandBill, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optGender, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optMaritalStatus, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optNewTaxBasis, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optPaymentType, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optTaxBasis, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtEmployeeAddress, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtEmployeeValue, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtEmployerValue, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtPKEmployeePensionFund, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSchemeReference, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
