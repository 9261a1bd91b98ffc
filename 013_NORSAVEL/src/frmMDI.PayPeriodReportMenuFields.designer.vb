Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    Public WithEvents mnuReportsEmployeeSeperator As ToolStripSeparator
    Public WithEvents mnuReportsEmployeeAbsenceByDate As ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeAbsenceByType As ToolStripMenuItem
    Public WithEvents mnuReportsEmployee As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPayslips As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodSeparator0 As ToolStripSeparator
    Public WithEvents mnuReportsPayperiodPayrolllabels38mm As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPayrolllabels As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodSeparator1 As ToolStripSeparator
    Public WithEvents mnuReportsPayperiodRemittanceadviceEOYTotals As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodRemittanceadvicePrint As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodRemittanceadvicePAYIR As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodRemittanceadvice As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodSeparator2 As ToolStripSeparator
    Public WithEvents mnuReportsPayperiodPaymethodChequeList As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethodSeparator1 As ToolStripSeparator
    Public WithEvents mnuReportsPayperiodPaymethodGiros As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethodBankGiroList As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethodSeparator2 As ToolStripSeparator
    Public WithEvents mnuReportsPayperiodPaymethodAutopaylist As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethodAutomatedPaymentList As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethodAutopaySubmission As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethodBACSList As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethodBOBSList As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethodFaxpayList As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethodTelepayList As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethodPayflowlist As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethodSeparator3 As ToolStripSeparator
    Public WithEvents mnuReportsPayperiodPaymethodCoinAnalysis As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethodCashReceiptList As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymethod As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodSeparator3 As ToolStripSeparator
    Public WithEvents mnuReportsPayperiodAddsanddeds As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodSummary As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodDeplocdiv As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodGLReport As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPensionSummary As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPensionDetails As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodPaymentSummary As ToolStripMenuItem
    Public WithEvents mnuReportsPayperiodSeparator4 As ToolStripSeparator
End Class
