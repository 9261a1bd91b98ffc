Partial Class frmCompany
    Inherits System.Windows.Forms.Form

    Public WithEvents cboBACSFileFormat As System.Windows.Forms.ComboBox
    Public WithEvents txtAutopayCustomerNumber As System.Windows.Forms.TextBox
    Public WithEvents txtAutopayReference As System.Windows.Forms.TextBox
    Public WithEvents lblReference As System.Windows.Forms.Label
    Public WithEvents lblCustNo As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_31 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_27 As System.Windows.Forms.Label
    Public WithEvents fraAutopay As System.Windows.Forms.GroupBox
    Public WithEvents fraPayments As System.Windows.Forms.Panel
    Public WithEvents _tabCompany_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents mecMonthPayPeriodEnd As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecMonthPayslipDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents cboTaxMonth As System.Windows.Forms.ComboBox
    Public WithEvents cboDay As System.Windows.Forms.ComboBox
    Public WithEvents cboWeekNumber As System.Windows.Forms.ComboBox
    Public WithEvents _optMonthRepeatedType_1 As System.Windows.Forms.RadioButton
    Public WithEvents txtDayNumber As System.Windows.Forms.TextBox
    Public WithEvents _optMonthRepeatedType_0 As System.Windows.Forms.RadioButton
    Public WithEvents cmdMonths As System.Windows.Forms.Button
    Public WithEvents _lblFormLabel_40 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_26 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_29 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_30 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_23 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_24 As System.Windows.Forms.Label
    Public WithEvents _fraCalendar_0 As System.Windows.Forms.GroupBox
    Public WithEvents cboTaxFourWeek As System.Windows.Forms.ComboBox
    Public WithEvents cboTaxTwoWeek As System.Windows.Forms.ComboBox
    Public WithEvents cmdWeeks As System.Windows.Forms.Button
    Public WithEvents cboTaxWeek As System.Windows.Forms.ComboBox
    Public WithEvents mecWeekPayslipDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecWeekPayPeriodEnd As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecTwoWeekPayslipDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecTwoWeekPayPeriodEnd As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecFourWeekPayslipDate As System.Windows.Forms.MaskedTextBox
End Class
