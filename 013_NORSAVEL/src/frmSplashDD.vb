' Splash screen of the Diamond (DD) variant, shown by Sub Main while the program starts; its icon is the
' one the DD variant gives its forms. Same layout as frmSplashPastel, with a blank logo.
Friend Class frmSplashDD

	Private Const mstr_MODULE_NAME As String = "frmSplashDD"
    Private Sub frmSplashDD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then ShowHelp(Me)
    End Sub

    Private Sub frmSplashDD_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        ' The indicator is set from the registration details before AutoEnrolmentPIN is read, so
        ' this call must stay first.
        SetAutoEnrolmentPINIndicator(gobjGlobalData.RegistrationDetails)
        ' Both branches set Visible, so the label never relies on its designer default of hidden.
        If gobjGlobalData.AutoEnrolmentPIN Then
            lblAutoEnrolment.Visible = True
        Else
            lblAutoEnrolment.Visible = False
        End If

        lblProductName.Text = gobjGlobalData.CurrentVariant.ApplicationTitle
        lblComments.Text = "XP SP3, Vista and Windows 7, Windows 8," & vbNewLine & "Windows 10, Server 2003, Server 2008," & vbNewLine & "Server 2012"
        lblFiledescription.Text = "Payroll System and Tax Calculator"
        lblVersion.Text = "Version " & EXEVersionFull() & vbNewLine & My.Application.Info.Description
        lblLegalCopyright.Text = My.Application.Info.Copyright & " - All Rights Reserved"

        Exit Sub
ErrHandler:
        With Err
            ' Only errors whose source is this project, in any case, are renamed to this handler;
            ' others keep their own.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmSplashDD.Form_Load"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub
End Class
