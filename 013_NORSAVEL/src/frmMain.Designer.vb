Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents cmdViewNote As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdMultiPeriod As System.Windows.Forms.Button
    Public WithEvents cmdCalculate As System.Windows.Forms.Button
    Public WithEvents cmdReset As System.Windows.Forms.Button
    Public WithEvents cmdNIRefund As System.Windows.Forms.Button
    Public WithEvents mecDirectorStartDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents chkDirector As System.Windows.Forms.CheckBox
    Public WithEvents chkNIHoliday As System.Windows.Forms.CheckBox
    Public WithEvents cmdBFNIC As System.Windows.Forms.Button
    Public WithEvents cboNICCode As System.Windows.Forms.ComboBox
    Public WithEvents _lblFormLabel_23 As System.Windows.Forms.Label
    Public WithEvents lblNIHoliday As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_19 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_18 As System.Windows.Forms.Label
    Public WithEvents fraNIC As System.Windows.Forms.GroupBox
    Public WithEvents txtThisEmpTaxPaid As System.Windows.Forms.TextBox
    Public WithEvents txtThisEmpTaxableGross As System.Windows.Forms.TextBox
    Public WithEvents lblThisEmpTaxGrs As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_17 As System.Windows.Forms.Label
    Public WithEvents fraThisEmployment As System.Windows.Forms.GroupBox
    Public WithEvents txtP45TaxPaid As System.Windows.Forms.TextBox
    Public WithEvents txtP45TaxableGross As System.Windows.Forms.TextBox
    Public WithEvents lblP45TaxGrs As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_15 As System.Windows.Forms.Label
    Public WithEvents fraP45 As System.Windows.Forms.GroupBox
    Public WithEvents fraBFPayAndTax As System.Windows.Forms.GroupBox
    Public WithEvents mecPayslipDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtPayAtWM As System.Windows.Forms.TextBox
    Public WithEvents chkPayRebate As System.Windows.Forms.CheckBox
    Public WithEvents txtPayWeeks As System.Windows.Forms.TextBox
    Public WithEvents txtTaxAtWM As System.Windows.Forms.TextBox
    Public WithEvents chkW1M1 As System.Windows.Forms.CheckBox
    Public WithEvents txtTaxCode As System.Windows.Forms.TextBox
    Public WithEvents lblPayatWM As System.Windows.Forms.Label
    Public WithEvents lblW1M1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_20 As System.Windows.Forms.Label
    Public WithEvents lblPayWeeks As System.Windows.Forms.Label
    Public WithEvents lblTaxAtWM As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
    Public WithEvents fraTax As System.Windows.Forms.GroupBox
    Public WithEvents cmdRestoreAddsDeds As System.Windows.Forms.Button
    Public WithEvents cmdChangeAddsDeds As System.Windows.Forms.Button
End Class
