Imports System.ComponentModel
Imports System.Collections.Generic
Imports DORVAVO
Imports DORVAVO.Datasets.Extended
Imports DORVAVO.Datasets.Standard
Imports NORMEVEX
Imports GalneRen.Generic
Imports GalneRen.Generic.Constants

''' <summary>
''' Dashboard form for client invoices. It keeps three invoice tables: the full load, the filtered
''' set shown in the grid, and the set for KPIs. The action buttons work on the selected grid rows
''' and either update the cached tables in place or reload them.
''' </summary>
Public Class frmInvoiceDashboard

#Region "Enums"

    ''' <summary>
    ''' The type of KPI that has been selected
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum enmKPITypes
        ''' <summary>
        ''' These values only pick which KPI button and label get the selected tags in
        ''' SetKPIColours.
        ''' </summary>
        AllInvoices = 0
        NotApproved = 1
        NotSent = 2
        Overdue = 3
        NotPaid = 4
    End Enum

#End Region

#Region "Declarations"

    ''' <summary>
    ''' All Invioces
    ''' </summary>
    ''' <remarks></remarks>
    Private mdtInvoiceDashboard As New dstxInvoiceDashboard.vwInvoiceDashboardDataTable

    ''' <summary>
    ''' Filtered invoices
    ''' </summary>
    ''' <remarks></remarks>
    Private mdtInvoiceDashboardFiltered As New dstxInvoiceDashboard.vwInvoiceDashboardDataTable

    ''' <summary>
    ''' Invoices used for KPI
    ''' </summary>
    ''' <remarks></remarks>
    Private mdtInvoiceDashboardKPIs As New dstxInvoiceDashboard.vwInvoiceDashboardDataTable

    ''' <summary>
    ''' Container for all the filters
    ''' </summary>
    ''' <remarks></remarks>
    Private mobjInvoiceFilters As New clsDALInvoiceFilters

    ''' <summary>
    ''' Current page number of the filtered results
    ''' </summary>
    ''' <remarks></remarks>
    Private mintPageNumber As Integer = 0

    ''' <summary>
    ''' Locks certain parts of the form until initialisation is complete
    ''' </summary>
    ''' <remarks></remarks>
    Private mblnPopulated = False

    ''' <summary>
    ''' Datagrid helper tools
    ''' </summary>
    ''' <remarks></remarks>
    Private mobjDGV As New clsDataGridView

#End Region

#Region "Initialisation Code"

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New clsDirtyHandler(Me.pnlFooter)

        Try
            With objDesign
                Call .SetFormDesign(Me)
            End With

            Call DisplayFormIcon(Me)

            Call Initialise()

            Call objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' As in the other helpers on this form, an exception is shown through gobjMessage and the
    ''' result stays True, so the return value does not report failure.
    ''' </summary>
    Private Function Initialise() As Object

        Dim blnReturn As Boolean = True

        Try
            Call DisplayFormIcon(Me)

            Call Populate()

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Initialise = blnReturn

    End Function

    ''' <summary>
    ''' Order matters. The combos set cboPageSize.Text, which PageDGV reads as rows per page, and
    ''' SetKPIs counts from the KPI table that PopulateDGV fills.
    ''' </summary>
    Private Function Populate() As Object
        Dim blnReturn As Boolean = True
        Dim objDGV As New clsDataGridView

        Try

            'Reset default filters and set values in the dropdowns
            Call PopulateComboBoxes()

            'Populate DGV
            Call PopulateDGV()

            'Set KPIs
            Call SetKPIs()

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Populate = blnReturn
    End Function

    ''' <summary>
    ''' Reloads every invoice and shows the first page. mblnPopulated is False while this runs, so
    ''' PageDGV's call to SetActionButtonVisibility leaves all action buttons hidden. Selecting the
    ''' first row only after the flag is set lets that selection change show them.
    ''' </summary>
    Private Function PopulateDGV() As Object
        Dim blnReturn As Boolean = True
        Dim objDGV As New clsDataGridView

        Try
            'Locks certain parts of the form until initialisation is complete
            mblnPopulated = False

            'Change the multiselect default value
            If Not gobjGlobalData.Specialist Then
                ' Only Specialist users keep multi-row selection. Everyone else gets one row at a
                ' time, so the multi-row branch of SetActionButtonVisibility is reached only by
                ' Specialists.
                dgvInvoices.MultiSelect = False
            End If

            'Resets DTs each time the filters are applied
            mdtInvoiceDashboard = New dstxInvoiceDashboard.vwInvoiceDashboardDataTable
            mdtInvoiceDashboardFiltered = New dstxInvoiceDashboard.vwInvoiceDashboardDataTable
            mdtInvoiceDashboardKPIs = New dstxInvoiceDashboard.vwInvoiceDashboardDataTable

            'Gets invoices that match the current search parameters
            With objDGV

                .dgvControl = Me.dgvInvoices

                Call .PopulateInvoiceDashboard(objDGV, mdtInvoiceDashboard)

            End With

            'Set filtered data to current datatable of invoices
            mdtInvoiceDashboardFiltered = mdtInvoiceDashboard

            'Set the data that the KPIs will be based on
            mdtInvoiceDashboardKPIs = mdtInvoiceDashboard

            'Page datagrid
            Call PageDGV()

            'If we have results...
            If dgvInvoices.Rows.Count > 0 Then
                'Free form up
                pnlNoDatagridRows.Visible = False
                ' The paging panel is shown only when there are rows to page.
                dgvInvoices.Visible = True
                pnlPaging.Visible = True
            Else
                'Show no results message
                pnlNoDatagridRows.Visible = True
                dgvInvoices.Visible = False
                pnlPaging.Visible = False
            End If

            'Resize datagrid to fit the resolution of the screen
            Call objDGV.ResizeDatagridHeight(objDGV)

            'Set the dgv
            mobjDGV.dgvControl = dgvInvoices

            'Allow changes
            mblnPopulated = True

            'Select the first row
            mobjDGV.SelectFirstRow(mobjDGV)

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        PopulateDGV = blnReturn
    End Function

    Private Function PopulateComboBoxes() As Object
        Dim blnReturn As Boolean = True
        Dim objCBO As New clsComboBox

        Try
            'Set the section cbo
            objCBO.cboControl = cboFilterSection
            If objCBO.PopulateSectionsWithAllSectionsItem(objCBO) Then
                cboFilterSection.SelectedIndex = 0
            End If

            'Set the company cbo
            objCBO.cboControl = cboFilterCompany
            If objCBO.PopulateCompaniesWithAllCompaniesItem(objCBO, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.CompanyName) Then
                cboFilterCompany.SelectedIndex = 0
            End If

            ' 250 is the largest entry in the designer list (25, 50, 75, 100, 250) and is the
            ' rows-per-page value PageDGV passes on.
            cboPageSize.Text = 250

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try


        PopulateComboBoxes = blnReturn
    End Function

    ''' <summary>
    ''' Copies the search sidebar into mobjInvoiceFilters. intenmStatus and dtmPaymentDue are not
    ''' touched here, so a search keeps whichever KPI filter was last chosen.
    ''' </summary>
    Private Function SetFilters() As Object
        Dim blnReturn As Boolean = True
        Dim objFormMessage As New frmDisplayMessage

        Try
            'Initialise filter values
            mobjInvoiceFilters.dtmInvoiceDateFrom = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
            mobjInvoiceFilters.dtmInvoiceDateTo = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
            mobjInvoiceFilters.intInvoiceTotal = 0

            'Set values from conrols on the form
            mobjInvoiceFilters.intFKSection = cboFilterSection.SelectedValue
            mobjInvoiceFilters.intFKCompany = cboFilterCompany.SelectedValue
            mobjInvoiceFilters.strCompanyReference = ""
            mobjInvoiceFilters.strInvoiceNumber = txtInvoiceSearchNumber.Text

            'This is a horrible hack so that we track the data type of an invoice in the future we should have a pl type that does this
            If clsDate.IsDateTime(txtSearchFrom.Text) Then
                ' The text becomes a Date by implicit conversion, which follows the current
                ' culture.
                mobjInvoiceFilters.dtmInvoiceDateFrom = txtSearchFrom.Text
            ElseIf txtSearchFrom.Text <> "" Then
                objFormMessage.strFormTitle = "Invalid Date"
                objFormMessage.strMessage = "You must enter a valid Invoice From date using the format dd/MM/yyyy"
                objFormMessage.strHyperlink = ""
                objFormMessage.ShowDialog()
            End If

            If clsDate.IsDateTime(txtSearchTo.Text) Then
                mobjInvoiceFilters.dtmInvoiceDateTo = txtSearchTo.Text
            ElseIf txtSearchTo.Text <> "" Then
                objFormMessage.strFormTitle = "Invalid Date"
                objFormMessage.strMessage = "You must enter a valid Invoice To date using the format dd/MM/yyyy"
                objFormMessage.strHyperlink = ""
                objFormMessage.ShowDialog()
            End If

            If clsDate.IsDateTime(txtSearchTo.Text) And clsDate.IsDateTime(txtSearchFrom.Text) Then
                If Convert.ToDateTime(txtSearchTo.Text) < Convert.ToDateTime(txtSearchFrom.Text) Then
                    objFormMessage.strFormTitle = "Invalid Date"
                    objFormMessage.strMessage = "The to date cannot be before the from date."
                    objFormMessage.strHyperlink = ""
                    objFormMessage.ShowDialog()

                    'Reset the dates
                    mobjInvoiceFilters.dtmInvoiceDateFrom = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                    mobjInvoiceFilters.dtmInvoiceDateTo = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                End If
            End If


            If txtInvoiceSearchTotal.Text <> "" Then
                ' A total that is not a number throws here. The error is shown, intInvoiceTotal
                ' keeps 0, and the search runs with no total filter.
                mobjInvoiceFilters.intInvoiceTotal = Convert.ToDouble(txtInvoiceSearchTotal.Text)
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        SetFilters = blnReturn
    End Function

    ''' <summary>
    ''' Builds the filtered table from mdtInvoiceDashboard as already loaded. Fresh data needs
    ''' PopulateDGV.
    ''' </summary>
    Private Function ApplyFilters() As Object
        Dim blnReturn As Boolean = True
        Dim objDGV As New clsDataGridView

        Try
            With objDGV
                .dgvControl = dgvInvoices

                'Reset invoices filtered
                mdtInvoiceDashboardFiltered = New dstxInvoiceDashboard.vwInvoiceDashboardDataTable

                ' A False result shows the no-results panel instead of the grid. Unlike
                ' PopulateDGV, pnlPaging is left as it was.
                If objDGV.FilterInvoiceDashboard(objDGV, mobjInvoiceFilters, mdtInvoiceDashboard, mdtInvoiceDashboardFiltered, mdtInvoiceDashboardKPIs) Then
                    'Free form up
                    pnlNoDatagridRows.Visible = False
                    dgvInvoices.Visible = True
                Else
                    'Show no results message
                    pnlNoDatagridRows.Visible = True
                    dgvInvoices.Visible = False
                End If
            End With

            'Resets the kpis
            Call SetKPIs()

            'Resize datagrid to fit the resolution of the screen
            Call objDGV.ResizeDatagridHeight(objDGV)

            'Select first row
            If dgvInvoices.MultiSelect = False Then
                mobjDGV.SelectFirstRow(mobjDGV)
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        ApplyFilters = blnReturn
    End Function


    Private Function SetKPIs() As Object
        Dim blnReturn As Boolean = True
        Dim objKPI As New clsKPI
        Dim intCountActive As Integer = 0
        Dim intCountWaiting As Integer = 0
        Dim intCountResolved As Integer = 0
        Dim intCountWarning As Integer = 0
        Dim intCountNotPaid As Integer = 0

        ' The counts come from the KPI table rather than the filtered grid table. The outputs
        ' map by position: Active to All Invoices,
        ' Waiting to Not Approved, Resolved to Not Sent, Warning to Overdue and NotPaid to Not
        ' Paid.
        Try
            'Get KPI Results
            Call objKPI.GetInvoiceDashboardKPIs(intCountActive, intCountWaiting, intCountResolved, intCountWarning, intCountNotPaid, mdtInvoiceDashboardKPIs)

            'Set Labels
            lblKPIAllInvoices.Text = intCountActive.ToString
            lblKPINotApproved.Text = intCountWaiting.ToString
            lblKPINotSent.Text = intCountResolved.ToString
            lblKPIOverdue.Text = intCountWarning.ToString
            lblKPINotPaid.Text = intCountNotPaid.ToString
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        SetKPIs = blnReturn
    End Function

#End Region

#Region "Search"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'Close form
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only one sidebar is shown at a time. Opening search first closes the filter sidebar, which
    ''' sits in the same place on the right.
    ''' </summary>
    Private Sub btnDisplaySearch_Click(sender As System.Object, e As System.EventArgs) Handles btnDisplaySearch.Click

        'Hide the filter sidebar
        Call HideFilterSideBar()

        If pnlSearchSideBar.Visible = True Then
            'Hide the search sidebar
            Call HideSearchSideBar()
        Else
            'Display the search sidebar
            Call ShowSearchSideBar()
        End If

    End Sub

    ''' <summary>
    ''' pnlMain is narrowed by the sidebar width plus a 20-pixel margin. With the 255-wide sidebar
    ''' and a form 1260 wide, pnlMain becomes 985.
    ''' </summary>
    Private Sub ShowSearchSideBar()

        'Display the search sidebar
        pnlSearchSideBar.Visible = True

        'Resize the main panel to make room
        pnlMain.Width = (Me.Width - pnlSearchSideBar.Width) - 20

    End Sub

    ''' <summary>
    ''' Restores pnlMain to the form width less the same 20-pixel margin.
    ''' </summary>
    Private Sub HideSearchSideBar()

        'Hide the search sidebar
        pnlSearchSideBar.Visible = False

        'Resize the main panel 
        pnlMain.Width = Me.Width - 20
        pnlSearchSideBar.BringToFront()

    End Sub

    Private Sub btnDisplayFilter_Click(sender As System.Object, e As System.EventArgs)
        'Hide the search sidebar first
        Call HideSearchSideBar()

        If pnlFilterSidebar.Visible = True Then
            'Already visible, hide instead
            Call HideFilterSideBar()
        Else
            'Not visible, show the sidebar instead
            Call ShowFilterSideBar()
        End If

    End Sub

    Private Sub ShowFilterSideBar()

        'Displays the sidebar
        pnlFilterSidebar.Visible = True

        'Makes room
        pnlMain.Width = (Me.Width - pnlFilterSidebar.Width) - 20

    End Sub

    Private Sub HideFilterSideBar()

        'Hides the sidebar
        pnlFilterSidebar.Visible = False

        'Resize the main panel 
        pnlMain.Width = Me.Width - 20
        pnlFilterSidebar.BringToFront()

    End Sub

#End Region

#Region "Action Buttons"

#Region "Invoice"

    ''' <summary>
    ''' Needs exactly one selected row. The report runs only if the row's company has a contact of
    ''' type InvoicePerson; otherwise the user is told where to add one.
    ''' </summary>
    Private Sub btnViewInvoice_Click(sender As System.Object, e As System.EventArgs) Handles btnViewInvoice.Click
        Dim objDataSet As New DataSet
        Dim lstobjSelectedRows As New List(Of DataGridViewRow)
        Dim dtInvoiceDashboard As New dstxInvoiceDashboard.vwInvoiceDashboardDataTable
        Dim objBLLInvoice As New BRASAVEL.clsPerson
        Dim dtContact As New dstPerson.tblPersonDataTable
        Dim lstobjErrors As New List(Of GalneRen.Generic.clsMessage)

        Try
            'Get the selected rows
            lstobjSelectedRows = mobjDGV.GetSelectedRows(dgvInvoices)

            'Make sure only 1 row has been selected
            If lstobjSelectedRows.Count = 1 Then
                'Get the contact if no contact available then inform user else run report
                For Each objSelectedRow As DataGridViewRow In lstobjSelectedRows
                    ' Cells are looked up by the typed table's column names, so the grid columns
                    ' must carry the same names as vwInvoiceDashboard.
                    If objBLLInvoice.GetPersonForCompanyByContactType(GalneRen.Generic.Enums.ContactType.Invoice, objSelectedRow.Cells(dtInvoiceDashboard.lngPKCompanyColumn.ColumnName).Value, dtContact) Then
                        Call GenerateInvoiceReport(objSelectedRow.Cells(dtInvoiceDashboard.lngPKInvoiceColumn.ColumnName).Value, GalneRen.Reports.Enums.ReportAction.PrintPreview, lstobjErrors)
                    Else
                        Call DisplayInformationMessage("Company does not have a Invoice Contact configured. Go to Company > Contacts to configure a contact.")
                    End If
                Next
            Else
                Call DisplayInformationMessage("Only one invoice must be selected.")
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#Region "Search Events"

    ''' <summary>
    ''' SetFilters must run first, because ApplyFilters reads mobjInvoiceFilters.
    ''' </summary>
    Private Sub btnInvoiceSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnInvoiceSearch.Click

        'Set new filters
        Call SetFilters()

        'Apply filters
        Call ApplyFilters()

        'Resets the kpis
        Call SetKPIs()

    End Sub

    Private Function GetSelectedPageNumber(sender As Object) As Integer
        Dim intReturnPageNumber As Integer
        Dim objSender As Button

        Try
            objSender = CType(sender, Button)

            ' The page number is the button caption, so btnPage1 to btnPage5 request whatever
            ' number they show. A non-numeric caption shows an error and returns 0.
            intReturnPageNumber = Convert.ToInt32(objSender.Text)
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        GetSelectedPageNumber = intReturnPageNumber
    End Function

    Private Function PageDGV() As Boolean
        Dim blnReturn As Boolean
        Dim intPageSize As Integer

        'Set the filter object to get its values from the filter
        Dim objFilters As New clsDALFilters


        Try

            'Select the pagesize
            If cboPageSize.Items.Count > 0 Then
                If cboPageSize.SelectedValue > 0 Then
                    intPageSize = cboPageSize.SelectedValue
                Else
                    intPageSize = 250
                End If
            Else
                intPageSize = 250
            End If

            'Select the datagridview from the form and page it
            Dim objDGV As New clsDataGridView
            objDGV.dgvControl = dgvInvoices

            ' mintPageNumber is kept between calls and is not reset by a new search or a reload.
            objFilters.intPageNumber = mintPageNumber
            ' Rows per page come from the combo's text, as set at load, or the value above when
            ' the text is not a number.
            Dim intTextPageSize As Integer
            If Integer.TryParse(cboPageSize.Text, intTextPageSize) Then
                objFilters.intRowsPerPage = intTextPageSize
            Else
                objFilters.intRowsPerPage = intPageSize
            End If


            objDGV.PageDataGridView(objDGV, mdtInvoiceDashboardFiltered, objFilters, pnlPaging)

            'Set buttons appropriately
            SetActionButtonVisibility()

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        PageDGV = blnReturn
    End Function

    Private Sub btnPage1_Click(sender As System.Object, e As System.EventArgs) Handles btnPage1.Click
        mintPageNumber = GetSelectedPageNumber(sender)

        PageDGV()
    End Sub

    Private Sub btnPage2_Click(sender As System.Object, e As System.EventArgs) Handles btnPage2.Click
        mintPageNumber = GetSelectedPageNumber(sender)

        PageDGV()
    End Sub

    Private Sub btnPage3_Click(sender As System.Object, e As System.EventArgs) Handles btnPage3.Click
        mintPageNumber = GetSelectedPageNumber(sender)

        PageDGV()
    End Sub

    Private Sub btnPage4_Click(sender As System.Object, e As System.EventArgs) Handles btnPage4.Click
        mintPageNumber = GetSelectedPageNumber(sender)

        PageDGV()
    End Sub

    Private Sub btnPage5_Click(sender As System.Object, e As System.EventArgs) Handles btnPage5.Click
        mintPageNumber = GetSelectedPageNumber(sender)

        PageDGV()
    End Sub

    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        mintPageNumber += 1

        PageDGV()
    End Sub

    Private Sub btnPrevious_Click(sender As System.Object, e As System.EventArgs) Handles btnPrevious.Click
        mintPageNumber -= 1

        PageDGV()
    End Sub

    ''' <summary>
    ''' Applies a status to every selected row, saving through clsInvoice with the current user and
    ''' time, then refreshes the KPI counts and buttons. Returns False only when no row is selected.
    ''' </summary>
    Private Function SetInvoiceStatus(vintenmInvioiceStatus As GalneRen.Invoicing.Enums.InvoiceStatus) As Object
        Dim blnReturn As Boolean = True
        Dim dtInvoiceDashboard As New dstxInvoiceDashboard.vwInvoiceDashboardDataTable
        Dim lstobjSelectedRows As New List(Of DataGridViewRow)
        Dim objBLLInvoice As New BRASAVEL.clsInvoice
        Dim lstobjErrors As New List(Of BRASAVEL.clsBLLMessage)

        Try

            'Gets the selected rows from the grid
            lstobjSelectedRows = mobjDGV.GetSelectedRows(dgvInvoices)

            'Checks contents of list - should always contain a row
            If lstobjSelectedRows.Count >= 1 Then
                'Loop through each selected rows
                For Each drReportLocation As DataGridViewRow In lstobjSelectedRows

                    'Changes the invoice status based on what's selected
                    Select Case vintenmInvioiceStatus

                            'Sets the invoice as approved from generated
                        Case GalneRen.Invoicing.Enums.InvoiceStatus.Approved
                            ' Approve only moves invoices that are still Generated. Selected rows
                            ' in any other state are skipped without a message.
                            If drReportLocation.Cells(dtInvoiceDashboard.lngenmStatusColumn.ColumnName).Value = GalneRen.Invoicing.Enums.InvoiceStatus.Generated Then
                                Call objBLLInvoice.SetInvoiceStatusToApproved(drReportLocation.Cells(dtInvoiceDashboard.lngPKInvoiceColumn.ColumnName).Value, gobjGlobalData.CurrentUser.PKUser, Date.Now, lstobjErrors)

                                ' The grid cell is set by hand so that SetActionButtonVisibility,
                                ' which reads this text, shows the right buttons without a reload.
                                drReportLocation.Cells("Status").Value = "Approved"

                                Call UpdateDataTableStatus(drReportLocation.Cells(dtInvoiceDashboard.lngPKInvoiceColumn.ColumnName).Value, drReportLocation.Cells(dtInvoiceDashboard.lngPKCompanyColumn.ColumnName).Value, GalneRen.Invoicing.Enums.InvoiceStatus.Approved)
                            End If

                            'Sets the invoice as paid from sent
                        Case GalneRen.Invoicing.Enums.InvoiceStatus.Paid
                            ' Paid only applies to Sent invoices. Other selected rows are left as
                            ' they are.
                            If drReportLocation.Cells(dtInvoiceDashboard.lngenmStatusColumn.ColumnName).Value = GalneRen.Invoicing.Enums.InvoiceStatus.Sent Then
                                Call objBLLInvoice.SetInvoiceStatusToPaid(drReportLocation.Cells(dtInvoiceDashboard.lngPKInvoiceColumn.ColumnName).Value, gobjGlobalData.CurrentUser.PKUser, Date.Now, lstobjErrors)
                                drReportLocation.Cells("Status").Value = "Paid"

                                Call UpdateDataTableStatus(drReportLocation.Cells(dtInvoiceDashboard.lngPKInvoiceColumn.ColumnName).Value, drReportLocation.Cells(dtInvoiceDashboard.lngPKCompanyColumn.ColumnName).Value, GalneRen.Invoicing.Enums.InvoiceStatus.Paid)
                            End If

                            'Sets the invoice as cancelled
                        Case GalneRen.Invoicing.Enums.InvoiceStatus.Cancelled
                            ' Cancel has no status guard here. btnInvoiceCancel_Click decides
                            ' beforehand which invoice may be cancelled.
                            Call objBLLInvoice.SetInvoiceStatusToCancelled(drReportLocation.Cells(dtInvoiceDashboard.lngPKInvoiceColumn.ColumnName).Value, gobjGlobalData.CurrentUser.PKUser, Date.Now, lstobjErrors)
                            drReportLocation.Cells("Status").Value = "Cancelled"

                            Call UpdateDataTableStatus(drReportLocation.Cells(dtInvoiceDashboard.lngPKInvoiceColumn.ColumnName).Value, drReportLocation.Cells(dtInvoiceDashboard.lngPKCompanyColumn.ColumnName).Value, GalneRen.Invoicing.Enums.InvoiceStatus.Cancelled)

                    End Select
                Next

                'Resets the kpis
                Call SetKPIs()

                'Set the buttons appropriately
                SetActionButtonVisibility()

            Else
                blnReturn = False
                Call DisplayInformationMessage("No companies selected.")
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        SetInvoiceStatus = blnReturn
    End Function

    ''' <summary>
    ''' Writes the new status into the cached tables so the grid, the KPIs and later filtering match
    ''' the saved change without a reload.
    ''' </summary>
    Private Function UpdateDataTableStatus(vintPKInvoice As Integer, vintPKCompany As Integer, vintenmInvioiceStatus As GalneRen.Invoicing.Enums.InvoiceStatus) As Boolean
        Dim blnReturn As Boolean = True
        Dim objBLLInvoice As New BRASAVEL.clsInvoice
        Dim dtInvoiceDashboard As New dstxInvoiceDashboard.vwInvoiceDashboardDataTable
        Dim drInvoiceDashboard As dstxInvoiceDashboard.vwInvoiceDashboardRow = dtInvoiceDashboard.NewRow()

        Dim enmStatusCategory As New GalneRen.Invoicing.EnumConversion.clsEnumConversion
        Dim strStatusText As String = ""

        Try
            'Get Text From Enum
            enmStatusCategory.GetInvoiceStatusConstantFromEnum(vintenmInvioiceStatus, strStatusText)

            'Update main datagridview datatable 
            drInvoiceDashboard = dtInvoiceDashboard.NewRow()
            ' Rows are found by the composite key of invoice and company. If a table lacks the
            ' row, FindBy returns Nothing and the assignment throws, so the tables after it are
            ' left unchanged once the error is shown.
            drInvoiceDashboard = Me.mdtInvoiceDashboard.FindBylngPKInvoicelngPKCompany(vintPKInvoice, vintPKCompany)
            ' Both the numeric status and its display text are written. SetInvoiceStatus tests the
            ' enum column, while SetActionButtonVisibility and btnInvoiceCancel_Click test the
            ' "Status" text.
            drInvoiceDashboard.lngenmStatus = vintenmInvioiceStatus
            drInvoiceDashboard("Status") = strStatusText

            'Update filtered datagridview datatable 
            drInvoiceDashboard = dtInvoiceDashboard.NewRow()
            drInvoiceDashboard = Me.mdtInvoiceDashboardFiltered.FindBylngPKInvoicelngPKCompany(vintPKInvoice, vintPKCompany)
            drInvoiceDashboard.lngenmStatus = vintenmInvioiceStatus
            drInvoiceDashboard("Status") = strStatusText

            'Update kpi datagridview datatable 
            drInvoiceDashboard = dtInvoiceDashboard.NewRow()
            drInvoiceDashboard = Me.mdtInvoiceDashboardKPIs.FindBylngPKInvoicelngPKCompany(vintPKInvoice, vintPKCompany)
            drInvoiceDashboard.lngenmStatus = vintenmInvioiceStatus
            drInvoiceDashboard("Status") = strStatusText

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        UpdateDataTableStatus = blnReturn

    End Function

    Private Sub btnInvoiceApprove_Click(sender As System.Object, e As System.EventArgs) Handles btnInvoiceApprove.Click
        Call SetInvoiceStatus(GalneRen.Invoicing.Enums.InvoiceStatus.Approved)
    End Sub

    ''' <summary>
    ''' The grid is reloaded whatever the dialog returns, so changes made in frmInvoiceSelection
    ''' show up.
    ''' </summary>
    Private Sub btnInvoiceSend_Click(sender As System.Object, e As System.EventArgs) Handles btnInvoiceSend.Click
        Dim objNewForm As New frmInvoiceSelection
        Try
            objNewForm.SelectedRows = mobjDGV.GetSelectedRows(dgvInvoices)

            objNewForm.ShowDialog()

            PopulateDGV()
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        Finally
            objNewForm.Dispose()
        End Try
    End Sub

    Private Sub btnInvoicePaid_Click(sender As System.Object, e As System.EventArgs) Handles btnInvoicePaid.Click
        Dim lstobjSelectedRows As New List(Of DataGridViewRow)
        Dim dtInvoiceDashboard As New dstxInvoiceDashboard.vwInvoiceDashboardDataTable

        Try
            'Sets the invoice as paid from sent
            Call SetInvoiceStatus(GalneRen.Invoicing.Enums.InvoiceStatus.Paid)

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works on exactly one row; with more rows selected nothing happens. Sent and Paid invoices
    ''' are credited through frmBuildCompanyInvoice. Other invoices are cancelled, except ones
    ''' already Credited or Cancelled.
    ''' </summary>
    Private Sub btnInvoiceCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnInvoiceCancel.Click
        Dim lstobjSelectedRows As New List(Of DataGridViewRow)
        Dim objfrmBuildCompanyInvoice As New frmBuildCompanyInvoice
        Dim dtInvoiceDashboard As New dstxInvoiceDashboard.vwInvoiceDashboardDataTable

        Try
            'Make sure a row has been selected
            If mobjDGV.GetSelectedRowCount(dgvInvoices) > 0 Then
                'Get the selected rows from the datagrid
                lstobjSelectedRows = mobjDGV.GetSelectedRows(dgvInvoices)

                'Check the number of selected rows have been made equal to one
                If lstobjSelectedRows.Count = 1 Then

                    'If so perform selected actions
                    If lstobjSelectedRows(0).Cells("Status").Value = "Sent" Or _
                        lstobjSelectedRows(0).Cells("Status").Value = "Paid" Then

                        'Get the invoice pk of the supposed to be credited invoice
                        objfrmBuildCompanyInvoice.PKInvoiceToCredit = lstobjSelectedRows(0).Cells(dtInvoiceDashboard.lngPKInvoiceColumn.ColumnName).Value
                        ' The credit form needs both the invoice to credit and its company.
                        objfrmBuildCompanyInvoice.FKCompany = lstobjSelectedRows(0).Cells(dtInvoiceDashboard.lngPKCompanyColumn.ColumnName).Value

                        'This will allow the user to create a credit invoice
                        If objfrmBuildCompanyInvoice.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                            'Set the invoice credit
                            Call SetInvoiceStatus(GalneRen.Invoicing.Enums.InvoiceStatus.Credited)

                            'Repopulates the datagrid
                            Call PopulateDGV()
                        End If

                        'Any cancelled or credited invoices cannot be cancelled again
                    ElseIf Not (lstobjSelectedRows(0).Cells("Status").Value = "Credited" Or _
                            lstobjSelectedRows(0).Cells("Status").Value = "Cancelled") Then

                        'Just cancel the invoice
                        Call SetInvoiceStatus(GalneRen.Invoicing.Enums.InvoiceStatus.Cancelled)
                    End If

                End If
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#Region "KPI Events"

    ''' <summary>
    ''' The KPI buttons reuse the search values already held in mobjInvoiceFilters and only change
    ''' the status and payment-due parts before filtering.
    ''' </summary>
    Private Sub btnKPIAllInvoices_Click(sender As System.Object, e As System.EventArgs) Handles btnKPIAllInvoices.Click
        Try
            'Reset Filters
            mobjInvoiceFilters.intenmStatus = 0
            mobjInvoiceFilters.dtmPaymentDue = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE

            'Apply Filters
            Call ApplyFilters()

            'Set KPI Colours
            Call SetKPIColours(enmKPITypes.AllInvoices)
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnKPINotApproved_Click(sender As System.Object, e As System.EventArgs) Handles btnKPINotApproved.Click
        Try
            'Set filters
            mobjInvoiceFilters.intenmStatus = GalneRen.Invoicing.Enums.InvoiceStatus.Generated
            mobjInvoiceFilters.dtmPaymentDue = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE


            'Apply Filters
            Call ApplyFilters()

            'Set KPI Colours
            Call SetKPIColours(enmKPITypes.NotApproved)
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnKPINotSent_Click(sender As System.Object, e As System.EventArgs) Handles btnKPINotSent.Click
        Try
            'Set filters
            mobjInvoiceFilters.intenmStatus = GalneRen.Invoicing.Enums.InvoiceStatus.Approved
            mobjInvoiceFilters.dtmPaymentDue = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE

            'Apply Filters
            Call ApplyFilters()

            'Set KPI Colours
            Call SetKPIColours(enmKPITypes.NotSent)
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnKPIOverdue_Click(sender As System.Object, e As System.EventArgs) Handles btnKPIOverdue.Click
        Try
            'Set filters
            mobjInvoiceFilters.intenmStatus = 0
            ' Date.Now is taken at click time, so the overdue set is fixed at the moment the
            ' button is pressed.
            mobjInvoiceFilters.dtmPaymentDue = Date.Now

            'Apply Filters
            Call ApplyFilters()

            'Set KPI Colours
            Call SetKPIColours(enmKPITypes.Overdue)
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Function SetKPIColours(enmActiveKPI As enmKPITypes) As Boolean
        Dim blnReturn As Boolean = True

        Try
            'Clears any previous KPI Colours
            btnKPIAllInvoices.Tag = "KPIActive"
            btnKPINotApproved.Tag = "KPIActive"
            btnKPINotPaid.Tag = "KPIActive"
            btnKPINotSent.Tag = "KPIActive"
            ' The Overdue button and label use warning tags in both states, so its unselected look
            ' differs from the others.
            btnKPIOverdue.Tag = "KPIWarning"

            lblKPIAllInvoices.Tag = "KPILabelActive"
            lblKPINotApproved.Tag = "KPILabelActive"
            lblKPINotPaid.Tag = "KPILabelActive"
            lblKPINotSent.Tag = "KPILabelActive"
            lblKPIOverdue.Tag = "KPILabelWarning"

            'Grabs previous results and sets KPI colours depending what parameter has been pressed
            Select Case enmActiveKPI
                Case enmKPITypes.AllInvoices
                    btnKPIAllInvoices.Tag = "KPISelected"
                    lblKPIAllInvoices.Tag = "KPILabelSelected"
                Case enmKPITypes.NotApproved
                    btnKPINotApproved.Tag = "KPISelected"
                    lblKPINotApproved.Tag = "KPILabelSelected"
                Case enmKPITypes.NotSent
                    btnKPINotSent.Tag = "KPISelected"
                    lblKPINotSent.Tag = "KPILabelSelected"
                Case enmKPITypes.Overdue
                    btnKPIOverdue.Tag = "KPIWarningSelected"
                    lblKPIOverdue.Tag = "KPILabelWarningSelected"
                Case enmKPITypes.NotPaid
                    btnKPINotPaid.Tag = "KPISelected"
                    lblKPINotPaid.Tag = "KPILabelSelected"
            End Select

            'Set the new colours
            Dim objDesign As New NORMEVEX.Design.clsDesign
            With objDesign
                ' SetFormDesign runs again after the tags change so the new tags take effect.
                Call .SetFormDesign(Me)
            End With

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        SetKPIColours = blnReturn
    End Function

#End Region

    ''' <summary>
    ''' Every action button is hidden first, then shown according to the selected row's Status text.
    ''' A status not listed below leaves only View Invoice, and nothing is shown until mblnPopulated
    ''' is True.
    ''' </summary>
    Private Function SetActionButtonVisibility() As Boolean
        Dim blnReturn As Boolean = True
        Dim lstobjSelectedRows As New List(Of DataGridViewRow)
        Dim blnShowCancelSendAndPaid As Boolean = True

        Try
            'Hide all buttons
            btnInvoiceApprove.Visible = False
            btnInvoiceSend.Visible = False
            btnInvoicePaid.Visible = False
            btnInvoiceCancel.Visible = False
            btnViewInvoice.Visible = False
            btnExportToAccounting.Visible = False

            'Checks if form has been fully initialied
            If mblnPopulated = True Then
                'Set current row for refreshing purposes
                If dgvInvoices.MultiSelect = False And dgvInvoices.RowCount > 0 And dgvInvoices.SelectedCells.Count > 0 Then
                    mobjDGV.intCurrentRowIndex = dgvInvoices.SelectedCells(0).RowIndex
                End If

                'Gets selected rows on the datagridview
                If mobjDGV.GetSelectedRowCount(dgvInvoices) > 0 Then
                    lstobjSelectedRows = mobjDGV.GetSelectedRows(dgvInvoices)

                    'Display completely different set of actions if multiple actions have been selected
                    If blnShowCancelSendAndPaid = True Then
                        ' In single-row mode Send takes the first slot, the same place as Approve.
                        ' No status branch below shows both.
                        btnInvoiceSend.Left = 11
                        blnShowCancelSendAndPaid = True
                    End If

                    If lstobjSelectedRows.Count = 1 Then
                        btnViewInvoice.Visible = True

                        'Display certain actions depending on the rows status
                        If lstobjSelectedRows(0).Cells("Status").Value = "Building" Then
                            btnInvoiceApprove.Visible = True
                            btnInvoiceSend.Visible = False
                            btnInvoicePaid.Visible = False
                            btnInvoiceCancel.Visible = True
                            btnInvoiceCancel.Text = "Cancel"

                        ElseIf lstobjSelectedRows(0).Cells("Status").Value = "Generated" Then
                            btnInvoiceApprove.Visible = True
                            btnInvoiceSend.Visible = False
                            btnInvoicePaid.Visible = False
                            btnInvoiceCancel.Visible = True
                            btnInvoiceCancel.Text = "Cancel"

                        ElseIf lstobjSelectedRows(0).Cells("Status").Value = "Approved" Then
                            btnInvoiceApprove.Visible = False
                            btnInvoiceSend.Visible = True
                            btnInvoicePaid.Visible = False
                            btnInvoiceCancel.Visible = True
                            btnInvoiceCancel.Text = "Cancel"

                        ElseIf lstobjSelectedRows(0).Cells("Status").Value = "Sent" Then
                            btnInvoiceApprove.Visible = False
                            btnInvoiceSend.Visible = True
                            btnInvoicePaid.Visible = True
                            btnInvoiceCancel.Visible = True
                            btnInvoiceCancel.Text = "Credit"
                            ' Accounting export is offered only for Sent and Paid invoices or a
                            ' multi-row selection, and only on the Specialist feature set.
                            If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Specialist Then
                                btnExportToAccounting.Visible = True
                            End If

                        ElseIf lstobjSelectedRows(0).Cells("Status").Value = "Paid" Then
                            btnInvoiceApprove.Visible = False
                            btnInvoiceSend.Visible = True
                            btnInvoicePaid.Visible = False
                            btnInvoiceCancel.Visible = True
                            btnInvoiceCancel.Text = "Credit"
                            If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Specialist Then
                                btnExportToAccounting.Visible = True
                            End If

                        ElseIf lstobjSelectedRows(0).Cells("Status").Value = "Cancelled" Then
                            btnInvoiceApprove.Visible = False
                            btnInvoiceSend.Visible = True
                            btnInvoicePaid.Visible = False


                        End If

                    Else
                        'Displays all the buttons
                        btnInvoiceApprove.Visible = True
                        ' With several rows selected, Approve, Send and Paid are shown whatever
                        ' the rows' states. SetInvoiceStatus then skips rows that are not in the
                        ' state it expects.
                        btnInvoiceSend.Visible = True
                        btnInvoicePaid.Visible = True
                        ' Multi-row mode shows Approve and Send together, so Send moves right: 158
                        ' + 18 = 176, the slot Cancel normally takes. Cancel is hidden here.
                        btnInvoiceSend.Left = btnInvoiceSend.Width + 18
                        blnShowCancelSendAndPaid = True
                        btnInvoiceCancel.Visible = False
                        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Specialist Then
                            btnExportToAccounting.Visible = True
                        End If
                    End If
                Else
                    btnInvoiceApprove.Visible = False
                    btnInvoiceSend.Visible = False
                    btnInvoicePaid.Visible = False
                    btnInvoiceCancel.Visible = False
                End If
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        SetActionButtonVisibility = blnReturn
    End Function

    Private Sub dgvInvoices_ColumnHeaderMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvInvoices.ColumnHeaderMouseDoubleClick
        'Display correct buttons based on which rows are selected
        DGVSelectionChange()

    End Sub

    Private Sub dgvInvoices_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgvInvoices.SelectionChanged
        'Display correct buttons based on which rows are selected
        DGVSelectionChange()
    End Sub

    ''' <summary>
    ''' Ignored until mblnPopulated is True, so selection changes raised while the grid is being
    ''' refilled do not run the button logic.
    ''' </summary>
    Public Sub DGVSelectionChange()
        Try
            'Checks if form has been fully initialied
            If mblnPopulated Then

                'Displays the correct action buttons
                SetActionButtonVisibility()

                'Sets the row and all its cells as "selected". Subsequent columns added will not be set as selected
                mobjDGV.SetDGVRowSelectedColor(mobjDGV)
            End If
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnKPINotPaid_Click(sender As System.Object, e As System.EventArgs) Handles btnKPINotPaid.Click
        Try
            'Set filters
            mobjInvoiceFilters.intenmStatus = GalneRen.Invoicing.Enums.InvoiceStatus.Sent
            mobjInvoiceFilters.dtmPaymentDue = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE

            'Apply Filters
            Call ApplyFilters()

            'Set KPI Colours
            Call SetKPIColours(enmKPITypes.NotPaid)
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnExportToAccounting_Click(sender As System.Object, e As System.EventArgs) Handles btnExportToAccounting.Click
        Dim objExportInvoices As frmExportInvoices
        Dim objDGV As clsDataGridView
        Dim lstPK As List(Of Integer)
        Dim lstSelectedInvoices As List(Of DataGridViewRow)

        Try
            objExportInvoices = New frmExportInvoices
            objDGV = New clsDataGridView

            lstPK = New List(Of Integer)

            'Checks if the some of more rows have been selected on the datagrid
            If objDGV.GetSelectedRowCount(dgvInvoices) > 0 Then
                'get list of all selected rows
                lstSelectedInvoices = objDGV.GetSelectedRows(dgvInvoices)

                'Set a new prop in the form to the invoice list
                For Each row As DataGridViewRow In lstSelectedInvoices
                    ' The key is read by column name and turned into text before conversion. A
                    ' missing or non-numeric key throws, and the export form does not open.
                    lstPK.Add(Convert.ToInt32(row.Cells("lngPKInvoice").Value.ToString))
                Next

                'Populate the next forms prop
                objExportInvoices.InvoicePKs = lstPK

                objExportInvoices.ShowDialog()

                'Repopulate dgv status will change
                Call PopulateDGV()
            Else
                Call DisplayInformationMessage("No rows have been selected.")
            End If


        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Exports only the columns shown in the grid. The suggested name puts the time in
    ''' dd_MM_yyyy_HH-mm form, which holds none of the slashes or colons Windows file names cannot
    ''' take.
    ''' </summary>
    Private Sub btnExportResults_Click(sender As System.Object, e As System.EventArgs) Handles btnExportResults.Click
        Dim objExport As New BRASAVEL.clsExport
        Dim lstobjErrors As New List(Of BRASAVEL.clsBLLMessage)
        Dim dtInvoiceDashboard As New dstxInvoiceDashboard.vwInvoiceDashboardDataTable

        Try
            'Sets starting directory
            dlgSaveResults.InitialDirectory = My.Application.Info.DirectoryPath & "\Exports\"
            'Sets starting file name
            dlgSaveResults.FileName = "InvoiceDashboardResults_" & Date.Now.ToString("dd_MM_yyyy_HH-mm")
            'Restrict to only 1 extension
            dlgSaveResults.AddExtension = True
            'Sets the default extension to .csv
            dlgSaveResults.DefaultExt = "csv"
            'Filters
            dlgSaveResults.Filter = "Text Files (*.csv)|*.csv|All files (*.*)|*.*"

            'Display the dialog
            If dlgSaveResults.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                'Export the data
                If objExport.ExportDisplayedColumnsToCSV(dgvInvoices, dlgSaveResults.FileName, lstobjErrors) Then
                    Call DisplayInformationMessage("Successfully exported")
                Else
                    ' Only the first error returned by the export is shown.
                    Call DisplayInformationMessage("Error Exporting: " & lstobjErrors(0).MessageDescription)
                End If
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the search boxes and reapplies the filters. The KPI status and payment-due filters
    ''' stay as they were.
    ''' </summary>
    Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles btnReset.Click

        'Clear filters and combos then reapply
        txtSearchFrom.Text = ""
        txtSearchTo.Text = ""
        txtInvoiceSearchNumber.Text = ""
        txtInvoiceSearchTotal.Text = ""
        If cboFilterCompany.Items.Count > 0 Then
            ' Index 0 is the same entry PopulateComboBoxes selects at load.
            cboFilterCompany.SelectedIndex = 0
        End If
        If cboFilterSection.Items.Count > 0 Then
            cboFilterSection.SelectedIndex = 0
        End If

        'Set new filters
        Call SetFilters()

        'Apply filters
        Call ApplyFilters()

    End Sub

#End Region

#End Region

#End Region

End Class
