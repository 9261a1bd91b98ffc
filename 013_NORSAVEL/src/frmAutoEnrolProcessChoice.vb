' Asks how auto enrolment is to be processed for the selected company: through the Auto Enrolment
' wizard or without it. SetCompanyInTreeView (modMain.47) holds it with the DialogResult and the
' wizard choice it gives.
Friend Class frmAutoEnrolProcessChoice

    Private Const mstr_MODULE_NAME As String = "frmAutoEnrolProcessChoice"

    ' ** True when the Auto Enrolment wizard was chosen **
    Public ReadOnly Property AutoEnrolWizard() As Boolean
        Get
            AutoEnrolWizard = optWizard.Checked
        End Get
    End Property

    Private Sub frmAutoEnrolProcessChoice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then ShowHelp(Me)
    End Sub

    Private Sub frmAutoEnrolProcessChoice_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        DisplayFormIcon(Me)
        Me.Text = gobjGlobalData.ApplicationTitle

        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAutoEnrolProcessChoice.Form_Load"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
