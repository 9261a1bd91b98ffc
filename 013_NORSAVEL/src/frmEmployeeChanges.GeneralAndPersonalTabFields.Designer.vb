Partial Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents txtSalutation As System.Windows.Forms.TextBox
    Public WithEvents txtStaffNumber As System.Windows.Forms.TextBox
    Public WithEvents cboPersonnelDatabaseName As System.Windows.Forms.ComboBox
    Public WithEvents _optGender_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optGender_1 As System.Windows.Forms.RadioButton
    Public WithEvents fraGender As System.Windows.Forms.GroupBox
    Public WithEvents cboTitle As System.Windows.Forms.ComboBox
    Public WithEvents txtSurname As System.Windows.Forms.TextBox
    Public WithEvents txtForenames As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_94 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
    Public WithEvents lblPersonnelDatabaseName As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
    Public WithEvents fraGeneral As System.Windows.Forms.Panel
    Public WithEvents _tabEmployee_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cmdEfileP451 As System.Windows.Forms.Button
    Public WithEvents txtEmailPassword As System.Windows.Forms.TextBox
    Public WithEvents txtRetypePassword As System.Windows.Forms.TextBox
    Public WithEvents chkHolidayCredits As System.Windows.Forms.CheckBox
    Public WithEvents txtHolidayGPPer As System.Windows.Forms.TextBox
    Public WithEvents txtHolPayCredits As System.Windows.Forms.TextBox
    Public WithEvents txtHolPayCreditsTD As System.Windows.Forms.TextBox
    Public WithEvents lblHolPayCreditsTD As System.Windows.Forms.Label
    Public WithEvents lblHolPayCredits As System.Windows.Forms.Label
    Public WithEvents lblHolidayGPPer As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents chkHolidayHours As System.Windows.Forms.CheckBox
    Public WithEvents txtHolidayTaken As System.Windows.Forms.TextBox
    Public WithEvents txtHolidayAllowance As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_17 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_16 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdPersonalMoveNext As System.Windows.Forms.Button
    Public WithEvents mecDateLeft As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecDateJoined As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecDOB As System.Windows.Forms.MaskedTextBox
#End Region 
End Class
