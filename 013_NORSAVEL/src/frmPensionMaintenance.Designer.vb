Partial Class frmPensionMaintenance
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents txtSCONCOSRSuffix As System.Windows.Forms.TextBox
    Public WithEvents txtSCONCOSRNumber As System.Windows.Forms.TextBox
    Public WithEvents lblSCONCOMPNumber As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_9 As System.Windows.Forms.Label
    Public WithEvents fraECONSCONPensions As System.Windows.Forms.GroupBox
    Public WithEvents cmdUndo As System.Windows.Forms.Button
    Public WithEvents cmdAddNew As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents lstPensionFund As System.Windows.Forms.ListBox
    Public WithEvents lstCompany As System.Windows.Forms.ListBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents optECONSCONSelection As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
#End Region
End Class
