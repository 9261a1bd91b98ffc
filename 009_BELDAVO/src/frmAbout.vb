Option Strict Off
Option Explicit On

''' <summary>
''' The engine's own About box, built and shown modally by Dialogs. It names this assembly, its
''' version and the tax year it calculates for.
''' </summary>
Friend Class frmAbout
    Inherits System.Windows.Forms.Form

    Private cmdOK As System.Windows.Forms.Button
    Private lblAbout As System.Windows.Forms.Label

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.lblAbout = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblAbout
        '
        Me.lblAbout.Location = New System.Drawing.Point(12, 12)
        Me.lblAbout.Size = New System.Drawing.Size(296, 36)
        Me.lblAbout.Text = GetType(PAYEX).Assembly.GetName().Name & " " & GetType(PAYEX).Assembly.GetName().Version.ToString() & vbNewLine & _
            "PAYE and National Insurance calculation for " & PAYEX.mstr_CURRENT_TAX_YEARS.Insert(2, "/")
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(233, 56)
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.Text = "OK"
        '
        'frmAbout
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(320, 91)
        Me.Controls.Add(Me.lblAbout)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About " & GetType(PAYEX).Assembly.GetName().Name
        Me.ResumeLayout(False)
    End Sub

End Class
