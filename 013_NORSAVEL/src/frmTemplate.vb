''' <summary>
''' Sets up the form when it loads: it applies the shared design, shows the form icon, runs
''' Initialise (which calls Populate), then attaches a dirty handler built around the footer panel;
''' any exception along this path is shown through gobjMessage rather than rethrown.
''' </summary>
Public Class frmTemplate

    Private Sub FormLoad(sender As Object, e As EventArgs) Handles Me.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try
            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Initialise()
            ' Runs last, after Initialise and Populate have set the form up.
            objDirtyHandler.SetDirtyHandler(Me)
        Catch Ex As Exception
            gobjMessage.DisplayExceptionError(Ex)
        End Try

    End Sub

#Region "Populate Form Stuff"
    Private Function Populate()
        Dim blnReturn As Boolean = True
        Try

        Catch Ex As Exception
            gobjMessage.DisplayExceptionError(Ex)
        End Try
        Return blnReturn
    End Function
#End Region

    Private Function Initialise()
        Dim blnReturn As Boolean = True
        Try
            'Whatever form default only and setup
            DisplayFormIcon(Me)

            Populate()
        Catch Ex As Exception
            gobjMessage.DisplayExceptionError(Ex)
        End Try
        ' Stays True even when an exception was caught, because the Catch only reports the error.
        Return blnReturn
    End Function
End Class
