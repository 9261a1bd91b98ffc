Partial Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form

    Public WithEvents cmdCopy As System.Windows.Forms.Button
    Public WithEvents cmdCopyAll As System.Windows.Forms.Button
    Public WithEvents cmdRemove As System.Windows.Forms.Button
    Public WithEvents cmdRemoveAll As System.Windows.Forms.Button
    Public WithEvents lstGLCodeFormat As System.Windows.Forms.ListBox
    Public WithEvents txtCompanyGLCode As System.Windows.Forms.TextBox
    Public WithEvents txtCategory As System.Windows.Forms.TextBox
    Public WithEvents txtCategoryLength As System.Windows.Forms.TextBox
    Public WithEvents cmdMoveDown As System.Windows.Forms.Button
    Public WithEvents cmdMoveUp As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblGLCodeForCompany As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents fraGLCode As System.Windows.Forms.GroupBox
    Public WithEvents _tabCompany_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents tabCompany As System.Windows.Forms.TabControl
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents fraCalendar As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents optMonthRepeatedType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optSchemeType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
End Class
