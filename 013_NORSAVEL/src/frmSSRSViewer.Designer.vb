<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSSRSViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmSSRSViewer
        '
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.KeyPreview = True
        Me.Name = "frmSSRSViewer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer2 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents QryReportP45PlainPaperBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents qryReportSSRSP60BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents QryReportSSRSP60BindingSource1 As System.Windows.Forms.BindingSource
End Class
