Partial Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents lblResultsDeductions As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
    Public WithEvents lblResultsGrossPay As System.Windows.Forms.Label
    Public WithEvents fraResults As System.Windows.Forms.GroupBox
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents lblRecordsRemaining As System.Windows.Forms.Label
    Public WithEvents fraTreeView As System.Windows.Forms.GroupBox
    Public WithEvents cmdPrevious As System.Windows.Forms.Button
    Public WithEvents txtCompany As System.Windows.Forms.TextBox
    Public WithEvents cmdClearSearch As System.Windows.Forms.Button
    Public WithEvents cmdNewEmployee As System.Windows.Forms.Button
    Public WithEvents cboCompany As System.Windows.Forms.ComboBox
    Public WithEvents cboSearchField As System.Windows.Forms.ComboBox
    Public WithEvents cboSearchComparison As System.Windows.Forms.ComboBox
    Public WithEvents txtSearchString As System.Windows.Forms.TextBox
    Public WithEvents cmdSearch As System.Windows.Forms.Button
    Public WithEvents cmdDisplayOptions As System.Windows.Forms.Button
    Public WithEvents fraSelection As System.Windows.Forms.GroupBox
    Public WithEvents lblMode As System.Windows.Forms.Label
    Public WithEvents lblModeDescription As System.Windows.Forms.Label
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
#End Region
End Class
