Partial Class frmCompany
    Inherits System.Windows.Forms.Form

    Public WithEvents txtSAPComp As System.Windows.Forms.TextBox
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents txtASPPComp As System.Windows.Forms.TextBox
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents txtSMPComp As System.Windows.Forms.TextBox
    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents txtOSPPRec As System.Windows.Forms.TextBox
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents txtSAPRec As System.Windows.Forms.TextBox
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents txtASPPRec As System.Windows.Forms.TextBox
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents txtSMPRec As System.Windows.Forms.TextBox
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents grpSplitScheme As System.Windows.Forms.GroupBox
    Public WithEvents chkSplitPAYEScheme As System.Windows.Forms.CheckBox
    Public WithEvents grpOtherPayFreq As System.Windows.Forms.GroupBox
    Public WithEvents mecMth12PayslipDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecMth12PayPeriodEnd As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtMth12 As System.Windows.Forms.TextBox
    Public WithEvents txtMth9 As System.Windows.Forms.TextBox
    Public WithEvents txtMth6 As System.Windows.Forms.TextBox
    Public WithEvents txtMth3 As System.Windows.Forms.TextBox
    Public WithEvents mecMth3PayslipDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecMth3PayPeriodEnd As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecMth6PayslipDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecMth6PayPeriodEnd As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecMth9PayslipDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecMth9PayPeriodEnd As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents Label51 As System.Windows.Forms.Label
    Public WithEvents chkOnePageCalcAuditReport As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents chkForiegnTaxDeduction As System.Windows.Forms.CheckBox
End Class
