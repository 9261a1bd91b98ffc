' Shows the latest invoice state of every company in a chosen section in a paged grid, and lets
' the user create, edit, generate or delete those invoices. PopulateDGV fetches the whole section
' into mdtInvoiceStatus in one call and rebuilds the grid helper with a page count. Paging then
' goes through mobjPagingFilters, which SetFilters updates and the helper reads when RefreshDGV
' asks for a new page. mblnPopulated is cleared while the grid is rebuilt and set again
' afterwards; that flag stops the section combo's change event and the action buttons from acting
' on a half-loaded grid. After each action the grid is reloaded or refreshed, and SetDGVToCompany
' reselects the affected company.
#Region " Imports "

Imports DORVAVO.Datasets.Standard
Imports DORVAVO.Datasets.Extended
Imports GalneRen.Invoicing
Imports NORMEVEX

#End Region

Public Class frmCompanyInvoiceStatus

#Region " Declarations "

    ''' <summary>
    ''' False until the first load finishes, and False again while PopulateDGV or RefreshDGV
    ''' rebuilds the grid; SetActionButtonVisibility and the section change handler both check it.
    ''' </summary>
    Private mblnPopulated As Boolean = False
    ''' <summary>
    ''' Section, page number and rows per page for the visible page. SetFilters writes them and
    ''' PopulateDGV passes this object to the grid helper.
    ''' </summary>
    Private mobjPagingFilters As New DORVAVO.clsDALFilters
    ''' <summary>
    ''' One-based page shown in the grid. The page buttons set it and it drives the row offset in
    ''' SetDGVToCompany; section or page size changes reset it to 1.
    ''' </summary>
    Private mintPageNumber As Integer = 1

    'DATA GRID VIEW DECLARATIONS
    Private mobjDGV As New clsDataGridView
    ''' <summary>
    ''' Holds every row for the selected section, not just the visible page, so row positions in it
    ''' can be turned into page-relative grid indexes.
    ''' </summary>
    Private mdtInvoiceStatus As New dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Applies the shared design and icon, loads the data through Initialise, and only then
    ''' attaches the dirty handler.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'CREATE OBJECTS
        Dim objDesign As New NORMEVEX.Design.clsDesign
        ' The dirty handler is tied to the footer panel here, but it is only hooked to the form
        ' after Initialise has filled the controls.
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try

            'INITIALISE DESIGN
            objDesign.SetFormDesign(Me)

            'SET ICON
            modMain.DisplayFormIcon(Me)

            'SET INITIALISE
            Initialise()

            'SET DIRTY HANDLER
            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

#Region " General Methods "

    ''' <summary>
    ''' Fills the section list, picks defaults, then builds the grid; mblnPopulated stays False
    ''' until the end so the combo change events raised here skip their reload.
    ''' </summary>
    Private Function Populate() As Boolean

        Dim blnAns As Boolean = True        'ASSUME SUCCESS
        Dim objCombo As New clsComboBox

        Try

            objCombo.cboControl = cboSection
            objCombo.PopulateSections(objCombo)
            ' Defaults to the current company's section. The section change event this raises is
            ' ignored because mblnPopulated is still False.
            cboSection.SelectedValue = gobjGlobalData.CurrentCompany.FKSection
            ' Setting the index raises cboPageSize_SelectedIndexChanged, which has no populated
            ' guard and so loads the grid once, if the index was not already 4.
            cboPageSize.SelectedIndex = 4

            ' Filters must be set before PopulateDGV so the grid helper receives the chosen
            ' section and page size.
            SetFilters()
            PopulateDGV()

            mblnPopulated = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnAns
    End Function

    ''' <summary>
    ''' Copies the combo choices and mintPageNumber into mobjPagingFilters. If the page size text is
    ''' not a whole number, Convert.ToInt32 throws and the error is shown, and the function still
    ''' returns True.
    ''' </summary>
    Private Function SetFilters() As Boolean

        Dim blnAns As Boolean = True

        Try
            ' SelectedValue is late-bound here and is converted implicitly to the integer section
            ' key.
            mobjPagingFilters.intFKSection = cboSection.SelectedValue
            mobjPagingFilters.intPageNumber = mintPageNumber
            mobjPagingFilters.intRowsPerPage = Convert.ToInt32(cboPageSize.Text)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnAns
    End Function

    ''' <summary>
    ''' Shows another page of the already loaded table without fetching it again, then re-applies
    ''' the empty-grid panels and button visibility.
    ''' </summary>
    Private Function RefreshDGV() As Boolean

        'SETUP FUNCTION SUCCESS
        Dim blnAns As Boolean = True

        Try
            ' Clearing the flag keeps SelectionChanged, which fires while rows are swapped, from
            ' working out buttons on a partial page.
            mblnPopulated = False
            SetFilters()
            ' The grid helper reads the updated mobjPagingFilters that PopulateDGV handed it to
            ' choose which rows to show.
            mobjDGV.DisplayNewPage()
            CheckAndSetDGVNoRows()
            mblnPopulated = True
            SetActionButtonVisibility()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnAns

    End Function

    ''' <summary>
    ''' With no rows, the grid and paging panel are hidden and the empty message panel is shown in
    ''' their place; otherwise the reverse.
    ''' </summary>
    Private Function CheckAndSetDGVNoRows()

        'SETUP FUNCTION SUCCESS
        Dim blnAns As Boolean = True

        Try

            If dgvCompanies.Rows.Count > 0 Then
                dgvCompanies.Visible = True
                pnlNoDatagridRows.Visible = False
                pnlPaging.Visible = True
            Else
                dgvCompanies.Visible = False
                pnlNoDatagridRows.Visible = True
                pnlPaging.Visible = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnAns

    End Function

    ''' <summary>
    ''' Ticks the select box of the company with key intPK, if that company is on the visible page,
    ''' and scrolls to it. Nothing happens when the grid is empty, the key is absent, or the row
    ''' sits on another page.
    ''' </summary>
    Private Function SetDGVToCompany(ByVal intPK As Integer)

        'SETUP FUNCTION SUCCESS
        Dim blnAns As Boolean = True
        ' An empty table used only to read column names for the filter expression.
        Dim dtrInvoiceStatus As New dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable
        Dim drowCompanies() As DataRow = Nothing
        Dim drowCompany As DataRow = Nothing
        Dim dgvrowCompany As DataGridViewRow = Nothing
        Dim dgvSelectCompany As DataGridViewCheckBoxCell = Nothing

        Try

            If dgvCompanies.Rows.Count > 0 Then
                'RETRIEVE COMPANY DATA ROW
                drowCompanies = Nothing
                ' Builds a DataTable filter such as "lngPKCompany = 42" against the full-section
                ' table.
                drowCompanies = mdtInvoiceStatus.Select(dtrInvoiceStatus.lngPKCompanyColumn.ColumnName.ToString & " = " & intPK.ToString)
                If drowCompanies.Count > 0 Then
                    ' The full-table position is made page-relative. For example, table row 57 on
                    ' page 3 with 25 rows per page gives 57 - 2*25 = 7. This relies on the grid
                    ' page listing rows in the same order as mdtInvoiceStatus.
                    drowCompany = drowCompanies(0)
                    'RETRIEVE DATAGRID ROW FROM DATA ROW
                    Dim intRowIndex As Integer = mdtInvoiceStatus.Rows.IndexOf(drowCompany) - (mintPageNumber - 1) * mobjPagingFilters.intRowsPerPage
                    If intRowIndex >= 0 AndAlso intRowIndex < dgvCompanies.Rows.Count Then
                        dgvrowCompany = dgvCompanies.Rows.Item(intRowIndex)
                        dgvSelectCompany = dgvrowCompany.Cells("colSelect")
                        dgvSelectCompany.Value = dgvSelectCompany.TrueValue
                        dgvCompanies.Select()
                        ' The container scrolls 25 pixels for each row above the match, so grid
                        ' row 7 scrolls to 175.
                        pnlContainer.AutoScrollPosition = New Point(0, intRowIndex * 25)
                    End If
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnAns

    End Function

    ''' <summary>
    ''' Does the same as SetDGVToCompany for the logged-in company. It only acts when the selected
    ''' section is that company's own section, since otherwise the company cannot be in the table.
    ''' </summary>
    Private Function SetDGVToCurrentCompany()

        'SETUP FUNCTION SUCCESS
        Dim blnAns As Boolean = True
        Dim dtrInvoiceStatus As New dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable
        Dim drowCompanies() As DataRow = Nothing
        Dim drowCompany As DataRow = Nothing
        Dim dgvrowCompany As DataGridViewRow = Nothing
        Dim dgvSelectCompany As DataGridViewCheckBoxCell = Nothing

        Try

            If dgvCompanies.Rows.Count > 0 Then

                ' SelectedValue is late-bound, so this compares the combo value with the company's
                ' section key directly.
                If cboSection.SelectedValue = gobjGlobalData.CurrentCompany.FKSection Then
                    'RETRIEVE COMPANY DATA ROW
                    drowCompanies = Nothing
                    drowCompanies = mdtInvoiceStatus.Select(dtrInvoiceStatus.lngPKCompanyColumn.ColumnName.ToString & " = " & gobjGlobalData.CurrentCompany.PKCompany.ToString)
                    If drowCompanies.Count > 0 Then
                        drowCompany = drowCompanies(0)
                        'RETRIEVE DATAGRID ROW FROM DATA ROW
                        Dim intRowIndex As Integer = mdtInvoiceStatus.Rows.IndexOf(drowCompany) - (mintPageNumber - 1) * mobjPagingFilters.intRowsPerPage
                        If intRowIndex >= 0 AndAlso intRowIndex < dgvCompanies.Rows.Count Then
                            dgvrowCompany = dgvCompanies.Rows.Item(intRowIndex)
                            dgvSelectCompany = dgvrowCompany.Cells("colSelect")
                            dgvSelectCompany.Value = dgvSelectCompany.TrueValue
                            dgvCompanies.Select()
                            pnlContainer.AutoScrollPosition = New Point(0, intRowIndex * 25)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnAns

    End Function

    ''' <summary>
    ''' Fetches all rows for the selected section, works out the page count, and builds a new grid
    ''' helper bound to the shared paging filters. It then sets the empty-grid panels, reselects the
    ''' current company and updates the buttons.
    ''' </summary>
    Private Function PopulateDGV() As Boolean

        'SET FUNCTION SUCCESS
        Dim blnAns As Boolean = True
        Dim intPageCount As Integer
        Dim objInvoice As New BRASAVEL.clsInvoice
        intPageCount = 1
        ' A separate filter object so the fetch covers the whole section, while mobjPagingFilters
        ' keeps describing the visible page.
        Dim objFills As New DORVAVO.clsDALFilters

        Try
            mblnPopulated = False

            objFills.intFKSection = cboSection.SelectedValue
            objFills.intPageNumber = 1
            ' Asks for page 1 with 100000 rows per page, which pulls the whole section in one
            ' call; paging is then done by the grid helper.
            objFills.intRowsPerPage = 100000

            'ENSURE THE DGV IS RESET
            dgvCompanies.DataSource = Nothing
            ' Unbinding first lets Rows.Clear run, since rows cannot be cleared while the grid is
            ' data-bound.
            dgvCompanies.Rows.Clear()

            ' When the fetch returns False, the helper is not rebuilt and the grid stays cleared,
            ' so CheckAndSetDGVNoRows shows the empty panel.
            If objInvoice.GetCompanyInvoiceStatusBySection(objFills, mdtInvoiceStatus) Then

                ' The page count is rounded up so a part page counts. For example, 230 rows at 50
                ' per page gives 4.6, which becomes 5 pages.
                intPageCount = Math.Ceiling(mdtInvoiceStatus.Rows.Count / Convert.ToInt32(cboPageSize.Text))

                'SETUP DATA GRID VIEW WILL ALL OBJECTS
                mobjDGV = New clsDataGridView(GalneRen.PL.DataGridView.Enums.DataGridViewType.CompanyInvoiceStatus, _
                                                                dgvCompanies, _
                                                                pnlPaging, _
                                                                intPageCount)

                'ASSIGN CLASS LEVER FILTERS
                mobjDGV.objDALPagingFilters = mobjPagingFilters

                'SET DEFAULT DGV PAGE
                mobjDGV.DisplayNewPage()

                'ENSURE DATAGRIDVIEW IS SIZED CORRECTLY
                mobjDGV.ResizeDatagridHeight(mobjDGV)

            End If

            CheckAndSetDGVNoRows()
            ' Runs after the no-rows check so the selection is only tried on a visible, filled
            ' grid.
            SetDGVToCurrentCompany()

            mblnPopulated = True
            SetActionButtonVisibility()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnAns
    End Function

    ''' <summary>
    ''' Sets the form icon and runs Populate. Errors are shown, not thrown, so the function always
    ''' returns True.
    ''' </summary>
    Private Function Initialise()

        Dim blnAns As Boolean = True

        Try
            'SET FORM ICON
            modMain.DisplayFormIcon(Me)
            'POPULATE FORM
            Populate()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnAns
    End Function

#End Region

#Region " Button Events "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves each selected row whose status is Building and which has a latest invoice to
    ''' Generated. It reports if any update failed, then refreshes the page.
    ''' </summary>
    Private Sub btnGenerateInvoices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateInvoices.Click

        Dim dtrInvoiceStatus As New dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable
        Dim lngInvoiceCount As Integer
        Dim dtInvoice As dstInvoice.tblInvoiceDataTable
        Dim drInvoice As dstInvoice.tblInvoiceRow
        Dim lstMessages As List(Of BRASAVEL.clsBLLMessage)
        Dim lstSelectedRows As New List(Of DataGridViewRow)
        Dim objDGV As New clsDataGridView
        Dim objInvoice As New BRASAVEL.clsInvoice
        Dim dgvrow As DataGridViewRow

        dtInvoice = New dstInvoice.tblInvoiceDataTable
        lstMessages = New List(Of BRASAVEL.clsBLLMessage)

        Try

            drInvoice = Nothing

            'Retrieve the selected rows
            lstSelectedRows = objDGV.GetSelectedRows(dgvCompanies)

            'Check if there are rows selected
            If lstSelectedRows.Count >= 1 Then

                'Loop through each selected row
                For Each dgvrow In lstSelectedRows
                    ' Rows in any other status are skipped without a message.
                    If dgvrow.Cells(dtrInvoiceStatus.lngenmStatusColumn.ColumnName).Value = GalneRen.Invoicing.Enums.InvoiceStatus.Building Then
                        ' A latest-invoice key of 0 or less means there is no invoice to update.
                        If dgvrow.Cells(dtrInvoiceStatus.lngPKInvoiceLatestColumn.ColumnName).Value > 0 Then
                            'Update invoice with the generated status
                            Dim intMessageCount As Integer = lstMessages.Count
                            ' Failures are added to the shared lstMessages list. Comparing its
                            ' count before and after this call tells whether this particular row
                            ' failed.
                            objInvoice.SetInvoiceStatusToGenerated(CInt(dgvrow.Cells(dtrInvoiceStatus.lngPKInvoiceLatestColumn.ColumnName).Value), lstMessages)
                            If lstMessages.Count = intMessageCount Then
                                ' Marks the row at once, before RefreshDGV redraws the page.
                                dgvrow.Cells("Next Invoice Status").Value = "Generated"
                            End If
                        End If
                    End If
                Next

                ' One summary message covers every failed row; the details stay in lstMessages.
                If lstMessages.Count > 0 Then
                    DisplayInformationMessage("Unable to set one or more invoices to generated.")
                End If

                'Refresh the datagrid view
                RefreshDGV()

            Else
                DisplayInformationMessage("No companies selected.")
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Switching section refetches everything from page 1. The flag check skips the change Populate
    ''' makes while setting its default section.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged
        If mblnPopulated Then
            mintPageNumber = 1
            SetFilters()
            PopulateDGV()
        End If
    End Sub

    ''' <summary>
    ''' Opens the invoice builder for exactly one selected company, but only when the company has a
    ''' bureau assigned. Otherwise a help dialog is shown instead.
    ''' </summary>
    Private Sub btnCreateInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateInvoice.Click

        Dim frmBuildCompanyInvoice As New frmBuildCompanyInvoice
        Dim dtrCompany As dstCompany.tblCompanyRow
        Dim dtrInvoiceStatus As New dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable
        Dim dtblCompany As dstCompany.tblCompanyDataTable
        Dim frmDisplayMessage As frmDisplayMessage

        Dim lstSelectedRows As New List(Of DataGridViewRow)
        Dim objCompany As BRASAVEL.clsCompany
        Dim objDGV As New clsDataGridView

        objCompany = New BRASAVEL.clsCompany

        dtblCompany = New dstCompany.tblCompanyDataTable

        frmDisplayMessage = New frmDisplayMessage

        Try

            dtrCompany = Nothing

            'Get selected rows
            lstSelectedRows = objDGV.GetSelectedRows(dgvCompanies)

            'Only create an invoice for a single company
            If lstSelectedRows.Count = 1 Then

                With frmBuildCompanyInvoice
                    .FKCompany = lstSelectedRows.Item(0).Cells(dtrInvoiceStatus.lngPKCompanyColumn.ColumnName).Value
                    ' A key of 0 tells the builder to start a new invoice and not load an existing
                    ' one.
                    .PKInvoice = 0
                    ' The predicted due date is passed on only when the cell holds a valid date,
                    ' so blank or text cells leave the builder's default in place.
                    If IsDate(lstSelectedRows.Item(0).Cells("Predicted Next Invoice Due").Value) Then
                        .ExpectedInvoiceDate = lstSelectedRows.Item(0).Cells("Predicted Next Invoice Due").Value
                    End If

                    If objCompany.GetCompanyRow(lstSelectedRows.Item(0).Cells(dtrInvoiceStatus.lngPKCompanyColumn.ColumnName).Value, dtblCompany) Then

                        dtrCompany = dtblCompany.Rows(0)
                        ' A company without a bureau (key 0 or less) cannot be invoiced here. The
                        ' builder form is disposed unused on that branch.
                        If dtrCompany.lngFKContactBureau > 0 Then

                            .ShowDialog()
                            .Dispose()

                            'Refresh datagrid view
                            RefreshDGV()

                            'Set the dgv position to the edited invoice
                            SetDGVToCompany(.FKCompany)
                            SetActionButtonVisibility()

                        Else

                            ' Explains the missing bureau and gives a help link through the shared
                            ' message form.
                            frmDisplayMessage.strFormTitle = "Assign company to Bureau"
                            frmDisplayMessage.strMessage = "The selected company has not been assigned to a bureau. Please click more information for help assigning this company to a bureau."
                            frmDisplayMessage.strHyperlink = "https://help.payrollsuite.example/knowledgebase/assign-company-to-a-bureau/"
                            frmDisplayMessage.ShowDialog()
                            frmDisplayMessage.Dispose()
                            .Dispose()

                        End If

                    Else
                        DisplayInformationMessage("Unable to locate company.")
                    End If
                End With

            Else
                If lstSelectedRows.Count > 1 Then
                    DisplayInformationMessage("Unable to create an invoice for more than one company.")
                Else
                    DisplayInformationMessage("No company selected.")
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Opens the builder on the latest invoice of the one selected company, then refreshes the grid
    ''' and reselects that company.
    ''' </summary>
    Private Sub btnEditInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditInvoice.Click

        Dim frmBuildCompanyInvoice As New frmBuildCompanyInvoice
        Dim dtrInvoiceStatus As New dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable
        Dim lstSelectedRows As New List(Of DataGridViewRow)
        Dim objDGV As New clsDataGridView

        Try

            'Get selected rows
            lstSelectedRows = objDGV.GetSelectedRows(dgvCompanies)

            'Only edit an invoice for a single company
            If lstSelectedRows.Count = 1 Then
                With frmBuildCompanyInvoice
                    ' The latest invoice key is passed as is; no check is made here for a key
                    ' greater than 0.
                    .PKInvoice = lstSelectedRows.Item(0).Cells(dtrInvoiceStatus.lngPKInvoiceLatestColumn.ColumnName).Value
                    .FKCompany = lstSelectedRows.Item(0).Cells(dtrInvoiceStatus.lngPKCompanyColumn.ColumnName).Value
                    If IsDate(lstSelectedRows.Item(0).Cells("Predicted Next Invoice Due").Value) Then
                        .ExpectedInvoiceDate = lstSelectedRows.Item(0).Cells("Predicted Next Invoice Due").Value
                    End If
                    .ShowDialog()
                    .Dispose()

                    'Refresh datagrid view
                    RefreshDGV()

                    'Set the dgv position to the edited invoice
                    SetDGVToCompany(.FKCompany)
                    SetActionButtonVisibility()
                End With
            Else
                If lstSelectedRows.Count > 1 Then
                    DisplayInformationMessage("Unable to edit an invoice for more than one company.")
                Else
                    DisplayInformationMessage("No company selected.")
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' After confirmation, deletes the latest invoice of each selected company and reloads the
    ''' whole section.
    ''' </summary>
    Private Sub btnClearInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearInvoice.Click

        Dim dtrInvoiceStatus As New dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable
        Dim intUserResponse As Integer = 0
        Dim lstSelectedRows As New List(Of DataGridViewRow)
        Dim objDGV As New clsDataGridView
        Dim objInvoice As New BRASAVEL.clsInvoice
        Dim dgvrow As DataGridViewRow
        Dim strUserPrompt As String = ""

        Try

            'Get selected rows
            lstSelectedRows = objDGV.GetSelectedRows(dgvCompanies)

            'Check if rows are selected
            If lstSelectedRows.Count > 0 Then

                'Display user prompt
                If lstSelectedRows.Count = 1 Then
                    strUserPrompt = "Are you sure you want to delete this record?"
                Else
                    strUserPrompt = "Are you sure you want to delete the selected records?"
                End If

                ' The dialog offers Yes, No and Cancel, and only Yes goes on to delete.
                ' PopulateDGV then refetches mdtInvoiceStatus so the table reflects the deletions.
                intUserResponse = MessageBox.Show(strUserPrompt, "Delete Records", MessageBoxButtons.YesNoCancel)

                'If yes was clicked then continue
                If intUserResponse = vbYes Then

                    'Loop through selected rows
                    For Each dgvrow In lstSelectedRows

                        'Delete the temporary invoice
                        objInvoice.DeleteInvoiceRow(dgvrow.Cells(dtrInvoiceStatus.lngPKInvoiceLatestColumn.ColumnName).Value)
                    Next

                    'Refresh datagrid view
                    PopulateDGV()
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

#Region "Pagination"

    ''' <summary>
    ''' Reads the page number from the clicked button's caption. Text that is not a number shows an
    ''' error and returns 0, the Integer default.
    ''' </summary>
    Private Function GetSelectedPageNumber(ByVal sender As Object) As Integer
        'Setup variable
        Dim intPageNumber As Integer
        Try
            Dim btnClicked As Button = sender
            intPageNumber = Convert.ToInt32(btnClicked.Text)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return intPageNumber
    End Function

    ''' <summary>
    ''' Each numbered page button sets the page from its own caption and then shows that page from
    ''' the loaded table.
    ''' </summary>
    Private Sub btnPage1_Click(sender As Object, e As EventArgs) Handles btnPage1.Click
        mintPageNumber = GetSelectedPageNumber(sender)
        RefreshDGV()
    End Sub

    Private Sub btnPage2_Click(sender As Object, e As EventArgs) Handles btnPage2.Click
        mintPageNumber = GetSelectedPageNumber(sender)
        RefreshDGV()
    End Sub

    Private Sub btnPage3_Click(sender As Object, e As EventArgs) Handles btnPage3.Click
        mintPageNumber = GetSelectedPageNumber(sender)
        RefreshDGV()
    End Sub

    Private Sub btnPage4_Click(sender As Object, e As EventArgs) Handles btnPage4.Click
        mintPageNumber = GetSelectedPageNumber(sender)
        RefreshDGV()
    End Sub

    Private Sub btnPage5_Click(sender As Object, e As EventArgs) Handles btnPage5.Click
        mintPageNumber = GetSelectedPageNumber(sender)
        RefreshDGV()
    End Sub

    ''' <summary>
    ''' Steps back one page from the current page.
    ''' </summary>
    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click
        mintPageNumber = mintPageNumber - 1
        RefreshDGV()
    End Sub

    ''' <summary>
    ''' Steps forward one page from the current page.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        mintPageNumber = mintPageNumber + 1
        RefreshDGV()
    End Sub

    ''' <summary>
    ''' Unlike the section handler, this has no mblnPopulated check, so it also runs when Populate
    ''' sets the default page size.
    ''' </summary>
    Private Sub cboPageSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPageSize.SelectedIndexChanged
        'Setup the filters and then refresh the datagrid
        mintPageNumber = 1
        SetFilters()
        ' This is a full reload because the page count depends on the page size. mintPageNumber is
        ' reset to the first page.
        PopulateDGV()
    End Sub

#End Region

#Region " Button Visibility Control"

    ''' <summary>
    ''' Hides every action button first, then shows them by selection. With no selection, or before
    ''' loading ends, all stay hidden.
    ''' </summary>
    Private Function SetActionButtonVisibility() As Boolean

        'ASSUME SUCCESS
        Dim blnAns As Boolean = True

        'CREATE CLASS
        Dim lstSelectedRows As New List(Of DataGridViewRow)
        Dim objDGV As New clsDataGridView

        Try

            'ONLY THE FORM PRIMARY ACTION(S) ARE SHOWN AT THIS STAGE UNTIL A RECORD HAS BEEN DEFINED.
            btnCreateInvoice.Visible = False
            btnEditInvoice.Visible = False
            btnClearInvoice.Visible = False
            btnGenerateInvoices.Visible = False

            ' The flag is False during PopulateDGV and RefreshDGV, so the buttons stay hidden
            ' while rows are being swapped.
            If mblnPopulated Then

                If objDGV.GetSelectedRowCount(dgvCompanies) > 0 Then
                    'CHECK NUMBER OF RECORDS SELECTED.
                    lstSelectedRows = objDGV.GetSelectedRows(dgvCompanies)

                    'DETERMINE SHOW ACTION
                    If lstSelectedRows.Count = 1 Then
                        ' One row already Building can be generated, edited or cleared. Any other
                        ' single row can only get a new invoice.
                        If lstSelectedRows.Item(0).Cells("Next Invoice Status").Value = "Building" Then
                            btnGenerateInvoices.Visible = True
                            btnCreateInvoice.Visible = False
                            btnEditInvoice.Visible = True
                            btnClearInvoice.Visible = True
                        Else
                            btnGenerateInvoices.Visible = False
                            btnCreateInvoice.Visible = True
                            btnEditInvoice.Visible = False
                            btnClearInvoice.Visible = False
                        End If

                    Else
                        ' With several rows, only bulk generation is offered; create and edit need
                        ' exactly one company.
                        btnGenerateInvoices.Visible = True
                    End If
                End If

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnAns

    End Function

#End Region

#Region " Datagridview Events "

    ''' <summary>
    ''' Buttons follow the selection on every change.
    ''' </summary>
    Private Sub dgvCompanies_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCompanies.SelectionChanged

        SetActionButtonVisibility()

    End Sub


#End Region

#Region "Configure datagridview"

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Opens the invoicing configuration help page through the operating system's default
        ' handler.
        System.Diagnostics.Process.Start("https://help.payrollsuite.example/knowledgebase/configure-company-invoicing/")
    End Sub

    ''' <summary>
    ''' Shows the settings form modally, then refetches the grid.
    ''' </summary>
    Private Sub btnConfigure_Click(sender As Object, e As EventArgs) Handles btnConfigure.Click
        Try
            'NEW INSTANCE OF FORM
            Dim frmCompanyInvoiceSettings As New frmCompanyInvoiceSettings

            'SHOW FORM
            frmCompanyInvoiceSettings.ShowDialog()
            frmCompanyInvoiceSettings.Dispose()

            'REFRESH DATAGRIDVIEW
            PopulateDGV()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a grid helper for this grid and reads the clicked column's header text.
    ''' </summary>
    Private Sub dgvCompanies_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvCompanies.ColumnHeaderMouseClick

        Try
            Dim strColumn As String = ""
            Dim objDGV As New clsDataGridView
            objDGV.dgvControl = dgvCompanies

            ' A row index of -1 means the click landed on the header row, so the column caption
            ' can be read.
            If e.RowIndex = -1 Then
                strColumn = dgvCompanies.Columns(e.ColumnIndex).HeaderText
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

End Class
