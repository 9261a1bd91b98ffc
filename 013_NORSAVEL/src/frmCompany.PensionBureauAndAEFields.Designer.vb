Partial Class frmCompany
    Inherits System.Windows.Forms.Form

    Public WithEvents optSchemeTypePension As System.Windows.Forms.RadioButton
    Public WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Public WithEvents _lblFormLabel_64 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_87 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_86 As System.Windows.Forms.Label
    Public WithEvents txtRatePerHour As System.Windows.Forms.TextBox
    Public WithEvents txtStandardHours As System.Windows.Forms.TextBox
    Public WithEvents cboSchemeType As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Public WithEvents chkExcludeOnHold As System.Windows.Forms.CheckBox
    Public WithEvents chkPayEmpNoHours As System.Windows.Forms.CheckBox
    Public WithEvents txtRounding As System.Windows.Forms.TextBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Public WithEvents cboNICodeLetter As System.Windows.Forms.ComboBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents cmdBureauMovenext As System.Windows.Forms.Button
    Public WithEvents cmdGLCodeMoveNext As System.Windows.Forms.Button
    Public WithEvents cmdUserMoveNext As System.Windows.Forms.Button
    Public WithEvents cmdBillingMoveNext As System.Windows.Forms.Button
    Public WithEvents cmdDeclarationsMoveNext As System.Windows.Forms.Button
    Public WithEvents cmdEmployeeMoveNext As System.Windows.Forms.Button
    Public WithEvents cboFundName As System.Windows.Forms.ComboBox
    Public WithEvents _lblFormLabel_72 As System.Windows.Forms.Label
    Public WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Public WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Public WithEvents txtTelephoneNo As System.Windows.Forms.TextBox
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents chkPayDirect As System.Windows.Forms.CheckBox
    Public WithEvents lblQuarterlyTaxText As System.Windows.Forms.Label
    Public WithEvents lblBureau As System.Windows.Forms.Label
    Public WithEvents cboBureau As System.Windows.Forms.ComboBox
    Public WithEvents chkTotalLinesOnUmbrella As System.Windows.Forms.CheckBox
    Public WithEvents fraPension As System.Windows.Forms.Panel
    Public WithEvents fraAE As System.Windows.Forms.GroupBox
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents mecStagingDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents cmdPensionMovenext As System.Windows.Forms.Button
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents grpStatutoryRecovery As System.Windows.Forms.GroupBox
    Public WithEvents txtOSPPComp As System.Windows.Forms.TextBox
    Public WithEvents Label44 As System.Windows.Forms.Label
End Class
