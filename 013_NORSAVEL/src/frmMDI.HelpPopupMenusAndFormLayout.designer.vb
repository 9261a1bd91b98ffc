Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        'This form is an MDI container.
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDI))
        Me.ClearPortalLockToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ClearPortalLockToolStripMenuItem.Text = "Clear Portal Lock"
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(251, 6)
        Me.mnuHelpmnu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuHelp_1, Me._mnuHelp_2, Me._mnuHelp_3, Me._mnuHelp_4, Me._mnuHelp_5, Me._mnuHelp_6, Me._mnuHelp_7, Me._mnuHelp_8, Me._mnuHelp_9, Me._mnuHelp_10, Me.SetTALMEVIKSystemDateToolStripMenuItem})
        Me.mnuHelpmnu.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuHelpmnu.Name = "mnuHelpmnu"
        Me.mnuHelpmnu.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelpmnu.Text = "&Help"
        Me._mnuHelp_3.Name = "_mnuHelp_3"
        Me._mnuHelp_3.Size = New System.Drawing.Size(203, 6)
        Me._mnuHelp_5.Name = "_mnuHelp_5"
        Me._mnuHelp_5.Size = New System.Drawing.Size(203, 6)
        Me.SetTALMEVIKSystemDateToolStripMenuItem.Name = "SetTALMEVIKSystemDateToolStripMenuItem"
        Me.SetTALMEVIKSystemDateToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.SetTALMEVIKSystemDateToolStripMenuItem.Text = "Set TALMEVIK System Date..."
        Me.mnuPopupEmployeeold.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPopupEmployeeLoad, Me.mnuPopupEmployeeOpenandPay, Me.mnuPopupEmployeeClosePayPeriod, Me.mnuPopupSeparator0, Me.mnuPopupEmployeeSecondPayment, Me.mnuPopupSeparator1, Me.mnuPopupEmployeeChanges, Me.mnuPopupSeparator2, Me.mnuPopupEmployeeDelete, Me.mnuPopupSeparator3, Me.mnuPopupEmployeePrint, Me.mnuPopupEmployeeSubmitRTI})
        Me.mnuPopupEmployeeold.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuPopupEmployeeold.Name = "mnuPopupEmployeeold"
        Me.mnuPopupEmployeeold.Size = New System.Drawing.Size(109, 20)
        Me.mnuPopupEmployeeold.Text = "&Employee Details"
        Me.mnuPopupEmployeeold.Visible = False
        Me.mnuPopupEmployeeLoad.Name = "mnuPopupEmployeeLoad"
        Me.mnuPopupEmployeeLoad.Size = New System.Drawing.Size(207, 22)
        Me.mnuPopupEmployeeLoad.Text = "Load Employee"
        Me.mnuPopupEmployeeOpenandPay.Name = "mnuPopupEmployeeOpenandPay"
        Me.mnuPopupEmployeeOpenandPay.Size = New System.Drawing.Size(207, 22)
        Me.mnuPopupEmployeeOpenandPay.Text = "Open && Pay Employee"
        Me.mnuPopupEmployeeClosePayPeriod.Name = "mnuPopupEmployeeClosePayPeriod"
        Me.mnuPopupEmployeeClosePayPeriod.Size = New System.Drawing.Size(207, 22)
        Me.mnuPopupEmployeeClosePayPeriod.Text = "Close Pay Period"
        Me.mnuPopupSeparator0.Name = "mnuPopupSeparator0"
        Me.mnuPopupSeparator0.Size = New System.Drawing.Size(204, 6)
        Me.mnuPopupEmployeeSecondPayment.Name = "mnuPopupEmployeeSecondPayment"
        Me.mnuPopupEmployeeSecondPayment.Size = New System.Drawing.Size(207, 22)
        Me.mnuPopupEmployeeSecondPayment.Text = "&Second Payment..."
        Me.mnuPopupSeparator1.Name = "mnuPopupSeparator1"
        Me.mnuPopupSeparator1.Size = New System.Drawing.Size(204, 6)
        Me.mnuPopupEmployeeChanges.Name = "mnuPopupEmployeeChanges"
        Me.mnuPopupEmployeeChanges.Size = New System.Drawing.Size(207, 22)
        Me.mnuPopupEmployeeChanges.Text = "Employee Maintenance..."
        Me.mnuPopupSeparator2.Name = "mnuPopupSeparator2"
        Me.mnuPopupSeparator2.Size = New System.Drawing.Size(204, 6)
        Me.mnuPopupEmployeeDelete.Name = "mnuPopupEmployeeDelete"
        Me.mnuPopupEmployeeDelete.Size = New System.Drawing.Size(207, 22)
        Me.mnuPopupEmployeeDelete.Text = "Delete Employee"
        Me.mnuPopupSeparator3.Name = "mnuPopupSeparator3"
        Me.mnuPopupSeparator3.Size = New System.Drawing.Size(204, 6)
        Me.mnuPopupEmployeePrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPopupEmployeePrintCalculationAuditReport, Me.mnuPopupEmployeePrintEmployeeRecordCard, Me.mnuPopupEmployeePrintEmployeeNotes, Me.mnuPopupEmployeeSubcontractorDetails, Me.mnuHelpSeparator4, Me.mnuPopupEmployeePrintPayslips, Me.mnuPopupEmployeePrintPayrollLabels38mm, Me.mnuPopupEmployeePrintPayrollLabels, Me.mnuPopupEmployeePrintGiros, Me.mnuHelpSeparator5, Me.mnuPopupEmployeePrintP11NIC, Me.mnuPopupEmployeePrintP11Tax, Me.mnuPopupEmployeePrintP11Combo, Me.mnuPopupEmployeePrintP45PlainPaper, Me.mnuPopupEmployeePrintP45Certificate, Me.mnuPopupEmployeePrintP45Starter, Me.mnuPopupEmployeePrintP46Declaration, Me.mnuHelpSeparator6, Me._mnuPopupEmployeePrintYearEnd_1, Me._mnuPopupEmployeePrintYearEnd_2, Me._mnuPopupEmployeePrintYearEnd_3, Me._mnuPopupEmployeePrintYearEnd_4})
        Me.mnuPopupEmployeePrint.Name = "mnuPopupEmployeePrint"
        Me.mnuPopupEmployeePrint.Size = New System.Drawing.Size(207, 22)
        Me.mnuPopupEmployeePrint.Text = "Employee Print"
        Me.mnuPopupEmployeePrintCalculationAuditReport.Name = "mnuPopupEmployeePrintCalculationAuditReport"
        Me.mnuPopupEmployeePrintCalculationAuditReport.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintCalculationAuditReport.Text = "Calculation Audit Report"
        Me.mnuPopupEmployeePrintEmployeeRecordCard.Name = "mnuPopupEmployeePrintEmployeeRecordCard"
        Me.mnuPopupEmployeePrintEmployeeRecordCard.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintEmployeeRecordCard.Text = "Employee Record Card"
        Me.mnuPopupEmployeePrintEmployeeNotes.Name = "mnuPopupEmployeePrintEmployeeNotes"
        Me.mnuPopupEmployeePrintEmployeeNotes.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintEmployeeNotes.Text = "Employee Notes"
        Me.mnuPopupEmployeeSubcontractorDetails.Name = "mnuPopupEmployeeSubcontractorDetails"
        Me.mnuPopupEmployeeSubcontractorDetails.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeeSubcontractorDetails.Text = "&Subcontractor Details"
        Me.mnuHelpSeparator4.Name = "mnuHelpSeparator4"
        Me.mnuHelpSeparator4.Size = New System.Drawing.Size(244, 6)
        Me.mnuPopupEmployeePrintPayslips.Name = "mnuPopupEmployeePrintPayslips"
        Me.mnuPopupEmployeePrintPayslips.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintPayslips.Text = "Payslips"
        Me.mnuPopupEmployeePrintPayrollLabels38mm.Name = "mnuPopupEmployeePrintPayrollLabels38mm"
        Me.mnuPopupEmployeePrintPayrollLabels38mm.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintPayrollLabels38mm.Text = "Payroll &Labels 63.5 x 38.1mm x 21"
        Me.mnuPopupEmployeePrintPayrollLabels.Name = "mnuPopupEmployeePrintPayrollLabels"
        Me.mnuPopupEmployeePrintPayrollLabels.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintPayrollLabels.Text = "Payroll &Labels 63.5 x 46.6mm x 18"
        Me.mnuPopupEmployeePrintGiros.Name = "mnuPopupEmployeePrintGiros"
        Me.mnuPopupEmployeePrintGiros.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintGiros.Text = "Giros"
        Me.mnuHelpSeparator5.Name = "mnuHelpSeparator5"
        Me.mnuHelpSeparator5.Size = New System.Drawing.Size(244, 6)
        Me.mnuPopupEmployeePrintP11NIC.Name = "mnuPopupEmployeePrintP11NIC"
        Me.mnuPopupEmployeePrintP11NIC.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintP11NIC.Text = "P11 Deduction Sheet (NIC)"
        Me.mnuPopupEmployeePrintP11Tax.Name = "mnuPopupEmployeePrintP11Tax"
        Me.mnuPopupEmployeePrintP11Tax.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintP11Tax.Text = "P11 Deduction Sheet (Tax)"
        Me.mnuPopupEmployeePrintP11Combo.Name = "mnuPopupEmployeePrintP11Combo"
        Me.mnuPopupEmployeePrintP11Combo.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintP11Combo.Text = "P11 Deduction Sheet (Combo)"
        Me.mnuPopupEmployeePrintP45PlainPaper.Name = "mnuPopupEmployeePrintP45PlainPaper"
        Me.mnuPopupEmployeePrintP45PlainPaper.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintP45PlainPaper.Text = "P45 Plain Paper"
        Me.mnuPopupEmployeePrintP45Certificate.Name = "mnuPopupEmployeePrintP45Certificate"
        Me.mnuPopupEmployeePrintP45Certificate.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintP45Certificate.Text = "P45(1) Leavers Certificate"
        Me.mnuPopupEmployeePrintP45Starter.Name = "mnuPopupEmployeePrintP45Starter"
        Me.mnuPopupEmployeePrintP45Starter.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintP45Starter.Text = "P45(3) &Starter"
        Me.mnuPopupEmployeePrintP46Declaration.Name = "mnuPopupEmployeePrintP46Declaration"
        Me.mnuPopupEmployeePrintP46Declaration.Size = New System.Drawing.Size(247, 22)
        Me.mnuPopupEmployeePrintP46Declaration.Text = "P46 &Declaration"
        Me.mnuHelpSeparator6.Name = "mnuHelpSeparator6"
        Me.mnuHelpSeparator6.Size = New System.Drawing.Size(244, 6)
        Me.mnuPopupEmployeeSubmitRTI.Name = "mnuPopupEmployeeSubmitRTI"
        Me.mnuPopupEmployeeSubmitRTI.Size = New System.Drawing.Size(207, 22)
        Me.mnuPopupEmployeeSubmitRTI.Text = "Submit RTI"
        Me.cboTaxYear.FormattingEnabled = True
        Me.cboTaxYear.Location = New System.Drawing.Point(211, 26)
        Me.cboTaxYear.Name = "cboTaxYear"
        Me.cboTaxYear.Size = New System.Drawing.Size(96, 21)
        Me.cboTaxYear.TabIndex = 3
        Me.cboPayFrequency.FormattingEnabled = True
        Me.cboPayFrequency.Location = New System.Drawing.Point(310, 26)
        Me.cboPayFrequency.Name = "cboPayFrequency"
        Me.cboPayFrequency.Size = New System.Drawing.Size(86, 21)
        Me.cboPayFrequency.TabIndex = 4
        Me.cboNICalc.FormattingEnabled = True
        Me.cboNICalc.Location = New System.Drawing.Point(400, 26)
        Me.cboNICalc.Name = "cboNICalc"
        Me.cboNICalc.Size = New System.Drawing.Size(61, 21)
        Me.cboNICalc.TabIndex = 5
        Me.cboCalcType.FormattingEnabled = True
        Me.cboCalcType.Location = New System.Drawing.Point(463, 26)
        Me.cboCalcType.Name = "cboCalcType"
        Me.cboCalcType.Size = New System.Drawing.Size(85, 21)
        Me.cboCalcType.TabIndex = 6
        Me.pnlPayrollorCalculator.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlPayrollorCalculator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPayrollorCalculator.Controls.Add(Me.optCyneTec)
        Me.pnlPayrollorCalculator.Controls.Add(Me.optQPay)
        Me.pnlPayrollorCalculator.Location = New System.Drawing.Point(554, 28)
        Me.pnlPayrollorCalculator.Name = "pnlPayrollorCalculator"
        Me.pnlPayrollorCalculator.Size = New System.Drawing.Size(255, 19)
        Me.pnlPayrollorCalculator.TabIndex = 7
        Me.optCyneTec.AutoSize = True
        Me.optCyneTec.CausesValidation = False
        Me.optCyneTec.Location = New System.Drawing.Point(154, -1)
        Me.optCyneTec.Name = "optCyneTec"
        Me.optCyneTec.Size = New System.Drawing.Size(72, 17)
        Me.optCyneTec.TabIndex = 1
        Me.optCyneTec.TabStop = True
        Me.optCyneTec.Text = "&Calculator"
        Me.optCyneTec.UseVisualStyleBackColor = True
        Me.optQPay.AutoSize = True
        Me.optQPay.CausesValidation = False
        Me.optQPay.Location = New System.Drawing.Point(30, -1)
        Me.optQPay.Name = "optQPay"
        Me.optQPay.Size = New System.Drawing.Size(56, 17)
        Me.optQPay.TabIndex = 0
        Me.optQPay.TabStop = True
        Me.optQPay.Text = "&Payroll"
        Me.optQPay.UseVisualStyleBackColor = True
        Me.mnuPopupEmployee.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadEmployeeToolStripMenuItem, Me.OpenAndPayEmployeeToolStripMenuItem, Me.ClosePayPeriodToolStripMenuItem, Me.ToolStripMenuItem1, Me.SecondPaymentToolStripMenuItem, Me.ToolStripMenuItem2, Me.EmployeeMaintenanceToolStripMenuItem, Me.ToolStripMenuItem3, Me.DeleteEmployeeToolStripMenuItem, Me.ToolStripMenuItem4, Me.EmployeePrintToolStripMenuItem, Me.mnuPopupPaySpreadsheet, Me.mnuPopupSubmitRTI, Me.ResubmitFPSToolStripMenuItem})
        Me.mnuPopupEmployee.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.mnuPopupEmployee.Name = "ContextMenuStrip1"
        Me.mnuPopupEmployee.Size = New System.Drawing.Size(208, 248)
        Me.LoadEmployeeToolStripMenuItem.Name = "LoadEmployeeToolStripMenuItem"
        Me.LoadEmployeeToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.LoadEmployeeToolStripMenuItem.Text = "Load Employee"
        Me.OpenAndPayEmployeeToolStripMenuItem.Name = "OpenAndPayEmployeeToolStripMenuItem"
        Me.OpenAndPayEmployeeToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OpenAndPayEmployeeToolStripMenuItem.Text = "Open && Pay Employee"
        Me.ClosePayPeriodToolStripMenuItem.Name = "ClosePayPeriodToolStripMenuItem"
        Me.ClosePayPeriodToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ClosePayPeriodToolStripMenuItem.Text = "Close Pay Period"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(204, 6)
        Me.SecondPaymentToolStripMenuItem.Name = "SecondPaymentToolStripMenuItem"
        Me.SecondPaymentToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.SecondPaymentToolStripMenuItem.Text = "&Second Payment..."
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(204, 6)
        Me.EmployeeMaintenanceToolStripMenuItem.Name = "EmployeeMaintenanceToolStripMenuItem"
        Me.EmployeeMaintenanceToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.EmployeeMaintenanceToolStripMenuItem.Text = "Employee Maintenance..."
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(204, 6)
        Me.DeleteEmployeeToolStripMenuItem.Name = "DeleteEmployeeToolStripMenuItem"
        Me.DeleteEmployeeToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.DeleteEmployeeToolStripMenuItem.Text = "Delete Employee"
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(204, 6)
        Me.EmployeePrintToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CalculationAuditReportToolStripMenuItem, Me.EmployeeRecordCardToolStripMenuItem, Me.EmployeeNotesToolStripMenuItem, Me.SubcontractorDetailsToolStripMenuItem, Me.ToolStripMenuItem5, Me.PayslipsToolStripMenuItem, Me.PayrollLabels635X381mmX21ToolStripMenuItem, Me.PayrollLabels635X466mmX18ToolStripMenuItem, Me.ToolStripMenuItem6, Me.P11DeductionSheetNICToolStripMenuItem, Me.P11DeductionSheetTaxToolStripMenuItem, Me.P11DeductionSheetComboToolStripMenuItem, Me.P45PlainPaperToolStripMenuItem, Me.P451LeaversCertificateToolStripMenuItem, Me.P453StarterToolStripMenuItem, Me.P46DeclarationToolStripMenuItem, Me.ToolStripMenuItem7, Me.P60CertificatesToolStripMenuItem, Me.P60HandsealToolStripMenuItem, Me.P60PressureSealToolStripMenuItem, Me.ElectronicP60ToolStripMenuItem1})
        Me.EmployeePrintToolStripMenuItem.Name = "EmployeePrintToolStripMenuItem"
        Me.EmployeePrintToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.EmployeePrintToolStripMenuItem.Text = "Employee Print"
        Me.CalculationAuditReportToolStripMenuItem.Name = "CalculationAuditReportToolStripMenuItem"
        Me.CalculationAuditReportToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.CalculationAuditReportToolStripMenuItem.Text = "Calculation Audit Report"
        Me.EmployeeRecordCardToolStripMenuItem.Name = "EmployeeRecordCardToolStripMenuItem"
        Me.EmployeeRecordCardToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.EmployeeRecordCardToolStripMenuItem.Text = "Employee Record Card"
        Me.EmployeeNotesToolStripMenuItem.Name = "EmployeeNotesToolStripMenuItem"
        Me.EmployeeNotesToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.EmployeeNotesToolStripMenuItem.Text = "Employee Notes"
        Me.SubcontractorDetailsToolStripMenuItem.Name = "SubcontractorDetailsToolStripMenuItem"
        Me.SubcontractorDetailsToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.SubcontractorDetailsToolStripMenuItem.Text = "&Subcontractor Details"
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(244, 6)
        Me.PayslipsToolStripMenuItem.Name = "PayslipsToolStripMenuItem"
        Me.PayslipsToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.PayslipsToolStripMenuItem.Text = "Payslips"
        Me.PayrollLabels635X381mmX21ToolStripMenuItem.Name = "PayrollLabels635X381mmX21ToolStripMenuItem"
        Me.PayrollLabels635X381mmX21ToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.PayrollLabels635X381mmX21ToolStripMenuItem.Text = "Payroll &Labels 63.5 x 38.1mm x 21"
        Me.PayrollLabels635X466mmX18ToolStripMenuItem.Name = "PayrollLabels635X466mmX18ToolStripMenuItem"
        Me.PayrollLabels635X466mmX18ToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.PayrollLabels635X466mmX18ToolStripMenuItem.Text = "Payroll &Labels 63.5 x 46.6mm x 18"
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(244, 6)
        Me.P11DeductionSheetNICToolStripMenuItem.Name = "P11DeductionSheetNICToolStripMenuItem"
        Me.P11DeductionSheetNICToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.P11DeductionSheetNICToolStripMenuItem.Text = "P11 Deduction Sheet (NIC)"
        Me.P11DeductionSheetTaxToolStripMenuItem.Name = "P11DeductionSheetTaxToolStripMenuItem"
        Me.P11DeductionSheetTaxToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.P11DeductionSheetTaxToolStripMenuItem.Text = "P11 Deduction Sheet (Tax)"
        Me.P11DeductionSheetComboToolStripMenuItem.Name = "P11DeductionSheetComboToolStripMenuItem"
        Me.P11DeductionSheetComboToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.P11DeductionSheetComboToolStripMenuItem.Text = "P11 Deduction Sheet (Combo)"
        Me.P45PlainPaperToolStripMenuItem.Name = "P45PlainPaperToolStripMenuItem"
        Me.P45PlainPaperToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.P45PlainPaperToolStripMenuItem.Text = "P45 Plain Paper"
        Me.P451LeaversCertificateToolStripMenuItem.Name = "P451LeaversCertificateToolStripMenuItem"
        Me.P451LeaversCertificateToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.P451LeaversCertificateToolStripMenuItem.Text = "P45(1) Leavers Certificate"
        Me.P453StarterToolStripMenuItem.Name = "P453StarterToolStripMenuItem"
        Me.P453StarterToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.P453StarterToolStripMenuItem.Text = "P45(3) &Starter"
        Me.P46DeclarationToolStripMenuItem.Name = "P46DeclarationToolStripMenuItem"
        Me.P46DeclarationToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.P46DeclarationToolStripMenuItem.Text = "P46 &Declaration"
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(244, 6)
        Me.P60CertificatesToolStripMenuItem.Name = "P60CertificatesToolStripMenuItem"
        Me.P60CertificatesToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.P60CertificatesToolStripMenuItem.Text = "&P60 Certificates..."
        Me.P60HandsealToolStripMenuItem.Name = "P60HandsealToolStripMenuItem"
        Me.P60HandsealToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.P60HandsealToolStripMenuItem.Text = "P60 Handseal (PS60)"
        Me.P60PressureSealToolStripMenuItem.Name = "P60PressureSealToolStripMenuItem"
        Me.P60PressureSealToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.P60PressureSealToolStripMenuItem.Text = "P60 Pressure Seal (PS66)"
        Me.ElectronicP60ToolStripMenuItem1.Name = "ElectronicP60ToolStripMenuItem1"
        Me.ElectronicP60ToolStripMenuItem1.Size = New System.Drawing.Size(247, 22)
        Me.ElectronicP60ToolStripMenuItem1.Text = "Electronic P60"
        Me.mnuPopupPaySpreadsheet.Name = "mnuPopupPaySpreadsheet"
        Me.mnuPopupPaySpreadsheet.Size = New System.Drawing.Size(207, 22)
        Me.mnuPopupPaySpreadsheet.Text = "Pay Spreadsheet"
        Me.mnuPopupSubmitRTI.Name = "mnuPopupSubmitRTI"
        Me.mnuPopupSubmitRTI.Size = New System.Drawing.Size(207, 22)
        Me.mnuPopupSubmitRTI.Text = "Submit RTI FPS"
        Me.ResubmitFPSToolStripMenuItem.Name = "ResubmitFPSToolStripMenuItem"
        Me.ResubmitFPSToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ResubmitFPSToolStripMenuItem.Text = "Resubmit FPS"
        Me.PrintDialog1.UseEXDialog = True
        Me.ToolStripModern.BackColor = System.Drawing.Color.White
        Me.ToolStripModern.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripModern.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnStart, Me.btnPayroll, Me.btnActivities})
        Me.ToolStripModern.Location = New System.Drawing.Point(0, 49)
        Me.ToolStripModern.Name = "ToolStripModern"
        Me.ToolStripModern.Size = New System.Drawing.Size(989, 52)
        Me.ToolStripModern.TabIndex = 11
        Me.ToolStripModern.Text = "ToolStrip1"
        Me.btnStart.AutoSize = False
        Me.btnStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnStart.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnStart.ForeColor = System.Drawing.Color.White
        Me.btnStart.Image = CType(resources.GetObject("btnStart.Image"), System.Drawing.Image)
        Me.btnStart.ImageTransparentColor = System.Drawing.Color.White
        Me.btnStart.Margin = New System.Windows.Forms.Padding(20, 5, 5, 5)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnStart.Size = New System.Drawing.Size(170, 42)
        Me.btnStart.Text = "Start"
        Me.btnPayroll.AutoSize = False
        Me.btnPayroll.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnPayroll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnPayroll.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnPayroll.ForeColor = System.Drawing.Color.White
        Me.btnPayroll.Image = CType(resources.GetObject("btnPayroll.Image"), System.Drawing.Image)
        Me.btnPayroll.ImageTransparentColor = System.Drawing.Color.White
        Me.btnPayroll.Margin = New System.Windows.Forms.Padding(5)
        Me.btnPayroll.Name = "btnPayroll"
        Me.btnPayroll.Size = New System.Drawing.Size(170, 42)
        Me.btnPayroll.Text = "Payroll"
        Me.btnActivities.AutoSize = False
        Me.btnActivities.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnActivities.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnActivities.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnActivities.ForeColor = System.Drawing.Color.White
        Me.btnActivities.Image = CType(resources.GetObject("btnActivities.Image"), System.Drawing.Image)
        Me.btnActivities.ImageTransparentColor = System.Drawing.Color.White
        Me.btnActivities.Margin = New System.Windows.Forms.Padding(5)
        Me.btnActivities.Name = "btnActivities"
        Me.btnActivities.Size = New System.Drawing.Size(170, 42)
        Me.btnActivities.Text = "Activities"
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ClientSize = New System.Drawing.Size(989, 545)
        Me.Controls.Add(Me.ToolStripModern)
        Me.Controls.Add(Me.pnlPayrollorCalculator)
        Me.Controls.Add(Me.cboCalcType)
        Me.Controls.Add(Me.cboNICalc)
        Me.Controls.Add(Me.cboPayFrequency)
        Me.Controls.Add(Me.cboTaxYear)
        Me.Controls.Add(Me.tbrMain)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 726)
        Me.Name = mstr_MODULE_NAME
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorteTec2"
        Me.tbrMain.ResumeLayout(False)
        Me.tbrMain.PerformLayout()
        CType(Me.mnuAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuAdminDataConversion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuAdminPersonnelManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuAdminPurge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuBatchMaintenance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuCompanyBulk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuCompanyIR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuCompanySections, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuEmployeeMaintenance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuFBI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuGlobaReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuGlobalExceptionReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuMessageReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuPopupEmployeePrintYearEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuProExports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuProReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuReportPayandBillReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuStatusReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.pnlPayrollorCalculator.ResumeLayout(False)
        Me.pnlPayrollorCalculator.PerformLayout()
        Me.mnuPopupEmployee.ResumeLayout(False)
        Me.ToolStripModern.ResumeLayout(False)
        Me.ToolStripModern.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
