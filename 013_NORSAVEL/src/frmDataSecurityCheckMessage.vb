''' <summary>
''' Shows a data-security reminder whose label text has its "[count]" placeholder replaced with the
''' company and employee counts. The reminder checkbox switches the dismiss button's caption, and on
''' any close the checkbox state is saved to the current user's DataSecurityAdviceRejected flag. Yes
''' opens the data-security management dialog modally and then closes this form. Set CompanyCount
''' and EmployeeCount before showing the form, because the text is built once during Load.
''' </summary>
Public Class frmDataSecurityCheckMessage
    Inherits System.Windows.Forms.Form

    Private mintCompanyCount As Integer
    Private mintEmployeeCount As Integer

    Public Property CompanyCount() As Integer
        Get
            CompanyCount = mintCompanyCount
        End Get
        Set(value As Integer)
            mintCompanyCount = value
        End Set
    End Property

    Public Property EmployeeCount() As Integer
        Get
            EmployeeCount = mintEmployeeCount
        End Get
        Set(value As Integer)
            mintEmployeeCount = value
        End Set
    End Property

    Private Sub FormLoad(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(Me.pnlFooter)

        Try

            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)

            'Start Initializing the Form...
            Call Initialise()

            ' Set Dirty Handler...
            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Always returns True; any error is shown through gobjMessage and not passed back to FormLoad.
    ''' </summary>
    Private Function Initialise()

        Initialise = True

        Try

            DisplayFormIcon(Me)

            ' populate
            Call Populate()

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Function

    ''' <summary>
    ''' Builds the count phrase with singular or plural nouns, joining the two parts with " and "
    ''' only when both counts are positive. For example, 3 companies and 1 employee gives "3
    ''' companies and 1 employee", and 0 companies with 2 employees gives "2 employees". When both
    ''' counts are zero or negative, the phrase stays empty.
    ''' </summary>
    Private Function Populate() As Object
        Populate = True
        Dim strCountText As String = ""

        Try

            If mintCompanyCount > 0 And mintEmployeeCount > 0 Then
                If mintCompanyCount > 1 Then
                    strCountText = mintCompanyCount & " companies"
                Else
                    strCountText = mintCompanyCount & " company"
                End If
                strCountText += " and "
                If mintEmployeeCount > 1 Then
                    strCountText += mintEmployeeCount & " employees"
                Else
                    strCountText += mintEmployeeCount & " employee"
                End If
            Else
                If mintCompanyCount > 0 Then
                    If mintCompanyCount > 1 Then
                        strCountText = mintCompanyCount & " companies"
                    Else
                        strCountText = mintCompanyCount & " company"
                    End If
                ElseIf mintEmployeeCount > 0 Then
                    If mintEmployeeCount > 1 Then
                        strCountText += mintEmployeeCount & " employees"
                    Else
                        strCountText += mintEmployeeCount & " employee"
                    End If
                End If
            End If
            ' Replaces every "[count]" in the label. After the first run no placeholder is left,
            ' so running this again would not change the text.
            Me.lblMessage.Text = Me.lblMessage.Text.Replace("[count]", strCountText)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    Private Sub btnDismiss_Click(sender As System.Object, e As System.EventArgs) Handles btnDismiss.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A checked box means no further reminders, so the button caption changes from "Remind Me
    ''' Later" to "Dismiss".
    ''' </summary>
    Private Sub chkDisableReminder_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDisableReminder.CheckedChanged
        Try
            If chkDisableReminder.Checked Then
                Me.btnDismiss.Text = "Dismiss"
            Else
                Me.btnDismiss.Text = "Remind Me Later"
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every way of closing, including Dismiss, Yes and the window's close box, so the
    ''' reminder choice is always recorded.
    ''' </summary>
    Private Sub frmDataSecurityCheckMessage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseForm()
    End Sub

    Private Function CloseForm() As Boolean
        CloseForm = True
        Try
            If chkDisableReminder.Checked Then
                gobjGlobalData.CurrentUser.DataSecurityAdviceRejected = True
            Else
                gobjGlobalData.CurrentUser.DataSecurityAdviceRejected = False
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try


    End Function

    ''' <summary>
    ''' Closing after the dialog returns fires FormClosing, which saves the checkbox state. Finally
    ''' disposes the dialog even if ShowDialog throws.
    ''' </summary>
    Private Sub btnYes_Click(sender As Object, e As EventArgs) Handles btnYes.Click
        Dim frm As New frmDataSecurityManagement
        Try
            frm.ShowDialog()
            Me.Close()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        Finally
            frm.Dispose()
        End Try
    End Sub
End Class
