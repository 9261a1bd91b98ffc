Partial Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    Friend WithEvents Cachedrptcoinanalysisbystaffno1 As NORSAVEL.Cachedrptcoinanalysisbystaffno
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents mecTUPE As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtSecondPhoneNumber As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Cachedrptcompanytotalslocation1 As NORSAVEL.Cachedrptcompanytotalslocation
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents chkApprentice As System.Windows.Forms.CheckBox
    Public WithEvents lblPer As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtForiegnCountry As System.Windows.Forms.TextBox
    Public WithEvents txtPassportNo As System.Windows.Forms.TextBox
    Public WithEvents chkIrregularPayments As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optOther As System.Windows.Forms.RadioButton
    Friend WithEvents opt30More As System.Windows.Forms.RadioButton
    Friend WithEvents opt16to23 As System.Windows.Forms.RadioButton
    Friend WithEvents opt16 As System.Windows.Forms.RadioButton
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents mecLongTermSick As System.Windows.Forms.MaskedTextBox
    Public WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents chkCasual As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents fraAEPension As System.Windows.Forms.Panel
    Public WithEvents fraAutoEnrolment As System.Windows.Forms.GroupBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents mecPensionEndDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecOptOut As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecOptInReceived As System.Windows.Forms.MaskedTextBox
    Public WithEvents cmdSaveAEPension As System.Windows.Forms.Button
    Public WithEvents cmdUndoAEPension As System.Windows.Forms.Button
    Public WithEvents cmdAEPensionMoveNext As System.Windows.Forms.Button
    Public WithEvents txtAEPKEmployeePensionFund As System.Windows.Forms.TextBox
    Public WithEvents fraAEPensionFund As System.Windows.Forms.GroupBox
    Public WithEvents cboAEFundName As System.Windows.Forms.ComboBox
    Public WithEvents txtAESchemeReference As System.Windows.Forms.TextBox
    Public WithEvents chkAEEmployeePercentage As System.Windows.Forms.CheckBox
    Public WithEvents txtAEEmployeeValue As System.Windows.Forms.TextBox
    Public WithEvents chkAEEmployerPercentage As System.Windows.Forms.CheckBox
End Class
