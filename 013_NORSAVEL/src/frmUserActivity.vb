' Windows form that lists the current user's work activities in a paged grid with KPI counts, and
' lets the user mark an activity In Progress or Complete, view its detail, or run the payroll
' action it is linked to. Load builds a paging filter and an activity filter and hands them to the
' grid helper. Every refresh recounts the KPIs (which also sets the page total and job count),
' loads a page, then rewrites the title. Status changes fetch the activity by key, save it through
' the business layer, write an activity detail record and then patch the grid's Progress cell in
' place instead of reloading. Running an activity first sets it In Progress, then either opens the
' detail form or switches the global current company and dispatches on the action value to forms
' on the MDI parent.
Option Explicit On

Public Class frmUserActivity

    ''' <summary>
    ''' Count of all activities returned by the last KPI query; the title shows it whenever more
    ''' than one row is displayed.
    ''' </summary>
    Private intTotalJobs As Integer = 0
    ''' <summary>
    ''' Index of the grid row treated as selected; every Get...FromSelectedRow reader and the status
    ''' updates use it, so it must stay in step with the grid's actual selection.
    ''' </summary>
    Private intSelectedRowIndex As Integer = 0
    ''' <summary>
    ''' Stays True until OnShown, so the page-size change made during Load does not trigger a second
    ''' reload and cell clicks during load do not redraw the action buttons.
    ''' </summary>
    Private blnLoading As Boolean = True
    ''' <summary>
    ''' Recreated in each Catch block just before the exception is shown to the user.
    ''' </summary>
    Private objMessage As NORMEVEX.Message.clsMessage
    ''' <summary>
    ''' Helper bound to dgvActivity and pnlPaging; it holds the paging and activity filters and the
    ''' total page count, and DisplayNewPage loads the grid from them.
    ''' </summary>
    Private objDataGridView As NORMEVEX.clsDataGridView
    ''' <summary>
    ''' Backing field for objDALPagingFilters; the object is given to objDataGridView in
    ''' initialiseProperties.
    ''' </summary>
    Private m_objDALPagingFilters As DORVAVO.clsDALFilters
    ''' <summary>
    ''' Backing field for objDALActivityFilters; KPI buttons change its state value and populateKPIs
    ''' sets its user key before each refresh.
    ''' </summary>
    Private m_objDALActivityFilters As DORVAVO.clsDALActivityFilters

#Region "General Form Events and Methods"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Property objDALPagingFilters() As DORVAVO.clsDALFilters
        Get
            Return m_objDALPagingFilters
        End Get
        Set(ByVal value As DORVAVO.clsDALFilters)
            m_objDALPagingFilters = value
        End Set
    End Property

    Private Property objDALActivityFilters() As DORVAVO.clsDALActivityFilters
        Get
            Return m_objDALActivityFilters
        End Get
        Set(ByVal value As DORVAVO.clsDALActivityFilters)
            m_objDALActivityFilters = value
        End Set
    End Property

    ''' <summary>
    ''' blnLoading is cleared only after the first display, which is after Load has set cboPageSize,
    ''' so that change never reaches the reload in the page-size handler.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        blnLoading = False
        lblFirstElement.Select()
    End Sub

    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Order matters: initialiseProperties must create the grid helper and filters before
    ''' populateFormControls calls RefreshDataGrid, which reads both.
    ''' </summary>
    Private Sub frmUserActivity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        initialiseProperties()
        SetUserDetails()
        setFormStyle()
        populateFormControls()

    End Sub

    Private Sub initialiseProperties()

        lblFirstElement.Select()

        ' The final argument 1 is passed through to the helper unchanged.
        objDataGridView = New NORMEVEX.clsDataGridView(GalneRen.PL.DataGridView.Enums.DataGridViewType.UserWorkScheduleSummary, dgvActivity, pnlPaging, 1)

        objDALPagingFilters = New DORVAVO.clsDALFilters
        objDALPagingFilters.intPageNumber = 1 ' 1 is the first page
        ' Starting page size; it changes only when the user picks a size in cboPageSize after the
        ' form has been shown.
        objDALPagingFilters.intRowsPerPage = 250
        objDataGridView.objDALPagingFilters = objDALPagingFilters
        objDALActivityFilters = New DORVAVO.clsDALActivityFilters
        ' Starting value only: populateKPIs replaces it with the logged-in user's key at the start
        ' of every RefreshDataGrid, before the grid is loaded.
        objDALActivityFilters.intPKUser = 2
        objDataGridView.objDALActivityFilters = objDALActivityFilters

    End Sub

    Private Sub setFormStyle()

        Dim objDesign As New NORMEVEX.Design.clsDesign
        objDesign.SetFormDesign(Me)

    End Sub

    Private Sub populateFormControls()

        RefreshDataGrid()
        ' Set while blnLoading is still True, so the change handler skips its reload and the
        ' rows-per-page value set in initialiseProperties stays in force.
        cboPageSize.SelectedIndex = 4

    End Sub


    ''' <summary>
    ''' Uses the display name when it has any non-blank character, otherwise the login name; a
    ''' display name of "  " trims to length 0 and falls back to UserName.
    ''' </summary>
    Public Sub SetUserDetails()

        If gobjGlobalData.CurrentUser.DisplayName.Trim.Length > 0 Then
            lblUsersName.Text = gobjGlobalData.CurrentUser.DisplayName
        Else
            lblUsersName.Text = gobjGlobalData.CurrentUser.UserName
        End If

    End Sub

#End Region

#Region "DataGridView"

    ''' <summary>
    ''' populateKPIs runs first because it sets the filter's user key, the total page count and
    ''' intTotalJobs, which the next two steps rely on.
    ''' </summary>
    Public Sub RefreshDataGrid()

        populateKPIs()
        SetFiltersAndDisplayNewPage()
        displayNoDatagridRowsPanel()

        ' SetFiltersAndDisplayNewPage has just selected row 0 on a non-empty page, so this resets
        ' intSelectedRowIndex to that row and the row readers follow the visible selection.
        If dgvActivity.Rows.Count > 0 Then
            intSelectedRowIndex = dgvActivity.SelectedRows(0).Index
            dgvActivity.Rows(intSelectedRowIndex).Selected = True
        End If

        lblFirstElement.Select()

    End Sub

    ''' <summary>
    ''' Remembers the selected row's index before reloading, then writes strProgress into that row's
    ''' Progress cell and reselects it; it assumes the same index still holds the same activity
    ''' after the reload, and a row must be selected on entry because SelectedRows(0) is read first.
    ''' </summary>
    Public Sub RefreshDataGrid(ByVal strProgress As String)

        Dim intActivityIndex As Integer
        Dim dtActivity As New DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable()

        intActivityIndex = dgvActivity.SelectedRows(0).Index

        populateKPIs()
        SetFiltersAndDisplayNewPage()
        displayNoDatagridRowsPanel()

        dgvActivity.Rows(intActivityIndex).Cells("Progress").Value = strProgress

        dgvActivity.Rows(intActivityIndex).Selected = True

    End Sub

    ''' <summary>
    ''' The activity filter is reassigned before every DisplayNewPage so a state change made by the
    ''' KPI buttons is used; afterwards the first row is selected and the action buttons are shown
    ''' or hidden depending on whether the page has rows.
    ''' </summary>
    Private Sub SetFiltersAndDisplayNewPage()

        Dim blnResult As Boolean = True

        Try
            objDataGridView.objDALActivityFilters = objDALActivityFilters
            blnResult = objDataGridView.DisplayNewPage()

            If dgvActivity.Rows.Count > 0 Then
                dgvActivity.Rows(0).Selected = True
                DisplayActionButtons()
            Else
                HideActionButtons()
            End If


        Catch sqlEx As SqlClient.SqlException
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(sqlEx)
        Catch ex As Exception
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The branch is chosen by the rows on the displayed page, but the number shown comes from
    ''' intTotalJobs; for example 250 rows shown out of 600 activities gives "600 JOBS TODAY", and a
    ''' page with exactly one row always shows "1 JOB TODAY".
    ''' </summary>
    Private Sub displayNoDatagridRowsPanel()

        If objDataGridView.dgvControl.Rows.Count = 1 Then
            lblTitle.Text = "1 JOB TODAY"
        ElseIf objDataGridView.dgvControl.Rows.Count > 1 Then
            lblTitle.Text = intTotalJobs.ToString & " JOBS TODAY"
        Else
            lblTitle.Text = "0 JOBS TODAY"
        End If

    End Sub

    ''' <summary>
    ''' Converts the chosen item to rows per page and reloads, but only once the form has been
    ''' shown.
    ''' </summary>
    Private Sub cboPageSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If blnLoading = False Then
            objDataGridView.objDALPagingFilters.intRowsPerPage = Convert.ToInt32(cboPageSize.SelectedItem)
            RefreshDataGrid()
        End If

    End Sub

    ''' <summary>
    ''' Moves one page back, then reloads, which also recomputes the KPIs and the total page count.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        objDataGridView.objDALPagingFilters.intPageNumber -= 1
        RefreshDataGrid()

    End Sub

    ''' <summary>
    ''' Moves one page forward, then reloads.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        objDataGridView.objDALPagingFilters.intPageNumber += 1
        RefreshDataGrid()

    End Sub

    ''' <summary>
    ''' The page buttons carry their page number as caption text; a button captioned "3" gives 3.
    ''' DirectCast throws if the sender is not a Button, and Convert throws if the caption is not
    ''' numeric.
    ''' </summary>
    Private Function GetSelectedPageNumber(ByVal sender As Object) As Integer

        Dim btnCurrent As Button
        btnCurrent = DirectCast(sender, Button)
        Return Convert.ToInt32(btnCurrent.Text)

    End Function

    ''' <summary>
    ''' Jumps to the page shown on the clicked button and reloads; the four handlers that follow do
    ''' the same for their own buttons.
    ''' </summary>
    Private Sub btnPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        objDataGridView.objDALPagingFilters.intPageNumber = GetSelectedPageNumber(sender)
        RefreshDataGrid()

    End Sub

    Private Sub btnPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        objDataGridView.objDALPagingFilters.intPageNumber = GetSelectedPageNumber(sender)
        RefreshDataGrid()

    End Sub

    Private Sub btnPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        objDataGridView.objDALPagingFilters.intPageNumber = GetSelectedPageNumber(sender)
        RefreshDataGrid()

    End Sub

    Private Sub btnPage4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        objDataGridView.objDALPagingFilters.intPageNumber = GetSelectedPageNumber(sender)
        RefreshDataGrid()

    End Sub

    Private Sub btnPage5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        objDataGridView.objDALPagingFilters.intPageNumber = GetSelectedPageNumber(sender)
        RefreshDataGrid()

    End Sub

#End Region

#Region "KPIs"

    ''' <summary>
    ''' Counts activities for the KPI labels through a separate copy of the filter, so the counts
    ''' can override the state without touching the filter the grid uses.
    ''' </summary>
    Private Sub populateKPIs()

        Dim blnResult As Boolean = True
        Dim objKPI As New NORMEVEX.clsKPI
        Dim intAllActivitiesCount As Integer = 0
        Dim intActive As Integer = 0
        Dim intComplete As Integer = 0
        Dim objTmpDALActivityFilters As New DORVAVO.clsDALActivityFilters

        Try

            ' The shared filter takes the logged-in user's key here, so both the KPI counts and
            ' the grid query that follows are for that user.
            objDALActivityFilters.intPKUser = CInt(gobjGlobalData.CurrentUser.PKUser)

            objTmpDALActivityFilters.drCompany = objDALActivityFilters.drCompany
            objTmpDALActivityFilters.enmActivityProgress = objDALActivityFilters.enmActivityProgress
            objTmpDALActivityFilters.enmActivityState = objDALActivityFilters.enmActivityState
            objTmpDALActivityFilters.intPageNumber = objDALActivityFilters.intPageNumber
            objTmpDALActivityFilters.intPKLUActivityType = objDALActivityFilters.intPKLUActivityType
            objTmpDALActivityFilters.intPKUser = objDALActivityFilters.intPKUser
            objTmpDALActivityFilters.intRowsPerPage = objDALActivityFilters.intRowsPerPage
            ' Overrides the state copied two lines above, so the first count covers every state
            ' whichever KPI button is selected.
            objTmpDALActivityFilters.enmActivityState = GalneRen.WorkManagement.Enums.ActivityState.All

            blnResult = objKPI.GetUserActivitiesCountForKPIs(intAllActivitiesCount, CInt(gobjGlobalData.CurrentUser.PKUser), objTmpDALActivityFilters)

            lblAllActivities.Text = intAllActivitiesCount.ToString

            ' The page total is always based on the all-states count, even when the grid is
            ' filtered to Active activities.
            objDataGridView.intTotalNumberOfPages = GetTotalNumberOfPages(intAllActivitiesCount, objDataGridView.objDALPagingFilters.intRowsPerPage)
            intTotalJobs = intAllActivitiesCount

            ' The same temporary filter is reused for the second count with only its state
            ' changed.
            objTmpDALActivityFilters.enmActivityState = GalneRen.WorkManagement.Enums.ActivityState.Active
            blnResult = objKPI.GetUserActivitiesCountForKPIs(intActive, CInt(gobjGlobalData.CurrentUser.PKUser), objTmpDALActivityFilters)
            lblActive.Text = intActive.ToString

        Catch sqlEx As SqlClient.SqlException
            blnResult = False
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(sqlEx)
        Catch ex As Exception
            blnResult = False
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Ceiling division of the activity count passed in by rows per page: 600 with 250 per page
    ''' gives 600 \ 250 = 2 with remainder 100, so 3 pages; 500 gives exactly 2 and 0 gives 0. A
    ''' rows-per-page of 0 raises a DivideByZeroException.
    ''' </summary>
    Private Function GetTotalNumberOfPages(ByVal intTotalNumberOfPages As Integer, ByVal intRowsPerPage As Integer) As Integer

        Dim intPages As Integer = intTotalNumberOfPages \ intRowsPerPage

        If intTotalNumberOfPages Mod intRowsPerPage > 0 Then
            intPages = intPages + 1
        End If

        Return intPages

    End Function

    ''' <summary>
    ''' Highlights the All KPI, switches the grid filter to every state and reloads.
    ''' </summary>
    Private Sub btnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAll.Click

        setAllKPIControlsClear(btnAll, lblAllActivities)

        objDALActivityFilters.enmActivityState = GalneRen.WorkManagement.Enums.ActivityState.All

        objDataGridView.objDALActivityFilters = objDALActivityFilters
        RefreshDataGrid()

    End Sub

    ''' <summary>
    ''' Highlights the Active KPI, switches the grid filter to active activities and reloads.
    ''' </summary>
    Private Sub btnActive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActive.Click

        setAllKPIControlsClear(btnActive, lblActive)

        objDALActivityFilters.enmActivityState = GalneRen.WorkManagement.Enums.ActivityState.Active

        objDataGridView.objDALActivityFilters = objDALActivityFilters
        RefreshDataGrid()

    End Sub

#End Region

#Region "Select Row"

    ''' <summary>
    ''' Records the newly selected row; if the click left nothing selected, the previously stored
    ''' row is selected again so the Is... checks always find a selected row.
    ''' </summary>
    Private Sub dgvActivity_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvActivity.CellClick

        If dgvActivity.SelectedRows.Count > 0 Then
            intSelectedRowIndex = dgvActivity.SelectedRows(0).Index
        Else
            dgvActivity.Rows(intSelectedRowIndex).Selected = True
        End If

        If blnLoading = False Then DisplayActionButtons()

    End Sub

    ''' <summary>
    ''' Reads the activity key from the row at intSelectedRowIndex, taking the column name from a
    ''' new typed view table so it matches the dataset schema; returns 0 when the grid is empty.
    ''' </summary>
    Private Function GetActivityPKFromSelectedRow() As Integer

        Dim intPKActivity As Integer = 0
        Dim tblActivity As New DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable()

        If dgvActivity.Rows.Count > 0 Then
            intPKActivity = Convert.ToInt32(dgvActivity.Rows(intSelectedRowIndex).Cells(tblActivity.lngPKActivityColumn.ColumnName).Value)
        End If

        Return intPKActivity

    End Function

    ''' <summary>
    ''' Same pattern as GetActivityPKFromSelectedRow, for the assigned-to key passed with each
    ''' activity detail record.
    ''' </summary>
    Private Function GetAssignedToPKFromSelectedRow() As Integer

        Dim intFKAssignedTo As Integer = 0
        Dim tblActivity As New DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable()

        If dgvActivity.Rows.Count > 0 Then
            intFKAssignedTo = Convert.ToInt32(dgvActivity.Rows(intSelectedRowIndex).Cells(tblActivity.lngFKAssignedToColumn.ColumnName).Value)
        End If

        Return intFKAssignedTo

    End Function

    ''' <summary>
    ''' Same pattern, for the row's company key; the company switch and the detail forms use it.
    ''' </summary>
    Private Function GetCompanyPKFromSelectedRow() As Integer

        Dim intPKCompany As Integer = 0
        Dim tblActivity As New DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable()

        If dgvActivity.Rows.Count > 0 Then
            intPKCompany = Convert.ToInt32(dgvActivity.Rows(intSelectedRowIndex).Cells(tblActivity.lngPKCompanyColumn.ColumnName).Value)
        End If

        Return intPKCompany

    End Function

    ''' <summary>
    ''' CStr(0) gives "0", so an empty grid returns "0" rather than a company name.
    ''' </summary>
    Private Function GetCompanyNameFromSelectedRow() As String

        Dim strCompanyName As String = CStr(0)
        Dim tblActivity As New DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable()

        If dgvActivity.Rows.Count > 0 Then
            strCompanyName = dgvActivity.Rows(intSelectedRowIndex).Cells(tblActivity.strCompanyNameColumn.ColumnName).Value.ToString()
        End If

        Return strCompanyName

    End Function

    ''' <summary>
    ''' Same pattern, for the action value; 0 means the activity has no linked action.
    ''' </summary>
    Private Function GetActionEnumFromSelectedRow() As Integer

        Dim intenmAction As Integer = 0
        Dim tblActivity As New DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable()

        If dgvActivity.Rows.Count > 0 Then
            intenmAction = Convert.ToInt32(dgvActivity.Rows(intSelectedRowIndex).Cells(tblActivity.lngenmActionColumn.ColumnName).Value)
        End If

        Return intenmAction

    End Function

    ''' <summary>
    ''' Reads the Progress cell by its literal column name rather than through the typed table, and
    ''' returns "" when the grid is empty.
    ''' </summary>
    Private Function GetProgressConstFromSelectedRow() As String

        Dim strProgress As String = ""
        Dim tblActivity As New DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable()

        If dgvActivity.Rows.Count > 0 Then
            strProgress = dgvActivity.Rows(intSelectedRowIndex).Cells("Progress").Value.ToString()
        End If

        Return strProgress

    End Function

#End Region

#Region "Action Buttons"

    ''' <summary>
    ''' Data binding clears the selection, so the stored row is selected again first; the Is...
    ''' checks read SelectedRows(0) and would fail on an empty selection.
    ''' </summary>
    Private Sub DisplayActionButtons()

        If dgvActivity.SelectedRows.Count = 0 Then
            dgvActivity.Rows(intSelectedRowIndex).Selected = True
        End If

        ' Mark as Complete shows only when the row is neither Complete nor Scheduled.
        If IsActivityComplete() = False And IsActivityScheduled() = False Then
            btnMarkAsComplete.Visible = True
        Else
            btnMarkAsComplete.Visible = False
        End If

        If IsActivityInProgress() = True Then
            btnInProgress.Visible = False
        Else
            btnInProgress.Visible = True
        End If

        ' A Complete row also hides In Progress, so a finished activity shows none of the three
        ' buttons; Run shows for every other state.
        If IsActivityComplete() Then
            btnInProgress.Visible = False
            btnRunActivity.Visible = False
        Else
            btnRunActivity.Visible = True
        End If

        ' Mark as Complete is placed at one of two placeholder label positions: for an "In
        ' Progress" row, In Progress is hidden and Mark as Complete moves to
        ' lblInProgressButtonPosition, with Run still visible.
        If btnInProgress.Visible Then
            btnMarkAsComplete.Left = lblCompleteButtonPosition.Left
        Else
            btnMarkAsComplete.Left = lblInProgressButtonPosition.Left
        End If

    End Sub

    ''' <summary>
    ''' Used when the page has no rows, so no button can act on a missing selection.
    ''' </summary>
    Private Sub HideActionButtons()

        btnViewActivity.Visible = False
        btnMarkAsComplete.Visible = False
        btnRunActivity.Visible = False

    End Sub

    ''' <summary>
    ''' Compares the exact text "Scheduled"; this and the two checks below read SelectedRows(0)
    ''' rather than intSelectedRowIndex, and their texts must match what the status updates write
    ''' into the Progress cell.
    ''' </summary>
    Private Function IsActivityScheduled() As Boolean
        Dim blnIsScheduled As Boolean = False
        If dgvActivity.Rows.Count > 0 Then
            If dgvActivity.SelectedRows(0).Cells("Progress").Value.ToString() = "Scheduled" Then
                blnIsScheduled = True
            End If
        End If
        Return blnIsScheduled
    End Function

    ''' <summary>
    ''' True only for the exact text "In Progress", which SetToInProgress writes into the cell.
    ''' </summary>
    Private Function IsActivityInProgress() As Boolean

        Dim blnIsInProgress As Boolean = False
        If dgvActivity.Rows.Count > 0 Then
            If dgvActivity.SelectedRows(0).Cells("Progress").Value.ToString() = "In Progress" Then
                blnIsInProgress = True
            End If
        End If
        Return blnIsInProgress

    End Function

    ''' <summary>
    ''' True only for the exact text "Complete", which SetToCompleted writes into the cell.
    ''' </summary>
    Private Function IsActivityComplete() As Boolean

        Dim blnIsComplete As Boolean = False
        Dim strProgress As String

        If dgvActivity.Rows.Count > 0 Then
            strProgress = dgvActivity.SelectedRows(0).Cells("Progress").Value.ToString()
            If dgvActivity.SelectedRows(0).Cells("Progress").Value.ToString() = "Complete" Then
                blnIsComplete = True
            End If
        End If

        Return blnIsComplete

    End Function

    ''' <summary>
    ''' True when the row has a non-zero action value and its Progress text is anything other than
    ''' "Complete".
    ''' </summary>
    Private Function IsActivityLinkedToAction() As Boolean

        If GetActionEnumFromSelectedRow() > 0 And GetProgressConstFromSelectedRow() <> "Complete" Then
            Return True
        Else
            Return False
        End If

    End Function

#End Region

#Region "Design Format"

    ''' <summary>
    ''' Every KPI button and label tag is reset to its active value, then the clicked pair is tagged
    ''' as selected, and only then is SetKPIPanelDesign run on pnlKPI.
    ''' </summary>
    Private Sub setAllKPIControlsClear(ByVal btnCurrent As Button, ByVal lblCurrent As Label)

        lblAllActivities.Tag = "KPILabelActive"
        lblActive.Tag = "KPILabelActive"
        btnAll.Tag = "KPIActive"
        btnActive.Tag = "KPIActive"

        btnCurrent.Tag = "KPISelected"
        lblCurrent.Tag = "KPILabelSelected"

        Dim objDesign As New NORMEVEX.Design.clsDesign
        objDesign.SetKPIPanelDesign(pnlKPI)

    End Sub

#End Region

#Region "Run Activity"

    ''' <summary>
    ''' Double-clicking any cell does the same as btnRunActivity.
    ''' </summary>
    Private Sub dgvActivity_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvActivity.CellDoubleClick

        RunActivity()

    End Sub

    ''' <summary>
    ''' The activity is set In Progress before its action starts; if the grid is empty GetActivity
    ''' returns False and nothing happens, and the error box appears only when the In Progress
    ''' update itself fails.
    ''' </summary>
    Private Sub RunActivity()

        Dim blnResult As Boolean = True
        Dim dtActivity As New DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable()

        blnResult = GetActivity(dtActivity)

        If blnResult Then
            If SetToInProgress(dtActivity) Then
                ' An action value of 0 opens the detail form modally with the global current
                ' company's key; any other value is dispatched by SelectActivityAndExecute using
                ' the table SetToInProgress just worked on.
                If dtActivity(0).lngenmAction = 0 Then
                    Dim frmActivityDetail As New frmUserActivityDetail(Me, GetActivityPKFromSelectedRow(), CInt(gobjGlobalData.CurrentCompany.PKCompany))
                    frmActivityDetail.ShowDialog()
                Else
                    SelectActivityAndExecute(dtActivity, IsSection())
                End If
            Else
                MessageBox.Show("Error setting activity to In-Progress.", "Activity Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

    End Sub

    ''' <summary>
    ''' A Regarding text that starts with "Section:" (a case-sensitive, culture-aware prefix test)
    ''' marks a section-wide activity; for example "Section: North" gives True. An empty grid gives
    ''' False.
    ''' </summary>
    Private Function IsSection() As Boolean
        Dim blnIsSection As Boolean = False
        Dim tblActivity As New DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable()
        If dgvActivity.Rows.Count > 0 Then
            If dgvActivity.Rows(intSelectedRowIndex).Cells(tblActivity.strRegardingColumn.ColumnName).Value.ToString.StartsWith("Section:") Then
                blnIsSection = True
            Else
                blnIsSection = False
            End If
        End If
        Return blnIsSection
    End Function

#End Region

#Region "View Activity Event"

    ''' <summary>
    ''' Opens the detail form non-modally with the row's own company key rather than the global
    ''' current company.
    ''' </summary>
    Private Sub btnViewActivity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewActivity.Click

        Dim intPKActivity As Integer = GetActivityPKFromSelectedRow()
        Dim intPKCompany As Integer = GetCompanyPKFromSelectedRow()
        Dim frmActivityDetail As frmUserActivityDetail = New frmUserActivityDetail(Me, intPKActivity, intPKCompany)
        frmActivityDetail.Show()

    End Sub

#End Region

#Region "Set In-Progress Event"

    ''' <summary>
    ''' The Boolean result is ignored here; failures are reported inside SetToInProgress.
    ''' </summary>
    Private Sub btnInProgress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInProgress.Click

        SetToInProgress()

    End Sub

    ''' <summary>
    ''' Fetches the selected activity, marks it In Progress, saves it, then adds an activity detail
    ''' record; only when both succeed is the grid cell patched and the buttons redrawn, so the grid
    ''' is not reloaded.
    ''' </summary>
    Private Function SetToInProgress() As Boolean

        Dim blnResult As Boolean = True
        Dim dtActivity As New DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable()
        Dim intPKActivityDetail As Integer = 0
        Dim colMessages As New List(Of BRASAVEL.clsBLLMessage)
        Dim blCompextActivityUpdate As New BRASAVEL.clsActivity
        Dim bllActivityDetail As New BRASAVEL.clsActivityDetail

        Try

            blnResult = GetActivity(dtActivity)

            If blnResult Then
                dtActivity(0).lngenmProgress = GalneRen.WorkManagement.Enums.ActivityProgress.In_Progress

                ' The start time is stamped only when it is still at or before the default value,
                ' so re-entering In Progress keeps the first start and SetToCompleted measures
                ' duration from it.
                If dtActivity(0).dtmActualStart <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    dtActivity(0).dtmActualStart = Date.Now()
                End If

                ' If the update fails, no detail record is written and False is returned without a
                ' message from this method.
                blnResult = blCompextActivityUpdate.UpdateRow(dtActivity(0), colMessages)

                If blnResult Then
                    'Activity has been updated. Now create activity detail
                    blnResult = bllActivityDetail.SaveActivityDetail(GalneRen.WorkManagement.Enums.ActivityProgress.In_Progress, _
                                                                                      GetActivityPKFromSelectedRow(), _
                                                                                      GetAssignedToPKFromSelectedRow())
                    If blnResult Then
                        dgvActivity.Rows(intSelectedRowIndex).Cells("Progress").Value = "In Progress"
                        DisplayActionButtons()
                    Else
                        blnResult = False
                        ' Caught by this method's own Catch, which shows the message; blnResult is
                        ' already False and is returned.
                        Throw New Exception("Unable to save Activity Detail")
                    End If
                End If
            End If

        Catch ex As Exception
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Same steps as the overload above, but it works on the table passed in by RunActivity, which
    ''' then reads lngenmAction from the first row of that same table.
    ''' </summary>
    Private Function SetToInProgress(ByVal vdtActivity As DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable) As Boolean

        Dim blnResult As Boolean = True
        Dim intPKActivityDetail As Integer = 0
        Dim colMessages As New List(Of BRASAVEL.clsBLLMessage)
        Dim blCompextActivityUpdate As New BRASAVEL.clsActivity
        Dim bllActivityDetail As New BRASAVEL.clsActivityDetail

        Try

            blnResult = GetActivity(vdtActivity)

            If blnResult Then
                vdtActivity(0).lngenmProgress = GalneRen.WorkManagement.Enums.ActivityProgress.In_Progress

                If vdtActivity(0).dtmActualStart <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    vdtActivity(0).dtmActualStart = Date.Now()
                End If

                blnResult = blCompextActivityUpdate.UpdateRow(vdtActivity(0), colMessages)

                If blnResult Then
                    'Activity has been updated. Now create activity detail
                    blnResult = bllActivityDetail.SaveActivityDetail(GalneRen.WorkManagement.Enums.ActivityProgress.In_Progress, _
                                                                                      GetActivityPKFromSelectedRow(), _
                                                                                      GetAssignedToPKFromSelectedRow())
                    If blnResult Then
                        dgvActivity.Rows(intSelectedRowIndex).Cells("Progress").Value = "In Progress"
                        DisplayActionButtons()
                    Else
                        blnResult = False
                        Throw New Exception("Unable to save Activity Detail")
                    End If
                End If
            End If

        Catch ex As Exception
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Marks the selected activity Complete in both progress and state, stamps the end time and
    ''' stores the elapsed hours, then adds a Complete activity detail record and patches the row in
    ''' place.
    ''' </summary>
    Private Sub SetToCompleted()

        Dim blnResult As Boolean = True
        Dim dtActivity As New DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable()
        Dim intPKActivityDetail As Integer = 0
        Dim colMessages As New List(Of BRASAVEL.clsBLLMessage)
        Dim blCompextActivityUpdate As New BRASAVEL.clsActivity
        Dim bllActivityDetail As New BRASAVEL.clsActivityDetail

        Try

            blnResult = GetActivity(dtActivity)

            If blnResult Then
                dtActivity(0).lngenmProgress = GalneRen.WorkManagement.Enums.ActivityProgress.Complete
                dtActivity(0).lngenmState = GalneRen.WorkManagement.Enums.ActivityState.Complete
                dtActivity(0).dtmActualEnd = Date.Now()
                ' Duration is in hours as a fraction: a start at 09:00 and an end at 11:30 gives
                ' 2.5.
                dtActivity(0).dblActualDuration = (dtActivity(0).dtmActualEnd - dtActivity(0).dtmActualStart).TotalHours
                blnResult = blCompextActivityUpdate.UpdateRow(dtActivity(0), colMessages)

                If blnResult Then
                    'Activity has been updated. Now create activity detail
                    blnResult = bllActivityDetail.SaveActivityDetail(GalneRen.WorkManagement.Enums.ActivityProgress.Complete, _
                                                                                      GetActivityPKFromSelectedRow(), _
                                                                                      GetAssignedToPKFromSelectedRow())
                    If blnResult Then
                        dgvActivity.Rows(intSelectedRowIndex).Cells("Progress").Value = "Complete"
                        ' Colours the completed row from an HTML colour string; the redraw that
                        ' follows hides Run and In Progress for it.
                        dgvActivity.Rows(intSelectedRowIndex).DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#dff0d8")
                        DisplayActionButtons()
                    Else
                        blnResult = False
                        Throw New Exception("Unable to save Activity Detail")
                    End If
                End If
            End If

        Catch ex As Exception
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

#Region "Set Completed Event"

    Private Sub btnMarkAsComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarkAsComplete.Click

        SetToCompleted()

    End Sub

#End Region

#Region "Activity Functions"

    ''' <summary>
    ''' Looks up the selected row's activity key and fetches its record into rdtActivity through the
    ''' business layer; an empty grid returns False without any query. Callers index rdtActivity(0)
    ''' whenever this returns True.
    ''' </summary>
    Private Function GetActivity(ByRef rdtActivity As DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable) As Boolean

        Dim intPKActivity As Integer
        intPKActivity = GetActivityPKFromSelectedRow()
        Dim blnResult As Boolean = True
        Dim bllActivity As New BRASAVEL.clsActivity
        Try
            If dgvActivity.Rows.Count > 0 Then
                blnResult = bllActivity.GetActivityRow(intPKActivity, rdtActivity)
            Else
                blnResult = False
            End If
        Catch ex As Exception
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Records an In_Progress activity detail for the selected row's activity and assigned user,
    ''' then redraws the buttons; exceptions are shown, not rethrown.
    ''' </summary>
    Public Function SaveActivityDetail(ByVal enmNewActivityProgress As GalneRen.WorkManagement.Enums.ActivityProgress) As Boolean

        Dim bllActivityDetail As New BRASAVEL.clsActivityDetail

        Try

            bllActivityDetail.SaveActivityDetail(GalneRen.WorkManagement.Enums.ActivityProgress.In_Progress, _
                                                                                      GetActivityPKFromSelectedRow(), _
                                                                                      GetAssignedToPKFromSelectedRow())
            DisplayActionButtons()

        Catch ex As Exception
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try

    End Function

#End Region

#Region "Run Activity Event"

    ''' <summary>
    ''' Same path as a double-click on the grid.
    ''' </summary>
    Private Sub btnRunActivity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunActivity.Click

        RunActivity()

    End Sub

    ''' <summary>
    ''' Finds the MDI and main forms by name among the open forms, makes the activity's company the
    ''' global current company, then opens the form for the activity's action. Section-wide
    ''' activities use the global menu entries where one exists; where none exists a message is
    ''' shown and the detail form opens instead. Action values not listed below do nothing.
    ''' </summary>
    Public Sub SelectActivityAndExecute(ByVal dtActivity As DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable, ByVal blnIsSection As Boolean)

        Dim blnResult As Boolean

        Dim colOpenForms As System.Windows.Forms.FormCollection = System.Windows.Forms.Application.OpenForms
        Dim frmMDIForm As frmMDI = DirectCast(colOpenForms("frmMDI"), frmMDI)
        Dim frmMainForm As frmMain = DirectCast(colOpenForms("frmMain"), frmMain)

        Dim objBackupImport As New frmFBILogon
        Dim objSelection As New GalneRen.Payroll.clsSelectionActivity
        Dim intOldFKSection As Integer = 0
        Dim objInvoicing As New BRASAVEL.clsInvoice
        Dim objInvoicingFilters As New DORVAVO.clsDALInvoiceQueryFilters

        Dim colMessages As New List(Of GalneRen.Generic.clsMessage)
        Dim frmActivityDetail As frmUserActivityDetail
        Dim intPKCompany As Integer = GetCompanyPKFromSelectedRow()

        ' Captured before the company is swapped so the section change below can be detected.
        intOldFKSection = CInt(gobjGlobalData.CurrentCompany.FKSection)
        Dim objCompanyList As New VELRERIX.clsCompanys
        blnResult = gobjVELRERIX.TorteTecSelectEntity("Company", intPKCompany, objCompanyList)

        If blnResult Then
            ' The item at index 1 of the returned list becomes the global current company, and the
            ' section is reset only when it differs from the previous company's.
            gobjGlobalData.CurrentCompany = objCompanyList(1)

            If intOldFKSection <> gobjGlobalData.CurrentCompany.FKSection Then
                blnResult = SetNewCurrentSection(CInt(gobjGlobalData.CurrentCompany.FKSection))
            End If

        End If

        'this selects the company in the Company List view
        SetCompanyInTreeView(intPKCompany)

        ' Each branch below picks a form or a global menu action for the action value stored on
        ' the activity record.
        Select Case dtActivity(0).lngenmAction

            Case GalneRen.WorkManagement.Enums.Action.EmailPayslips
                If blnIsSection = True Then
                    MessageBox.Show("Global Email Payslips Action not available. Use Global Automated Reports.")
                    frmActivityDetail = New frmUserActivityDetail(Me, GetActivityPKFromSelectedRow(), intPKCompany)
                    frmActivityDetail.Show()
                    Exit Select
                End If
                SetSelectionProperties(objSelection)
                frmMDIForm.OpenEmailPayslipForm(objSelection)

            Case GalneRen.WorkManagement.Enums.Action.SyncCompany
                frmMDIForm.OpenPayImportForm(2)

            Case GalneRen.WorkManagement.Enums.Action.ProcessCompany
                SetSelectionProperties(objSelection)
                If blnIsSection = True Then
                    frmMDIForm.mnuGlobalPayslipsClick(objSelection)
                Else
                    frmMDIForm.OpenPayslipSelectionForm(objSelection)
                End If


            Case GalneRen.WorkManagement.Enums.Action.BACS
                SetSelectionProperties(objSelection)
                If blnIsSection = True Then
                    frmMDIForm.mnuGlobalBacsList(objSelection)
                Else
                    frmMDIForm.OpenBacsExportForm(objSelection)
                End If


            ' Section-wide runs pay the selected companies; otherwise a company with rows in the
            ' temp batch input table goes to pay import, and any other company opens the pay-all
            ' dialog.
            Case GalneRen.WorkManagement.Enums.Action.PayImport
                If blnIsSection = True Then
                    'pay all
                    frmMDIForm.mnuPaySelectedCompanies()
                Else
                    If IsCompanyPayImport() Then
                        'pay import
                        frmMDIForm.OpenPayImportForm(5)
                    Else
                        'pay all
                        OpenPayAllForm()
                    End If
                End If

            Case GalneRen.WorkManagement.Enums.Action.PortalSync
                If blnIsSection = True Then
                    MessageBox.Show("Global publish payroll with portal not available.")
                    frmActivityDetail = New frmUserActivityDetail(Me, GetActivityPKFromSelectedRow(), intPKCompany)
                    frmActivityDetail.Show()
                    Exit Select
                End If
                frmMDIForm.OpenPortalSyncCompanyForm()

            Case GalneRen.WorkManagement.Enums.Action.PensionUpdates
                If blnIsSection = True Then
                    MessageBox.Show("Global retrieve pension updates function is currently unavailable.")
                    frmActivityDetail = New frmUserActivityDetail(Me, GetActivityPKFromSelectedRow(), intPKCompany)
                    frmActivityDetail.Show()
                    Exit Select
                End If
                MessageBox.Show("Retrieve pension updates function is currently unavailable.")
                frmActivityDetail = New frmUserActivityDetail(Me, GetActivityPKFromSelectedRow(), intPKCompany)
                frmActivityDetail.Show()

            Case GalneRen.WorkManagement.Enums.Action.PortalUpdates
                If blnIsSection = True Then
                    MessageBox.Show("Global retrieve portal updates function is currently unavailable.")
                    frmActivityDetail = New frmUserActivityDetail(Me, GetActivityPKFromSelectedRow(), intPKCompany)
                    frmActivityDetail.Show()
                    Exit Select
                End If
                frmMDIForm.OpenPortalSyncCompanyForm()

            Case GalneRen.WorkManagement.Enums.Action.AutomatedReport
                SetSelectionProperties(objSelection)
                If blnIsSection = True Then
                    frmMDIForm.OpenAutomatedReportsProcessForm()
                Else
                    frmMDIForm.OpenAutomatedReportsProcessForm()
                End If


            Case GalneRen.WorkManagement.Enums.Action.SubmitContributions
                If blnIsSection = True Then
                    MessageBox.Show("Global submit contributions for all providers not available.")
                    frmActivityDetail = New frmUserActivityDetail(Me, GetActivityPKFromSelectedRow(), intPKCompany)
                    frmActivityDetail.Show()
                    Exit Select
                End If
                MessageBox.Show("Submit contributions for all providers not available.")
                frmActivityDetail = New frmUserActivityDetail(Me, GetActivityPKFromSelectedRow(), intPKCompany)
                frmActivityDetail.Show()

            Case GalneRen.WorkManagement.Enums.Action.SubmitNewJoiners
                If blnIsSection = True Then
                    MessageBox.Show("Global submit new members for all providers not available.")
                    frmActivityDetail = New frmUserActivityDetail(Me, GetActivityPKFromSelectedRow(), intPKCompany)
                    frmActivityDetail.Show()
                    Exit Select
                End If
                MessageBox.Show("Submit new members for all providers not available.")
                frmActivityDetail = New frmUserActivityDetail(Me, GetActivityPKFromSelectedRow(), intPKCompany)
                frmActivityDetail.Show()

            ' Company-level EPS sets the logon form's EPS flag and ticks its EPS option before
            ' showing it; section-level goes to the global RTI with the EPS option.
            Case GalneRen.WorkManagement.Enums.Action.EPSRTI
                If blnIsSection = True Then
                    frmMDIForm.GlobalRTI(qgGlobalRTIOptions.EPS, Nothing)
                Else
                    objBackupImport.EPS = True
                    objBackupImport.optRTIEPS.Checked = True
                    objBackupImport.Show()
                End If

            ' Company-level RTIs show the same logon form with EPS False; section-level passes the
            ' selection to the global RTI with the FPS option.
            Case GalneRen.WorkManagement.Enums.Action.RTIs
                If blnIsSection = True Then
                    SetSelectionProperties(objSelection)
                    frmMDIForm.GlobalRTI(qgGlobalRTIOptions.FPS, objSelection)
                Else
                    objBackupImport.EPS = False
                    objBackupImport.Show()
                End If

            ' Builds an invoice in Building status for the row's company from now; success marks
            ' the activity Complete at once, and failure shows the first returned message, which
            ' needs at least one message in colMessages.
            Case GalneRen.WorkManagement.Enums.Action.Invoice
                objInvoicingFilters.intenmInvoiceStatus = GalneRen.Invoicing.Enums.InvoiceStatus.Building
                objInvoicingFilters.intFKCompany = intPKCompany
                objInvoicingFilters.dtmDateToAutoPopulateFrom = Date.Now

                If Not objInvoicing.BuildInvoiceForCompany(objInvoicingFilters, colMessages) Then
                    DisplayInformationMessage("Could not build invoice. " & colMessages(0).MessageDescription)
                Else
                    SetToCompleted()
                End If


            Case GalneRen.WorkManagement.Enums.Action.PayAll
                OpenPayAllForm()

        End Select

    End Sub

    ''' <summary>
    ''' Resets the three global Where level fields to qgDisplayLevelNone with value -1 before the
    ''' modal pay selection dialog opens; they are shared global values, so the reset remains after
    ''' the dialog closes.
    ''' </summary>
    Private Sub OpenPayAllForm()

        Dim frmPayAll As New frmPaySelection

        With frmPayAll
            .FormCaption = "Process Company " & gobjGlobalData.CurrentCompany.CompanyName

            gobjGlobalData.WhereLevel1Field = qgDisplayLevelsEnum.qgDisplayLevelNone
            gobjGlobalData.WhereLevel1Value = -1
            gobjGlobalData.WhereLevel2Field = qgDisplayLevelsEnum.qgDisplayLevelNone
            gobjGlobalData.WhereLevel2Value = -1
            gobjGlobalData.WhereLevel3Field = qgDisplayLevelsEnum.qgDisplayLevelNone
            gobjGlobalData.WhereLevel3Value = -1
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' True when the temp batch input table holds any rows for the selected row's company; the
    ''' lookup result is replaced by that row count. On an exception the message is shown and the
    ''' function returns False, the default Boolean value.
    ''' </summary>
    Private Function IsCompanyPayImport() As Boolean
        Dim blnResult As Boolean = True
        Dim bllTempBatchInput As New BRASAVEL.clsTempBatchInput
        Dim dtBatchInput As New DORVAVO.Datasets.Standard.dstTempBatchInput.tblTempBatchInputDataTable()

        Try

            blnResult = bllTempBatchInput.GetRowsByFKCompany(GetCompanyPKFromSelectedRow(), dtBatchInput)
            If dtBatchInput.Rows.Count > 0 Then
                blnResult = True
            Else
                blnResult = False
            End If

            Return blnResult

        Catch ex As Exception
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Every bind clears the selection; SetFiltersAndDisplayNewPage then selects row 0, and
    ''' DisplayActionButtons restores the stored row whenever nothing is selected.
    ''' </summary>
    Private Sub dgvActivity_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvActivity.DataBindingComplete

        dgvActivity.ClearSelection()

    End Sub

#End Region

#Region "Set Selection Properties"

    ''' <summary>
    ''' Returns the row's pay frequency text, or "" when the grid is empty; SetSelectionProperties
    ''' looks up its key by this description.
    ''' </summary>
    Private Function GetPayFrequencyFromSelectedRow() As String

        Dim strResult As String = ""

        Dim tblActivity As New DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable()

        Try

            If dgvActivity.Rows.Count > 0 Then
                strResult = CStr(dgvActivity.Rows(intSelectedRowIndex).Cells(tblActivity.strPayFrequencyColumn.ColumnName).Value)
            End If
            Return strResult

        Catch ex As Exception
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try


    End Function

    ''' <summary>
    ''' Converts the row's pay week value to Integer and back to text; an empty grid gives "0"
    ''' because intResult starts at 0, and the caller converts it back with CInt.
    ''' </summary>
    Private Function GetPayWMFromSelectedRow() As String

        Dim strResult As String = ""
        Dim tblActivity As New DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable()
        Dim intResult As Integer

        Try
            If dgvActivity.Rows.Count > 0 Then
                intResult = Convert.ToInt32(dgvActivity.Rows(intSelectedRowIndex).Cells(tblActivity.lngPayWMColumn.ColumnName).Value)
            End If
            strResult = CStr(intResult)
            Return strResult

        Catch ex As Exception
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Fills the selection passed in with the row's pay frequency text, its lookup key and its enum
    ''' value, each lookup running only if the one before succeeded, then sets the start pay period
    ''' from the row's pay week.
    ''' </summary>
    Private Function SetSelectionProperties(ByRef robjSelection As GalneRen.Payroll.clsSelectionActivity) As Boolean

        Dim blnResult As Boolean = True
        Dim bllLUPayFrequency As New BRASAVEL.clsLUPayFrequency
        Dim dstLUPayFrequency As New DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable
        Dim drLUPayFrequency As DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow
        Dim strPayFrequency As String
        Dim enmLUPayFrequency As GalneRen.Payroll.Enums.PayFrequency

        Try

            'get company pay frequency
            strPayFrequency = GetPayFrequencyFromSelectedRow()
            robjSelection.strPayFrequency = strPayFrequency
            If bllLUPayFrequency.GetPKFromDescription(dstLUPayFrequency, strPayFrequency) Then
                ' The first row of the description lookup is taken as the match.
                drLUPayFrequency = CType(dstLUPayFrequency.Rows(0), DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow)
                robjSelection.ingFKLUPayFrequency = drLUPayFrequency.lngPKLUPayFrequency
                If bllLUPayFrequency.GetEnumFromPK(enmLUPayFrequency, robjSelection.ingFKLUPayFrequency) Then
                    robjSelection.enmPayFrequency = enmLUPayFrequency
                End If
            End If

            'get array of employees
            robjSelection.intStartPayPeriod = CInt(GetPayWMFromSelectedRow()) 'with respects to activity any employee with this payweek needs to be processed

            Return blnResult

        Catch ex As Exception
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try

    End Function

#End Region

#Region "Refresh Button"

    ''' <summary>
    ''' Full reload: KPIs, page and title, with the selection reset to the first row.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        RefreshDataGrid()

    End Sub

#End Region

#Region "Move to Mouse Click"

    Private Sub dgvActivity_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvActivity.CellContentClick

    End Sub

    ''' <summary>
    ''' Wired page-size handler: changes during load are ignored; afterwards the chosen item becomes
    ''' rows per page and the grid reloads with the same page number.
    ''' </summary>
    Private Sub cboPageSize_SelectedIndexChanged_1(sender As System.Object, e As System.EventArgs) Handles cboPageSize.SelectedIndexChanged

        If blnLoading = False Then
            objDataGridView.objDALPagingFilters.intRowsPerPage = Convert.ToInt32(cboPageSize.SelectedItem)
            RefreshDataGrid()
        End If

    End Sub

    ''' <summary>
    ''' Wired Previous button: decrements the page number and reloads.
    ''' </summary>
    Private Sub btnPrevious_Click_1(sender As System.Object, e As System.EventArgs) Handles btnPrevious.Click

        objDataGridView.objDALPagingFilters.intPageNumber -= 1
        RefreshDataGrid()

    End Sub

    ''' <summary>
    ''' Wired Next button: increments the page number and reloads.
    ''' </summary>
    Private Sub btnNext_Click_1(sender As System.Object, e As System.EventArgs) Handles btnNext.Click

        objDataGridView.objDALPagingFilters.intPageNumber += 1
        RefreshDataGrid()

    End Sub

    ''' <summary>
    ''' Wired page buttons: each takes its page number from its caption and reloads; the same
    ''' applies to the four handlers that follow.
    ''' </summary>
    Private Sub btnPage1_Click_1(sender As System.Object, e As System.EventArgs) Handles btnPage1.Click

        objDataGridView.objDALPagingFilters.intPageNumber = GetSelectedPageNumber(sender)
        RefreshDataGrid()

    End Sub

    Private Sub btnPage2_Click_1(sender As System.Object, e As System.EventArgs) Handles btnPage2.Click

        objDataGridView.objDALPagingFilters.intPageNumber = GetSelectedPageNumber(sender)
        RefreshDataGrid()

    End Sub

    Private Sub btnPage3_Click_1(sender As System.Object, e As System.EventArgs) Handles btnPage3.Click

        objDataGridView.objDALPagingFilters.intPageNumber = GetSelectedPageNumber(sender)
        RefreshDataGrid()

    End Sub

    Private Sub btnPage4_Click_1(sender As System.Object, e As System.EventArgs) Handles btnPage4.Click

        objDataGridView.objDALPagingFilters.intPageNumber = GetSelectedPageNumber(sender)
        RefreshDataGrid()

    End Sub

    Private Sub btnPage5_Click_1(sender As System.Object, e As System.EventArgs) Handles btnPage5.Click

        objDataGridView.objDALPagingFilters.intPageNumber = GetSelectedPageNumber(sender)
        RefreshDataGrid()

    End Sub

#End Region

End Class
