Partial Class frmCompany
    Inherits System.Windows.Forms.Form

    Public WithEvents chkRTIOnBoarded As CheckBox
    Public WithEvents Label22 As Label
    Public WithEvents chkShowRetainedHolidayPay As CheckBox
    Public WithEvents fraDefaultAEScheme As GroupBox
    Public WithEvents cboAEFundName As ComboBox
    Public WithEvents _lblFormLabel_67 As Label
    Public WithEvents Label34 As Label
    Public WithEvents rad24to29 As RadioButton
    Public WithEvents cboPaidTaxMonth As ComboBox
    Public WithEvents Label23 As Label
    Public WithEvents GroupBox13 As GroupBox
    Public WithEvents cmdHMRCAddNewBank As Button
    Public WithEvents cboHMRCBankSortCode As ComboBox
    Public WithEvents txtHMRCAccountNumber As TextBox
    Public WithEvents lblHMRCBankName As Label
    Public WithEvents lblHMRCBankBranch As Label
    Public WithEvents Label48 As Label
    Public WithEvents Label52 As Label
    Public WithEvents Label53 As Label
    Public WithEvents Label54 As Label
    Public WithEvents GroupBox14 As GroupBox
    Public WithEvents txtSAUTR As TextBox
    Public WithEvents chkUseForHMRCRepayments As CheckBox
    Public WithEvents GroupBox15 As GroupBox
    Public WithEvents chkClaimEmpAllow As CheckBox
    Public WithEvents cmdTaxMoveNext As Button
    Public WithEvents fraPayReference As GroupBox
    Friend WithEvents radPRPAlignRelevantPayPeriod As RadioButton
    Friend WithEvents radPRPAlignTaxPeriod As RadioButton
    Public WithEvents fraAEPostponement As GroupBox
    Public WithEvents cmdAEMoveNext As Button
    Public WithEvents grpStagingPostpone As GroupBox
End Class
