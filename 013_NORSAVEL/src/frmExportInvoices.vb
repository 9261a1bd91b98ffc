' Exports a caller-supplied list of invoice keys to a CSV file for the accounting package chosen
' in a combo box. On load the form applies its design and icon, fills the combo, sets a default
' export folder, hides the notification panel, and then attaches dirty tracking. InvoicePKs must
' be set before the export button is used, because the list is passed unchanged to the export
' call. Export makes sure the folder exists, picks the export method from the combo text, and
' reports the outcome with any collected messages in the notification panel.
Imports VELRERIX
Imports BRASAVEL
Imports TelreNia1718
Imports NORMEVEX
Public Class frmExportInvoices

    ''' <summary>
    ''' Backing field for InvoicePKs. It is never initialised here, so it stays Nothing unless the
    ''' caller assigns it.
    ''' </summary>
    Private mlsInvoicePKs As List(Of Integer)

    Public Property InvoicePKs() As List(Of Integer)
        Get
            Return mlsInvoicePKs
        End Get
        Set(ByVal value As List(Of Integer))
            mlsInvoicePKs = value
        End Set
    End Property
    ''' <summary>
    ''' The dirty handler is attached only after Initialise has filled the combo and path label.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim pclsDesign As New NORMEVEX.Design.clsDesign
        Dim pclsDirtyHandler As New clsDirtyHandler(pnlFooter)
        Try
            pclsDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Initialise()
            pclsDirtyHandler.SetDirtyHandler(Me)
        Catch pEX As Exception
            gobjMessage.DisplayExceptionError(pEX)
        End Try
    End Sub

    ''' <summary>
    ''' The result is set to True before any work is done, so it stays True even when Populate or
    ''' EnableControls throws and the error is shown.
    ''' </summary>
    Private Function Initialise()
        Initialise = True
        Try
            DisplayFormIcon(Me)
            Populate()
            EnableControls()
        Catch pEX As Exception
            gobjMessage.DisplayExceptionError(pEX)
        End Try

    End Function

    Private Function Populate()
        Populate = True
        Dim pobjCboHelper As New clsComboBox
        Try
            pobjCboHelper.cboControl = cboSelectExport
            pobjCboHelper.PopulateAccountingIntegration(pobjCboHelper)

            ' The default path sits under the application's own folder and ends with a backslash.
            ' It need not exist yet, because Export creates it.
            lblExportPath.Text = My.Application.Info.DirectoryPath & "\Exports\Accounts\"


        Catch pEX As Exception
            gobjMessage.DisplayExceptionError(pEX)
        End Try
    End Function

    Private Function EnableControls()
        EnableControls = True
        Try
            pnlNotification.Visible = False
        Catch pEX As Exception
            gobjMessage.DisplayExceptionError(pEX)
        End Try
    End Function

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnExport_Click(sender As System.Object, e As System.EventArgs) Handles btnExport.Click
        Export()
    End Sub

    Private Sub Export()
        ' The flag starts True and is cleared only on a failure path. lobjBLMansg is filled only
        ' on failures, so the success notice receives an empty list.
        Dim lblnValid As Boolean = True
        Dim lobjBLMan As New clsBLLMessage
        Dim lobjBLMansg As New List(Of clsBLLMessage)
        Dim plsMessages As New List(Of GalneRen.Generic.clsMessage)
        Dim plngUserPK As Integer
        Dim pobjNotificationDetails As New clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, pnlMain)
        Dim pobjInvoices As New BRASAVEL.clsInvoice
        Dim plngPage As Integer
        Dim pblnSuccess As Boolean

        Try
            ' When the folder cannot be checked or created, the messages it produced are converted
            ' and the error notice is shown.
            If GalneRen.Generic.clsIO.CheckAndCreateDirectory(lblExportPath.Text, plsMessages) Then
                ' Only these two exact display texts run an export. Any other text, including an
                ' empty or typed value, falls to Case Else, so lblnValid becomes False and the error
                ' notice shows.
                Select Case cboSelectExport.Text
                    Case "Microsoft Dynamics CRM (CSV)"
                        ' The Mark as transferred checkbox and the current user's key go to the
                        ' export. On a False result, the shared messages are converted for the
                        ' notification panel.
                        If Not pobjInvoices.ExportToMSCRMUsingDGV(mlsInvoicePKs, lblExportPath.Text, chkMarkAsTransferred.Checked, gobjGlobalData.CurrentUser.PKUser, plsMessages) Then
                            lobjBLMan.ConvertSharedMessageToBLLMessage(plsMessages, lobjBLMansg)
                            lblnValid = False
                        End If
                    Case "Encore Accounts (CSV)"
                        If Not pobjInvoices.ExportToEncoreUsingDGV(mlsInvoicePKs, lblExportPath.Text, chkMarkAsTransferred.Checked, gobjGlobalData.CurrentUser.PKUser, plsMessages) Then
                            lobjBLMan.ConvertSharedMessageToBLLMessage(plsMessages, lobjBLMansg)
                            lblnValid = False
                        End If
                    Case Else
                        lblnValid = False
                End Select
            Else
                lobjBLMan.ConvertSharedMessageToBLLMessage(plsMessages, lobjBLMansg)
                lblnValid = False
            End If


            ' The notification panel is shown in both cases; only its heading differs.
            If lblnValid Then
                pobjNotificationDetails.Show("Successfully Exported", lobjBLMansg)
            Else
                pobjNotificationDetails.Show("An error has occured", lobjBLMansg)
            End If


        Catch pEX As Exception
            gobjMessage.DisplayExceptionError(pEX)
        End Try
    End Sub


    Private Sub btnExportPath_Click(sender As System.Object, e As System.EventArgs) Handles btnExportPath.Click
        Try
            dlgExportLocation.RootFolder = Environment.SpecialFolder.MyComputer
            ' The dialog is preset to the current path and its ShowDialog result is not checked. A
            ' cancelled dialog therefore copies the unchanged path back into the label.
            dlgExportLocation.SelectedPath = lblExportPath.Text
            dlgExportLocation.ShowDialog()
            lblExportPath.Text = dlgExportLocation.SelectedPath
        Catch pEX As Exception
            gobjMessage.DisplayExceptionError(pEX)
        End Try
    End Sub
End Class
