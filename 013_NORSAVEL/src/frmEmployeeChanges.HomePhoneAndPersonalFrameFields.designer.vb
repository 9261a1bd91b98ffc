Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents txtEmployeeHomePhoneNumber As System.Windows.Forms.TextBox
	Public WithEvents fraPersonal As System.Windows.Forms.Panel
	Public WithEvents _tabEmployee_TabPage1 As System.Windows.Forms.TabPage
#End Region 
End Class
