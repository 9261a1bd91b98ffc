Partial Class frmAutomatedReports
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboPayPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents tabAutomatedReports As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents chkPrintPreview As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdUndo As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents chkNIYeartoDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkTaxYearToDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatutoryYearToDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeAbsenceByType As System.Windows.Forms.CheckBox
    Friend WithEvents ChkEmployeeAbsenceByDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeP11sCombo As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeP11sTax As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeP11sNIC As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeDecrementingBalances As System.Windows.Forms.CheckBox
    Friend WithEvents chkDetailedAEOs As System.Windows.Forms.CheckBox
    Friend WithEvents chkCalculationAudit As System.Windows.Forms.CheckBox
    Friend WithEvents chkPayslip As System.Windows.Forms.CheckBox
    Friend WithEvents chkStudentLoanYeartoDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkAbsenceByPayPeriodYTD As System.Windows.Forms.CheckBox
    Friend WithEvents chkPensionDetailsYTD As System.Windows.Forms.CheckBox
    Friend WithEvents chkPensionSummaryYTD As System.Windows.Forms.CheckBox
    Friend WithEvents chkCompanyDivDepLocTotalsYTD As System.Windows.Forms.CheckBox
    Friend WithEvents chkPayrollSummaryYTD As System.Windows.Forms.CheckBox
    Friend WithEvents chkBACSList As System.Windows.Forms.CheckBox
    Friend WithEvents chkChequeList As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployeeList As System.Windows.Forms.CheckBox
    Friend WithEvents chkCashReceiptList As System.Windows.Forms.CheckBox
    Friend WithEvents chkCoinAnalysis As System.Windows.Forms.CheckBox
    Friend WithEvents chkAbsenceByPayPeriod As System.Windows.Forms.CheckBox
    Friend WithEvents chkPaymentSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkPensionDetails As System.Windows.Forms.CheckBox
    Friend WithEvents chkPensionSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkCompanyDivDepLocTotals As System.Windows.Forms.CheckBox
    Friend WithEvents chkPayrollSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddDedAnalysis As System.Windows.Forms.CheckBox
    Friend WithEvents chkIRRemittance As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddDedAnalysisYTD As System.Windows.Forms.CheckBox
End Class
