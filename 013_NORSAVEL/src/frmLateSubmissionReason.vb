Option Explicit On

''' <summary>
''' Asks for the late reporting reason HMRC is given in the FPS when a pay date is already past.
''' Set Paydate before ShowDialog and read LateSubmissionReason afterwards: OK returns the chosen
''' reason (1 to 8 for the letters A to H), Cancel or closing the form returns no reason (0).
''' </summary>
Public Class frmLateSubmissionReason
    Inherits System.Windows.Forms.Form

    Private mdtmPaydate As Date
    Private menmLateSubmissionReason As qgLateReasonForSubmission = qgLateReasonForSubmission.qgeReasonNone

    Public Property Paydate() As Date
        Get
            Paydate = mdtmPaydate
        End Get
        Set(ByVal value As Date)
            mdtmPaydate = value
        End Set
    End Property

    Public ReadOnly Property LateSubmissionReason() As qgLateReasonForSubmission
        Get
            LateSubmissionReason = menmLateSubmissionReason
        End Get
    End Property

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign

        Try
            objDesign.SetFormDesign(Me)
            Call DisplayFormIcon(Me)

            lblIntro.Text = "The pay date " & mdtmPaydate.ToString("dd/MM/yyyy") & " is earlier than today, so this payment is reported late. Select the reason to give HMRC."

            ' The item IDs are the stored reason values; GetLateReasonLetter turns them into the
            ' letter sent in the FPS.
            With cboLateReason
                .Items.Clear()
                .Items.Add(New DataItem(qgLateReasonForSubmission.qgeReasonComputerFailure, "A - Notional payment: Payment to Expat by third party or overseas employer"))
                .Items.Add(New DataItem(qgLateReasonForSubmission.qgeReasonProblemWithPayRollSoftware, "B - Notional payment: Employment related security"))
                .Items.Add(New DataItem(qgLateReasonForSubmission.qgeReasonHumanError, "C - Notional payment: Other"))
                .Items.Add(New DataItem(qgLateReasonForSubmission.qgeReasonNonDeliveryOfReturn, "D - Payment subject to Class 1 NICs but P11D/P9D for income tax"))
                .Items.Add(New DataItem(qgLateReasonForSubmission.qgeReasonProblewithCP38RTI, "E - Micro Employer using temporary 'on or before' relaxation"))
                .Items.Add(New DataItem(qgLateReasonForSubmission.qgeReasonProblewithP14RTI, "F - Impractical to report work done on the day"))
                .Items.Add(New DataItem(qgLateReasonForSubmission.qgeReasonProblewithP6RTI, "G - Reasonable excuse"))
                .Items.Add(New DataItem(qgLateReasonForSubmission.qgeReasonProblewithP9DRTI, "H - Correction to earlier submission"))
                .SelectedIndex = -1
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If cboLateReason.SelectedIndex < 0 Then
            DisplayValidationMessage("Select the late reporting reason, or Cancel to give none.")
        Else
            menmLateSubmissionReason = CType(CType(cboLateReason.SelectedItem, DataItem).ID, qgLateReasonForSubmission)
            Me.Close()
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        menmLateSubmissionReason = qgLateReasonForSubmission.qgeReasonNone
        Me.Close()
    End Sub

End Class
