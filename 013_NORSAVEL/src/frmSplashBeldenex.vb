Friend Class frmSplashBeldenex

	Private Const mstr_MODULE_NAME As String = "frmSplashBeldenex"

    Private Sub frmSplashBeldenex_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        lblProductName.Text = gobjGlobalData.CurrentVariant.ApplicationTitle
        lblComments.Text = "For Windows 2000 SP4 or higher," & vbNewLine & "XP SP2 or higher," & vbNewLine & "Windows 2003 Server SP1 or higher " & vbNewLine & "and Windows Vista."
        lblFiledescription.Text = "Payroll System and Tax Calculator"
        ' The version and the assembly description sit on two lines of one label.
        lblVersion.Text = "Version " & EXEVersionFull() & vbNewLine & My.Application.Info.Description
        lblLegalCopyright.Text = My.Application.Info.Copyright & " - All Rights Reserved"

        Exit Sub
ErrHandler:
        With Err
            ' Only a Source equal to the project name, in any case, is renamed to this form and
            ' routine, so a Source set by deeper code is kept.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSplashBeldenex.Form_Load"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub
    Private Sub frmSplashBeldenex_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then ShowHelp(Me)
    End Sub
End Class
