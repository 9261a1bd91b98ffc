Partial Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

    Public WithEvents cboStart As System.Windows.Forms.ComboBox
    Public WithEvents cboEnd As System.Windows.Forms.ComboBox
    Public WithEvents lblPayPeriod As System.Windows.Forms.Label
    Public WithEvents lblTaxPeriodEnd As System.Windows.Forms.Label
    Public WithEvents fraPayFrequency As System.Windows.Forms.GroupBox
    Public WithEvents optWeekly As System.Windows.Forms.RadioButton
    Public WithEvents opt2Weekly As System.Windows.Forms.RadioButton
    Public WithEvents opt4Weekly As System.Windows.Forms.RadioButton
    Public WithEvents optMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents cmdCreate As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents txtExportFilename As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optContribution As System.Windows.Forms.RadioButton
    Friend WithEvents optMembership As System.Windows.Forms.RadioButton
    Friend WithEvents lblNOWFilePrompt As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lst As System.Windows.Forms.ListBox
    Friend WithEvents cmdView As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents optContributionByEmployee As System.Windows.Forms.RadioButton
    Friend WithEvents grpPeoplesPension As System.Windows.Forms.GroupBox
    Friend WithEvents optPeoplesConts As System.Windows.Forms.RadioButton
    Friend WithEvents chkUseStaffNo As System.Windows.Forms.CheckBox
    Friend WithEvents optPeoplesMaintenance As System.Windows.Forms.RadioButton
    Friend WithEvents optPeoplesFullFileConts As System.Windows.Forms.RadioButton
    Friend WithEvents optPeoplesFullFileAssess As System.Windows.Forms.RadioButton
    Friend WithEvents chkIncludeAllWorkers As System.Windows.Forms.CheckBox
End Class
