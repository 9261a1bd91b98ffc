''' <summary>
''' Lets a calling program run frmBackupAndRestore's backup ("B") or restore ("R") unattended:
''' the form runs the Mode's operation when shown and then closes.
''' </summary>
Public Class clsBackupAndRestore

    Public Property Mode() As String

    Public Sub Initialise()
        Dim frmOperation As New frmBackupAndRestore

        frmOperation.Operation = Mode
        frmOperation.ShowDialog()
    End Sub

End Class
