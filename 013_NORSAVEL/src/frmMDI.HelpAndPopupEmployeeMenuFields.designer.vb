Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    Public WithEvents _mnuHelp_7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuHelp_8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuHelp_9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuHelp_10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpmnu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeeLoad As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeeOpenandPay As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeeClosePayPeriod As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupSeparator0 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPopupEmployeeSecondPayment As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPopupEmployeeChanges As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPopupEmployeeDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupSeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPopupEmployeePrintCalculationAuditReport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeePrintEmployeeRecordCard As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeePrintEmployeeNotes As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeeSubcontractorDetails As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpSeparator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPopupEmployeePrintPayslips As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeePrintPayrollLabels38mm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeePrintPayrollLabels As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeePrintGiros As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpSeparator5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPopupEmployeePrintP11NIC As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeePrintP11Tax As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeePrintP11Combo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeePrintP45PlainPaper As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeePrintP45Certificate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeePrintP45Starter As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeePrintP46Declaration As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpSeparator6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mnuPopupEmployeePrintYearEnd_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupEmployeePrintYearEnd_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupEmployeePrintYearEnd_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupEmployeePrintYearEnd_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeePrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPopupEmployeeold As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
