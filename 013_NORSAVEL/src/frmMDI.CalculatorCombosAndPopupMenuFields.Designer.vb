Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboTaxYear As System.Windows.Forms.ComboBox
    Friend WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents cboNICalc As System.Windows.Forms.ComboBox
    Friend WithEvents cboCalcType As System.Windows.Forms.ComboBox
    Friend WithEvents pnlPayrollorCalculator As System.Windows.Forms.Panel
    Friend WithEvents optCyneTec As System.Windows.Forms.RadioButton
    Friend WithEvents optQPay As System.Windows.Forms.RadioButton
    Friend WithEvents mnuPopupEmployee As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LoadEmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenAndPayEmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClosePayPeriodToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SecondPaymentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EmployeeMaintenanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteEmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EmployeePrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculationAuditReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeRecordCardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubcontractorDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PayslipsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayrollLabels635X381mmX21ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayrollLabels635X466mmX18ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents P11DeductionSheetNICToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P11DeductionSheetTaxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P11DeductionSheetComboToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P45PlainPaperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P451LeaversCertificateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P453StarterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P46DeclarationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents P60CertificatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P60PressureSealToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompareGrossNetPayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
End Class
