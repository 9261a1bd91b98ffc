Partial Class frmSelection
	Inherits System.Windows.Forms.Form
	Public WithEvents optPayFrequency As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optStatus As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents txtNINo As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
