' Lets the user distribute a caller-supplied set of invoice grid rows by email, print preview or
' export, with the work done on a background worker. The caller fills SelectedRows before the form
' is used; load wires up the worker, and Continue hides the main panel, shows the loading panel
' and starts the worker. The worker loops over the rows, passing each distributable invoice to
' report generation and recording an error message for the others, while posting a status label
' through mstrCurrentProcess for the progress handler to show. On completion, the gathered
' messages or the caught error are handed to the loading panel as its error list.
Imports DORVAVO.Datasets.Extended

Imports DORVAVO.Datasets.Standard

Imports BRASAVEL.clsEnum
Imports NORMEVEX.Design

Imports DORVAVO
Imports BRASAVEL
Imports NORMEVEX
Imports NorteTor

Public Class frmInvoiceSelection

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Rows to distribute, supplied through SelectedRows; both DisplayPrintPreview and the worker
    ''' read them, so they should be set before Continue is clicked.
    ''' </summary>
    Private mlsSelectedRows As New List(Of DataGridViewRow)
    Private bw As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Status text written on the worker thread just before each ReportProgress call and read by
    ''' bw_Progress; only this string, not the percentage, reaches the panel.
    ''' </summary>
    Private mstrCurrentProcess As String = ""

    ''' <summary>
    ''' Messages gathered during the run in the shared message type; at completion they are
    ''' converted into mlsBLLMessage, which is the list the loading panel displays.
    ''' </summary>
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    Private mlsMessage As New List(Of GalneRen.Generic.clsMessage)

    Public Property SelectedRows() As List(Of DataGridViewRow)
        Get
            Return mlsSelectedRows
        End Get
        Set(ByVal value As List(Of DataGridViewRow))
            mlsSelectedRows = value
        End Set
    End Property

#Region "Form Events"

#Region "Main Form Events"

    ''' <summary>
    ''' Form setup runs first, then the loading panel is hidden until Continue shows it, and dirty
    ''' tracking on pnlFooter is attached last.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim frmDesign As New clsDesign
        Dim objDirtyHandler As New clsDirtyHandler(pnlFooter)
        Try

            Call frmDesign.SetFormDesign(Me)
            Call DisplayFormIcon(Me)

            'Do initialise
            Call Initialise()

            LoadingPanel.Visible = False

            'Handle dirty events for the form
            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception

            '39713 06/03/2009
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region "Background worker"

    ''' <summary>
    ''' Configures the worker and attaches its three handlers; it is called once from Initialise,
    ''' and a second call would attach each handler again, so every event would run twice. Returns
    ''' True.
    ''' </summary>
    Private Function BackgroundWorkerSetup()

        'Set up background worker
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True
        AddHandler bw.DoWork, AddressOf Me.bw_Work
        AddHandler bw.ProgressChanged, AddressOf Me.bw_Progress
        AddHandler bw.RunWorkerCompleted, AddressOf Me.bw_Completed

        Return True
    End Function

#End Region

#Region "Initialisation Routines"

    Private Function Initialise()
        Dim blnResponse As Boolean = True

        Try

            'Set icon...
            Call DisplayFormIcon(Me)

            Call BackgroundWorkerSetup()

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnResponse
    End Function

#End Region

#Region "Show hide print preview dialog"

    ''' <summary>
    ''' Shows the printer settings button only when Print is chosen and at least one row is
    ''' selected; choosing Email or Export hides it, while Print with no rows leaves its visibility
    ''' as it was. Always returns True.
    ''' </summary>
    Private Function DisplayPrintPreview()
        Dim blnResponse As Boolean = True

        Try

            'Fault 12012
            'Fault 12463
            If rbPrint.Checked = True Then
                If mlsSelectedRows.Count = 1 Then
                    btnPrinterSettings.Visible = True
                ElseIf mlsSelectedRows.Count > 0 Then
                    btnPrinterSettings.Visible = True
                End If

            Else
                btnPrinterSettings.Visible = False

            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnResponse
    End Function

#End Region

#Region "Validate"


#End Region

#End Region

#Region "Control Events"

    Private Sub btnContinue_Click(sender As System.Object, e As System.EventArgs) Handles btnContinue.Click

        ' Clicks are ignored while a run is in progress. The main panel is hidden here and not
        ' shown again anywhere in this form, so the form stays on the loading panel after the run.
        If Not (bw.IsBusy) Then
            LoadingPanel.Visible = True
            LoadingPanel.MessagePanelVisible = True

            pnlMain.Visible = False

            bw.RunWorkerAsync()

        End If

    End Sub

#Region "Get"

#Region "Action"

    ''' <summary>
    ''' Email maps to Email, Print to PrintPreview and anything else (Excel) to Export; always returns True.
    ''' </summary>
    Private Function GetAction(ByRef rlngenmAction As GalneRen.Reports.Enums.ReportAction)
        Dim blnResponse As Boolean = True
        Try
            If rbEmail.Checked = True Then
                rlngenmAction = GalneRen.Reports.Enums.ReportAction.Email
            ElseIf rbPrint.Checked = True Then
                rlngenmAction = GalneRen.Reports.Enums.ReportAction.PrintPreview
            Else 'Excel
                rlngenmAction = GalneRen.Reports.Enums.ReportAction.Export
            End If

        Catch ex As Exception
            '39713 06/03/2009
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnResponse
    End Function

#End Region

#End Region

#End Region

#Region "Radio buttons"

    ''' <summary>
    ''' All three radio buttons route to DisplayPrintPreview, so the button is refreshed whichever
    ''' option gains or loses its check.
    ''' </summary>
    Private Sub rbPrint_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbPrint.CheckedChanged
        DisplayPrintPreview()
    End Sub

    Private Sub rbEmail_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbEmail.CheckedChanged
        DisplayPrintPreview()
    End Sub

    Private Sub rbExport_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbExport.CheckedChanged
        DisplayPrintPreview()
    End Sub

#End Region

#Region "Close's form"

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnPrinterSettings_Click(sender As System.Object, e As System.EventArgs) Handles btnPrinterSettings.Click
        If Me.PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The chosen printer is stored globally only when the dialog is confirmed; cancelling
            ' keeps the previous setting.
            gobjGlobalData.CrystalPrinter = PrintDialog1.PrinterSettings.PrinterName
        End If
    End Sub

#End Region

#Region "Background Worker"

    ''' <summary>
    ''' Runs on the worker thread. The action is read once up front, then each selected row is
    ''' judged by its status cell: Approved, Ready, PostProcessing and Dispatching rows go to
    ''' GenerateInvoiceReport, and any other status adds an error message and is skipped.
    ''' </summary>
    Private Sub bw_Work(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs)

        Dim enmReportAction As GalneRen.Reports.Enums.ReportAction
        Dim dgvSelectedItems As New NORMEVEX.clsDataGridView
        Dim dtbInvoices As New dstxInvoiceDistribution.vwInvoiceDistributionDataTable
        Dim blnResult As Boolean
        Dim frmInvoiceSelection As New frmInvoiceSelection
        Dim objInvoice As New clsInvoice
        Dim rowInvoice As dstInvoice.tblInvoiceRow
        Dim dtbInvoice As New dstInvoice.tblInvoiceDataTable
        Dim message As GalneRen.Generic.clsMessage
        Dim drInvoice As DataGridViewRow

        Try

            'Get whether user clicked preview or print
            GetAction(enmReportAction)

            If mlsSelectedRows.Count > 0 Then

                'Distribute invoice
                For Each drInvoice In mlsSelectedRows 'avoid doing this code for already sent invoices (may introduce new invoice numbers but better this than duplicates)
                    If (drInvoice.Cells(dtbInvoices.lngenmStatusColumn.ColumnName).Value = GalneRen.Invoicing.Enums.InvoiceStatus.Approved _
                    Or drInvoice.Cells(dtbInvoices.lngenmStatusColumn.ColumnName).Value = GalneRen.Invoicing.Enums.InvoiceStatus.Ready _
                    Or drInvoice.Cells(dtbInvoices.lngenmStatusColumn.ColumnName).Value = GalneRen.Invoicing.Enums.InvoiceStatus.PostProcessing _
                    Or drInvoice.Cells(dtbInvoices.lngenmStatusColumn.ColumnName).Value = GalneRen.Invoicing.Enums.InvoiceStatus.Dispatching) Then
                        ' A fresh table on each pass, so Rows(0) below is this invoice's row
                        ' rather than one left over from an earlier iteration.
                        dtbInvoice = New dstInvoice.tblInvoiceDataTable
                        rowInvoice = dtbInvoice.NewRow()

                        'Get invoice number for status label
                        If objInvoice.GetInvoiceRow(drInvoice.Cells(dtbInvoices.lngPKInvoiceColumn.ColumnName).Value, dtbInvoice) = True Then
                            rowInvoice = dtbInvoice.Rows(0)
                            ' For example, prefix INV, number 0042 and an empty suffix give
                            ' "Distributing INV0042..."; when the lookup fails, the generic label
                            ' below is used instead.
                            Me.mstrCurrentProcess = "Distributing " & rowInvoice.strInvoicePrefix & rowInvoice.strInvoiceNumber & rowInvoice.strInvoiceSuffix & "..."
                        Else
                            Me.mstrCurrentProcess = "Distributing Invoices..."
                        End If

                        ' Raises bw_Progress on the UI thread so the label set above is shown; the
                        ' value 10 is not read there.
                        bw.ReportProgress(10)


                        'Generate and print invoice(s)
                        If GenerateInvoiceReport(drInvoice.Cells(dtbInvoices.lngPKInvoiceColumn.ColumnName).Value, _
                                                 enmReportAction, _
                                                 mlsMessage) Then

                        End If
                    Else
                        ' For example, an invoice column of INV0042 gives "Invoice INV0042 not
                        ' approved.", tagged with the company name and typed as an Error.
                        mlsMessage.Add(New GalneRen.Generic.clsMessage("", drInvoice.Cells(dtbInvoices.strCompanyNameColumn.ColumnName).Value, "Invoice " + drInvoice.Cells(dtbInvoices.strInvoiceColumn.ColumnName).Value + " not approved.", GalneRen.Generic.Enums.MessageType.Error))
                    End If
                Next

            End If


        Catch ex As Exception
            ' Exceptions are passed on to RunWorkerCompleted as e.Error, wrapped so that
            ' InnerException holds the original, and it takes the failure branch.
            Throw New Exception(ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Runs on the UI thread, so it can update LoadingPanel directly.
    ''' </summary>
    Private Sub bw_Progress(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        'Update process name
        LoadingPanel.Message1 = mstrCurrentProcess
        LoadingPanel.Refresh()
        LoadingPanel.refreshControls()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after bw_Work ends. The error branch reports only the exception,
    ''' joining its message and the full inner exception text with " - "; otherwise mlsMessage is
    ''' converted into mlsBLLMessage and shown. Continue is hidden after either outcome.
    ''' </summary>
    Private Sub bw_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        'Object declarations
        Dim clsNest As New NorteTor.NEST.clsNestHelper.clsMethods
        Dim strErrorMessage As String = ""
        Dim clsBLLMessage As New clsBLLMessage

        Try

            'If there was an error
            If e.Error IsNot Nothing Then

                LoadingPanel.processFailed("Invoice Distribution Failed")
                LoadingPanel.ErrorFormTitle = "Invoice Distribution Errors"
                mlsBLLMessage.Add(New clsBLLMessage(e.Error.Message.ToString + " - " + e.Error.InnerException.ToString, BRASAVEL.clsEnum.enmMessageType.Error))
                LoadingPanel.ErrorList = mlsBLLMessage

            Else
                clsBLLMessage.ConvertSharedMessageToBLLMessage(mlsMessage, mlsBLLMessage)
                LoadingPanel.ErrorList = mlsBLLMessage
                LoadingPanel.processMessages("Invoices Distributed")

            End If

            btnContinue.Visible = False


        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region



End Class
