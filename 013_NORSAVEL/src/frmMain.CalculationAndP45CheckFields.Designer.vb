Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents txtBasicPay As System.Windows.Forms.TextBox
	Public WithEvents txtBasicRate As System.Windows.Forms.TextBox
	Public WithEvents txtBasicHours As System.Windows.Forms.TextBox
	Public WithEvents lblBasicPay As System.Windows.Forms.Label
	Public WithEvents lblStudentLoan As System.Windows.Forms.Label
	Public WithEvents lblTaxCredit As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_7 As System.Windows.Forms.Label
	Public WithEvents lblDeductions As System.Windows.Forms.Label
	Public WithEvents lblAdditions As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_10 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_9 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
	Public WithEvents fraAddsDeds As System.Windows.Forms.GroupBox
	Public WithEvents fraCalculations As System.Windows.Forms.GroupBox
	Public WithEvents cmdPrintP45 As System.Windows.Forms.Button
	Public WithEvents cmdP45Calculate As System.Windows.Forms.Button
	Public WithEvents cmdP45Next As System.Windows.Forms.Button
	Public WithEvents txtP45CheckTaxPaid As System.Windows.Forms.TextBox
	Public WithEvents txtP45CheckTaxableGross As System.Windows.Forms.TextBox
	Public WithEvents _lblFormLabel_22 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_21 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents lblP45CheckCalculated As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_24 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents chkP45CheckUsePreBudgetTaxRates As System.Windows.Forms.CheckBox
	Public WithEvents txtP45CheckTaxWM As System.Windows.Forms.TextBox
	Public WithEvents txtP45CheckTaxCode As System.Windows.Forms.TextBox
	Public WithEvents lblP45CheckTaxWM As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_12 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents fraP45Check As System.Windows.Forms.GroupBox
	Public WithEvents cmdQPay As System.Windows.Forms.Button
	Public WithEvents cmdCyneTec As System.Windows.Forms.Button
	Public WithEvents optCalcAudit As System.Windows.Forms.RadioButton
	Public WithEvents OptPayslip As System.Windows.Forms.RadioButton
	Public WithEvents fraReports As System.Windows.Forms.GroupBox
	Public WithEvents txtTargetNetPay As System.Windows.Forms.TextBox
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdCarryForward As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdMoreInfo As System.Windows.Forms.Button
	Public WithEvents cmdSaveNext As System.Windows.Forms.Button
	Public WithEvents lblTaxCredits As System.Windows.Forms.Label
	Public WithEvents lblResultsTaxCredits As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
	Public WithEvents lblTargetNetPay As System.Windows.Forms.Label
	Public WithEvents lblResultsNetPay As System.Windows.Forms.Label
	Public WithEvents lblResultsTax As System.Windows.Forms.Label
	Public WithEvents lblResultsNIC As System.Windows.Forms.Label
#End Region
End Class
