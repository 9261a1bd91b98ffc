Partial Class frmCompany
    Inherits System.Windows.Forms.Form

    Public WithEvents txtContractorUTR As System.Windows.Forms.TextBox
    Public WithEvents fraContractorUTR As System.Windows.Forms.GroupBox
    Public WithEvents cmdTaxRefSearch As System.Windows.Forms.Button
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents cmdNext As System.Windows.Forms.Button
    Public WithEvents txtTaxRefSearch As System.Windows.Forms.TextBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents cboTaxDistrict As System.Windows.Forms.ComboBox
    Public WithEvents cmdTaxDistrict As System.Windows.Forms.Button
    Public WithEvents txtTaxDistrictRef As System.Windows.Forms.TextBox
    Public WithEvents lblTaxDistrictName As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
    Public WithEvents fraTaxDistrict As System.Windows.Forms.GroupBox
    Public WithEvents txtAccountsRef5 As System.Windows.Forms.TextBox
    Public WithEvents txtAccountsRef1 As System.Windows.Forms.TextBox
    Public WithEvents txtAccountsRef3 As System.Windows.Forms.TextBox
    Public WithEvents txtAccountsRef4 As System.Windows.Forms.TextBox
    Public WithEvents lblAccountsRef2 As System.Windows.Forms.Label
    Public WithEvents fraAccountsOffice As System.Windows.Forms.GroupBox
    Public WithEvents cboNIMethod As System.Windows.Forms.ComboBox
    Public WithEvents chkSmallEmployer As System.Windows.Forms.CheckBox
    Public WithEvents fraDefaultNIMethod As System.Windows.Forms.GroupBox
    Public WithEvents fraTax As System.Windows.Forms.Panel
    Public WithEvents _tabCompany_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdPaymentsMoveNext As System.Windows.Forms.Button
    Public WithEvents cmdAddBank As System.Windows.Forms.Button
    Public WithEvents cboBankSortCode As System.Windows.Forms.ComboBox
    Public WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Public WithEvents lblBankName As System.Windows.Forms.Label
    Public WithEvents lblBankBranch As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_12 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_13 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_14 As System.Windows.Forms.Label
    Public WithEvents fraBankDetails As System.Windows.Forms.GroupBox
    Public WithEvents chkChapsAdvice As System.Windows.Forms.CheckBox
    Public WithEvents chkShowBACSHeader As System.Windows.Forms.CheckBox
End Class
