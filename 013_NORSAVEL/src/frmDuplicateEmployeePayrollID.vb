' Records whether a payroll ID matches the previous one: OK copies the radio choice into the
' shared gobjGlobalData.PayrollIdSame flag and hides the form so the caller can read it.
Option Strict On
Option Explicit On

Public Class frmDuplicateEmployeePayrollID
    '---------------------------------------------------------------------
    ' Module Name   : frmDuplicateEmployeePayrollID
    ' Written       : May 2013
    ' Purpose       : form allowing a user to indicate if a payroll ID is same as previous and stopping bogus duplicate error
    '
    '---------------------------------------------------------------------

    '---------------------------------------------------------------------
    ' Standard Error Handler
    '---------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "frmDuplicateEmployeePayrollID"

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        On Error GoTo ErrorHandler

        ' Any other state, including neither radio button checked, stores False.
        If radPayrollIDSame.Checked = True Then
            gobjGlobalData.PayrollIdSame = True
        Else
            gobjGlobalData.PayrollIdSame = False
        End If

        ' Hide rather than Close leaves the form instance undisposed, so it can be shown again.
        Me.Hide()

        Exit Sub
ErrorHandler:
        Dim lobjerror As ErrObject
        lobjerror = Err()

        ' Errors still carrying the project name as their source are tagged with this method's
        ' name before being re-raised to the caller.
        If UCase$(lobjerror.Source) = "NORSAVEL" Then
            lobjerror.Source = mstr_MODULE_NAME & ".cmdOK_Click"
        End If
        lobjerror.Raise(Err.Number, lobjerror.Source, Err.Description)
        lobjerror = Nothing

    End Sub

    Private Sub frmDuplicateEmployeePayrollID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DisplayFormIcon(Me)

    End Sub
End Class
