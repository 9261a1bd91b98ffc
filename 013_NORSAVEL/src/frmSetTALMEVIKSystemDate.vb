''' <summary>
''' Shows the shared TALMEVIKSystemDate in a date picker when the form opens and stores the picked
''' date only when Ok is clicked.
''' </summary>
Public Class frmSetTALMEVIKSystemDate

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Closing without Ok leaves the global date unchanged.
        gobjGlobalData.TALMEVIKSystemDate = DateTimePicker1.Value

        Me.Close()

    End Sub


    Private Sub frmSetTALMEVIKSystemDate_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Seeding the picker here means Ok without edits writes back the same date.
        DateTimePicker1.Value = gobjGlobalData.TALMEVIKSystemDate

    End Sub

End Class
