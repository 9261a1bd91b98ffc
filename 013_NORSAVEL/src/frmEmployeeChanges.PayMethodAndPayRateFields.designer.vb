Partial Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents cboBankSortCode As System.Windows.Forms.ComboBox
	Public WithEvents cboPayMethod As System.Windows.Forms.ComboBox
	Public WithEvents txtAccountNumber As System.Windows.Forms.TextBox
	Public WithEvents txtAccountName As System.Windows.Forms.TextBox
	Public WithEvents txtBSocRoleNumber As System.Windows.Forms.TextBox
	Public WithEvents txtAutopayNumber As System.Windows.Forms.TextBox
	Public WithEvents _lblFormLabel_75 As System.Windows.Forms.Label
	Public WithEvents lblBankBranch As System.Windows.Forms.Label
	Public WithEvents lblBankName As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_23 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_24 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_25 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_26 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_27 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_28 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_29 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_30 As System.Windows.Forms.Label
	Public WithEvents fraPayMethod As System.Windows.Forms.Panel
	Public WithEvents _tabEmployee_TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents cmdSaveRate As System.Windows.Forms.Button
	Public WithEvents cmdUndoRate As System.Windows.Forms.Button
	Public WithEvents cmdDeleteRate As System.Windows.Forms.Button
	Public WithEvents cmdAddRate As System.Windows.Forms.Button
	Public WithEvents cmdProRata As System.Windows.Forms.Button
	Public WithEvents cboEffectiveDate As System.Windows.Forms.ComboBox
	Public WithEvents txtPayRate As System.Windows.Forms.TextBox
	Public WithEvents txtRatePerHour As System.Windows.Forms.TextBox
	Public WithEvents txtStandardHours As System.Windows.Forms.TextBox
	Public WithEvents chkSalaried As System.Windows.Forms.CheckBox
	Public WithEvents cboCalculationType As System.Windows.Forms.ComboBox
	Public WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
	Public WithEvents lvwPayHistory As System.Windows.Forms.ListView
	Public WithEvents mecEffectiveDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents _lblFormLabel_20 As System.Windows.Forms.Label
	Public WithEvents lblStandardHours As System.Windows.Forms.Label
	Public WithEvents lblPayRatePeriod As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_88 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_87 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_86 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_84 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_54 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_53 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_31 As System.Windows.Forms.Label
	Public WithEvents fraPayRate As System.Windows.Forms.GroupBox
#End Region
End Class
