Imports VB = Microsoft.VisualBasic

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports ADODB

Imports BRASAVEL
Imports DORVAVO
Imports NORMEVEX
Imports TelreNia1718

Partial Friend Class frmCompany
	Inherits System.Windows.Forms.Form

#Region "Designer"
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart13()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompany))
		Me.cboPrintablePayslipType.Location = New System.Drawing.Point(164, 115)
		Me.cboPrintablePayslipType.Name = "cboPrintablePayslipType"
		Me.cboPrintablePayslipType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPrintablePayslipType.Size = New System.Drawing.Size(221, 22)
		Me.cboPrintablePayslipType.TabIndex = 2553
		Me.Label96.BackColor = System.Drawing.SystemColors.Control
		Me.Label96.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label96.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label96.Location = New System.Drawing.Point(22, 39)
		Me.Label96.Name = "Label96"
		Me.Label96.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label96.Size = New System.Drawing.Size(136, 21)
		Me.Label96.TabIndex = 2552
		Me.Label96.Text = "Employee access level"
		Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.cboEmployeeAccessLevel.BackColor = System.Drawing.SystemColors.Window
		Me.cboEmployeeAccessLevel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboEmployeeAccessLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboEmployeeAccessLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboEmployeeAccessLevel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboEmployeeAccessLevel.Location = New System.Drawing.Point(164, 39)
		Me.cboEmployeeAccessLevel.Name = "cboEmployeeAccessLevel"
		Me.cboEmployeeAccessLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboEmployeeAccessLevel.Size = New System.Drawing.Size(221, 22)
		Me.cboEmployeeAccessLevel.TabIndex = 2551
		Me.grpCyteFen.Controls.Add(Me.chkSynchroniseWithPortal)
		Me.grpCyteFen.Location = New System.Drawing.Point(6, 19)
		Me.grpCyteFen.Name = "grpCyteFen"
		Me.grpCyteFen.Size = New System.Drawing.Size(385, 62)
		Me.grpCyteFen.TabIndex = 2142
		Me.grpCyteFen.TabStop = False
		Me.grpCyteFen.Text = "Activate Synchronisation"
		Me.chkSynchroniseWithPortal.BackColor = System.Drawing.SystemColors.Control
		Me.chkSynchroniseWithPortal.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSynchroniseWithPortal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSynchroniseWithPortal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSynchroniseWithPortal.Location = New System.Drawing.Point(37, 27)
		Me.chkSynchroniseWithPortal.Name = "chkSynchroniseWithPortal"
		Me.chkSynchroniseWithPortal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSynchroniseWithPortal.Size = New System.Drawing.Size(219, 20)
		Me.chkSynchroniseWithPortal.TabIndex = 1461
		Me.chkSynchroniseWithPortal.Text = "Synchronise this company with Portal"
		Me.chkSynchroniseWithPortal.UseVisualStyleBackColor = False
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(328, 176)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(81, 33)
		Me.Label11.TabIndex = 282
		Me.Label11.Text = "Label11"
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(1005, 474)
		Me.Controls.Add(Me.cmdDivDepLocGL)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdDelete)
		Me.Controls.Add(Me.cmdGLCodes)
		Me.Controls.Add(Me.cmdAdditionsDeductions)
		Me.Controls.Add(Me.lstCompany)
		Me.Controls.Add(Me.cmdAddNew)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdUndo)
		Me.Controls.Add(Me.tabCompany)
		Me.Controls.Add(Me.Label11)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = Me.mstr_MODULE_NAME
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Company Maintenance"
		Me.tabCompany.ResumeLayout(False)
		Me._tabCompany_TabPage0.ResumeLayout(False)
		Me.fraGeneral.ResumeLayout(False)
		Me.fraGeneral.PerformLayout()
		Me.GroupBox12.ResumeLayout(False)
		Me.GroupBox12.PerformLayout()
		Me.fraCostings.ResumeLayout(False)
		Me.fraHolCredits.ResumeLayout(False)
		Me.fraHolCredits.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
		Me._tabCompany_TabPage1.ResumeLayout(False)
		Me.fraTax.ResumeLayout(False)
		Me.GroupBox16.ResumeLayout(False)
		Me.GroupBox16.PerformLayout()
		Me.GroupBox15.ResumeLayout(False)
		Me.GroupBox15.PerformLayout()
		Me.GroupBox14.ResumeLayout(False)
		Me.GroupBox14.PerformLayout()
		Me.GroupBox13.ResumeLayout(False)
		Me.GroupBox13.PerformLayout()
		Me.fraHMRCPayment.ResumeLayout(False)
		Me.fraHMRCPayment.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.grpSplitScheme.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.fraContractorUTR.ResumeLayout(False)
		Me.fraContractorUTR.PerformLayout()
		Me.Frame6.ResumeLayout(False)
		Me.Frame6.PerformLayout()
		Me.fraTaxDistrict.ResumeLayout(False)
		Me.fraTaxDistrict.PerformLayout()
		Me.fraAccountsOffice.ResumeLayout(False)
		Me.fraAccountsOffice.PerformLayout()
		Me.fraDefaultNIMethod.ResumeLayout(False)
		Me.TabPage4.ResumeLayout(False)
		Me.fraPension.ResumeLayout(False)
		Me.GroupBox23.ResumeLayout(False)
		Me.GroupBox26.ResumeLayout(False)
		Me.GroupBox26.PerformLayout()
		Me.GroupBox22.ResumeLayout(False)
		Me.GroupBox22.PerformLayout()
		Me.fraProRata.ResumeLayout(False)
		Me.fraProRata.PerformLayout()
		Me.fraPayReference.ResumeLayout(False)
		Me.fraPayReference.PerformLayout()
		Me.fraAlignPRPPayPeriod.ResumeLayout(False)
		Me.fraAlignPRPPayPeriod.PerformLayout()
		Me.fraDefaultAEScheme.ResumeLayout(False)
		Me.fraDefaultAEScheme.PerformLayout()
		Me.fraAE.ResumeLayout(False)
		Me.fraAE.PerformLayout()
		Me._tabCompany_TabPage3.ResumeLayout(False)
		Me.grpAcceptCalDates.ResumeLayout(False)
		Me.grpOtherPayFreq.ResumeLayout(False)
		Me.grpOtherPayFreq.PerformLayout()
		Me._fraCalendar_0.ResumeLayout(False)
		Me._fraCalendar_0.PerformLayout()
		Me._fraCalendar_1.ResumeLayout(False)
		Me._fraCalendar_1.PerformLayout()
		Me.TabPage5.ResumeLayout(False)
		Me.fraAEPostponement.ResumeLayout(False)
		Me.fraAEPostponement.PerformLayout()
		Me.grpNewEmpPostpone.ResumeLayout(False)
		Me.grpNewEmpPostpone.PerformLayout()
		Me.grpStagingPostpone.ResumeLayout(False)
		Me.grpStagingPostpone.PerformLayout()
		Me.TabPage6.ResumeLayout(False)
		Me.fraEJPostponement.ResumeLayout(False)
		Me.fraEJPostponement.PerformLayout()
		Me.grpEJPostpone.ResumeLayout(False)
		Me.grpEJPostpone.PerformLayout()
		Me.TabPage7.ResumeLayout(False)
		Me.fraCompanyAELetters.ResumeLayout(False)
		Me.fraCompanyAELetters.PerformLayout()
		Me.GroupBox21.ResumeLayout(False)
		Me.GroupBox21.PerformLayout()
		Me.GroupBox20.ResumeLayout(False)
		Me.GroupBox20.PerformLayout()
		Me.GroupBox19.ResumeLayout(False)
		Me.GroupBox19.PerformLayout()
		Me.GroupBox18.ResumeLayout(False)
		Me.GroupBox18.PerformLayout()
		Me._tabCompany_TabPage2.ResumeLayout(False)
		Me.fraPayments.ResumeLayout(False)
		Me.GroupBox24.ResumeLayout(False)
		Me.GroupBox24.PerformLayout()
		Me.grpStatutoryRecovery.ResumeLayout(False)
		Me.grpStatutoryRecovery.PerformLayout()
		Me.GroupBox10.ResumeLayout(False)
		Me.GroupBox10.PerformLayout()
		Me.grpBasicPayAdjustment.ResumeLayout(False)
		Me.fraBankDetails.ResumeLayout(False)
		Me.fraBankDetails.PerformLayout()
		Me.fraAutopay.ResumeLayout(False)
		Me.fraAutopay.PerformLayout()
		Me._tabCompany_TabPage4.ResumeLayout(False)
		Me.fraReports.ResumeLayout(False)
		Me.fraReports.PerformLayout()
		Me.grpEmailOptions.ResumeLayout(False)
		Me.grpEmailOptions.PerformLayout()
		Me.grpEmailingReports.ResumeLayout(False)
		Me.grpEmailingReports.PerformLayout()
		Me.fraOtherReports.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.fraPayslip.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me._tabCompany_TabPage5.ResumeLayout(False)
		Me.fraFBI.ResumeLayout(False)
		Me.fraFBI.PerformLayout()
		Me._tabCompany_TabPage6.ResumeLayout(False)
		Me.fraBureau.ResumeLayout(False)
		Me.Frame8.ResumeLayout(False)
		Me.Frame8.PerformLayout()
		Me._tabCompany_TabPage7.ResumeLayout(False)
		Me.fraGLCode.ResumeLayout(False)
		Me.fraGLCode.PerformLayout()
		Me.grpGalralia.ResumeLayout(False)
		Me.grpGalralia.PerformLayout()
		Me._tabCompany_TabPage8.ResumeLayout(False)
		Me.fraUserLabel.ResumeLayout(False)
		Me.fraUserDefinedLabels.ResumeLayout(False)
		Me.fraUserDefinedLabels.PerformLayout()
		Me.tabDeclarations.ResumeLayout(False)
		Me.PanDeclarations.ResumeLayout(False)
		Me.PanDeclarations.PerformLayout()
		Me.GroupBox6.ResumeLayout(False)
		Me.Frame12.ResumeLayout(False)
		Me.GroupBox5.ResumeLayout(False)
		Me.Frame7.ResumeLayout(False)
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox3.ResumeLayout(False)
		Me.TabPage3.ResumeLayout(False)
		Me.panEmployee.ResumeLayout(False)
		Me.GroupBox17.ResumeLayout(False)
		Me.GroupBox11.ResumeLayout(False)
		Me.GroupBox9.ResumeLayout(False)
		Me.GroupBox8.ResumeLayout(False)
		Me.fraDefaultPayFrequency.ResumeLayout(False)
		Me.fraDefaultPayFrequency.PerformLayout()
		Me.GroupBox7.ResumeLayout(False)
		Me.GroupBox7.PerformLayout()
		Me._tabCompany_TabPage9.ResumeLayout(False)
		Me.fraBilling.ResumeLayout(False)
		Me.fraBilling.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me._Frame9_1.ResumeLayout(False)
		Me._Frame9_1.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		Me.Frame5.PerformLayout()
		Me._Frame9_0.ResumeLayout(False)
		Me._Frame9_0.PerformLayout()
		Me.TabPage2.ResumeLayout(False)
		Me.fraPortal.ResumeLayout(False)
		Me.GroupBox25.ResumeLayout(False)
		Me.GroupBox27.ResumeLayout(False)
		Me.grpCyteFen.ResumeLayout(False)
		CType(Me.Frame9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkDisplay, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkOtherReports, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fraCalendar, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblBilling, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblFormLabel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblInvoiceLayout, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optCosting, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optMonthRepeatedType, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optSchemeType, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtBrowseInvoiceTemplate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtCompanyAddress, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtInvoiceDetailColumn, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtInvoiceLayout, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
