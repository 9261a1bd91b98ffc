''' <summary>
''' Wraps a single about-box form that is created in the constructor. ShowAbout shows it modally on
''' each call, and finalization closes and disposes the form.
''' </summary>
Public Class Dialogs

    Private mdlg As frmAbout

    Private Sub Class_Initialize_Renamed()
        mdlg = New frmAbout
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        mdlg.Close()
        mdlg.Dispose()
        mdlg = Nothing
    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

    Public Sub ShowAbout()
        mdlg.ShowDialog()
    End Sub
End Class
