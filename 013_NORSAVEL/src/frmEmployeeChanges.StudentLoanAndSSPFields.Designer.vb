Partial Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents chkStudentLoanDeduction As System.Windows.Forms.CheckBox
	Public WithEvents mecStudentLoanStartDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents mecSLoanStopDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents _lblFormLabel_83 As System.Windows.Forms.Label
	Public WithEvents lblStudentLoanStartDate As System.Windows.Forms.Label
	Public WithEvents Frame9 As System.Windows.Forms.GroupBox
	Public WithEvents _chkQualifyingDays_6 As System.Windows.Forms.CheckBox
	Public WithEvents _chkQualifyingDays_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chkQualifyingDays_4 As System.Windows.Forms.CheckBox
	Public WithEvents _chkQualifyingDays_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chkQualifyingDays_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkQualifyingDays_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkQualifyingDays_0 As System.Windows.Forms.CheckBox
	Public WithEvents chkAllowed As System.Windows.Forms.CheckBox
	Public WithEvents txtBFSSPWeeksPaid As System.Windows.Forms.TextBox
	Public WithEvents mecSSPStartDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents mecBFLastPIWEndDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents _lblFormLabel_116 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_115 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_114 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_105 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_104 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_103 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_92 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_85 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_36 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_37 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_74 As System.Windows.Forms.Label
	Public WithEvents fraSSP As System.Windows.Forms.GroupBox
	Public WithEvents txtStartPayWM As System.Windows.Forms.TextBox
	Public WithEvents cmdPayRateMoveNext As System.Windows.Forms.Button
	Public WithEvents lblStartPayWeekMonth As System.Windows.Forms.Label
	Public WithEvents fraPayRates As System.Windows.Forms.Panel
	Public WithEvents _tabEmployee_TabPage4 As System.Windows.Forms.TabPage
	Public WithEvents chkVar As System.Windows.Forms.CheckBox
	Public WithEvents chkUmbrellaExp As System.Windows.Forms.CheckBox
	Public WithEvents txtPayandBillRef As System.Windows.Forms.TextBox
	Public WithEvents chkCISDedn As System.Windows.Forms.CheckBox
	Public WithEvents cboBillingRateCode As System.Windows.Forms.ComboBox
	Public WithEvents cboCustomerCode As System.Windows.Forms.ComboBox
	Public WithEvents chkAdditionHolCredits As System.Windows.Forms.CheckBox
	Public WithEvents chkAdditionHol As System.Windows.Forms.CheckBox
	Public WithEvents cmdAdditionMoveNext As System.Windows.Forms.Button
	Public WithEvents cmdUndoAddition As System.Windows.Forms.Button
	Public WithEvents cmdSaveAddition As System.Windows.Forms.Button
	Public WithEvents cmdDeleteAddition As System.Windows.Forms.Button
	Public WithEvents cmdAddNewAddition As System.Windows.Forms.Button
	Public WithEvents chkAdditionNI As System.Windows.Forms.CheckBox
#End Region 
End Class
