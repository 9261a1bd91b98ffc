Partial Class frmCompany
	Inherits System.Windows.Forms.Form
	Public WithEvents grpBasicPayAdjustment As System.Windows.Forms.GroupBox
	Public WithEvents optBasicPayAdjustmentPayAsEntered As System.Windows.Forms.RadioButton
	Public WithEvents optBasicPayAdjustmentNoPay As System.Windows.Forms.RadioButton
	Public WithEvents optBasicPayAdjustmentStat As System.Windows.Forms.RadioButton
	Public WithEvents chkThreePartP45 As System.Windows.Forms.CheckBox
	Public WithEvents chkShowERNIOnCalcAudit As System.Windows.Forms.CheckBox
	Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents txtCMECRef As System.Windows.Forms.TextBox
	Public WithEvents radXML As System.Windows.Forms.RadioButton
	Public WithEvents radCSV As System.Windows.Forms.RadioButton
    Public WithEvents fraPayslip As System.Windows.Forms.Panel
    Public WithEvents cmdPayslipReportsMoveNext As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents chkSuppressAddressOPHZ As System.Windows.Forms.CheckBox
    Public WithEvents chkEncrypt As System.Windows.Forms.CheckBox
    Public WithEvents chkMasterMailerBoxes As System.Windows.Forms.CheckBox
    Public WithEvents chkShowERNI As System.Windows.Forms.CheckBox
    Public WithEvents chkWindowedOHPZ1 As System.Windows.Forms.CheckBox
    Public WithEvents chkShowHolidayCredits As System.Windows.Forms.CheckBox
    Public WithEvents chkSuppressTitles As System.Windows.Forms.CheckBox
	Public WithEvents chkForenamesOnPayslip As System.Windows.Forms.CheckBox
    Public WithEvents chkShowEmployersPension As System.Windows.Forms.CheckBox
    Public WithEvents chkShowHolidayPay As System.Windows.Forms.CheckBox
    Public WithEvents chkPrintSalutation As System.Windows.Forms.CheckBox
    Public WithEvents chkSinglePayslip As System.Windows.Forms.CheckBox
    Public WithEvents chkShowPayMethod As System.Windows.Forms.CheckBox
    Public WithEvents chkPrintZeroNetPay As System.Windows.Forms.CheckBox
    Public WithEvents chkPayslipBoxes As System.Windows.Forms.CheckBox
End Class
