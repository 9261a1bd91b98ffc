Partial Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents lvwAddition As System.Windows.Forms.ListView
    Public WithEvents chkAdditionTax As System.Windows.Forms.CheckBox
    Public WithEvents chkAdditionPension As System.Windows.Forms.CheckBox
    Public WithEvents chkAdditionGrossUp As System.Windows.Forms.CheckBox
    Public WithEvents txtAdditionRateHours As System.Windows.Forms.TextBox
    Public WithEvents cboAdditionDescription As System.Windows.Forms.ComboBox
    Public WithEvents txtAdditionRateFactor As System.Windows.Forms.TextBox
    Public WithEvents txtAdditionAmount As System.Windows.Forms.TextBox
    Public WithEvents lblUmbrellaExpenses As System.Windows.Forms.Label
    Public WithEvents _lblPayandBill_2 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_93 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_90 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_89 As System.Windows.Forms.Label
    Public WithEvents _lblPayandBill_1 As System.Windows.Forms.Label
    Public WithEvents _lblPayandBill_0 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_111 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_109 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_106 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_38 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_39 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_40 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_41 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_42 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_43 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_44 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_45 As System.Windows.Forms.Label
    Public WithEvents fraAddition As System.Windows.Forms.Panel
    Public WithEvents _tabEmployee_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents chkDeductionHolCredits As System.Windows.Forms.CheckBox
    Public WithEvents chkDeductionHol As System.Windows.Forms.CheckBox
    Public WithEvents cmdBankDetails As System.Windows.Forms.Button
    Public WithEvents txtDeductionBalance As System.Windows.Forms.TextBox
    Public WithEvents cmdDeductionMoveNext As System.Windows.Forms.Button
    Public WithEvents cmdUndoDeduction As System.Windows.Forms.Button
    Public WithEvents cmdSaveDeduction As System.Windows.Forms.Button
    Public WithEvents cmdDeleteDeduction As System.Windows.Forms.Button
    Public WithEvents cmdAddNewDeduction As System.Windows.Forms.Button
    Public WithEvents lvwDeduction As System.Windows.Forms.ListView
    Public WithEvents cboDeductionDescription As System.Windows.Forms.ComboBox
    Public WithEvents txtDeductionAmount As System.Windows.Forms.TextBox
    Public WithEvents txtDeductionStartingAmount As System.Windows.Forms.TextBox
    Public WithEvents chkDeductionNi As System.Windows.Forms.CheckBox
#End Region
End Class
