Imports BRASAVEL
Imports TelreNia1718
Imports DORVAVO
Public Class frmWebLinkMsg

#Region "Form Events"

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'This Subroutine will be executed first when the form is loaded

        Dim obj As New NORMEVEX.Design.clsDesign
        Dim dirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        ' Any exception in these steps is shown through gobjMessage and swallowed, so the form
        ' still opens with whatever was set before the failure.
        Try
            obj.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Initialise()
            dirtyHandler.SetDirtyHandler(Me)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    'PURPOSE: To populate the form
    'PARAMETERS:
    'RETURNS: Boolean
    'METHOD: To call all the populating subroutines/functions
    Private Function Populate()
        'PURPOSE: To populate the form
        'PARAMETERS:
        'RETURNS: Boolean
        'METHOD: To call all the populating subroutines/functions

        'Variables
        Dim blnPopulate As Boolean = True

        Try


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        ' Always True, since nothing in this function sets it otherwise.
        Return blnPopulate

    End Function

    'PURPOSE: To initialise the form
    'PARAMETERS:
    'RETURNS: Boolean
    'METHOD: To call all the populating subroutines/functions
    Private Function Initialise()
        'PURPOSE: To initialise the form
        'PARAMETERS:
        'RETURNS: Boolean
        'METHOD: To call all the populating subroutines/functions

        'Variables
        Dim blnInitialise As Boolean = True

        Try
            DisplayFormIcon(Me)

            'Populate the form
            Populate()


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnInitialise

    End Function
#End Region

    ''' <summary>
    ''' Closes only this dialog; the rest of the application keeps running and FormClosing
    ''' handlers run as usual.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub txtMsg_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles txtMsg.LinkClicked

    End Sub

    ''' <summary>
    ''' The label's displayed text is the address handed to the shell, so whatever text is set on it
    ''' is what the default handler opens.
    ''' </summary>
    Private Sub txtLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles txtLinkLabel.LinkClicked
        'Paramater string normally a known web address.
        ShellExecute(Me.Handle.ToInt32, "open", txtLinkLabel.Text, Nothing, "", 1)

        'Make the LinkLabel look different
        txtLinkLabel.LinkVisited = True
    End Sub

    Private Sub txtMsg_TextChanged(sender As Object, e As EventArgs) Handles txtMsg.TextChanged

    End Sub
End Class
