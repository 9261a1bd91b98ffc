' Shows a paged grid of employee rows from an AE health check view and sends the chosen rows to a
' processing dialog. On load, PopulateDGV builds the grid with company key -1 and then the company
' combo is filled. If no rows come back, the form tells the user and closes. The clsDataGridView
' held in mobjDataGridView owns the company and paging filters. The page-size combo, page buttons
' and company combo change those filters and call RefreshDataGrid to redisplay the page. The
' Populated flag stays False until loading ends, so these handlers ignore events raised while
' controls are being filled. The two process buttons build a list of clsSelectionAEHealthCheck,
' either from a fresh query or from ticked grid rows, show frmAEHealthCheckProcessing modally and
' then refresh the grid.
Imports NORMEVEX
Imports DORVAVO
Imports DORVAVO.clsEnum
Imports DORVAVO.Datasets.Extended
Imports BRASAVEL
Imports GalneRen
Imports GalneRen.Payroll

Public Class frmAEHealthCheck

#Region " Properties "
    ''' <summary>
    ''' Backing field for Populated; it is False from the start of FormLoad until Initialise has
    ''' finished.
    ''' </summary>
    Private mblnPopulated As Boolean

    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(value As Boolean)
            mblnPopulated = value
        End Set
    End Property
    ''' <summary>
    ''' Created anew by each PopulateDGV call and holds the grid's company and paging filters; it is
    ''' Nothing until the first PopulateDGV call, which is why the handlers that read it first check
    ''' Populated.
    ''' </summary>
    Dim mobjDataGridView As clsDataGridView

#End Region

#Region " Form Load "

    Private Sub FormLoad(sender As Object, e As EventArgs) Handles Me.Load
        Dim objDesign As New Design.clsDesign
        Dim objDirtyHandler As New clsDirtyHandler(pnlFooter)

        Try
            ' Cleared first so that setting cboPageSize.SelectedIndex and filling cboCompany
            ' during Initialise do not run their SelectedIndexChanged handlers against a
            ' half-built grid.
            Me.Populated = False

            objDesign.SetFormDesign(Me)
            modMain.DisplayFormIcon(Me)

            Initialise()

            ' Attached only after the grid and both combos have been filled.
            objDirtyHandler.SetDirtyHandler(Me)

            ' From here on, the page, page-size and company handlers act on user input.
            Me.Populated = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Function Populate()
        Dim blnSuccess As Boolean = True
        Dim objClsComboBox As New clsComboBox

        Try
            ' The grid is loaded first with company key -1; PopulateDGV returns True in every path
            ' as written, so the company combo is filled whenever no exception is raised.
            If PopulateDGV(-1) = False Then
                blnSuccess = False
            Else
                With objClsComboBox
                    .cboControl = cboCompany
                    blnSuccess = .PopulateCompaniesforAEHealthCheck(objClsComboBox, enmCompanyKeyFieldsOrder.ClientNumber)
                End With
            End If
            ' Set while Populated is still False, so cboPageSize_SelectedIndexChanged does nothing
            ' here; PopulateDGV has already run, and if the combo had no selection at that point
            ' it used 25 rows per page.
            cboPageSize.SelectedIndex = 0

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess
    End Function

    ''' <summary>
    ''' vintPKCompany sets the company filter on the new grid object and the paging filter starts at
    ''' page 1. The total row count then fixes the page count, the first page is drawn and the grid
    ''' height is adjusted.
    ''' </summary>
    Private Function PopulateDGV(vintPKCompany As Integer)
        Dim blnSuccess As Boolean = True
        Dim intRowCountTotal As Integer
        Dim objClsComboBox As New clsComboBox
        Dim objDALCompanyFilters As clsDALCompanyFilters
        Dim objListBox As New clsListBox
        objDALCompanyFilters = New clsDALCompanyFilters
        Dim objDALPagingFilters As New clsDALFilters

        intRowCountTotal = 0
        Try

            ' Each call replaces mobjDataGridView, so the page number restarts at 1 and rows per
            ' page is taken from cboPageSize once it has a selection, else 25.
            mobjDataGridView = New clsDataGridView(PL.DataGridView.Enums.DataGridViewType.AEHealthCheck, dgvAEHealthCheck, pnlPaging, 1)
            objDALCompanyFilters.intPKCompany = vintPKCompany

            mobjDataGridView.objDALCompanyFilters = objDALCompanyFilters

            objDALPagingFilters.intPageNumber = 1
            mobjDataGridView.objDALPagingFilters = objDALPagingFilters

            mobjDataGridView.objDALCompanyFilters.intPageNumber = 1
            mobjDataGridView.dgvControl = dgvAEHealthCheck
            If mobjDataGridView.GetTotalNumberOfRows(intRowCountTotal) Then

                ' Rows per page is read only after the row count is known and before the page
                ' count is computed, because GetTotalNumberOfPages takes both values.
                objDALPagingFilters.intRowsPerPage = If(cboPageSize.SelectedIndex >= 0, Convert.ToInt32(cboPageSize.Text), 25)

                'Get Total Number of Pages 
                mobjDataGridView.intTotalNumberOfPages = mobjDataGridView.GetTotalNumberOfPages(intRowCountTotal, objDALPagingFilters.intRowsPerPage)
                mobjDataGridView.PopulateAEHealthCheckDataGrid(mobjDataGridView)

                mobjDataGridView.ResizeDatagridHeight(mobjDataGridView)
            End If

            ' When the count is still 0 after the call, whether or not GetTotalNumberOfRows
            ' succeeded, the form closes; this applies during Load and after a company change
            ' alike.
            If intRowCountTotal = 0 Then
                DisplayInformationMessage("No AE Issues to Fix.")
                Me.Close()
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Returns True in every path, and the result of Populate is not checked.
    ''' </summary>
    Private Function Initialise()
        Dim blnSuccess As Boolean = True
        Try
            DisplayFormIcon(Me)



            Populate()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess
    End Function

#End Region


#Region " Close Form "

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

#Region "Process Selected"
    ''' <summary>
    ''' Passes False, so the list comes from the ticked rows of the grid through
    ''' PopulateListWithAllEmployees.
    ''' </summary>
    Private Sub btnProcess_Click(sender As Object, e As EventArgs) Handles btnProcessSelected.Click
        Dim blnProcessAll As Boolean = False
        Try
            ProcessAEHealthCheck(blnProcessAll)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The flag chooses the list source. True runs PopulateListWithSelectedEmployees, which
    ''' re-queries every row for the grid's current company. False runs
    ''' PopulateListWithAllEmployees, which reads only rows whose colSelect cell is ticked. The same
    ''' flag is handed to the dialog as ProcessAll.
    ''' </summary>
    Private Sub ProcessAEHealthCheck(vblnProcessAll As Boolean)
        Dim blnSucess As Boolean
        Dim frmProcess As frmAEHealthCheckProcessing
        Dim lstSelections As New List(Of clsSelectionAEHealthCheck)
        Dim blnProcessAll As Boolean

        blnProcessAll = False
        frmProcess = New frmAEHealthCheckProcessing
        blnSucess = False

        Try
            If vblnProcessAll = True Then
                blnSucess = PopulateListWithSelectedEmployees(lstSelections)
            Else

                blnSucess = PopulateListWithAllEmployees(lstSelections)
            End If

            If blnSucess = True Then
                ' The same message covers a list builder returning False and an empty list, for
                ' example no ticked rows or a query that returned nothing.
                If lstSelections.Count > 0 Then
                    With frmProcess
                        .ProcessAll = vblnProcessAll
                        .EmployeesSelected = lstSelections
                        .ShowDialog()
                        .Dispose()
                    End With

                    ' Runs after the modal dialog closes, so the current page is reloaded with the
                    ' current filters and reflects the processing.
                    RefreshDataGrid()
                Else
                    DisplayInformationMessage("No items selected.") 'No options have been selected (or no rows in the list)
                End If
            Else
                DisplayInformationMessage("No items selected.") 'No options have been selected (or no rows in the list)
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Reads rows straight from the view through clsAEHealthCheck rather than from the grid, so
    ''' rows on other pages are included. It returns True even when GetRowsForAEHealthCheck fails.
    ''' The list is then left as passed in, which for ProcessAEHealthCheck is empty, so the user
    ''' sees "No items selected." Exceptions are rethrown to the caller, which shows them.
    ''' </summary>
    Public Function PopulateListWithSelectedEmployees(ByRef rlstEmployeesSelected As List(Of clsSelectionAEHealthCheck)) As Boolean
        Dim blnSuccess As Boolean = True
        Dim objAEHealthCheck As New clsAEHealthCheck
        ' The filter object is new here; the company is taken from the grid's current filter and
        ' the page fields are set below.
        Dim objDALCompanyFilters As New clsDALCompanyFilters
        Dim dtaAEHealthCheck As New dstxAEHealthCheck.vwAEHealthCheckDataTable

        Try
            objDALCompanyFilters.intPageNumber = 1
            ' Uses the company from the grid's current filter object, so it follows the last
            ' PopulateDGV call.
            objDALCompanyFilters.intPKCompany = mobjDataGridView.objDALCompanyFilters.intPKCompany

            'Sets the pagesize
            objDALCompanyFilters.intRowsPerPage = 1000000

            ' With a page size of 1,000,000 on page 1, one fetch returns the company's rows at
            ' once; for example, 2,500 rows all arrive in this single call.
            If objAEHealthCheck.GetRowsForAEHealthCheck(dtaAEHealthCheck, objDALCompanyFilters) Then
                'Initialise list
                rlstEmployeesSelected = New List(Of clsSelectionAEHealthCheck)
                For Each recAEHealthCheck As dstxAEHealthCheck.vwAEHealthCheckRow In dtaAEHealthCheck
                    Dim objSelectionsAEHealthCheck As New clsSelectionAEHealthCheck
                    With objSelectionsAEHealthCheck
                        .intFKCompany = recAEHealthCheck.lngPKCompany
                        .intPKEmployee = recAEHealthCheck.lngPKEmployee
                        .strArea = recAEHealthCheck.strArea

                        .dtmDutyStart = recAEHealthCheck.dtmDutyStart
                        .dtmContractualEnrolment = recAEHealthCheck.dtmContractualEnrolment
                        .dtmWorkerPostponeDate = recAEHealthCheck.dtmWorkerPostponeDate
                        .dtmPensionEndDate = recAEHealthCheck.dtmPensionEndDate
                        .dtmJobholderOptOut = recAEHealthCheck.dtmJobholderOptOut
                        .dtmEJPostponementDate = recAEHealthCheck.dtmEJPostponementDate

                        .strArea = recAEHealthCheck.strArea
                        .strSurname = recAEHealthCheck.strSurname
                        .strForenames = recAEHealthCheck.strForenames
                        .strStaffNo = recAEHealthCheck.strStaffNo
                        .strCompanyName = recAEHealthCheck.strCompanyName
                        .strClientNumber = recAEHealthCheck.strClientNumber
                    End With
                    rlstEmployeesSelected.Add(objSelectionsAEHealthCheck)
                Next
            End If
            Return blnSuccess
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Walks every grid row with intCount as a parallel index and copies the cells of rows whose
    ''' colSelect cell equals True; only the page currently shown is in the grid. Cells are read by
    ''' column name, so each name used here must exist as a grid column, hidden or not, or the
    ''' lookup throws and the error goes back to ProcessAEHealthCheck.
    ''' </summary>
    Public Function PopulateListWithAllEmployees(ByRef rlstEmployeesSelected As List(Of clsSelectionAEHealthCheck)) As Boolean

        Dim intCount As Integer
        Dim blnSuccess As Boolean = True
        Dim rowEmployee As DataGridViewRow
        Try
            rlstEmployeesSelected = New List(Of clsSelectionAEHealthCheck)
            For Each rowEmployee In dgvAEHealthCheck.Rows
                If dgvAEHealthCheck.Rows.Item(intCount).Cells("colSelect").Value = True Then
                    Dim objSelectionsAEHealthCheck As New clsSelectionAEHealthCheck
                    With objSelectionsAEHealthCheck
                        .intFKCompany = dgvAEHealthCheck.Rows.Item(intCount).Cells("lngPKCompany").Value
                        .intPKEmployee = dgvAEHealthCheck.Rows.Item(intCount).Cells("lngPKEmployee").Value
                        .strArea = dgvAEHealthCheck.Rows.Item(intCount).Cells("strArea").Value

                        .dtmDutyStart = dgvAEHealthCheck.Rows.Item(intCount).Cells("dtmDutyStart").Value
                        .dtmContractualEnrolment = dgvAEHealthCheck.Rows.Item(intCount).Cells("dtmContractualEnrolment").Value
                        .dtmWorkerPostponeDate = dgvAEHealthCheck.Rows.Item(intCount).Cells("dtmWorkerPostponeDate").Value
                        .dtmPensionEndDate = dgvAEHealthCheck.Rows.Item(intCount).Cells("dtmPensionEndDate").Value
                        .dtmJobholderOptOut = dgvAEHealthCheck.Rows.Item(intCount).Cells("dtmJobholderOptOut").Value
                        .dtmEJPostponementDate = dgvAEHealthCheck.Rows.Item(intCount).Cells("dtmEJPostponementDate").Value

                        .strArea = dgvAEHealthCheck.Rows.Item(intCount).Cells("strArea").Value
                        .strSurname = dgvAEHealthCheck.Rows.Item(intCount).Cells("strSurname").Value
                        .strForenames = dgvAEHealthCheck.Rows.Item(intCount).Cells("strForenames").Value
                        .strStaffNo = dgvAEHealthCheck.Rows.Item(intCount).Cells("strStaffNo").Value
                        .strCompanyName = dgvAEHealthCheck.Rows.Item(intCount).Cells("strCompanyName").Value
                        .strClientNumber = dgvAEHealthCheck.Rows.Item(intCount).Cells("strClientNumber").Value
                    End With
                    rlstEmployeesSelected.Add(objSelectionsAEHealthCheck)
                End If
                ' intCount must step on every row, ticked or not, to stay equal to the index of
                ' the row being read.
                intCount += 1
            Next
            Return blnSuccess
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#Region "DataGrid - Resize and Refresh"

    ''' <summary>
    ''' When DisplayNewPage reports False or raises an error, DisplayNoDatagridRowsPanel runs.
    ''' </summary>
    Private Sub RefreshDataGrid()
        Try

            ' Refresh the paging to get this to refresh correctly 
            If Not SetFiltersAndDisplayNewPage() Then
                DisplayNoDatagridRowsPanel()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The Catch has no Return, so after an error is shown the function yields the Boolean default
    ''' of False.
    ''' </summary>
    Public Function SetFiltersAndDisplayNewPage() As Boolean
        Dim blnSuccess As Boolean = True
        Try
            Return mobjDataGridView.DisplayNewPage()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    ''' <summary>
    ''' If the company combo is not at index 0, moving it there raises
    ''' cboCompany_SelectedIndexChanged, which rebuilds the grid once Populated is True; when it is
    ''' already at 0, only the selection is cleared.
    ''' </summary>
    Public Sub DisplayNoDatagridRowsPanel()
        Dim blnSuccess As Boolean = True
        Try
            If cboCompany.SelectedIndex <> 0 Then
                cboCompany.SelectedIndex = 0
            Else
                dgvAEHealthCheck.ClearSelection()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region "Page Size"

#Region " Page Size Combo SelectedIndexChanged "

    Private Sub cboPageSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPageSize.SelectedIndexChanged
        Try

            ' Ignored during load; afterwards the new size is written to the paging filter and the
            ' stored page number is kept.
            If Me.Populated = True Then
                SetFilters()
                RefreshDataGrid()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region " Set Page Size Filters "

    ''' <summary>
    ''' Sets the filters using the selected values from the page size and page number combos
    ''' </summary>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Private Function SetFilters() As Boolean

        Dim blnSuccess As Boolean = True

        Try
            ' Convert.ToInt32 turns the combo text into rows per page, so "50" gives 50; text that
            ' is not numeric throws and is shown by the Catch, and the function still returns
            ' True, as it does in every case.
            mobjDataGridView.objDALPagingFilters.intRowsPerPage = Convert.ToInt32(cboPageSize.Text)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess
    End Function

#End Region

#End Region

#Region "Page Buttons"

    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click
        Try
            ' Moves one page back from the number stored in the paging filter, so from page 3 this
            ' asks for page 2.
            SetPageNumber(mobjDataGridView.objDALPagingFilters.intPageNumber - 1)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Try
            SetPageNumber(mobjDataGridView.objDALPagingFilters.intPageNumber + 1)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only stores the number and refreshes; RefreshDataGrid then redraws the page through
    ''' DisplayNewPage.
    ''' </summary>
    Private Sub SetPageNumber(vintPageNumber As Integer)

        Try

            If Me.Populated = True Then

                mobjDataGridView.objDALPagingFilters.intPageNumber = vintPageNumber
                RefreshDataGrid()

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnPage1_Click(sender As Object, e As EventArgs) Handles btnPage1.Click
        Try
            PageNumberButtonClick(sender)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Gets the page number text from the button which was clicked
    ''' </summary>
    ''' <param name="sender">The sender. This is the button which was clicked</param>
    ''' <returns>The page number to be displayed</returns>
    ''' <remarks></remarks>
    Private Function GetSelectedPageNumber(ByVal sender As Object) As Integer
        ' Reads the sender's Text late-bound, so a button captioned "4" gives page 4. Text that is
        ' not a whole number throws, and the error reaches the clicking button's handler through
        ' PageNumberButtonClick.
        Return CInt(sender.text())
    End Function

    Private Sub btnPage2_Click(sender As Object, e As EventArgs) Handles btnPage2.Click
        Try
            PageNumberButtonClick(sender)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnPage3_Click(sender As Object, e As EventArgs) Handles btnPage3.Click
        Try
            PageNumberButtonClick(sender)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnPage4_Click(sender As Object, e As EventArgs) Handles btnPage4.Click
        Try
            PageNumberButtonClick(sender)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnPage5_Click(sender As Object, e As EventArgs) Handles btnPage5.Click
        Try
            PageNumberButtonClick(sender)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rethrows rather than showing errors, so each btnPageN handler displays them.
    ''' </summary>
    Private Sub PageNumberButtonClick(sender As Object)

        Try

            If Me.Populated = True Then
                mobjDataGridView.objDALPagingFilters.intPageNumber = GetSelectedPageNumber(sender)
                RefreshDataGrid()
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region
    ''' <summary>
    ''' Passes True, so the list is built from a fresh query of every row for the grid's current
    ''' company.
    ''' </summary>
    Private Sub btnProcessAll_Click(sender As Object, e As EventArgs) Handles btnProcessAll.Click
        Dim blnProcessAll As Boolean = True
        Try
            ProcessAEHealthCheck(blnProcessAll)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub cboCompany_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCompany.SelectedIndexChanged
        Try
            If Me.Populated = True Then
                mobjDataGridView.objDALPagingFilters.intPageNumber = 1
                ' PopulateDGV builds a new grid object for the SelectedValue company starting at
                ' page 1, and it closes the form if that company has no rows; RefreshDataGrid then
                ' redraws the page.
                PopulateDGV(cboCompany.SelectedValue)
                RefreshDataGrid()
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub


End Class
