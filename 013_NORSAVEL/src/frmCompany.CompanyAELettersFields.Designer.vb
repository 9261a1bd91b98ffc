Partial Class frmCompany
    Inherits System.Windows.Forms.Form

    Friend WithEvents Cachedrptabsencebypayperiod1 As Cachedrptabsencebypayperiod

    Public WithEvents fraCompanyAELetters As System.Windows.Forms.Panel
    Public WithEvents cmdAELetterMoveNext As System.Windows.Forms.Button
    Public WithEvents Label84 As System.Windows.Forms.Label
    Public WithEvents cboAELetterPension As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Public WithEvents cboSignatoryAELetters As System.Windows.Forms.ComboBox
    Public WithEvents cboGeneralAEQueries As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Public WithEvents cboEmpOptIn As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Public WithEvents cboEmpOptOut As System.Windows.Forms.ComboBox
    Public WithEvents txtHowToOptInNewEmp As System.Windows.Forms.TextBox
    Public WithEvents txtHowToOptOut As System.Windows.Forms.TextBox
    Public WithEvents cmdSaveAELetters As System.Windows.Forms.Button
    Public WithEvents cmdUndoAELetters As System.Windows.Forms.Button
    Public WithEvents cmdAddContacts As System.Windows.Forms.Button
    Public WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Public WithEvents radEffectiveDateDayBefore As System.Windows.Forms.RadioButton
    Public WithEvents radEffectiveDateStartDate As System.Windows.Forms.RadioButton
    Public WithEvents radEffectiveDateStartOfPayPeriod As System.Windows.Forms.RadioButton
    Public WithEvents chkAcceptDates As System.Windows.Forms.CheckBox
End Class
