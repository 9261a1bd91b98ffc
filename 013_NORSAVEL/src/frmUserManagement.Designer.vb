Partial Friend Class frmUserManagement
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents chkChgComp As System.Windows.Forms.CheckBox
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_10 As System.Windows.Forms.Label
	Public WithEvents fraCompany As System.Windows.Forms.GroupBox
	Public WithEvents ilsTreeview As System.Windows.Forms.ImageList
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents lstCompany As System.Windows.Forms.ListBox
	Public WithEvents txtUsername As System.Windows.Forms.TextBox
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
	Public WithEvents cmdLocking As System.Windows.Forms.Button
	Public WithEvents tvwUsers As System.Windows.Forms.TreeView
	Public WithEvents _lblFormLabel_17 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_18 As System.Windows.Forms.Label
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents file As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
#End Region 
End Class
