Imports System.ComponentModel
Imports BRASAVEL

''' <summary>
''' Uploads the current company's payslips for one pay frequency and pay period to the portal
''' (Settings > Portal > Synchronise Payslips). The upload runs on a background worker and its
''' messages can be viewed afterwards.
''' </summary>
Public Class frmPayslipSynchronisation

    Private WithEvents bwUpload As New BackgroundWorker
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    Private mblnSuccess As Boolean
    Private menmPayFrequency As GalneRen.Payroll.Enums.PayFrequency
    Private mintPayPeriod As Integer
    Private mblnPopulated As Boolean

    Private Sub frmPayslipSynchronisation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign()

        Try
            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Me.lblHeaderTitle.Text = "Synchronise Payslips"
            PopulatePayFrequencies()
            PopulatePayPeriods()
            mblnPopulated = True
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Function PopulatePayFrequencies() As Boolean

        Dim objComboBox As New NORMEVEX.clsComboBox

        objComboBox.cboControl = Me.cboPayFrequency
        objComboBox.PopulateLUPayFrequencys(objComboBox)

        Return True

    End Function

    ''' <summary>
    ''' Fills the periods of the chosen frequency and selects the company's usual period.
    ''' </summary>
    Private Function PopulatePayPeriods() As Boolean

        Dim objComboBox As New NORMEVEX.clsComboBox
        Dim objSelection As New GalneRen.Payroll.clsSelection
        Dim objPayFrequency As New GalneRen.Payroll.clsPayFrequency
        Dim enmPayFrequency As GalneRen.Payroll.Enums.PayFrequency

        objComboBox.cboControl = Me.cboPayPeriod
        objPayFrequency.GetPayFrequencyEnumFromDescription(Me.cboPayFrequency.Text, True, enmPayFrequency)
        objSelection.enmPayFrequency = enmPayFrequency
        objSelection.intFKCompany = gobjGlobalData.CurrentCompany.PKCompany

        objComboBox.PopulatePayPeriods(objComboBox, enmPayFrequency, Nothing)
        objComboBox.SetPopularPayPeriod(objComboBox, objSelection)

        Return True

    End Function

    Private Sub cboPayFrequency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged
        Try
            If mblnPopulated Then PopulatePayPeriods()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnSynchronise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSynchronise.Click

        Dim objPayFrequency As New GalneRen.Payroll.clsPayFrequency

        Try
            If Me.cboPayPeriod.Text = "" Then
                DisplayValidationMessage("Select the pay frequency and pay period to synchronise.")
                Exit Sub
            End If

            objPayFrequency.GetPayFrequencyEnumFromDescription(Me.cboPayFrequency.Text, True, menmPayFrequency)
            mintPayPeriod = CInt(Me.cboPayPeriod.Text)
            mlsBLLMessage.Clear()

            Me.btnSynchronise.Enabled = False
            Me.btnClose.Enabled = False
            Me.hlResults.Visible = False
            Me.lblResult.Text = "Uploading payslips to the portal..."

            bwUpload.RunWorkerAsync()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub bwUpload_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwUpload.DoWork

        Dim objSync As New CyteFen.Complex.clsSync

        With gobjGlobalData
            mblnSuccess = objSync.UploadPayslipsToPortalByCompanyForTaxPeriod(CInt(.CurrentCompany.PKCompany), CInt(.CurrentCompany.WPKCompany), mintPayPeriod, menmPayFrequency, False, CInt(.CurrentUser.PKUser), mlsBLLMessage)
        End With

    End Sub

    Private Sub bwUpload_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwUpload.RunWorkerCompleted

        Try
            If e.Error IsNot Nothing Then
                mblnSuccess = False
                mlsBLLMessage.Add(New clsBLLMessage(e.Error.Message, clsEnum.enmMessageType.Error))
            End If

            If mblnSuccess Then
                Me.lblResult.Text = "Payslip synchronisation complete."
            Else
                Me.lblResult.Text = "Payslip synchronisation failed."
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
