Partial Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents txtAverageWeeklySPP As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_49 As System.Windows.Forms.Label
    Public WithEvents fraSPPDetails As System.Windows.Forms.GroupBox
    Public WithEvents txtAverageWeeklySSP As System.Windows.Forms.TextBox
    Public WithEvents lblSSPRelevantPeriod As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_48 As System.Windows.Forms.Label
    Public WithEvents fraSSPDetails As System.Windows.Forms.GroupBox
    Public WithEvents txtAverageWeeklySMP As System.Windows.Forms.TextBox
    Public WithEvents lblSMPQualifyingWeek As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_47 As System.Windows.Forms.Label
    Public WithEvents fraSMPDetails As System.Windows.Forms.GroupBox
    Public WithEvents txtAverageWeeklySAP As System.Windows.Forms.TextBox
    Public WithEvents lblSAPQualifyingWeek As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_46 As System.Windows.Forms.Label
    Public WithEvents fraSAPDetails As System.Windows.Forms.GroupBox
    Public WithEvents chkPRI As System.Windows.Forms.CheckBox
    Public WithEvents chkPayable As System.Windows.Forms.CheckBox
    Public WithEvents txtAbsenceDescription As System.Windows.Forms.TextBox
    Public WithEvents lblAbsenceDescription As System.Windows.Forms.Label
    Public WithEvents fraAbsenceDetails As System.Windows.Forms.Panel
    Public WithEvents fraAbsenceRecording As System.Windows.Forms.Panel
    Public WithEvents txtNewBasic As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_12 As System.Windows.Forms.Label
    Public WithEvents fraBasicPayAdjustmment As System.Windows.Forms.Panel
    Public WithEvents txtSSPPaid As System.Windows.Forms.TextBox
    Public WithEvents txtQualifyingDays As System.Windows.Forms.TextBox
    Public WithEvents txtSSPValue As System.Windows.Forms.TextBox
    Public WithEvents chkDays As System.Windows.Forms.CheckBox
    Public WithEvents _lblFormLabel_20 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_15 As System.Windows.Forms.Label
    Public WithEvents fraSSP As System.Windows.Forms.GroupBox
    Public WithEvents _tabPayAdditionDeduction_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents txtSMPAmount As System.Windows.Forms.TextBox
    Public WithEvents cmdSavePay As System.Windows.Forms.Button
    Public WithEvents cmdUndoPay As System.Windows.Forms.Button
    Public WithEvents txtSAPAmount As System.Windows.Forms.TextBox
    Public WithEvents txtSPPAmount As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_27 As System.Windows.Forms.Label
    Public WithEvents lblSAP As System.Windows.Forms.Label
    Public WithEvents lblSPP As System.Windows.Forms.Label
    Public WithEvents fraPay As System.Windows.Forms.Panel
    Public WithEvents cmdUndoPension As System.Windows.Forms.Button
    Public WithEvents cmdSavePension As System.Windows.Forms.Button
    Public WithEvents _cboFundName_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txtSchemeReference_1 As System.Windows.Forms.TextBox
    Public WithEvents _cboSchemeType_1 As System.Windows.Forms.ComboBox
    Public WithEvents _chkEmployeePercentage_1 As System.Windows.Forms.CheckBox
    Public WithEvents _txtEmployeeValue_1 As System.Windows.Forms.TextBox
    Public WithEvents _chkEmployerPercentage_1 As System.Windows.Forms.CheckBox
#End Region
End Class
