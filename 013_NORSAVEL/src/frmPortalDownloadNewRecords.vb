' Lets the user review new records downloaded from the portal in a paged grid, then accept or
' reject them. On load the form wires two background workers. Unless test mode blocks it, it
' either shows the stored summary rows or starts the first worker to download records, and then
' reloads the summary into the grid. Accept and Reject pick, via a selection dialog, whether
' ticked rows or all rows are processed, then start the second worker with the chosen sync state.
' Both workers add problems to a shared message list, which their completion handlers check to
' choose between an error display and a grid refresh.
Imports NORMEVEX.Design
Imports NORMEVEX.Controls
Imports BRASAVEL

Public Class frmPortalDownloadNewRecords

#Region "Declarations"
    'Background Worker Declaration 
    Private bw As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Second worker, which runs the accept or reject processing; the first worker (bw) runs the
    ''' portal download.
    ''' </summary>
    Private bwProcess As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Shared between each worker and its completion handler: a non-empty list after a run means
    ''' the run failed. It is replaced with a new list before each processing run, but not before a
    ''' download.
    ''' </summary>
    Private mlsBLLMessage As New List(Of clsBLLMessage)
    Private mstrProgress As String = ""

    'Datatable Objects
    Private mobjDataGridView As NORMEVEX.clsDataGridView

    ''' <summary>
    ''' Chosen by Accept or Reject before the processing worker starts. Only Accept leads to the
    ''' accept call; any other value, including this initial Pending, takes the reject branch.
    ''' </summary>
    Private _lngenmSyncState As GalneRen.Payroll.Enums.SyncState = GalneRen.Payroll.Enums.SyncState.Pending

    ''' <summary>
    ''' Stays False until PopulateDGV has built mobjDataGridView, so grid and combo events do not
    ''' page or read rows before it exists.
    ''' </summary>
    Private _blnPopulated As Boolean

    ' Performance
    Private _dtTempNewRecord As DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable
    ''' <summary>
    ''' Summary rows bound to the grid. They are cleared and refilled with rows in process state
    ''' None by RefreshDataGridView, and their count decides whether a download is needed.
    ''' </summary>
    Public _dtTempNewRecordSummary As DORVAVO.Datasets.Extended.dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable

    ''' <summary>
    ''' Page index passed as is to the paging call; Previous and Next change it by one, and the page
    ''' buttons set it from their captions.
    ''' </summary>
    Private _intPageNumber As Integer = 0
    ''' <summary>
    ''' Progress text set by SetProgressLabel.
    ''' </summary>
    Private _strProgress As String
    ''' <summary>
    ''' Decides in bwProcess_Work whether only ticked rows or the whole _dtTempNewRecord table is
    ''' processed.
    ''' </summary>
    Private _lngenmSyncSelection As GalneRen.Payroll.Enums.SyncSelection
#End Region

#Region "Properties"
    Public Property SyncSelection As GalneRen.Payroll.Enums.SyncSelection
        Get
            Return _lngenmSyncSelection
        End Get
        Set(ByVal Value As GalneRen.Payroll.Enums.SyncSelection)
            _lngenmSyncSelection = Value
        End Set
    End Property

    Public Property Populated As Boolean
        Set(ByVal Value As Boolean)
            _blnPopulated = Value
        End Set
        Get
            Return _blnPopulated
        End Get
    End Property
#End Region

#Region "Form Initialisation"
    ''' <summary>
    ''' Handles the form's Load event; errors from any step are shown by the message handler instead
    ''' of stopping the load.
    ''' </summary>
    Private Sub frmPortalDownloadNewRecords_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdesign As New clsDesign
        Try
            'Design
            objdesign.SetFormDesign(Me)

            'Display Icon
            DisplayFormIcon(Me)

            'Set up background workers
            Call BackgroundWorkerSetup()

            'here carry out the initialisation
            Call Initialise()

            ' Runs after the download has been started or the grid filled, so the buttons reflect
            ' whatever is ticked at that point.
            Call EnableControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Handlers must be attached before CallBGWorker can start bw, which is why this runs before
    ''' Initialise. bwProcess is the only worker that also gets a progress handler.
    ''' </summary>
    Private Function BackgroundWorkerSetup()
        'Set up background workers for import and populating the grid.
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

    ''' <summary>
    ''' Refreshes the main form's company combo, then resets Populated and starts the download path.
    ''' It returns True even when a step fails, because errors are only displayed.
    ''' </summary>
    Private Function Initialise() As Boolean
        Dim objDesign As New clsDesign
        Initialise = True

        Try
            Call RepopulateCompanyCombo()

            'Set form design
            objDesign.SetFormDesign(Me)

            Me.Populated = False

            DisplayFormIcon(Me)

            Call CallBGWorker()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    ''' <summary>
    ''' The test is True when the test-mode box is ticked or the configuration is not in test mode.
    ''' For example, with configuration test mode on and the box unticked, nothing is loaded until
    ''' the box is ticked.
    ''' </summary>
    Private Function CallBGWorker() As Boolean

        Dim objArgs As New Object

        Try
            If clsCheckBox.IsTestModeSet(Me.chkTestMode) Or Not clsConfiguration.IsTestModeSet Then
                LoadingPanel1.Visible = True
                lblDownloading.Visible = True

                ' Stored summary rows are shown straight away; only an empty summary starts a
                ' download.
                If _dtTempNewRecordSummary.Rows.Count > 0 Then

                    PopulateDGV()

                    pnlDownloading.Visible = False
                Else
                    ' Starting bw while it is still busy raises an exception, which the catch
                    ' below displays, for instance if the test-mode box is toggled during a
                    ' download.
                    bw.RunWorkerAsync(objArgs)
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)


        End Try
    End Function

    ''' <summary>
    ''' Runs on the worker thread. It downloads only when the summary is still empty, adding any
    ''' problems to mlsBLLMessage for bw_Completed to read.
    ''' </summary>
    Private Sub bw_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim bw As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        Dim bll As New List(Of clsBLLMessage)
        Dim bllMessagePortalDownload As New clsBLLMessage


        Try
            If _dtTempNewRecordSummary.Rows.Count = 0 Then

                Dim objOverdues As New CyteFen.Complex.clsDownloadNewRecords
                objOverdues.RetrieveNewRecordsFromPortal(gobjGlobalData.CurrentUser.PKUser, mlsBLLMessage)

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the download. Any collected message turns the loading panel into a failure
    ''' display with the error list; otherwise the summary is reloaded and the grid rebuilt.
    ''' </summary>
    Private Sub bw_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim bll As New clsBLLMessage
        Try

            If mlsBLLMessage.Count > 0 Then
                LoadingPanel1.processFailed("An error has occured during the download process")
                LoadingPanel1.ErrorList = mlsBLLMessage
            Else

                Call RefreshDataGridView()

            End If
            pnlDownloading.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing first means the grid shows only the rows currently returned for process state None,
    ''' with no stale rows left from before the download or processing.
    ''' </summary>
    Private Sub RefreshDataGridView()
        Dim objBLL As New BRASAVEL.clsTempNewRecord
        ' Clear current summary entries
        Me._dtTempNewRecordSummary.Clear()

        ' Get latest stats for new worker entry
        objBLL.GetTempNewRecordSummaryRowsByEnumProcessState(GalneRen.Payroll.Enums.SyncProcessState.None, Me._dtTempNewRecordSummary)

        ' Repopulate DGV
        Call PopulateDGV()
    End Sub

    ''' <summary>
    ''' Reads the selection set by OpenSelectionForm. A selection that is neither SelectedRows nor
    ''' AllRows processes nothing, so completion simply refreshes the grid.
    ''' </summary>
    Private Sub bwProcess_Work(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim bw As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        Try

            If _lngenmSyncSelection = GalneRen.Payroll.Enums.SyncSelection.SelectedRows Then
                Call Me.ProcessSelectedTempNewRecords()
            ElseIf _lngenmSyncSelection = GalneRen.Payroll.Enums.SyncSelection.AllRows Then
                Call Me.ProcessAllTempNewRecords()

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the no-rows panel when the grid has no rows and disables the buttons; otherwise it
    ''' brings the grid and paging panel forward. The loading panel is hidden in both cases.
    ''' </summary>
    Private Sub ShowDatagrid()
        'Choose correct panel
        Try

            If dgvTempNewRecord.RowCount = 0 Then
                pnlNoDatagridRows.Visible = True
                pnlNoDatagridRows.BringToFront()
                DisableControls()

            Else
                dgvTempNewRecord.Visible = True
                dgvTempNewRecord.BringToFront()
                pnlPaging.Visible = True
                pnlPaging.BringToFront()

            End If

            LoadingPanel1.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after accept or reject processing. Messages show the error panel; otherwise the grid is
    ''' refreshed, and the main form's company combo is always refilled afterwards.
    ''' </summary>
    Private Sub bwProcess_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        'tests if an exception was generated and handles it if there is
        'go to bw_work to see where exception is created

        Try

            If mlsBLLMessage.Count > 0 Then
                ShowErrorPanel()
            Else
                RefreshDataGridView()

            End If
            RepopulateCompanyCombo()
            ' When the refresh left no rows, the no-rows panel explains what was created
            ' automatically, and paging is hidden.
            If pnlNoDatagridRows.Visible = True Then
                lblInfo.Text = "All new records have been created." & Environment.NewLine & Environment.NewLine & "All Employee HMRC Payroll IDs have been generated automatically. These should be checked and replaced with their existing HMRC Payroll IDs if known." & Environment.NewLine & Environment.NewLine & "NI Code Letters are derived when new employees have been entered through the portal; they should also be verified within the employee's record."
                pnlPaging.Visible = False
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the company combo on the main form through modMain.PopulateCompanyCombo.
    ''' </summary>
    Private Sub RepopulateCompanyCombo()
        Try

            Dim oforms As FormCollection = System.Windows.Forms.Application.OpenForms()
            Dim oMain As frmMain = DirectCast(oforms.Item("frmMain"), frmMain)


            modMain.PopulateCompanyCombo(frmMain.cboCompany)

        Catch ex As Exception
            modDeclarations.gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Shows the collected messages on the loading panel and hides the grid and buttons, so nothing
    ''' can be accepted or rejected until the grid is rebuilt.
    ''' </summary>
    Private Sub ShowErrorPanel()
        Dim objBLLMessage As New BRASAVEL.clsBLLMessage
        Try
            LoadingPanel1.Visible = True
            LoadingPanel1.ErrorList = mlsBLLMessage
            LoadingPanel1.MessagePanelVisible = True
            LoadingPanel1.processMessages("An error has occured during the process")
            dgvTempNewRecord.Visible = False
            DisableControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Buttons start disabled, and are enabled as soon as one row has colSelect ticked. Exit Sub
    ''' then skips the test-mode block, so that block only runs when no row is ticked or the grid is
    ''' not populated.
    ''' </summary>
    Private Sub EnableControls()
        Dim blnOK As Boolean = True


        'New iteration on total number of rows vs total rows selected
        Dim intRowsSelected As Integer = 0

        Dim objSelectedRow As Object
        Try

            Call DisableControls()

            If Me.Populated Then
                ' Only reached once Populated is True, because mobjDataGridView is created in
                ' PopulateDGV.
                For Each objSelectedRow In mobjDataGridView.dgvControl.Rows
                    If objSelectedRow.Cells("colSelect").Value = True Then
                        btnAccept.Enabled = True
                        btnReject.Enabled = True
                        Exit Sub
                    Else
                        intRowsSelected += 1
                    End If
                Next objSelectedRow
            End If
            ' In configuration test mode the test-mode box is shown and the loading display
            ' hidden, so the user can choose whether to start the download.
            If clsConfiguration.IsTestModeSet Then
                Me.chkTestMode.Visible = True
                LoadingPanel1.Visible = False
                lblDownloading.Visible = False

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub DisableControls()
        'Disable buttons
        'Disable tickbox
        'Disable grid
        Try

            Me.pnlNotification.Visible = False
            Me.btnAccept.Enabled = False
            Me.btnReject.Enabled = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
#End Region

#Region "Close"
    ''' <summary>
    ''' Disposes the form straight after closing it.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

#Region "DataGridView"
    ''' <summary>
    ''' Populated is cleared first because setting cboPageSize.SelectedIndex raises
    ''' SelectedIndexChanged. With Populated False that handler skips PageDGV until the wrapper
    ''' exists. Returns True; failures are only displayed.
    ''' </summary>
    Private Function PopulateDGV() As Object
        Dim blnOK As Boolean = True

        Dim objTempNewRecordBLL As BRASAVEL.clsTempNewRecord
        Dim objCombo As New NORMEVEX.clsComboBox
        Dim objListBox As New NORMEVEX.clsListBox
        Dim objFilters As New DORVAVO.clsDALFilters
        objTempNewRecordBLL = New BRASAVEL.clsTempNewRecord


        Try

            Me.Populated = False

            ' Index 0 makes PageDGV use the 25-row default for the first page.
            cboPageSize.SelectedIndex = 0

            If _dtTempNewRecordSummary.Rows.Count > 0 Then
                ' A new wrapper is built on each population, so the paging and button code always
                ' works against the current summary.
                mobjDataGridView = New NORMEVEX.clsDataGridView(GalneRen.PL.DataGridView.Enums.DataGridViewType.TempNewRecord, dgvTempNewRecord, pnlPaging, 1)

                'Assign datagridview to the clsdatagridview object.
                mobjDataGridView.dgvControl = dgvTempNewRecord

                ' Populate DGV with Summary data

                mobjDataGridView.PopulateTempNewRecordDataGrid(mobjDataGridView, _dtTempNewRecordSummary)

                PageDGV()
                mobjDataGridView.ResizeDatagridHeight(mobjDataGridView)

                Call ShowDatagrid()

            Else
                ' The empty case shows the no-rows panel directly. Populated still becomes True
                ' below, so later grid events run EnableControls normally.
                dgvTempNewRecord.Visible = False
                pnlNoDatagridRows.Visible = True
                pnlNoDatagridRows.BringToFront()
                DisableControls()
                LoadingPanel1.Visible = False
            End If

            Me.Populated = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnOK
    End Function

    ''' <summary>
    ''' Page size is 25 when the combo is empty or at index 0; any other index converts the combo
    ''' text. For example, an item "50" at index 2 gives 50 rows per page.
    ''' </summary>
    Private Sub PageDGV()
        Dim intPageSize As Integer
        Dim objFilters As New DORVAVO.clsDALFilters

        Try

            ' The following are initiliased according to where 
            ' pagination is initiated from.
            If cboPageSize.Items.Count > 0 Then
                If cboPageSize.SelectedIndex > 0 Then
                    intPageSize = CInt(cboPageSize.Text)
                Else
                    intPageSize = 25
                End If
            Else
                intPageSize = 25
            End If

            mobjDataGridView.dgvControl = dgvTempNewRecord

            ' Paging DGV
            objFilters.intPageNumber = _intPageNumber
            objFilters.intRowsPerPage = intPageSize

            Call mobjDataGridView.PageDataGridView(mobjDataGridView, _dtTempNewRecordSummary, objFilters, pnlPaging)
            ' Keeps the tick-box column first after paging.
            mobjDataGridView.dgvControl.Columns("colSelect").DisplayIndex = 0

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        Try

            ' Moves one page back from the current _intPageNumber and re-pages.
            _intPageNumber -= 1
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Try

            _intPageNumber += 1
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnPage1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPage1.Click
        Try

            _intPageNumber = GetSelectedPageNumber(sender)
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Converts the clicked button's caption to the page number, so a button captioned "3" gives 3;
    ''' a non-numeric caption raises an error that the caller displays.
    ''' </summary>
    Private Function GetSelectedPageNumber(ByVal sender As Object) As Integer
        Return sender.text
    End Function
    Private Sub btnPage2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPage2.Click
        Try

            _intPageNumber = GetSelectedPageNumber(sender)
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnPage3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPage3.Click
        Try

            _intPageNumber = GetSelectedPageNumber(sender)
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnPage4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPage4.Click
        Try

            _intPageNumber = GetSelectedPageNumber(sender)
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnPage5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPage5.Click
        Try

            _intPageNumber = GetSelectedPageNumber(sender)
            PageDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only clears the grid's row selection; no panel is changed here.
    ''' </summary>
    Public Sub DisplayNoDatagridRowsPanel()
        Dim blnOK As Boolean = True
        Try

            ' Clear all selected rows of datagrid
            Me.dgvTempNewRecord.ClearSelection()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The selection must be decided before the worker starts, because bwProcess_Work reads
    ''' _lngenmSyncSelection on the worker thread.
    ''' </summary>
    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        Try

            Call Me.OpenSelectionForm()
            Call RunTempUpdatesBackgroundWorker(GalneRen.Payroll.Enums.SyncState.Accept)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog only opens when the number of selected rows equals the page size, for example 25
    ''' of 25. Otherwise _lngenmSyncSelection is set to SelectedRows.
    ''' </summary>
    Private Sub OpenSelectionForm()
        Dim intTotalRowsSelected As Integer
        Dim objDatagridView As New NORMEVEX.clsDataGridView
        Dim objSelect As frmProcessUpdatesSelection = Nothing
        Dim intTotal As Integer

        Try


            ' Counts the grid's selected rows, which are compared below with the page size text.
            intTotalRowsSelected = objDatagridView.GetSelectedRowCount(Me.dgvTempNewRecord)

            ' The page size text is converted to a number for the comparison. Text that does not
            ' convert raises an error, which leaves _lngenmSyncSelection unchanged while the
            ' caller still starts the worker.
            If intTotalRowsSelected = Me.cboPageSize.Text Then
                objSelect = New frmProcessUpdatesSelection

                With objSelect
                    .TotalNumberOfRows = Me._dtTempNewRecordSummary.Rows.Count
                    .SelectedRows = intTotalRowsSelected
                    .ShowDialog()

                    ' Whatever the dialog reports is used as is, including when it is closed
                    ' without a choice.
                    Me._lngenmSyncSelection = .SyncSelection
                End With
            Else
                Me._lngenmSyncSelection = GalneRen.Payroll.Enums.SyncSelection.SelectedRows
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        Finally
            If objSelect IsNot Nothing Then objSelect.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as Accept but with the Reject state, which sends the rows to the rejection
    ''' call.
    ''' </summary>
    Private Sub btnReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReject.Click
        Try

            Call Me.OpenSelectionForm()
            Call RunTempUpdatesBackgroundWorker(GalneRen.Payroll.Enums.SyncState.Reject)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the sync state, hides the grid behind the loading panel and starts bwProcess with a
    ''' fresh message list, so only this run's problems are judged on completion.
    ''' </summary>
    Private Sub RunTempUpdatesBackgroundWorker(ByVal lngenmSyncState As GalneRen.Payroll.Enums.SyncState)
        Dim objArgs As New Object

        Try

            ' Set suvar to denote that this is
            ' to create a new worker
            _lngenmSyncState = lngenmSyncState

            ' load loading panel
            dgvTempNewRecord.Visible = False
            LoadingPanel1.Visible = True
            pnlPaging.Visible = True

            ' Run processing thread
            mlsBLLMessage = New List(Of clsBLLMessage)
            bwProcess.RunWorkerAsync(objArgs)


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies twelve cells by column name into a typed row, so the grid must have columns with
    ''' exactly these names. An error part way through is displayed and leaves the row partly
    ''' filled.
    ''' </summary>
    Private Sub CopyDataGridValuesToTempNewRecordRow(ByVal vdvgRow As Object, ByRef rdrTempNewRecord As DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow)
        Try

            rdrTempNewRecord.lngPKTempNewRecord = vdvgRow.Cells("lngPKTempNewRecord").Value
            rdrTempNewRecord.lngWebPrimaryKey = vdvgRow.Cells("lngWebPrimaryKey").Value
            rdrTempNewRecord.lngLocalPrimaryKey = vdvgRow.Cells("lngLocalPrimaryKey").Value 'FK Employee / employer
            rdrTempNewRecord.strEntityName = vdvgRow.Cells("strEntityName").Value ' Name of the entity record
            rdrTempNewRecord.strEntityDescription = vdvgRow.Cells("strEntityDescription").Value ' entiyind - description depending on entity
            rdrTempNewRecord.strRelatedEntityDescription = vdvgRow.Cells("strRelatedEntityDescription").Value
            rdrTempNewRecord.strXMLData = vdvgRow.Cells("strXMLData").Value ' XML of record attempted to insert
            rdrTempNewRecord.strDownloadedByUser = vdvgRow.Cells("strDownloadedByUser").Value 'string identifying user downloaded
            rdrTempNewRecord.dtmDownloaded = vdvgRow.Cells("dtmDownloaded").Value ' date of download
            rdrTempNewRecord.lngenmUpdateState = vdvgRow.Cells("lngenmUpdateState").Value
            rdrTempNewRecord.lngenmProcessState = vdvgRow.Cells("lngenmProcessState").Value
            rdrTempNewRecord.lngWPKCompany = vdvgRow.Cells("lngWPKCompany").Value

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
#End Region

#Region " Processing "
    ''' <summary>
    ''' Increments the caller's counter and reports progress with percent 0. For example, a counter
    ''' of 4 becomes 5 and the text "5 records processed.".
    ''' </summary>
    Private Function SetProgressLabel(ByRef rintRowCount As Integer)
        Try

            rintRowCount += 1

            _strProgress = rintRowCount.ToString + " records processed."

            bwProcess.ReportProgress(0, True)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    ''' <summary>
    ''' Passes the whole _dtTempNewRecord table rather than the grid's summary rows.
    ''' </summary>
    Private Function ProcessAllTempNewRecords()
        Dim intRecordCount As Integer

        Try

            ExecuteProcessingOfSelectedRecords(Me._dtTempNewRecord)


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function


    ''' <summary>
    ''' Builds a table from the ticked grid rows and processes it with the current sync state.
    ''' </summary>
    Private Function ProcessSelectedTempNewRecords()
        Dim dtTempNewRecord As New DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable
        Try

            dtTempNewRecord = Me.GetDataTableFromSelectedRows()

            ExecuteProcessingOfSelectedRecords(dtTempNewRecord)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    ''' <summary>
    ''' Adds one row for each grid row with colSelect ticked, in grid order. With no ticks the
    ''' returned table is empty, and the processing step then does nothing.
    ''' </summary>
    Private Function GetDataTableFromSelectedRows() As DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable
        Dim objRowHprSyncDatagridRow As Object
        Dim intNumberOfSelectedRows As Integer
        Dim rdrTempNewRecord As DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordRow
        Dim dtTempNewRecord As New DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable

        For Each objRowHprSyncDatagridRow In dgvTempNewRecord.Rows
            If objRowHprSyncDatagridRow.Cells("colSelect").Value = True Then
                rdrTempNewRecord = dtTempNewRecord.NewRow
                CopyDataGridValuesToTempNewRecordRow(objRowHprSyncDatagridRow, rdrTempNewRecord)
                dtTempNewRecord.Rows.Add(rdrTempNewRecord)
            End If
        Next objRowHprSyncDatagridRow
        Return dtTempNewRecord

    End Function

    ''' <summary>
    ''' An empty table calls neither branch, so no messages are added and completion just refreshes
    ''' the grid. Both branches add problems to mlsBLLMessage.
    ''' </summary>
    Private Sub ExecuteProcessingOfSelectedRecords(ByVal dtTempNewRecord As DORVAVO.Datasets.Standard.dstTempNewRecord.tblTempNewRecordDataTable)
        Dim objDownloadTempNewRecord As New CyteFen.Complex.clsDownloadNewRecords

        If dtTempNewRecord.Rows.Count > 0 Then
            If Me._lngenmSyncState = GalneRen.Payroll.Enums.SyncState.Accept Then
                objDownloadTempNewRecord.ProcessAcceptedTempNewRecord(gobjGlobalData.CurrentUser.PKUser, dtTempNewRecord, mlsBLLMessage)
            Else
                objDownloadTempNewRecord.ProcessRejectedTempNewRecords(gobjGlobalData.CurrentUser.PKUser, dtTempNewRecord, mlsBLLMessage)
            End If

        End If
    End Sub

#End Region

#Region "Grid"
    ''' <summary>
    ''' Updates the buttons after a click, once the grid is populated, so ticking a box is
    ''' reflected.
    ''' </summary>
    Private Sub dgvTempUpdate_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvTempNewRecord.MouseUp
        If Me.Populated Then
            Call EnableControls()
        End If
    End Sub

    ''' <summary>
    ''' EnableControls checks Populated itself, so these events are harmless while the grid is still
    ''' being built.
    ''' </summary>
    Private Sub dgvTempUpdate_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgvTempNewRecord.RowStateChanged
        Call EnableControls()
    End Sub

    Private Sub dgvTempUpdate_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTempNewRecord.SelectionChanged
        Call EnableControls()
    End Sub

#End Region

#Region "Combo Box"
    ''' <summary>
    ''' Ignored until Populated is True, which stops PopulateDGV's own index reset from paging
    ''' before the wrapper exists.
    ''' </summary>
    Private Sub cboPageSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPageSize.SelectedIndexChanged
        If Me.Populated Then
            PageDGV()
        End If
    End Sub
#End Region

#Region "progress display"
    ''' <summary>
    ''' Handles progress reports from bwProcess; the handler body performs no display update.
    ''' </summary>
    Private Sub bwProcess_Progress(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        Try

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub


#End Region


    ''' <summary>
    ''' Re-runs the load decision. Ticking the box in configuration test mode lets the stored rows
    ''' be shown or a download be started.
    ''' </summary>
    Private Sub chkTestMode_CheckedChanged_1(sender As System.Object, e As System.EventArgs) Handles chkTestMode.CheckedChanged

        Try

            Call CallBGWorker()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

End Class
