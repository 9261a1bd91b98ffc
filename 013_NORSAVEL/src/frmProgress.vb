' A progress window whose Load handler sets the form icon through Initialise and whose F1 key
' opens help; any error raised during Initialise is passed back to the Load handler, which shows
' it to the user.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmProgress
	Inherits System.Windows.Forms.Form
    '**********************************************************************************
    '** Name        : frmProgress
    '** Description : Provides a progress bar for window
    '**********************************************************************************
    '------------------------------------------------------------------------------------------
    'Constants
    '------------------------------------------------------------------------------------------
    Const mstr_MODULE_NAME As String = "frmProgress"
    '---------------------------------------------------------------------------------------------------------------------
    'Description:   Process F1 press to display help 
    'Parameters:    sender, e
    'Returns:       N/A
    '---------------------------------------------------------------------------------------------------------------------
    Private Sub frmProgress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only F1 is acted on; all other keys are left alone.
        If e.KeyCode = Keys.F1 Then 'Help
            Call ShowHelp(Me)
        End If
    End Sub
    '---------------------------------------------------------------------------------------------------------------------
    'Returns:       N/A
    '---------------------------------------------------------------------------------------------------------------------
    Private Sub frmProgress_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo frmProgress_Load_Error
        'Begin method initialisation
        Call Initialise()
        ' Stops normal completion from falling into the error handler below.
        Exit Sub
frmProgress_Load_Error:
        'Trap any errors
        With Err
            ' Only a Source of "NORSAVEL", in any letter case, is replaced, so a Source already
            ' set deeper down is kept.
            If (UCase(.Source) = "NORSAVEL") Then .Source = mstr_MODULE_NAME & ".Form_Load"
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    Private Function Initialise() As Boolean
        On Error GoTo ErrLabel
        'Set Icon
        Call DisplayFormIcon(Me)

        ' Stops success from falling through into ErrLabel.
        Exit Function
ErrLabel:
        'Trap any errors
        With Err
            If (UCase(.Source) = "NORSAVEL") Then .Source = mstr_MODULE_NAME & ".Initialise"
            ' Re-raising sends the error to frmProgress_Load's handler, so a failure in
            ' DisplayFormIcon is shown with Source "frmProgress.Initialise".
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Class
