' Lets the user type a payslip password twice and apply it to the employees of the current
' company. Each key release or validation in either box re-runs EnableControls, so the set button
' is usable only while both boxes hold the same non-blank text. The click handler checks the match
' again, calls gobjVELRERIX.TorteTecUpdateEmployeePassword and reports how many employees it
' updated. Private helpers re-raise errors to their caller, while event handlers show them to the
' user.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmEmpEmailPassword
    Inherits System.Windows.Forms.Form
    '---------------------------------------------------------------------------------------
    ' Module   : frmEmpEmailPassword
    ' Date     : 18/12/09
    ' SDIT     : 708
    ' Purpose  : Allow changing of employee passwords for payslips.
    '---------------------------------------------------------------------------------------
    '
    Private Const mstr_MODULE_NAME As String = "frmEmpEmailPassword"
    '
    '---------------------------------------------------------------------------------------
    ' Procedure : Initialise
    ' Purpose   : Load Appearance items and any other initialisation routines.
    '             are in here.
    '---------------------------------------------------------------------------------------
    '
    Private Function Initialise() As Boolean
        '
        On Error GoTo ErrLabel
        '
        Dim objForm As System.Windows.Forms.Form
        '
        objForm = Me
        ' The form passes itself to the shared icon routine; nothing here depends on its result,
        ' and the function's return value is never set.
        Call DisplayFormIcon(objForm)
        '
    Finalise:
        '
        Exit Function
        '
    ErrLabel:
        ' Only a source equal to "NORSAVEL" is replaced with this procedure's name, so the error
        ' says where it arose; any other source is passed on unchanged. The re-raise sends the
        ' error to the Load handler, which displays it.
        With Err
            If VB.UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmpEmailPassword.Initialise"
            End If
            '
            .Raise(Err.Number, .Source, Err.Description)
        End With
        '
    End Function
    '
    '---------------------------------------------------------------------------------------
    ' Procedure : cmdClose_Click
    ' Date      : 18/12/09
    ' SDIT      : 708
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Closing the form leaves the typed password behind; nothing is saved unless the set
        ' button was clicked first.
        Me.Close()
    End Sub
    '
    '---------------------------------------------------------------------------------------
    ' Procedure : cmdSetPassword_Click
    ' Date      : 18/12/09
    ' SDIT      : 708
    ' Purpose   : Set employee passwords for payslips (all employees).
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdSetPassword_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetPassword.Click
        ' This is a top-level event handler, so any error from the update is shown to the user
        ' below instead of being re-raised.
        On Error GoTo ErrLabel
        '
        Dim lngUpdates As Integer
        '
        If Me.txtPassword.Text = Me.txtRetypePassword.Text AndAlso gobjVELRERIX.TorteTecUpdateEmployeePassword(gobjGlobalData.CurrentCompany.PKCompany, Me.txtPassword.Text, lngUpdates) Then
            ' The message wording follows the count, and nothing is shown when the update returns
            ' False. For example, 1 gives "1 Employee Password updated.", while 0 or 7 gives "0
            ' Employee Passwords updated." or "7 Employee Passwords updated.".
            If lngUpdates = 1 Then
                Call DisplayInformationMessage(lngUpdates & " Employee Password updated.")
            Else
                Call DisplayInformationMessage(lngUpdates & " Employee Passwords updated.")
            End If
        End If
        '
    Finalise:
        ' Exit Sub keeps a successful run from falling through into the error handler.
        Exit Sub
        '
    ErrLabel:
        With Err
            If VB.UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmpEmailPassword.Form_Load"
            End If
            '
            Call DisplayErrorMessage(Err)
        End With
    End Sub
    '
    '---------------------------------------------------------------------------------------
    ' Procedure : frmEmpEmailPassword_KeyDown
    ' Date      : 2007-11-07
    ' Purpose   : Launch help.
    '---------------------------------------------------------------------------------------
    '
    Private Sub frmEmpEmailPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        '
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F1
                ' F1 anywhere this key event reaches opens help for this form.
                Call ShowHelp(Me)
        End Select
        '
    End Sub
    '
    '---------------------------------------------------------------------------------------
    ' Procedure : Form_Load
    ' Date      : 18/12/09
    ' SDIT      : 708
    '---------------------------------------------------------------------------------------
    '
    Private Sub frmEmpEmailPassword_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Errors re-raised by Initialise end up here and are displayed, so the form still opens
        ' after an icon failure.
        On Error GoTo ErrLabel
        '
        Call Initialise()
        '
    Finalise:
        Exit Sub
        '
    ErrLabel:
        With Err
            If VB.UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmpEmailPassword.Form_Load"
            End If
            '
            Call DisplayErrorMessage(Err)
        End With
        '
    End Sub
    '
    '---------------------------------------------------------------------------------------
    ' Procedure : txtPassword_Enter
    ' Date      : 18/12/09
    ' SDIT      : 708
    '---------------------------------------------------------------------------------------
    '
    Private Sub txtPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.Enter
        '
        Call SelectText(Me.txtPassword, 0)
        '
    End Sub
    '
    '---------------------------------------------------------------------------------------
    ' Procedure : txtPassword_KeyUp
    ' Date      : 18/12/09
    ' SDIT      : 708
    ' Purpose   : Allow set password if passwords match.
    '---------------------------------------------------------------------------------------
    '
    Private Sub txtPassword_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 moves the modifier bits of KeyData down to small flags. For
        ' example, Shift (&H10000) becomes 1, Control (&H20000) becomes 2 and Alt (&H40000)
        ' becomes 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '
        Call EnableControls()
        '
    End Sub
    '
    '---------------------------------------------------------------------------------------
    ' Procedure : txtPassword_Validating
    ' Date      : 18/12/09
    ' SDIT      : 708
    ' Purpose   : Allow set password if passwords match.
    '---------------------------------------------------------------------------------------
    '
    Private Sub txtPassword_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPassword.Validating
        ' Cancel is read and written back unchanged, so validation never holds focus in the box;
        ' it only refreshes the button. This also catches text changed without a key release, for
        ' example by pasting with the mouse.
        Dim Cancel As Boolean = eventArgs.Cancel
        '
        Call EnableControls()
        '
        eventArgs.Cancel = Cancel
    End Sub
    '
    '---------------------------------------------------------------------------------------
    ' Procedure : txtRetypePassword_Enter
    ' Date      : 18/12/09
    ' SDIT      : 708
    '---------------------------------------------------------------------------------------
    '
    Private Sub txtRetypePassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRetypePassword.Enter
        '
        Call SelectText(Me.txtRetypePassword, 0)
        '
    End Sub
    '
    '---------------------------------------------------------------------------------------
    ' Procedure : EnableControls
    ' Date      : 18/12/09
    ' SDIT      : 708
    ' Purpose   : Allow set if passwords match and are not blank.
    '---------------------------------------------------------------------------------------
    '
    Private Sub EnableControls()
        ' Errors here are re-raised to whichever handler called this routine.
        On Error GoTo ErrLabel
        '
        If Me.txtPassword.Text = Me.txtRetypePassword.Text And Me.txtPassword.Text <> "" Then
            Me.cmdSetPassword.Enabled = True
        Else
            Me.cmdSetPassword.Enabled = False
        End If
        '
    Finalise:
        Exit Sub
        '
    ErrLabel:
        With Err
            If VB.UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmpEmailPassword.EnableControls"
            End If
            '
            .Raise(Err.Number, .Source, Err.Description)
        End With
        '
    End Sub
    '
    '---------------------------------------------------------------------------------------
    ' Procedure : txtRetypePassword_KeyUp
    ' Date      : 18/12/09
    ' SDIT      : 708
    ' Purpose   : Allow set password if passwords match.
    '---------------------------------------------------------------------------------------
    '
    Private Sub txtRetypePassword_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRetypePassword.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Same modifier arithmetic as the first box. The retyped box triggers the same refresh, so
        ' the button responds to whichever box was edited last.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '
        Call EnableControls()
        '
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : txtRetypePassword_Validating
    ' Date      : 18/12/09
    ' SDIT      : 708
    ' Purpose   : Allow set password if passwords match.
    '---------------------------------------------------------------------------------------
    '
    Private Sub txtRetypePassword_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRetypePassword.Validating
        ' Like the first box, this leaves Cancel as it was and only re-evaluates the button when
        ' focus leaves.
        Dim Cancel As Boolean = eventArgs.Cancel
        '
        Call EnableControls()
        '
        eventArgs.Cancel = Cancel
    End Sub
End Class
