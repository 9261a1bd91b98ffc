Partial Friend Class frmDefaultCompanyTemplate
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents txtStaffNumberLength As System.Windows.Forms.TextBox
    Public WithEvents chkDisplayForenames As System.Windows.Forms.CheckBox
    Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents _optSchemeType_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optSchemeType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optSchemeType_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents txtRounding As System.Windows.Forms.TextBox
    Public WithEvents chkPayEmpNoHours As System.Windows.Forms.CheckBox
    Public WithEvents _lblFormLabel_17 As System.Windows.Forms.Label
    Public WithEvents fraDefaultPayFrequency As System.Windows.Forms.GroupBox
    Public WithEvents cboNIMethod As System.Windows.Forms.ComboBox
    Public WithEvents chkSmallEmployer As System.Windows.Forms.CheckBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents chkBACSListDates As System.Windows.Forms.CheckBox
    Public WithEvents chkChapsAdvice As System.Windows.Forms.CheckBox
    Public WithEvents cboBACSFileFormat As System.Windows.Forms.ComboBox
    Public WithEvents chkShowBACSHeader As System.Windows.Forms.CheckBox
    Public WithEvents _lblFormLabel_27 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_31 As System.Windows.Forms.Label
    Public WithEvents Frame9 As System.Windows.Forms.GroupBox
    Public WithEvents cboAccountsOffice As System.Windows.Forms.ComboBox
    Public WithEvents Frame10 As System.Windows.Forms.GroupBox
    Public WithEvents fraGeneral As System.Windows.Forms.Panel
    Public WithEvents cboTaxDistrict As System.Windows.Forms.ComboBox
    Public WithEvents cmdTaxDistrict As System.Windows.Forms.Button
    Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents _tabCompany_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents _optMonthRepeatedType_0 As System.Windows.Forms.RadioButton
    Public WithEvents txtDayNumber As System.Windows.Forms.TextBox
    Public WithEvents _optMonthRepeatedType_1 As System.Windows.Forms.RadioButton
    Public WithEvents cboWeekNumber As System.Windows.Forms.ComboBox
    Public WithEvents cboDay As System.Windows.Forms.ComboBox
    Public WithEvents mecMonthPayPeriodEnd As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecMonthPayslipDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_24 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_23 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_30 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_29 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_26 As System.Windows.Forms.Label
    Public WithEvents _fraCalendar_0 As System.Windows.Forms.GroupBox
#End Region
End Class
