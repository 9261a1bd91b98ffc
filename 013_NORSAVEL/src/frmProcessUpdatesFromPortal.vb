' Lets the user review temp updates pulled from a portal and accept or reject them, with both the
' download and the processing running on background workers. On load, rows already in the
' Processed state are first reported to the portal. Then either the rows held in _dtTempUpdate are
' shown again, or bw fetches new ones and the rows still in the None state are loaded into a paged
' grid. Accept and Reject first use OpenSelectionForm to decide between the ticked rows and all
' rows, then start bwProcess, which processes rows one at a time and then flags the whole batch in
' the portal and locally. The workers and their completion handlers share mlsSharedMessage, which
' is cleared before each run and read afterwards to choose between showing messages and refreshing
' the grid.
Imports NORSAVEL.modMain
Imports NORSAVEL.modDeclarations
Imports CyteFen.FromPortal.clsUpdate
Imports CyteFen.Standard.clsTempUpdate
Imports NORMEVEX.clsDataGridView

Imports VELRERIX.clsConfiguration
Imports BRASAVEL.clsTempUpdate
Imports BRASAVEL.clsBLLMessage

Imports BRASAVEL.clsEnum
Imports BRASAVEL.clsEnum.enmMessageType

Public Class frmProcessUpdatesFromPortal

    ''' <summary>
    ''' Downloads temp updates from the portal; BackgroundWorkerSetup gives it DoWork and completion
    ''' handlers but no progress handler.
    ''' </summary>
    Private bw As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Accepts or rejects rows and reports progress through _strProgress, which bwProcess_Progress
    ''' copies to lblMessage1.
    ''' </summary>
    Private bwProcess As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Filled on the worker threads with the current run's messages and read by the completion
    ''' handlers, where any entry at all means there are messages to show instead of a refreshed
    ''' grid.
    ''' </summary>
    Private mlsSharedMessage As New List(Of GalneRen.Generic.clsMessage)
    ''' <summary>
    ''' Holds the messages converted back from mlsSharedMessage, for the loading panel's error list.
    ''' </summary>
    Private mlsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)
    Private mstrProgress As String = ""
    Private mobjDataGridView As NORMEVEX.clsDataGridView

    Private _lngenmSyncState As GalneRen.Payroll.Enums.SyncState = GalneRen.Payroll.Enums.SyncState.None ' None until Accept or Reject is chosen


    Private _blnPopulated As Boolean
    ''' <summary>
    ''' Rows in the None state that the grid shows; if it already holds rows when CallBGWorker runs,
    ''' they are shown again and no download starts.
    ''' </summary>
    Public _dtTempUpdate As DORVAVO.Datasets.Standard.dstTempUpdate.tblTempUpdateDataTable
    ''' <summary>
    ''' Current page passed to PageDGV; the paging buttons change it and repopulating the grid does
    ''' not reset it.
    ''' </summary>
    Private _intPageNumber As Integer = 0

    ''' <summary>
    ''' Written on the bwProcess thread by SetProgressLabel and read on the UI thread by
    ''' bwProcess_Progress.
    ''' </summary>
    Private _strProgress As String
    ''' <summary>
    ''' Set by OpenSelectionForm and read by bwProcess_Work to process either the ticked rows or
    ''' every row in _dtTempUpdate; any other value processes nothing.
    ''' </summary>
    Private _lngenmSyncSelection As GalneRen.Payroll.Enums.SyncSelection


    Public Property SyncSelection() As GalneRen.Payroll.Enums.SyncSelection
        Get
            Return _lngenmSyncSelection
        End Get
        Set(ByVal value As GalneRen.Payroll.Enums.SyncSelection)
            _lngenmSyncSelection = value
        End Set
    End Property

    ''' <summary>
    ''' False while PopulateDGV rebuilds the grid and True once it finishes; EnableControls, the
    ''' grid MouseUp handler and the page-size handler check it so they don't act on a half-built
    ''' grid.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Return _blnPopulated
        End Get
        Set(ByVal value As Boolean)
            _blnPopulated = value
        End Set
    End Property

    ''' <summary>
    ''' The order matters: the worker handlers must be attached before Initialise, because
    ''' Initialise can start bw at once through CallBGWorker.
    ''' </summary>
    Private Sub frmProcessUpdatesFromPortal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Declare variables
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Try
            'Forces the the form to take the correct design
            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)

            BackgroundWorkerSetup()
            Initialise()
            EnableControls()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Wires both workers to their handlers; run it once only, because each AddHandler adds another
    ''' subscription and the handlers would then run twice per event.
    ''' </summary>
    Private Function BackgroundWorkerSetup()
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True

        AddHandler bw.DoWork, AddressOf bw_Work
        AddHandler bw.RunWorkerCompleted, AddressOf bw_Completed

        bwProcess.WorkerReportsProgress = True
        bwProcess.WorkerSupportsCancellation = True

        AddHandler bwProcess.DoWork, AddressOf bwProcess_Work
        AddHandler bwProcess.ProgressChanged, AddressOf bwProcess_Progress
        AddHandler bwProcess.RunWorkerCompleted, AddressOf bwProcess_Completed

    End Function

    ' Initialisation routine
    Private Function Initialise() As Boolean

        ' Declare variables
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Initialise = True

        Try

            'Forces the the form to take the correct design
            objDesign.SetFormDesign(Me)
            ' Cleared so grid events raised during the first load do not enable Accept and Reject.
            Populated = False

            DisplayFormIcon(Me)

            CallBGWorker()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Loads only when the test-mode check box reports test mode or the configuration is not in
    ''' test mode, so in test mode nothing loads until chkTestMode changes. It clears both message
    ''' lists, reports Processed rows to the portal, then either reshows _dtTempUpdate or starts the
    ''' download.
    ''' </summary>
    Private Sub CallBGWorker()
        Dim oArgument As New Object
        Try
            If NORMEVEX.Controls.clsCheckBox.IsTestModeSet(chkTestMode) Or Not BRASAVEL.clsConfiguration.IsTestModeSet Then
                LoadingPanel1.Visible = True
                lblDownloading.Visible = True

                mlsSharedMessage.Clear()
                mlsBLLMessage.Clear()

                ' A False result means the clean-up produced messages, already copied into
                ' mlsSharedMessage; no download starts then.
                If CleanUpProcessedRecords() Then

                    If _dtTempUpdate IsNot Nothing AndAlso _dtTempUpdate.Rows.Count > 0 Then
                        PopulateDGV()
                        pnlDownloading.Visible = False
                    Else
                        ' bw_Work ignores the argument; its outcome is handled in bw_Completed on
                        ' the UI thread.
                        bw.RunWorkerAsync(oArgument)
                    End If
                Else
                    'something went wrong
                    ShowErrorPanel()
                End If
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread: asks the portal for the current user's temp updates and copies
    ''' any messages into mlsSharedMessage. bw_Completed reads the rows afterwards by process state
    ''' instead of taking them from here. An exception becomes one Error message, so it is shown
    ''' rather than failing the worker.
    ''' </summary>
    Private Sub bw_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim oWorker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        Dim lsMessage As New List(Of BRASAVEL.clsBLLMessage)
        Dim objBLLMessage As New BRASAVEL.clsBLLMessage

        Try
            Dim objPortal As New CyteFen.Standard.clsTempUpdate
            objPortal.ReturnTempUpdatesFromPortal(gobjGlobalData.CurrentUser.PKUser, lsMessage)

            ' Convert Messages
            objBLLMessage.ConvertBLLMessageToSharedMessage(mlsSharedMessage, lsMessage)

        Catch ex As Exception

            ' Messages gathered before the failure are dropped so only the exception text is
            ' reported.
            lsMessage.Clear()
            lsMessage.Add(New BRASAVEL.clsBLLMessage(ex.Message, BRASAVEL.clsEnum.enmMessageType.Error))
            objBLLMessage.ConvertBLLMessageToSharedMessage(mlsSharedMessage, lsMessage)

        End Try

    End Sub

    Private Sub bw_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Dim objBLLMessage As New BRASAVEL.clsBLLMessage
        Dim objTempUpdate As New BRASAVEL.clsTempUpdate

        Try

            ' Any message, not only errors, is treated as a failed download, and lblMessage1 shows
            ' the last one. The list is emptied when each run starts.
            If mlsSharedMessage.Count > 0 Then

                LoadingPanel1.processFailed("An error has occured during the download process")
                lblMessage1.Text = mlsSharedMessage.Item(mlsSharedMessage.Count - 1).MessageDescription
                objBLLMessage.ConvertSharedMessageToBLLMessage(mlsSharedMessage, mlsBLLMessage)
                LoadingPanel1.ErrorList = mlsBLLMessage

            Else

                ' A fresh table replaces the old one, and only rows whose process state is None
                ' are loaded into it.
                _dtTempUpdate = New DORVAVO.Datasets.Standard.dstTempUpdate.tblTempUpdateDataTable()

                If objTempUpdate.GetTempUpdateRowsByenmProcessState(GalneRen.Payroll.Enums.SyncProcessState.None, _dtTempUpdate) Then
                    PopulateDGV()
                End If
                ' Hidden in both cases, so when the lookup returns False the grid is left as it
                ' was and the download panel is gone.
                pnlDownloading.Visible = False

            End If

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the bwProcess thread and picks the processing path from the selection made in
    ''' OpenSelectionForm; the Accept or Reject state was stored by RunTempUpdatesBackgroundWorker
    ''' before the worker started.
    ''' </summary>
    Private Sub bwProcess_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim oWorker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        Try
            If _lngenmSyncSelection = GalneRen.Payroll.Enums.SyncSelection.SelectedRows Then
                ProcessSelectedTempUpdates()
            ElseIf _lngenmSyncSelection = GalneRen.Payroll.Enums.SyncSelection.AllRows Then
                ProcessAllTempUpdates()
            End If

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub

    ''' <summary>
    ''' With no grid rows the no-rows panel is shown; otherwise the grid and the paging panel are
    ''' brought to the front. The loading panel is hidden either way.
    ''' </summary>
    Private Sub ShowDatagrid()
        Try
            If dgvTempUpdate.RowCount = 0 Then
                pnlNoDatagridRows.Visible = True
                pnlNoDatagridRows.BringToFront()
            Else
                dgvTempUpdate.Visible = True
                dgvTempUpdate.BringToFront()
                pnlPaging.Visible = True
                pnlPaging.BringToFront()
            End If

            LoadingPanel1.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after processing. If the run left messages, they go on the loading
    ''' panel with a status chosen by whether the worker was cancelled or raised an error, and the
    ''' grid is hidden and the buttons disabled; with no messages the grid is refreshed to the rows
    ''' still pending.
    ''' </summary>
    Private Sub bwProcess_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim objBLLMessage As New BRASAVEL.clsBLLMessage

        Try

            If mlsSharedMessage.Count > 0 Then

                objBLLMessage.ConvertSharedMessageToBLLMessage(mlsSharedMessage, mlsBLLMessage)

                If e.Cancelled Then
                    LoadingPanel1.ErrorList = mlsBLLMessage
                    LoadingPanel1.processMessages("Updates suspended")
                ElseIf Not e.Error Is Nothing Then
                    ' The error text joins the exception message with its inner exception.
                    mlsBLLMessage.Add(New BRASAVEL.clsBLLMessage(e.Error.Message.ToString & " - " & e.Error.InnerException.ToString, BRASAVEL.clsEnum.enmMessageType.Error))
                    LoadingPanel1.ErrorList = mlsBLLMessage
                    LoadingPanel1.processFailed("An error has occured during the process")
                Else
                    LoadingPanel1.ErrorList = mlsBLLMessage
                    LoadingPanel1.processMessages("Updates processed successfully")
                End If

                LoadingPanel1.Visible = True
                LoadingPanel1.BringToFront()

                dgvTempUpdate.Visible = False

                DisableControls()

            Else
                ' Rows processed above have left the None state, so only the shown rows still
                ' pending stay in the grid.
                Dim objTempUpdate As New BRASAVEL.clsTempUpdate
                Dim dtPending As New DORVAVO.Datasets.Standard.dstTempUpdate.tblTempUpdateDataTable()
                objTempUpdate.GetTempUpdateRowsByenmProcessState(GalneRen.Payroll.Enums.SyncProcessState.None, dtPending)
                ' Select() returns an array, so rows can be removed from _dtTempUpdate while
                ' looping. For example, with rows 10, 11 and 12 shown and only 11 still pending,
                ' rows 10 and 12 are removed.
                For Each drTempUpdate As DORVAVO.Datasets.Standard.dstTempUpdate.tblTempUpdateRow In _dtTempUpdate.Select()
                    If dtPending.Select("lngPKTempUpdate = " & drTempUpdate.lngPKTempUpdate).Length = 0 Then _dtTempUpdate.Rows.Remove(drTempUpdate)
                Next
                PopulateDGV()
            End If

            ' PopulateDGV shows the no-rows panel when nothing is left, so the paging panel made
            ' visible before the run is hidden again here.
            If pnlNoDatagridRows.Visible Then
                lblInfo.Text = "All Temp Updates processed."
                pnlPaging.Visible = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub ShowErrorPanel()
        Dim objBLLMessages As New BRASAVEL.clsBLLMessage
        Try

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ' Enable/Disable screen controls
    Private Sub EnableControls()
        ' Starts from everything disabled, then enables Accept and Reject as soon as one grid row
        ' has its colSelect cell ticked. That early exit also skips the test-mode block below, so
        ' the test-mode check box and loading indicators are only adjusted when no row is ticked.
        Dim oValue As Object
        Dim blnVisible As Boolean = True
        Dim intRow As Integer = 0

        Try
            ' Disable all buttons
            DisableControls()

            ' Accept/Reject buttons should only be enabled when a row is selected
            If Populated Then
                For Each oValue In mobjDataGridView.dgvControl.Rows
                    If oValue.Cells("colSelect").Value = True Then
                        btnAccept.Enabled = True
                        btnReject.Enabled = True
                        Exit Sub
                    End If
                    intRow += 1
                Next
            End If

            ' In test mode the check box is shown and the loading indicators hidden, because
            ' CallBGWorker may not have started a download.
            If BRASAVEL.clsConfiguration.IsTestModeSet Then
                chkTestMode.Visible = True
                LoadingPanel1.Visible = False
                lblDownloading.Visible = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Hides the notification and status panels and disables Accept and Reject; EnableControls
    ''' calls it first, and bwProcess_Completed calls it once messages are shown.
    ''' </summary>
    Private Sub DisableControls()
        Try

            pnlNotification.Visible = False

            btnAccept.Enabled = False
            btnReject.Enabled = False

            ' hide the status panel
            pnlStatus.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from _dtTempUpdate; it returns True in every case, because exceptions are
    ''' displayed rather than passed back.
    ''' </summary>
    Private Function PopulateDGV()

        Dim blnReturn As Boolean

        Dim objCombo As New NORMEVEX.clsComboBox
        Dim objListBox As New NORMEVEX.clsListBox
        Dim objDALFilters As New DORVAVO.clsDALFilters
        Dim objTempUpdate As New BRASAVEL.clsTempUpdate

        blnReturn = True

        Try
            ' Kept False while the page-size index is reset below, so
            ' cboPageSize_SelectedIndexChanged does not page a grid that isn't built yet.
            Populated = False

            ' set the page size to minimum
            cboPageSize.SelectedIndex = 0

            ' This helper is bound to the grid and the paging panel; PageDGV then replaces it with
            ' a new one bound only to the grid.
            mobjDataGridView = New NORMEVEX.clsDataGridView(GalneRen.PL.DataGridView.Enums.DataGridViewType.TempUpdate, dgvTempUpdate, pnlPaging, 1)

            ' With an empty table the grid is emptied, and ShowDatagrid shows the no-rows panel
            ' instead.
            If _dtTempUpdate.Rows.Count > 0 Then
                mobjDataGridView.dgvControl = dgvTempUpdate
                mobjDataGridView.PopulateTempUpdateDataGrid(mobjDataGridView, _dtTempUpdate)
                PageDGV()
                mobjDataGridView.ResizeDatagridHeight(mobjDataGridView)
            Else
                dgvTempUpdate.DataSource = Nothing
            End If

            ShowDatagrid()
            Populated = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Works out the page size and shows page _intPageNumber of _dtTempUpdate. Index 0, which
    ''' PopulateDGV selects, and an empty list both give 25 rows; any other index uses the item
    ''' text, so an item reading 50 gives 50 rows.
    ''' </summary>
    Private Sub PageDGV()

        Dim objDALFilters As New DORVAVO.clsDALFilters
        Dim intPageSize As Integer

        Try

            ' Get pagesize value
            If cboPageSize.Items.Count > 0 Then
                If cboPageSize.SelectedIndex > 0 Then
                    intPageSize = cboPageSize.Text
                Else
                    intPageSize = 25
                End If
            Else
                intPageSize = 25
            End If

            ' A new helper replaces mobjDataGridView on every page change; EnableControls reads
            ' its dgvControl, which is the same grid each time.
            mobjDataGridView = New NORMEVEX.clsDataGridView
            mobjDataGridView.dgvControl = dgvTempUpdate

            objDALFilters.intPageNumber = _intPageNumber
            objDALFilters.intRowsPerPage = intPageSize
            mobjDataGridView.PageDataGridView(mobjDataGridView, _dtTempUpdate, objDALFilters, pnlPaging)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Moves back one page by lowering _intPageNumber by one and leaves PageDGV to show that page.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        Try
            _intPageNumber -= 1
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Moves forward one page by raising _intPageNumber by one.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Try
            _intPageNumber += 1
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Jumps to the page number shown on the clicked button.
    ''' </summary>
    Private Sub btnPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPage1.Click
        Try
            _intPageNumber = GetSelectedPageNumber(sender)
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Converts the button's Text to an Integer through late binding, so a button showing 3 gives
    ''' page 3.
    ''' </summary>
    Private Function GetSelectedPageNumber(ByVal sender As Object) As Integer
        Return sender.text
    End Function

    ''' <summary>
    ''' Same as btnPage1_Click for the second button; all five page buttons go through
    ''' GetSelectedPageNumber.
    ''' </summary>
    Private Sub btnPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPage2.Click
        Try
            _intPageNumber = GetSelectedPageNumber(sender)
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPage3.Click
        Try
            _intPageNumber = GetSelectedPageNumber(sender)
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnPage4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPage4.Click
        Try
            _intPageNumber = GetSelectedPageNumber(sender)
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnPage5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPage5.Click
        Try
            _intPageNumber = GetSelectedPageNumber(sender)
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only clears the grid's selection; no panel is changed.
    ''' </summary>
    Public Sub DisplayNoDatagridRowsPanel()
        Dim blnReturn As Boolean = True

        Try
            dgvTempUpdate.ClearSelection()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' OpenSelectionForm runs first so _lngenmSyncSelection is set before the worker reads it;
    ''' Accept is then passed as the sync state.
    ''' </summary>
    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click

        Try
            OpenSelectionForm()
            RunTempUpdatesBackgroundWorker(GalneRen.Payroll.Enums.SyncState.Accept)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Counts the ticked rows and sets _lngenmSyncSelection, asking the user in a modal dialog only
    ''' when that count matches the page size.
    ''' </summary>
    Private Sub OpenSelectionForm()
        Dim objPLDataGridView As New NORMEVEX.clsDataGridView
        Dim objfrmProcessUpdatesSelection As New frmProcessUpdatesSelection
        Dim intNumberOfSelectedRows As Integer
        Dim objForm As frmProcessUpdatesSelection
        Dim intTotalNumberOfRows As Integer
        Try
            'The form is opened when the number of selected rows are the same as the page size
            'or all the number of rows are selected across all the pages
            intNumberOfSelectedRows = objPLDataGridView.GetSelectedRowCount(dgvTempUpdate)

            ' The dialog opens only when the ticked count equals the page size text. For example,
            ' with page size 25 and 25 rows ticked, the user picks between these rows and all
            ' pages. Otherwise only the ticked rows are processed.
            If intNumberOfSelectedRows = cboPageSize.Text Then
                ' The dialog receives the total and ticked row counts; ShowDialog blocks until it
                ' closes, then its SyncSelection is read and it is disposed.
                objfrmProcessUpdatesSelection = New frmProcessUpdatesSelection
                With objfrmProcessUpdatesSelection
                    .TotalNumberOfRows = _dtTempUpdate.Rows.Count
                    .SelectedRows = intNumberOfSelectedRows
                    .ShowDialog()
                    _lngenmSyncSelection = .SyncSelection()
                End With
                objfrmProcessUpdatesSelection.Dispose()
            Else
                _lngenmSyncSelection = GalneRen.Payroll.Enums.SyncSelection.SelectedRows
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub



    'Accept/Reject all the selected temp updates
    ' Wrapper method to handle different types of syncstate enum
    Private Sub btnReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReject.Click
        Try
            OpenSelectionForm()

            ' Same flow as Accept, with Reject as the sync state.
            RunTempUpdatesBackgroundWorker(GalneRen.Payroll.Enums.SyncState.Reject)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Stores the sync state for the worker, swaps the grid for the loading and status panels, and
    ''' clears both message lists so bwProcess_Completed judges only this run. RunWorkerAsync throws
    ''' if bwProcess is still busy, and the Catch displays that.
    ''' </summary>
    Private Sub RunTempUpdatesBackgroundWorker(ByVal lngenmSyncState As GalneRen.Payroll.Enums.SyncState)
        Dim oArgument As New Object

        Try
            ' set sync state to value selected
            _lngenmSyncState = lngenmSyncState
            dgvTempUpdate.Visible = False
            LoadingPanel1.Visible = True
            pnlStatus.Visible = True
            pnlPaging.Visible = True
            mlsSharedMessage.Clear()
            mlsBLLMessage.Clear()
            bwProcess.RunWorkerAsync(oArgument)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the caller's new row with the stored row whose key matches the grid row's
    ''' lngPKTempUpdate, so processing works on saved data rather than grid cells. If the lookup
    ''' returns False, the caller's empty row is left as it is.
    ''' </summary>
    Private Sub CopyDataGridValuesToTempUpdateRow(ByVal vdvgRow As Object, _
                                      ByRef vdrTempUpdate As DORVAVO.Datasets.Standard.dstTempUpdate.tblTempUpdateRow)
        Dim lngPKTempUpdate As Integer = 0
        Dim objBLLTempUpdate As New BRASAVEL.clsTempUpdate
        Dim dtTempUpdate As New DORVAVO.Datasets.Standard.dstTempUpdate.tblTempUpdateDataTable

        Try

            ' Get  from the datagridview
            lngPKTempUpdate = vdvgRow.Cells("lngPKTempUpdate").Value
            ' get from DAL

            If objBLLTempUpdate.GetTempUpdateRow(lngPKTempUpdate, dtTempUpdate) Then

                ' set the datatable row to the datatable from the dal
                vdrTempUpdate = dtTempUpdate(0)

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one to the ByRef counter, for example turning 2 into 3 and setting the text to "3
    ''' records processed.", then raises ProgressChanged; bwProcess_Progress ignores the percentage
    ''' and state and reads _strProgress.
    ''' </summary>
    Private Function SetProgressLabel(ByRef rintRowCount As Integer)

        Try
            rintRowCount += 1
            _strProgress = rintRowCount.ToString & " records processed."
            bwProcess.ReportProgress(0, True)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function


    ' Accept/Reject all the selected temp updates
    Private Function ProcessAllTempUpdates()

        Dim drTempUpdate As DORVAVO.Datasets.Standard.dstTempUpdate.tblTempUpdateRow
        Dim dtTempUpdate As New DORVAVO.Datasets.Standard.dstTempUpdate.tblTempUpdateDataTable
        Dim intRowCount As Integer = 0
        Dim lsMessage As New List(Of BRASAVEL.clsBLLMessage)
        Dim objBLLMessage As New BRASAVEL.clsBLLMessage
        Dim objPortal As New CyteFen.Standard.clsTempUpdate
        Dim lsTempUpdateProcessState As New List(Of CyteFen.Standard.clsTempUpdate.TempUpdateProcessState)


        Try

            ' Every row in _dtTempUpdate is processed, not only the page the grid shows, and each
            ' call gets the same state and message lists.
            For Each drTempUpdate In _dtTempUpdate.Rows
                objPortal.ProcessTempUpdateRow(lsTempUpdateProcessState, drTempUpdate, _lngenmSyncState, lsMessage)
                SetProgressLabel(intRowCount)
            Next

            ' The portal is flagged once for the whole batch after the loop, not per row.
            SetFlagsToUpdateInPortal(lsTempUpdateProcessState, lsMessage)

            ' Copying into mlsSharedMessage is what lets bwProcess_Completed show these messages.
            objBLLMessage.ConvertBLLMessageToSharedMessage(mlsSharedMessage, lsMessage)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function


    ' Accept/Reject all the selected temp updates
    Private Function ProcessSelectedTempUpdates()

        Dim objrwTempUpdate As Object
        Dim drTempUpdate As DORVAVO.Datasets.Standard.dstTempUpdate.tblTempUpdateRow
        Dim dtTempUpdate As New DORVAVO.Datasets.Standard.dstTempUpdate.tblTempUpdateDataTable
        Dim intRowCount As Integer = 0
        Dim lsMessage As New List(Of BRASAVEL.clsBLLMessage)
        Dim objBLLMessage As New BRASAVEL.clsBLLMessage
        Dim objPortal As New CyteFen.Standard.clsTempUpdate
        Dim lsTempUpdateProcessState As New List(Of CyteFen.Standard.clsTempUpdate.TempUpdateProcessState)

        Try

            ' Only grid rows with colSelect ticked are processed; each begins as a new row of a
            ' local table and is filled from the stored record.
            For Each objrwTempUpdate In dgvTempUpdate.Rows

                ' Read the selected records
                If objrwTempUpdate.Cells("colSelect").Value = True Then

                    drTempUpdate = dtTempUpdate.NewRow
                    CopyDataGridValuesToTempUpdateRow(objrwTempUpdate, drTempUpdate)
                    objPortal.ProcessTempUpdateRow(lsTempUpdateProcessState, drTempUpdate, _lngenmSyncState, lsMessage)
                    SetProgressLabel(intRowCount)
                End If
            Next

            SetFlagsToUpdateInPortal(lsTempUpdateProcessState, lsMessage)

            objBLLMessage.ConvertBLLMessageToSharedMessage(mlsSharedMessage, lsMessage)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ' Mark all the records with Completed state as Temp Updates  in Portal

    Private Function CleanUpProcessedRecords() As Boolean

        ' Returns True when no rows are in the Processed state or when flagging them produced no
        ' messages; otherwise the messages go to mlsSharedMessage and the result is False.
        Dim blnReturn As Boolean = True

        Dim drTempUpdate As DORVAVO.Datasets.Standard.dstTempUpdate.tblTempUpdateRow
        Dim dtTempUpdate As New DORVAVO.Datasets.Standard.dstTempUpdate.tblTempUpdateDataTable
        Dim lsMessage As New List(Of BRASAVEL.clsBLLMessage)
        Dim objBLLTempUpdate As New BRASAVEL.clsTempUpdate
        Dim objBLLMessage As New BRASAVEL.clsBLLMessage
        Dim objPortal As New CyteFen.Standard.clsTempUpdate
        Dim lsTempUpdateProcessState As New List(Of CyteFen.Standard.clsTempUpdate.TempUpdateProcessState)

        Try

            If objBLLTempUpdate.GetTempUpdateRowsByenmProcessState(GalneRen.Payroll.Enums.SyncProcessState.Processed, dtTempUpdate) Then

                For Each drTempUpdate In dtTempUpdate

                    ' Each Processed row is queued with the Accept state under its
                    ' lngWFKTempUpdate key.
                    objPortal.BuildlsTempUpdateProcessState(lsTempUpdateProcessState, GalneRen.Payroll.Enums.SyncState.Accept, drTempUpdate.lngWFKTempUpdate)

                Next

                SetFlagsToUpdateInPortal(lsTempUpdateProcessState, lsMessage)

                If lsMessage.Count > 0 Then

                    objBLLMessage.ConvertBLLMessageToSharedMessage(mlsSharedMessage, lsMessage)
                    blnReturn = False

                End If

            End If

            Return blnReturn

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Sends the batch of states to the portal for the current user and, only when that call
    ''' returns True, marks the same records UpdatedInPortal locally; otherwise local states stay as
    ''' they were. Messages from both calls go into the caller's list.
    ''' </summary>
    Private Sub SetFlagsToUpdateInPortal(ByVal lsTempUpdateProcessState As List(Of CyteFen.Standard.clsTempUpdate.TempUpdateProcessState), ByVal lsBLLMessage As List(Of BRASAVEL.clsBLLMessage))
        Dim objPortal As New CyteFen.Standard.clsTempUpdate

        Try


            If objPortal.UpdateListOfTempUpdateProcessStateInPortal(lsTempUpdateProcessState, gobjGlobalData.CurrentUser.PKUser, lsBLLMessage) Then
                objPortal.UpdateListOfTempUpdateProcessStateInLocalDB(lsTempUpdateProcessState, GalneRen.Payroll.Enums.SyncProcessState.UpdatedInPortal, lsBLLMessage)
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Ticking a check box cell ends with a mouse-up, so Accept and Reject are re-evaluated then;
    ''' the Populated check skips this while the grid is being built.
    ''' </summary>
    Private Sub dgvTempUpdate_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvTempUpdate.MouseUp

        If Populated Then
            EnableControls()
        End If

    End Sub

    ''' <summary>
    ''' Row-state changes re-evaluate Accept and Reject too; EnableControls checks Populated itself.
    ''' </summary>
    Private Sub dgvTempUpdate_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgvTempUpdate.RowStateChanged
        EnableControls()

    End Sub

    Private Sub dgvTempUpdate_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTempUpdate.SelectionChanged
        EnableControls()
    End Sub

    ''' <summary>
    ''' Repaginates with the new page size only once the grid has been populated.
    ''' </summary>
    Private Sub cboPageSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPageSize.SelectedIndexChanged
        If Populated Then
            PageDGV()
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the worker's progress text reaches the label here; Refresh
    ''' repaints the status panel at once.
    ''' </summary>
    Private Sub bwProcess_Progress(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        Try
            lblMessage1.Text = _strProgress
            pnlStatus.Refresh()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Changing the test-mode check box reruns the whole load, including the clean-up of Processed
    ''' rows.
    ''' </summary>
    Private Sub chkTestMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTestMode.CheckedChanged
        Try
            CallBGWorker()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
End Class
