Partial Class frmPensionMaintenance
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkEeAboveLEL As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkErAboveLEL As System.Windows.Forms.CheckBox
    Public WithEvents cboBeneficiary As System.Windows.Forms.ComboBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents chkErPaysEesNIRebate As System.Windows.Forms.CheckBox
    Public WithEvents chkIRAPP As System.Windows.Forms.CheckBox
    Friend WithEvents fraPensionContributions As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents txtErPercentage As System.Windows.Forms.TextBox
    Public WithEvents txtEePercentage As System.Windows.Forms.TextBox
    Public WithEvents _optECONSCONSelection_1 As System.Windows.Forms.RadioButton
    Public WithEvents txtSCONCOMPSuffix As System.Windows.Forms.TextBox
    Public WithEvents txtSCONCOMPNumber As System.Windows.Forms.TextBox
    Public WithEvents lblSCONCOSRNumber As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents fraAE As System.Windows.Forms.GroupBox
    Public WithEvents chkQualifyingScheme As System.Windows.Forms.CheckBox
    Public WithEvents chkDefaultAEScheme As System.Windows.Forms.CheckBox
    Public WithEvents chkMaxContrib As System.Windows.Forms.CheckBox
    Public WithEvents txtMaxContribution As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmdAddBeneficiary As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents optNetPayArrangement As System.Windows.Forms.RadioButton
    Friend WithEvents optReliefAtSource As System.Windows.Forms.RadioButton
    Public WithEvents chkNetPayArr As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents chkCalcEe As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents chkCalcEr As System.Windows.Forms.CheckBox
    Friend WithEvents optPersPension As System.Windows.Forms.RadioButton
    Friend WithEvents optOccupationalPension As System.Windows.Forms.RadioButton
    Public WithEvents chkSelfCertified As System.Windows.Forms.CheckBox
    Friend WithEvents radSalaryExchange As System.Windows.Forms.RadioButton
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents txtNICReinvestment As System.Windows.Forms.TextBox
    Friend WithEvents fraNOW As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNOWPayrollCode As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtNOWSchemeCode As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtNOWEmployerCode As System.Windows.Forms.TextBox
    Friend WithEvents chkPapdisFormat As System.Windows.Forms.CheckBox
    Public WithEvents lblPaymentSource As System.Windows.Forms.Label
    Public WithEvents lblGroup As System.Windows.Forms.Label

End Class
