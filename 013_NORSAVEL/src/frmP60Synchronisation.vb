Imports System.ComponentModel
Imports BRASAVEL

''' <summary>
''' Releases the P60s of the current company's active employees on the portal (Settings > Portal
''' > Synchronise P60s). The upload runs on a background worker and its messages can be viewed
''' afterwards.
''' </summary>
Public Class frmP60Synchronisation

    Private WithEvents bwUpload As New BackgroundWorker
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    Private mblnSuccess As Boolean

    Private Sub frmP60Synchronisation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign()

        Try
            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Me.lblHeaderTitle.Text = "Synchronise P60s"
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnSynchronise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSynchronise.Click

        Try
            mlsBLLMessage.Clear()

            Me.btnSynchronise.Enabled = False
            Me.btnClose.Enabled = False
            Me.hlResults.Visible = False
            Me.lblResult.Text = "Uploading P60s to the portal..."

            bwUpload.RunWorkerAsync()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bwUpload_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwUpload.DoWork

        Dim objPortalReport As New CyteFen.clsPortalReport

        With gobjGlobalData
            mblnSuccess = objPortalReport.UploadP60sToPortalByCompanyForTaxPeriod(CInt(.CurrentCompany.PKCompany), False, CInt(.CurrentUser.PKUser), mlsBLLMessage)
        End With

    End Sub

    Private Sub bwUpload_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwUpload.RunWorkerCompleted

        Try
            If e.Error IsNot Nothing Then
                mblnSuccess = False
                mlsBLLMessage.Add(New clsBLLMessage(e.Error.Message, clsEnum.enmMessageType.Error))
            End If

            If mblnSuccess Then
                Me.lblResult.Text = "P60 synchronisation complete."
            Else
                Me.lblResult.Text = "P60 synchronisation failed."
            End If
            Me.hlResults.Visible = (mlsBLLMessage.Count > 0)

            Me.btnSynchronise.Enabled = True
            Me.btnClose.Enabled = True
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub hlResults_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles hlResults.LinkClicked
        Try
            Dim formResults As New NORMEVEX.frmDisplayErrors("Synchronisation Results", True, True, GalneRen.Payroll.Enums.VariantType.TALMEVIK, mlsBLLMessage)
            formResults.Show()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
