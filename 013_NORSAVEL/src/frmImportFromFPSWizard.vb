' A wizard form that imports FPS XML files. The user picks one or more files, which are listed in
' a grid, then starts the import, which runs on a background worker so the form stays responsive.
' For each grid row, the worker calls clsExport.ImportFPSByTaxYear and collects the results in the
' shared mlsMessage list. The progress handler and the completion handler read that list on the
' form's thread, and the completion handler chooses a failure, warning or success screen.
' pnlStep1's visibility records which stage the wizard is in, so the same action button first
' starts the conversion and later runs DataConversionCompanyImport.
Imports System.ComponentModel
Imports GalneRen.Generic
Imports DORVAVO

Public Class frmImportFromFPSWizard

#Region "WizardSetup"

    ''' <summary>
    ''' Resets the dialog before each showing so that no earlier file name is prefilled; Multiselect
    ''' lets PopulateDGV receive several files at once.
    ''' </summary>
    Public Sub InitializeOpenFileDialog()

        Try

            Me.OpenFileDialog1.Filter = "XML Files (*.xml)|*.xml"
            Me.OpenFileDialog1.FileName = ""
            Me.OpenFileDialog1.FilterIndex = 0
            Me.OpenFileDialog1.Multiselect = True
            OpenFileDialog1.DefaultExt = "xml"
            Me.OpenFileDialog1.Title = "Select the FPS file(s) that you wish to import"

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region "Form Load Event"

    Private Sub frmImportFromFPSWizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign

        Try

            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            ' The worker's handlers are attached here, at load, so that they exist before
            ' btnAction can call RunWorkerAsync.
            BackgroundWorkerSetup()
            Initialise()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region "Setup Background Worker"

    ''' <summary>
    ''' A single worker is reused for the form's lifetime; a BackgroundWorker throws if
    ''' RunWorkerAsync is called while it is already busy.
    ''' </summary>
    Private bw As New BackgroundWorker

    ''' <summary>
    ''' Sets up the background worker
    ''' </summary>
    Private Function BackgroundWorkerSetup()
        ' Set up your background worker here.
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True
        ' DoWork runs on a pool thread, while ProgressChanged and RunWorkerCompleted are raised
        ' back on the UI thread that started the worker.
        AddHandler bw.DoWork, AddressOf bw_Work
        AddHandler bw.ProgressChanged, AddressOf bw_Progress
        AddHandler bw.RunWorkerCompleted, AddressOf bw_Completed
        Return True
    End Function

#End Region

#Region "Initialise"

    ''' <summary>
    ''' Initialises the form
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function Initialise() As Boolean
        ' Always returns True; any exception is shown through gobjMessage instead of being
        ' returned.
        Dim blnReturn As Boolean = True
        Dim objDesign As New NORMEVEX.Design.clsDesign

        Try

            objDesign.SetFormDesign(Me)
            dgvFileList.ScrollBars = System.Windows.Forms.ScrollBars.Both
            dgvFileList.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvFileList.MultiSelect = True
            DisplayFormIcon(Me)
            EnablePanels()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try
        Return blnReturn
    End Function

#End Region

#Region "Panels"

    ''' <summary>
    ''' Switches between the placeholder panel and the grid according to the row count. Only the
    ''' empty case also shows step 1 and hides the loading panel; with rows present, the step panels
    ''' are left as they are.
    ''' </summary>
    Private Function EnablePanels() As Boolean
        Dim blnReturn As Boolean = True

        Try
            If dgvFileList.Rows.Count = 0 Then
                pnlNoDatagridRows.BringToFront()
                pnlNoDatagridRows.Visible = True
                dgvFileList.Visible = False
                LoadingPanelImport.Visible = False
                pnlStep1.Visible = True
            Else
                dgvFileList.Visible = True
                pnlNoDatagridRows.Visible = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

#End Region

#Region "Button click Events"

    ''' <summary>
    ''' This is a two-stage button keyed on pnlStep1. While step 1 is visible, the click starts the
    ''' worker, switches to step 2 and returns. Once step 1 is hidden, any later click runs
    ''' DataConversionCompanyImport.
    ''' </summary>
    Private Sub btnAction_Click(sender As System.Object, e As System.EventArgs) Handles btnAction.Click

        Dim strWorkingDayInMonth As New Object
        Try
            If pnlStep1.Visible = True Then
                pnlNoDatagridRows.Visible = False
                LoadingPanelImport.Visible = True
                ' Lets the loading panel paint before the worker begins.
                Application.DoEvents()

                bw.RunWorkerAsync(strWorkingDayInMonth)

                pnlStep1.Visible = False
                pnlStep2.Visible = True
                btnAction.Text = "Import"
                ' Kept disabled while the worker runs; bw_Completed enables it again in every
                ' branch.
                btnAction.Enabled = False
                Exit Sub
            End If

            DataConversionCompanyImport()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Hands the grid and the dialog's selected files to clsDataGridView to fill the grid. bw_Work
    ''' later reads each row's first cell and Tag, so the rows built here feed the import. Returns
    ''' True boxed as Object.
    ''' </summary>
    Private Function PopulateDGV() As Object
        Dim blnReturn As Boolean = True
        Dim objView As New NORMEVEX.clsDataGridView
        Dim objDALFilter As New clsDALFilters

        Try
            Me.dgvFileList.Visible = True
            objView.dgvControl = dgvFileList
            objView.PopulateImportFromFPSDataGrid(objView, OpenFileDialog1)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    Private Sub btnSelectLocation_Click_1(sender As System.Object, e As System.EventArgs) Handles btnSelectLocation.Click
        Try
            dgvFileList.ClearSelection()
            Me.InitializeOpenFileDialog()
            Dim DialogResult As DialogResult
            DialogResult = Me.OpenFileDialog1.ShowDialog()

            ' Cancelling leaves the grid, buttons and panels unchanged.
            If DialogResult = Windows.Forms.DialogResult.OK Then
                PopulateDGV()
                EnableButtons()
                EnablePanels()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnRemoveItems_Click(sender As System.Object, e As System.EventArgs) Handles btnRemoveItems.Click
        RemoveItems()
    End Sub

    ''' <summary>
    ''' Removes every row whose colSelect cell is True. The loop runs from the last index down, so
    ''' RemoveAt never shifts a row that is still to be checked. For example, with rows 0 to 3 and
    ''' rows 1 and 2 ticked, index 2 is removed first, then index 1, and rows 0 and 3 remain.
    ''' </summary>
    Private Function RemoveItems()
        Dim blnReturn As Boolean = True
        Dim intRow As Integer = 0

        Try

            ' An empty grid gives -1, so the loop body never runs.
            intRow = Me.dgvFileList.Rows.Count - 1
            While intRow >= 0
                If dgvFileList.Rows(intRow).Cells("colSelect").Value = True Then
                    dgvFileList.Rows.RemoveAt(intRow)
                End If
                intRow = intRow - 1
            End While
            dgvFileList.ClearSelection()


            ' Removing the last row disables the action button and brings the placeholder panel
            ' back.
            Me.EnableButtons()
            Me.EnablePanels()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

    ''' <summary>
    ''' Remove and Action are enabled only while the grid has rows; Remove is made visible only in
    ''' the non-empty case.
    ''' </summary>
    Private Function EnableButtons() As Object

        Dim blnReturn As Boolean = True

        Try

            If dgvFileList.Rows.Count = 0 Then
                btnRemoveItems.Enabled = False
                btnAction.Enabled = False
            Else
                btnRemoveItems.Enabled = True
                btnRemoveItems.Visible = True
                btnAction.Enabled = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

#End Region

#Region "Data Conversion"

#Region "Background Worker DoWork"

    ''' <summary>
    ''' Filled by ImportFPSByTaxYear on the worker thread and read by bw_Progress, bw_Completed and
    ''' the two message checks.
    ''' </summary>
    Private mlsMessage As New List(Of GalneRen.Generic.clsMessage)

    ''' <summary>
    ''' Written by the worker before each ReportProgress call so that bw_Progress can show which
    ''' file is in progress.
    ''' </summary>
    Private mstrCurrentProcess As String = ""

    ''' <summary>
    '''    DoWork Event - Uses a background worker to import fps via multithreading (prevents UI lock).
    ''' </summary>
    Private Sub bw_Work(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

        Dim objBW As BackgroundWorker = DirectCast(sender, BackgroundWorker)
        Dim objExport As New BRASAVEL.clsExport
        Try

            ' Rows are imported one after another. Because the Catch lies outside the loop, an
            ' exception in one row skips all the rows after it.
            For Each row As DataGridViewRow In dgvFileList.Rows
                mstrCurrentProcess = "Importing " & row.Cells(0).Value
                ' The percentage is not used; the call only triggers bw_Progress to show
                ' mstrCurrentProcess.
                bw.ReportProgress(0)

                ' The checkbox value chosen here decides which company-name explanation
                ' bw_Completed shows on success.
                objExport.ImportFPSByTaxYear(row.Tag, chkCompanyFileName.Checked, mlsMessage)

            Next

        Catch ex As Exception
            ' Exceptions are caught here, so the worker ends normally. The exception is passed in
            ' the result so that bw_Completed reports the import as failed.
            gobjMessage.DisplayExceptionError(ex)
            e.Result = ex
        End Try

    End Sub

    ''' <summary>
    '''   Progress Change - Updates the form with loading panel messages and errors.
    ''' </summary>
    Private Sub bw_Progress(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        Try
            ' Only the most recent message is shown, and only if one exists.
            LoadingPanelImport.Message1 = mstrCurrentProcess

            If mlsMessage.Count > 0 Then
                LoadingPanelImport.Message2 = mlsMessage(mlsMessage.Count - 1).MessageDescription
            End If
            LoadingPanelImport.Refresh()
            LoadingPanelImport.refreshControls()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region "Background Worker Completed"

    ''' <summary>
    ''' Errors take priority over warnings. A message list holding one warning and one error, or any
    ''' exception passed back in e.Result, leads to the failure branch. A list with warnings but no
    ''' errors leads to the warning branch. Anything else shows the success status panel.
    ''' </summary>
    Private Sub bw_Completed(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim objMessage As New BRASAVEL.clsBLLMessage
        Dim llsMessage As New List(Of BRASAVEL.clsBLLMessage)

        Try

            If CriticalErrorInlsMessage() OrElse e.Result IsNot Nothing Then
                ' Copies the shared messages into the BLL message list that the loading panel's
                ' error view takes.
                objMessage.ConvertSharedMessageToBLLMessage(mlsMessage, llsMessage)
                ' The exception is listed too, so the error panel shows it rather than a success tick.
                If e.Result IsNot Nothing Then llsMessage.Add(New BRASAVEL.clsBLLMessage(DirectCast(e.Result, Exception).Message, BRASAVEL.clsEnum.enmMessageType.Error))

                LoadingPanelImport.processFailed("Import Failed")
                LoadingPanelImport.ErrorFormTitle = "Import Failed"
                LoadingPanelImport.ErrorList = llsMessage
                LoadingPanelImport.processMessages("Import Errors")

            ElseIf WarningErrorInlsMessage() Then
                objMessage.ConvertSharedMessageToBLLMessage(mlsMessage, llsMessage)
                LoadingPanelImport.processFailed("Import Succeeded with Warnings")
                LoadingPanelImport.ErrorFormTitle = "Import Succeeded with Warnings"
                LoadingPanelImport.ErrorList = llsMessage
                LoadingPanelImport.processMessages("Import Warnings")
            Else
                ' On success nothing has been converted, so the error list is set to an empty
                ' list.
                LoadingPanelImport.ErrorList = llsMessage
                LoadingPanelImport.processMessages("Import Processed")
                LoadingPanelImport.MessagePanelVisible = True
                LoadingPanelImport.Refresh()
                LoadingPanelImport.refreshControls()
                pnlStatus.BringToFront()
                pnlStatus.Visible = True
                lblMessage1.Text = "Click the view files button to open a folder displaying created files and ensure data is in the correct format."

                If chkCompanyFileName.Checked Then
                    lblMessage2.Text = "- Company Name has been generated using the name of the FPS XML file used in the process."
                Else
                    lblMessage2.Text = "- Company Name has been generated using the Tax District and Tax Reference from the FPS XML file."
                End If

                lblMessage3.Text = "- Staff Number has been set to the employee’s unique HMRC Payroll ID, this can be amended in the payroll software."
                lblMessage4.Text = "- Salary has been derived from the employee’s payment in the period. Gross Pay YTD and Tax Grs YTD are not populated."
                lblMessage5.Text = "Once the files are complete, click the Import button to finalise the process."
                lblMoreInfo.Visible = True
                lnkArticle.Visible = True

                ' Even on success, the last collected message is shown as extra information.
                If mlsMessage.Count() > 0 Then
                    lblMoreInfo2.Visible = True
                    lblMoreInfo2.Text = mlsMessage(mlsMessage.Count - 1).MessageDescription
                    lblMoreInfo2.BringToFront()
                End If

            End If

            ' These steps run after every branch, so with step 1 already hidden, the next click on
            ' btnAction runs DataConversionCompanyImport.
            btnViewFiles.Visible = True

            btnAction.Visible = True
            btnAction.Enabled = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try


    End Sub

    Private Sub btnViewFiles_Click(sender As Object, e As EventArgs)

        Dim strPath As String
        Try

            strPath = Environment.CurrentDirectory & "\Company Import"
            Process.Start("explorer.exe", strPath)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Check CriticalErrorInlsMessage
    ''' </summary>
    Private Function CriticalErrorInlsMessage() As Boolean
        ' Stops at the first Error-type message; an empty list returns False, the Boolean default.
        Dim blnReturn As Boolean
        Try
            For Each objMessage In mlsMessage
                If objMessage.MessageType = Enums.MessageType.Error Then
                    blnReturn = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

    ''' <summary>
    ''' Check WarningErrorInlsMessage
    ''' </summary>
    Private Function WarningErrorInlsMessage() As Boolean
        ' Same scan as CriticalErrorInlsMessage, but looks for Warning-type messages.
        Dim blnReturn As Boolean
        Try
            For Each objMessage In mlsMessage
                If objMessage.MessageType = Enums.MessageType.Warning Then
                    blnReturn = True
                    Exit For
                End If
            Next

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

#End Region

#End Region

#Region "Complete Screen Events"

    ''' <summary>
    ''' Opens Explorer on the "Company Import" folder under the process's current directory, which
    ''' is where the created files are looked for.
    ''' </summary>
    Private Sub btnViewFiles_Click_1(sender As Object, e As EventArgs) Handles btnViewFiles.Click

        Dim strPath As String
        Try

            strPath = Environment.CurrentDirectory & "\Company Import"
            Process.Start("explorer.exe", strPath)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub lnkArticle_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkArticle.LinkClicked
        ' Marks the link as visited, then opens the guide page in the default browser.
        Me.lnkArticle.LinkVisited = True
        Process.Start("http://www.payroll-vendor.example/knowledgebase/migration-tool-guides/")
    End Sub

#End Region

End Class
