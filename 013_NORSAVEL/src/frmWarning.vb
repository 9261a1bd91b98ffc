' Asks the user whether to go on with a pay period that may not be the current one, and stores the
' answer in Continue_Renamed for the caller to read after the form closes. Both buttons also copy
' the suppress-warning check box into the shared gobjGlobalData.SuppressPayPeriodWarning flag,
' where other code can read it. Errors in these handlers are shown to the user and not raised.
Option Strict Off
Option Explicit On

Friend Class frmWarning
    Inherits System.Windows.Forms.Form
    Private Const mstr_MODULE_NAME As String = "frmWarning"

    ''' <summary>
    ''' Starts False, so closing the form without pressing either button reads as not continuing.
    ''' </summary>
    Private mblnContinue As Boolean


    ' ** Get Property Continue **
    Public Property Continue_Renamed() As Boolean
        Get
            Continue_Renamed = mblnContinue
        End Get
        Set(ByVal Value As Boolean)
            mblnContinue = Value

        End Set
    End Property

    Private Sub cmdNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNo.Click

        On Error GoTo ErrHandler

        Me.Continue_Renamed = False

        ' ** Suppress Warning ? **
        If Me.chkSuppressWarning.CheckState = System.Windows.Forms.CheckState.Checked Then
            gobjGlobalData.SuppressPayPeriodWarning = True
        Else
            gobjGlobalData.SuppressPayPeriodWarning = False
        End If

        Me.Close()

        Exit Sub

ErrHandler:
        ' Unlike frmVPProgress, the error is displayed here rather than re-raised, since a click
        ' handler has no caller of its own to pass it to.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmWarning.cmdNo_Click"
        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdYes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdYes.Click

        On Error GoTo ErrHandler

        Me.Continue_Renamed = True

        ' ** Suppress Warning ? **
        If Me.chkSuppressWarning.CheckState = System.Windows.Forms.CheckState.Checked Then
            gobjGlobalData.SuppressPayPeriodWarning = True
        Else
            gobjGlobalData.SuppressPayPeriodWarning = False
        End If

        Me.Close()

        Exit Sub

ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmWarning.cmdYes_Click"
        Call DisplayErrorMessage(Err)

    End Sub

    Private Sub frmWarning_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F1 Then
            Call ShowHelp(Me)
        End If
    End Sub

    Private Sub frmWarning_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrHandler

        Call DisplayFormIcon(Me)
        ' The two vbCrLf pairs leave a blank line between the statement and the question.
        Me.lblMessage.Text = "The Pay Period you are processing may not be the current Pay Period." & vbCrLf & vbCrLf & "Do you wish to continue?"

        Exit Sub

ErrHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmWarning.Form_Load"
        Call DisplayErrorMessage(Err)

    End Sub
End Class
