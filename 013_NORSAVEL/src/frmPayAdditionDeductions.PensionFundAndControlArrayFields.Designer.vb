Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents _txtEmployerValue_1 As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_68 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_69 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_70 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_71 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_72 As System.Windows.Forms.Label
    Public WithEvents fraAdditionalPensioonFund As System.Windows.Forms.GroupBox
    Public WithEvents _cboFundName_0 As System.Windows.Forms.ComboBox
    Public WithEvents _txtSchemeReference_0 As System.Windows.Forms.TextBox
    Public WithEvents _cboSchemeType_0 As System.Windows.Forms.ComboBox
    Public WithEvents _chkEmployeePercentage_0 As System.Windows.Forms.CheckBox
    Public WithEvents _txtEmployeeValue_0 As System.Windows.Forms.TextBox
    Public WithEvents _chkEmployerPercentage_0 As System.Windows.Forms.CheckBox
    Public WithEvents _txtEmployerValue_0 As System.Windows.Forms.TextBox
    Public WithEvents chkLimits As System.Windows.Forms.CheckBox
    Public WithEvents chkErPaysEe As System.Windows.Forms.CheckBox
    Public WithEvents _lblFormLabel_63 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_64 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_65 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_66 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_67 As System.Windows.Forms.Label
    Public WithEvents fraMainPensionFund As System.Windows.Forms.GroupBox
    Public WithEvents _tabPayAdditionDeduction_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents tabPayAdditionDeduction As System.Windows.Forms.TabControl
    Public WithEvents ilsIcons As System.Windows.Forms.ImageList
    Public WithEvents _lblFormLabel_31 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_30 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_29 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
    Public WithEvents cboFundName As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cboSchemeType As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents chkEmployeePercentage As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkEmployerPercentage As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkQualifyingDays As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents fraAdditionCheckBoxUnderline As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblPayandBill As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblQualifyingDays As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents optBasicAdjustment As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents txtEmployeeValue As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtEmployerValue As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtSchemeReference As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region
End Class
