Partial Class frmDivDepLoc
	Inherits System.Windows.Forms.Form
	Public WithEvents txtGLCodeDescription As System.Windows.Forms.TextBox
	Public WithEvents fraGLCode As System.Windows.Forms.Panel
	Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
	Public WithEvents _tabDivDepLocGL_TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents tabDivDepLocGL As System.Windows.Forms.TabControl
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
End Class
