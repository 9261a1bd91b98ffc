Partial Class frmEmployeeBF
    Inherits System.Windows.Forms.Form

    Public WithEvents txtAboveUEL As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtETtoUAP As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtEmployeeNI As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtEmployerNI As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtLELtoET As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtPKEmployeeBFNI As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtTotalNI As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtUAPtoUEL As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtUptoLEL As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
