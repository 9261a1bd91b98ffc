Partial Class frmCompany
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents _lblInvoiceLayout_17 As System.Windows.Forms.Label
    Public WithEvents _Frame9_0 As System.Windows.Forms.GroupBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents txtInvoiceTemplate As System.Windows.Forms.TextBox
    Public WithEvents txtPaymentTerms As System.Windows.Forms.TextBox
    Public WithEvents txtNextInvoiceNumber As System.Windows.Forms.TextBox
    Public WithEvents chkNonDisclosure As System.Windows.Forms.CheckBox
    Public WithEvents chkPrePrinted As System.Windows.Forms.CheckBox
    Public WithEvents txtAccountNo As System.Windows.Forms.TextBox
    Public WithEvents txtVATNo As System.Windows.Forms.TextBox
    Public WithEvents txtCoRegNo As System.Windows.Forms.TextBox
    Public WithEvents _lblBilling_9 As System.Windows.Forms.Label
    Public WithEvents _lblBilling_5 As System.Windows.Forms.Label
    Public WithEvents _lblBilling_6 As System.Windows.Forms.Label
    Public WithEvents _lblBilling_4 As System.Windows.Forms.Label
    Public WithEvents _lblBilling_3 As System.Windows.Forms.Label
    Public WithEvents _lblBilling_2 As System.Windows.Forms.Label
    Public WithEvents _lblBilling_1 As System.Windows.Forms.Label
    Public WithEvents _lblBilling_0 As System.Windows.Forms.Label
    Public WithEvents fraBilling As System.Windows.Forms.GroupBox
    Public WithEvents _tabCompany_TabPage9 As System.Windows.Forms.TabPage
    Public WithEvents tabCompany As System.Windows.Forms.TabControl
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Frame9 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents chkDisplay As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkOtherReports As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents fraCalendar As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents lblBilling As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblInvoiceLayout As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents optCosting As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optMonthRepeatedType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optSchemeType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents txtBrowseInvoiceTemplate As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents txtCompanyAddress As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtInvoiceDetailColumn As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtInvoiceLayout As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region
End Class
