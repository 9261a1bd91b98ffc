' Hosts a progress bar that ProcessVP hands to ProcessVPWIP, which does the work while this form
' is shown. When that call returns, ProcessVP closes the form and returns True. Errors are passed
' back to the caller rather than shown here.
Option Strict Off
Option Explicit On

Friend Class frmVPProgress
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmVPProgress"

    Public Function ProcessVP() As Boolean

        On Error GoTo ErrHandler

        ProcessVPWIP(Me.prgVP)

        Me.Close()

        ProcessVP = True

        Exit Function

ErrHandler:
        ProcessVP = False
        ' An error whose source is the generic NORSAVEL gets a more specific source before it is
        ' raised again. Because the error is re-raised, the caller gets the error and never sees
        ' the False set above.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmVPProgress.ProcessVP"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    Private Sub frmVPProgress_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    Private Sub frmVPProgress_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Renamed

        Call DisplayFormIcon(Me)

        Exit Sub

Err_Renamed:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmVPProgress.ProcessVP"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub
End Class
