Partial Class frmSelection
    Inherits System.Windows.Forms.Form

    Public WithEvents lblGroupBylvl As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblTaxPeriod As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents optAverageHours As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optCTCode As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optCalcType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optPayFrequency As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optStatus As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents txtNINo As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
