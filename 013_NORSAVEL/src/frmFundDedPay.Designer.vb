<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmFundDedPay
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents lstCompany As System.Windows.Forms.ListBox
    Public WithEvents fraCompany As System.Windows.Forms.GroupBox
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraCompany = New System.Windows.Forms.GroupBox()
        Me.lstCompany = New System.Windows.Forms.ListBox()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.fraCompany.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraCompany
        '
        Me.fraCompany.Controls.Add(Me.lstCompany)
        Me.fraCompany.Location = New System.Drawing.Point(12, 12)
        Me.fraCompany.Name = "fraCompany"
        Me.fraCompany.Size = New System.Drawing.Size(360, 160)
        Me.fraCompany.TabIndex = 0
        Me.fraCompany.TabStop = False
        Me.fraCompany.Text = "Company"
        '
        'lstCompany
        '
        Me.lstCompany.Location = New System.Drawing.Point(12, 20)
        Me.lstCompany.Name = "lstCompany"
        Me.lstCompany.Size = New System.Drawing.Size(336, 121)
        Me.lstCompany.TabIndex = 0
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(216, 184)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(73, 35)
        Me.cmdPrint.TabIndex = 1
        Me.cmdPrint.Text = "&Print"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(299, 184)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(73, 35)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "&Close"
        '
        'frmFundDedPay
        '
        Me.AcceptButton = Me.cmdPrint
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(384, 231)
        Me.Controls.Add(Me.fraCompany)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFundDedPay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Funding, Deductions and Payments"
        Me.fraCompany.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
#End Region
End Class
