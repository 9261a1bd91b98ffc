Partial Friend Class frmAdditionsDeductions
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents fraAdditionCheckBoxUnderline As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
#End Region
End Class
