Partial Class frmCompany
    Inherits System.Windows.Forms.Form

    Public WithEvents chkEmailPayslip As System.Windows.Forms.CheckBox
    Friend WithEvents cboEmailOptionsDistributionType As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmailOptionsDistribution As System.Windows.Forms.Label
    Friend WithEvents txtEmailOptionsSMTPServer As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents txtEmailOptionsSenderName As System.Windows.Forms.TextBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents txtEmailOptionsSMTPPortNo As System.Windows.Forms.TextBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents txtEmailOptionsLoginPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents txtEmailOptionsLoginName As System.Windows.Forms.TextBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents chkEmailOptionsUseSSL As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmailOptionsSenderAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents btnEmailConfigureCompanyMessage As System.Windows.Forms.Button
    Friend WithEvents fraAlignPRPPayPeriod As System.Windows.Forms.Panel
    Friend WithEvents radAlignPayPeriodEnd As System.Windows.Forms.RadioButton
    Friend WithEvents radAlignPayslipDate As System.Windows.Forms.RadioButton
    Public WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Public WithEvents txtCoHouseReference As System.Windows.Forms.TextBox
    Public WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Public WithEvents txtPensionRegLetterCode As System.Windows.Forms.TextBox
    Public WithEvents Label110 As System.Windows.Forms.Label
    Public WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Public WithEvents chkApprenticeLevyClaimStatus As System.Windows.Forms.CheckBox
    Friend WithEvents lnkBFEmploymentAllowance As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkBFApprenticeLevy As System.Windows.Forms.LinkLabel
    Public WithEvents txtApprenticeLevyAllowance As System.Windows.Forms.TextBox
    Public WithEvents Label108 As System.Windows.Forms.Label
    Public WithEvents chkBasicPlusHolidayInUmbrellaEarnings As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Public WithEvents txtApprenticeLevyAllowanceOverride As System.Windows.Forms.TextBox
    Public WithEvents txtApprenticeLevyOverride As System.Windows.Forms.TextBox
    Public WithEvents Label93 As System.Windows.Forms.Label
    Public WithEvents Label86 As System.Windows.Forms.Label
    Public WithEvents txtBACSReference As System.Windows.Forms.TextBox
End Class
