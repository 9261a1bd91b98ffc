Partial Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents cboTaxDistrict As System.Windows.Forms.ComboBox
    Public WithEvents cmdTaxDistrict As System.Windows.Forms.Button
    Public WithEvents cmdefileP453 As System.Windows.Forms.Button
    Public WithEvents cmdefileP46 As System.Windows.Forms.Button
    Public WithEvents cboWeeklyMonthly As System.Windows.Forms.ComboBox
    Public WithEvents mecPrevLeaveDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents _lblFormLabel_19 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_55 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_56 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_57 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_58 As System.Windows.Forms.Label
    Public WithEvents fraPreviousEmployment As System.Windows.Forms.GroupBox
    Public WithEvents txtNewTaxCode As System.Windows.Forms.TextBox
    Public WithEvents _optNewTaxBasis_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optNewTaxBasis_1 As System.Windows.Forms.RadioButton
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents mecP453Received As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecP46Received As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents fra1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdTaxMoveNext As System.Windows.Forms.Button
    Public WithEvents txtTaxCode As System.Windows.Forms.TextBox
    Public WithEvents _optTaxBasis_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optTaxBasis_1 As System.Windows.Forms.RadioButton
    Public WithEvents fraTaxBasis As System.Windows.Forms.GroupBox
    Public WithEvents cboNICodeLetter As System.Windows.Forms.ComboBox
    Public WithEvents txtNINumber As System.Windows.Forms.TextBox
    Public WithEvents mecTaxCodeEffectiveDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents _lblFormLabel_82 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_81 As System.Windows.Forms.Label
    Public WithEvents _lblNIMessage_2 As System.Windows.Forms.Label
    Public WithEvents _lblNIMessage_1 As System.Windows.Forms.Label
    Public WithEvents _lblNIMessage_0 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_18 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_21 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_22 As System.Windows.Forms.Label
    Public WithEvents lblLastProcessedAtTaxPeriod As System.Windows.Forms.Label
    Public WithEvents lblLastTaxedAtTaxPeriod As System.Windows.Forms.Label
    Public WithEvents fraTaxandNI As System.Windows.Forms.Panel
    Public WithEvents _tabEmployee_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents _optPaymentType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optPaymentType_0 As System.Windows.Forms.RadioButton
    Public WithEvents cmdPayMethodMoveNext As System.Windows.Forms.Button
    Public WithEvents cmdAddBank As System.Windows.Forms.Button
#End Region 
End Class
