<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

    ' The form's designer piece is not in the tree; the controls its code handles are declared here.
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdSearch As System.Windows.Forms.Button

End Class
