' Shows invoice distribution rows in a paged grid and lets the user hand the selected rows to an
' invoice selection dialog. On load the form applies its design and icon, then Initialise runs
' Populate, which sets the page size text, fills the grid through clsDataGridView and pages it,
' before EnableControls sets which controls show. The form-level table is passed to both the
' populate and paging calls, and the page number field is shared by the page buttons and PageDGV.
' Selection changes only update the action buttons once population has finished.
Imports NORMEVEX
Imports NORMEVEX.Design
Imports DORVAVO

Public Class frmDistributeInvoices

    Private mdtInvoiceDistribution As New DORVAVO.Datasets.Extended.dstxInvoiceDistribution.vwInvoiceDistributionDataTable
    Private mblnPopulated As Boolean = False
    ''' <summary>
    ''' Starts at 0 as an Integer default; the numbered page buttons set it from their caption, Next
    ''' and Previous move it by one, and PageDGV passes it on unchanged.
    ''' </summary>
    Private mintPageNumber As Integer

#Region "Form"

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim lobjDesign As New clsDesign
        ' The handler is built from the footer panel, but it is only attached after Initialise has
        ' populated the form.
        Dim lobjDirtyHandler As New clsDirtyHandler(Me.pnlFooter)

        Try
            'Set the form design
            lobjDesign.SetFormDesign(Me)

            'DisplayFormIcon
            DisplayFormIcon(Me)

            'Initialise the form
            Initialise()

            'Set the dirty handler
            lobjDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Function Populate()
        Populate = True
        Try
            ' The integer is stored as the text "250", which PageDGV then parses as the rows per
            ' page.
            cboPageSize.Text = 250
            PopulateDGV()
            PageDGV()
            ' Set only after populating and paging, so SelectionChanged events raised while the
            ' grid fills do not call SetActionButtons. If an exception is caught first, the flag
            ' stays False and the buttons stop following the selection.
            mblnPopulated = True
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    Private Function PopulateDGV()
        PopulateDGV = True

        Dim lobjDataGridView As New clsDataGridView

        Try
            lobjDataGridView.dgvControl = Me.dgvInvoices
            lobjDataGridView.PopulateInvoiceDistribution(lobjDataGridView, mdtInvoiceDistribution)
            lobjDataGridView.ResizeDatagridHeight(lobjDataGridView)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    Private Function Initialise()
        Initialise = True
        Try
            'DisplayFormIcon
            DisplayFormIcon(Me)

            'Populate the form
            Populate()

            'Set the form buttons
            EnableControls()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

#End Region

#Region "Buttons"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnDistribute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDistribute.Click
        DistributeInvoices()
    End Sub

#End Region

#Region "Methods"


    ''' <summary>
    ''' Hides the grid and shows the no-rows panel by default, then swaps them when the grid holds
    ''' at least one row.
    ''' </summary>
    Private Function EnableControls()
        EnableControls = True

        Try
            Me.dgvInvoices.Visible = False
            Me.pnlNoDatagridRows.Visible = True

            If Me.dgvInvoices.Rows.Count > 0 Then
                Me.dgvInvoices.Visible = True
                Me.pnlNoDatagridRows.Visible = False
            End If

            SetActionButtons()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ''' <summary>
    ''' All three action buttons stay hidden unless the grid has rows and GetSelectedRows returns a
    ''' non-empty list.
    ''' </summary>
    Private Function SetActionButtons() As Boolean
        SetActionButtons = True

        Dim lobjDataGridView As New clsDataGridView
        Dim lstrSelectedRows As New List(Of DataGridViewRow)

        Try
            Me.btnDistribute.Visible = False
            Me.btnExportToCRM.Visible = False
            Me.btnExportToEncore.Visible = False

            If Me.dgvInvoices.Rows.Count > 0 Then

                lstrSelectedRows = lobjDataGridView.GetSelectedRows(Me.dgvInvoices)
                If lstrSelectedRows.Count > 0 Then
                    btnDistribute.Visible = True
                    btnExportToCRM.Visible = True
                    btnExportToEncore.Visible = True
                End If
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    Private Function DistributeInvoices() As Boolean
        DistributeInvoices = True
        Dim lobjDatagridView As New clsDataGridView
        ' Created outside the Try so the Finally block can dispose it even if setting the rows or
        ' ShowDialog throws.
        Dim lfrmInvoiceSelection As New frmInvoiceSelection

        Try
            lfrmInvoiceSelection.SelectedRows = lobjDatagridView.GetSelectedRows(dgvInvoices)
            ' Modal, so disposal waits until the user closes the dialog.
            lfrmInvoiceSelection.ShowDialog()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        Finally
            lfrmInvoiceSelection.Dispose()
        End Try

    End Function

#End Region

#Region "Paging"

    Private Sub dgvInvoices_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvInvoices.SelectionChanged
        'Set Action buttons
        If mblnPopulated Then
            SetActionButtons()
        End If
    End Sub

    ''' <summary>
    ''' The page number comes from the button caption, so each page button's text must be a whole
    ''' number.
    ''' </summary>
    Private Sub btnPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPage1.Click
        'Get page number
        mintPageNumber = GetSelectedPageNumber(sender)

        'Page dgvControl
        PageDGV()
    End Sub

    Private Sub btnPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPage2.Click
        'Get page number
        mintPageNumber = GetSelectedPageNumber(sender)

        'Page dgvControl
        PageDGV()
    End Sub

    Private Sub btnPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPage3.Click
        'Get page number
        mintPageNumber = GetSelectedPageNumber(sender)

        'Page dgvControl
        PageDGV()
    End Sub

    Private Sub btnPage4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPage4.Click
        'Get page number
        mintPageNumber = GetSelectedPageNumber(sender)

        'Page dgvControl
        PageDGV()
    End Sub

    Private Sub btnPage5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPage5.Click
        'Get page number
        mintPageNumber = GetSelectedPageNumber(sender)

        'Page dgvControl
        PageDGV()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        'Page next
        mintPageNumber = mintPageNumber + 1
        PageDGV()
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        'Page previous
        mintPageNumber = mintPageNumber - 1
        PageDGV()
    End Sub

    Private Function PageDGV() As Boolean

        Dim lobjdgv As clsDataGridView
        Dim lintRowsPerPage As Integer
        Dim lobjDALFilters As New clsDALFilters

        Try
            ' Fallback rows per page: the combo's SelectedValue if the combo has items and the
            ' value is above zero, else 250.
            If cboPageSize.Items.Count > 0 Then
                If cboPageSize.SelectedValue > 0 Then
                    lintRowsPerPage = cboPageSize.SelectedValue
                Else
                    lintRowsPerPage = 250
                End If
            Else
                lintRowsPerPage = 250
            End If


            lobjdgv = New clsDataGridView
            lobjdgv.dgvControl = Me.dgvInvoices

            'Get filters object to store the page number and rows per page
            lobjDALFilters.intPageNumber = mintPageNumber
            ' Rows per page is taken from the combo box text, or the value above when the text is not a number.
            Dim lintTextRowsPerPage As Integer
            ' The text takes priority over the fallback. For example, text "100" gives 100 rows
            ' per page, while text "abc" with no combo items gives 250.
            If Integer.TryParse(cboPageSize.Text, lintTextRowsPerPage) Then
                lobjDALFilters.intRowsPerPage = lintTextRowsPerPage
            Else
                lobjDALFilters.intRowsPerPage = lintRowsPerPage
            End If

            'Now page dgvControl
            lobjdgv.PageDataGridView(lobjdgv, mdtInvoiceDistribution, lobjDALFilters, pnlPaging)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Casts the sender to a Button and converts its text. For example, a caption of "3" returns 3;
    ''' a caption that is not a number shows the error and returns 0.
    ''' </summary>
    Private Function GetSelectedPageNumber(ByVal sender As Object) As Integer

        Dim lintPageNumber As Integer
        Dim lobjButton As Button

        Try
            'Get sender
            lobjButton = sender

            'Get the page number
            lintPageNumber = Convert.ToInt32(lobjButton.Text)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return lintPageNumber

    End Function

End Class
