''' <summary>
''' Status form whose only behaviour here is showing this form's help through ShowHelp on F1.
''' </summary>
Public Class frmStatus

#Region "Event Handlers"

    Private Sub frmStatus_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        '   Display Help for key F1

        If (e.KeyCode = Keys.F1) Then

            ShowHelp(Me)

        End If

    End Sub

#End Region


End Class
