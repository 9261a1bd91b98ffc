' Shows the company and employee rows loaded into the WithoutPassword tables and lets the user
' narrow them by section, and employees also by company. Selected rows go to
' frmDataSecurityCheckPasswordGenerator, and the visible grid can be exported to CSV. On load,
' Initialise calls Populate, which fills the company grid, then the employee grid, then the
' combos, and only then sets mblnPopulated; after that, EnableControls selects the companies view.
' mblnPopulated gates every filter handler, so combo events raised while the combos are being
' filled are ignored. The two radio-driven views share one no-rows panel and the export and
' set-passwords buttons, whose visibility NoDGVRowsCompany and NoDGVRowsEmployee set from a row
' count.
Option Explicit On

Imports NORSAVEL.modMain
Imports NORSAVEL.modDeclarations

''' <summary>
''' Companies and employees each have their own grid, filter combos and helper routines.
''' pnlNoDatagridRows, btnExport and btnSetPasswords are shared by both views, so whichever
''' NoDGVRows routine ran last decides their visibility.
''' </summary>
Public Class frmDataSecurityManagement

    ' Dataset with all the data required to populate the datagridview
    Private mdtCompaniesWithoutPasswords As New DORVAVO.Datasets.Extended.dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable
    ' Dataset with all filtertered data to populate the datagridview
    Private mdtCompaniesWithoutPasswordsFiltered As New DORVAVO.Datasets.Extended.dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable

    ' Dataset with all the data required to populate the datagridview
    Private mdtEmployeesWithoutPasswords As New DORVAVO.Datasets.Extended.dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable
    ' Dataset with all filtertered data to populate the datagridview
    Private mdtEmployeesWithoutPasswordsFiltered As New DORVAVO.Datasets.Extended.dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable


    ' Records the number of companies passed in
    Private mintCompanyCount As Integer
    ' Records the number of employees passed in
    Private mintEmployeeCount As Integer
    ' A boolean flag used to determine if the comboboxes have been populated
    Private mblnPopulated As Boolean = False

    ' ====================================================================================
    ' PROPERTIES
    ' ====================================================================================
    Public Property CompanyCount() As Integer
        Get
            ' The form itself never assigns mintCompanyCount, so this returns whatever a caller
            ' last set, or 0.
            Return mintCompanyCount
        End Get
        Set(ByVal value As Integer)
            mintCompanyCount = value
        End Set
    End Property
    Public Property EmployeeCount() As Integer
        Get
            ' Same plain store-and-return pattern as CompanyCount, backed by mintEmployeeCount.
            Return mintEmployeeCount
        End Get
        Set(ByVal value As Integer)
            mintEmployeeCount = value
        End Set
    End Property

    ' ====================================================================================
    ' EVENTS
    ' ====================================================================================
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim clsDesign As New NORMEVEX.Design.clsDesign
        Dim clsDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try
            clsDesign.SetFormDesign(Me)              'Set form's design.
            DisplayFormIcon(Me)
            Initialise()
            ' The handler is attached only after Initialise, so all the grid and combo filling
            ' done during load happens before it is in place.
            clsDirtyHandler.SetDirtyHandler(Me)
        Catch ex As Exception
            ' If the design, icon or initialise step throws, the remaining steps in this block are
            ' skipped and the form still opens in whatever state was reached.
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the selected rows of the current view to the password generator dialog, then drops
    ''' those rows from the grid and updates the empty-grid state.
    ''' </summary>
    Private Sub btnSetPasswords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPasswords.Click
        Dim clsCompany As New BRASAVEL.clsCompany
        Dim clsDataGridView As New NORMEVEX.clsDataGridView
        Dim lstReturns As New List(Of BRASAVEL.clsBLLMessage)
        Dim lstRows As New List(Of DataGridViewRow)
        Dim frmPasswordGenerator As New frmDataSecurityCheckPasswordGenerator
        Dim frmMessage As New NORMEVEX.frmDisplayMessage

        Try

            ' If we are currently viewing the Companies Datagridview
            If rbCompanies.Checked And dgvCompanyPasswords.Visible Then
                ' The company branch needs both the companies radio checked and the company grid
                ' showing; NoDGVRowsCompany hides that grid whenever it has no rows.
                lstRows = clsDataGridView.GetSelectedRows(dgvCompanyPasswords)

                ' We can only insert the new passwords if we have selected some rows
                If lstRows.Count > 0 Then
                    ' Create and pass all the selected rows to an instance of frmDataSecurityCheckPasswordGenerator
                    frmPasswordGenerator.CompanySelectedRows = lstRows
                    ' ShowDialog is modal, so the removal loop below runs only after the generator
                    ' form has closed.
                    frmPasswordGenerator.ShowDialog()

                    ' After the inserts have been made, remove the specified rows
                    For Each gdr As DataGridViewRow In lstRows
                        ' The loop walks lstRows, a separate list returned by GetSelectedRows, so
                        ' removing each row does not change the collection being iterated.
                        dgvCompanyPasswords.Rows.Remove(gdr)
                    Next

                    ' Refresh the ResizeDatagridHeight after removing the rows
                    clsDataGridView.dgvControl = dgvCompanyPasswords
                    ' ResizeDatagridHeight receives the helper whose dgvControl was just set, so
                    ' the height is recalculated for the now shorter company grid.
                    clsDataGridView.ResizeDatagridHeight(clsDataGridView)

                    ' Deselect all rows
                    If dgvCompanyPasswords.Rows.Count > 0 Then
                        dgvCompanyPasswords.ClearSelection()
                        ' The Rows.Count guard keeps Rows.Item(0) from being read on an empty
                        ' grid, where it would throw.
                        dgvCompanyPasswords.Rows.Item(0).Selected = False
                    End If
                    ' For example, if the grid had 5 rows and all 5 were selected, the count here
                    ' is 0, so the no-rows panel appears and both buttons are hidden; with 2 rows
                    ' left they stay visible.
                    NoDGVRowsCompany(dgvCompanyPasswords.Rows.Count)
                Else
                    ' An empty selection leaves the grid untouched and only shows this prompt.
                    frmMessage.strFormTitle = "No companies selected"
                    frmMessage.strMessage = "You must select a company to process"
                    frmMessage.strHyperlink = ""
                    frmMessage.ShowDialog()
                End If


            Else
                ' The employee grid goes through the same sequence: select, generate, remove,
                ' resize, then show or hide.
                lstRows = clsDataGridView.GetSelectedRows(dgvEmployeePasswords)

                ' We can only insert the new passwords if we have selected some rows
                If lstRows.Count > 0 Then
                    ' Create and pass all the selected rows to an instance of frmDataSecurityCheckPasswordGenerator
                    frmPasswordGenerator.EmployeeSelectedRows = lstRows
                    frmPasswordGenerator.ShowDialog()

                    ' After the inserts have been made, remove the specified rows
                    For Each gdr As DataGridViewRow In lstRows
                        dgvEmployeePasswords.Rows.Remove(gdr)
                    Next

                    ' Refresh the ResizeDatagridHeight after removing the rows
                    clsDataGridView.dgvControl = dgvEmployeePasswords
                    clsDataGridView.ResizeDatagridHeight(clsDataGridView)

                    ' Deselect all rows
                    If dgvEmployeePasswords.Rows.Count > 0 Then
                        dgvEmployeePasswords.ClearSelection()
                        dgvEmployeePasswords.Rows.Item(0).Selected = False
                    End If
                    NoDGVRowsEmployee(dgvEmployeePasswords.Rows.Count)
                Else
                    frmMessage.strFormTitle = "No employees selected"
                    frmMessage.strMessage = "You must select an employee to process"
                    frmMessage.strHyperlink = ""
                    frmMessage.ShowDialog()
                End If

            End If



        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub rbCompanies_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCompanies.CheckedChanged
        ' CheckedChanged fires both when rbCompanies becomes checked and when it becomes
        ' unchecked, so this one handler switches the panels in both directions.
        cboChange()
    End Sub

    Private Sub cboEmployeeSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployeeSection.SelectedIndexChanged
        ' Until Populate sets mblnPopulated, section changes caused by filling the combos are
        ' ignored.
        If mblnPopulated = True Then
            ' The company list is rebuilt for the new section first, so FilterEmployeeDGV reads
            ' the company selection from the rebuilt list.
            PopulateCompanyCBO()
            FilterEmployeeDGV()
        End If
    End Sub

    ''' <summary>
    ''' Writes the columns currently displayed in the checked view's grid to a time-stamped CSV in
    ''' the Datafiles folder under the application directory.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim clsExport As New BRASAVEL.clsExport
        Dim strFilePath As String = ""
        Dim lstReturns As New List(Of BRASAVEL.clsBLLMessage)
        Dim frmDisplayErrors As New NORMEVEX.frmDisplayErrors
        Dim frmMessage As New NORMEVEX.frmDisplayMessage


        Try

            If rbCompanies.Checked Then
                ' The stamp has minute precision. An export at 09:07 ends in _09-07.csv after the
                ' ddMMyyyy part, so two company exports in the same minute get the same file name.
                strFilePath = My.Application.Info.DirectoryPath & "\Datafiles\" & "DataSecurityExportCompany_" & System.DateTime.Now.ToString("ddMMyyyy_HH-mm") & ".csv"

                ' A False result means the export failed and its messages were collected into
                ' lstReturns, which frmDisplayErrors lists; True shows the written path instead.
                If Not clsExport.ExportDisplayedColumnsToCSV(Me.dgvCompanyPasswords, strFilePath, lstReturns) Then
                    frmDisplayErrors.BLLMessages = lstReturns
                    frmDisplayErrors.ShowDialog()
                Else
                    frmMessage.strFormTitle = "Successfully Exported"
                    frmMessage.strMessage = "Successfully exported to " + strFilePath
                    frmMessage.strHyperlink = ""
                    frmMessage.ShowDialog()
                End If

            Else


                ' Same naming scheme with an Employee prefix, so a company export and an employee
                ' export in the same minute do not share a name.
                strFilePath = My.Application.Info.DirectoryPath & "\Datafiles\" & "DataSecurityExportEmployee_" & System.DateTime.Now.ToString("ddMMyyyy_HH-mm") & ".csv"

                If Not clsExport.ExportDisplayedColumnsToCSV(Me.dgvEmployeePasswords, strFilePath, lstReturns) Then
                    frmDisplayErrors.BLLMessages = lstReturns
                    frmDisplayErrors.ShowDialog()
                Else
                    frmMessage.strFormTitle = "Successfully Exported"
                    frmMessage.strMessage = "Successfully exported to " + strFilePath
                    frmMessage.strHyperlink = ""
                    frmMessage.ShowDialog()
                End If

            End If


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub cboEmployeeCompany_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployeeCompany.SelectedIndexChanged
        ' There is no mblnPopulated check here because FilterEmployeeDGV makes that check itself,
        ' which also covers events raised while PopulateCompanyCBO refills this combo.
        FilterEmployeeDGV()
    End Sub

    Private Sub cboCompanySection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCompanySection.SelectedIndexChanged
        Dim clsDataGridView As New NORMEVEX.clsDataGridView
        Dim clsDALFilters As New DORVAVO.clsDALCompanyFilters

        Try
            ' Only perform if we have already populated the combo boxes
            If mblnPopulated = True Then

                ' With an empty source table there is nothing to filter, so the grid and the
                ' no-rows state stay as PopulateCompanyDGV left them.
                If mdtCompaniesWithoutPasswords.Rows.Count > 0 Then

                    ' Set the section in an instance of clsDALCompanyFilters.
                    clsDALFilters.intFKSection = CInt(cboCompanySection.SelectedValue)

                    clsDataGridView.dgvControl = dgvCompanyPasswords

                    ' A False return is handled as an empty result, so NoDGVRowsCompany(0) shows
                    ' the no-rows panel; otherwise the grid is resized and its row count decides
                    ' visibility.
                    If Not clsDataGridView.FilterCompaniesWithoutPassword(clsDataGridView, clsDALFilters, mdtCompaniesWithoutPasswords, mdtCompaniesWithoutPasswordsFiltered) Then
                        NoDGVRowsCompany(0)
                    Else
                        clsDataGridView.ResizeDatagridHeight(clsDataGridView)
                        NoDGVRowsCompany(dgvCompanyPasswords.Rows.Count)
                    End If


                End If

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub


    ' ====================================================================================
    ' SUBROUTINES
    ' ====================================================================================
    Private Function cboChange()

        ' Swaps the filter and grid panels to match rbCompanies. Once population is done, it also
        ' recomputes the shared no-rows panel and buttons from the grid now shown. Before that,
        ' the grids may not be filled yet, so their counts are not used.
        If rbCompanies.Checked = True Then
            pnlCompanies.Visible = True
            pnlEmployees.Visible = False
            pnlCompaniesDGV.Visible = True
            pnlEmployeesDGV.Visible = False


            If mblnPopulated = True Then
                NoDGVRowsCompany(dgvCompanyPasswords.Rows.Count)
            End If

        Else
            pnlCompanies.Visible = False
            pnlEmployees.Visible = True
            pnlCompaniesDGV.Visible = False
            pnlEmployeesDGV.Visible = True

            If mblnPopulated = True Then
                ' Switching to employees recomputes the shared state from the employee grid. For
                ' example, 0 employee rows hides btnExport and btnSetPasswords even when the
                ' company grid has rows.
                NoDGVRowsEmployee(dgvEmployeePasswords.Rows.Count)
            End If

        End If

    End Function

    ''' <summary>
    ''' Fills both section combos through one clsComboBox whose cboControl is retargeted before each
    ''' call, then builds the employee company list. The employee section combo must be filled first
    ''' because PopulateCompanyCBO reads its SelectedValue.
    ''' </summary>
    Private Function PopulateComboBoxes() As Object
        Dim blnReturn As Boolean = True
        Dim clsComboBox As New NORMEVEX.clsComboBox

        Try

            ' ----- Company Section ComboBox ----------------------------------------------
            ' Populate the Section dropdown
            clsComboBox.cboControl = Me.cboCompanySection
            clsComboBox.PopulateSectionsWithAllSectionsItem(clsComboBox)

            ' ----- Employee Section ComboBox ---------------------------------------------
            ' Populate the Section dropdown
            clsComboBox.cboControl = Me.cboEmployeeSection
            clsComboBox.PopulateSectionsWithAllSectionsItem(clsComboBox)

            ' ----- Company Combo within Employee Section --------------------------------
            PopulateCompanyCBO()


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

    ''' <summary>
    ''' Rebuilds cboEmployeeCompany ordered by company name. A section value above zero limits the
    ''' list to that section; any other value lists all companies.
    ''' </summary>
    Private Function PopulateCompanyCBO() As Object
        Dim blnReturn As Boolean = True
        Dim clsComboBox As New NORMEVEX.clsComboBox

        Try

            ' ----- Employee Company ComboBox --------------------------------
            ' populate the Company dropdown filtered by selected section
            clsComboBox.cboControl = Me.cboEmployeeCompany

            ' SelectedValue is an Object compared late-bound with an Integer, which compiles only
            ' because Option Strict is not turned on.
            If cboEmployeeSection.SelectedValue > 0 Then
                clsComboBox.PopulateCompaniesWithAllCompaniesItemBySection(clsComboBox, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.CompanyName, CInt(Me.cboEmployeeSection.SelectedValue))
            Else
                clsComboBox.PopulateCompaniesWithAllCompaniesItem(clsComboBox, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.CompanyName)
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

    ''' <summary>
    ''' Loads the employee grid through clsDataGridView from mdtEmployeesWithoutPasswords, sizes it,
    ''' and sets the shared no-rows state from the row count that results.
    ''' </summary>
    Private Function PopulateEmployeeDGV() As Object
        Dim blnReturn As Boolean
        Dim clsDataGridView As New NORMEVEX.clsDataGridView

        Try

            ' Set the datagridview
            clsDataGridView.dgvControl = Me.dgvEmployeePasswords

            ' Call the subroutine to populate the datagridview
            clsDataGridView.PopulateEmployeesWithoutPassword(clsDataGridView, mdtEmployeesWithoutPasswords)

            ' resize the datagridview
            clsDataGridView.ResizeDatagridHeight(clsDataGridView)

            NoDGVRowsEmployee(Me.dgvEmployeePasswords.Rows.Count)


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

    ''' <summary>
    ''' Company counterpart of PopulateEmployeeDGV. Populate calls it first, so the employee call
    ''' that follows overwrites the shared panel and button state; cboChange later recomputes it for
    ''' the company view when rbCompanies becomes checked.
    ''' </summary>
    Private Function PopulateCompanyDGV() As Object
        Dim blnReturn As Boolean
        Dim clsDataGridView As New NORMEVEX.clsDataGridView

        Try

            ' Set the datagridview
            clsDataGridView.dgvControl = Me.dgvCompanyPasswords

            ' Call the subroutine to populate the datagridview
            clsDataGridView.PopulateCompaniesWithoutPassword(clsDataGridView, mdtCompaniesWithoutPasswords)

            ' resize the datagridview
            clsDataGridView.ResizeDatagridHeight(clsDataGridView)

            NoDGVRowsCompany(Me.dgvCompanyPasswords.Rows.Count)


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnReturn
    End Function

    ''' <summary>
    ''' Shows the company grid, its panel and both action buttons when vintCount is above zero.
    ''' Otherwise it hides them and shows pnlNoDatagridRows, and a negative count is handled the
    ''' same way. Exceptions are swallowed and the result is always True.
    ''' </summary>
    Private Function NoDGVRowsCompany(ByVal vintCount As Integer) As Object
        Dim blnReturn As Boolean = True


        Try

            If vintCount > 0 Then
                Me.dgvCompanyPasswords.Visible = True
                Me.pnlNoDatagridRows.Visible = False


                btnExport.Visible = True
                btnSetPasswords.Visible = True


                Me.pnlCompaniesDGV.Visible = True

            Else
                Me.pnlCompaniesDGV.Visible = False
                Me.dgvCompanyPasswords.Visible = False
                Me.pnlNoDatagridRows.Visible = True


                btnExport.Visible = False
                btnSetPasswords.Visible = False

            End If


        Catch ex As Exception

        End Try
        Return blnReturn
    End Function

    ''' <summary>
    ''' Employee version of NoDGVRowsCompany. Its empty branch hides pnlEmployeesDGV and shows
    ''' pnlNoDatagridRows but leaves dgvEmployeePasswords.Visible as it was.
    ''' </summary>
    Private Function NoDGVRowsEmployee(ByVal vintCount As Integer) As Object
        Dim blnReturn As Boolean = True


        Try

            If vintCount > 0 Then
                Me.dgvEmployeePasswords.Visible = True
                Me.pnlNoDatagridRows.Visible = False


                btnExport.Visible = True
                btnSetPasswords.Visible = True


                Me.pnlEmployeesDGV.Visible = True

            Else
                Me.pnlEmployeesDGV.Visible = False
                Me.pnlNoDatagridRows.Visible = True


                btnExport.Visible = False
                btnSetPasswords.Visible = False

            End If


        Catch ex As Exception

        End Try
        Return blnReturn
    End Function

    ''' <summary>
    ''' Builds a clsDALCompanyFilters from the employee section and company combos. It then filters
    ''' mdtEmployeesWithoutPasswords into mdtEmployeesWithoutPasswordsFiltered for the employee
    ''' grid. It does nothing before population or when the source table has no rows.
    ''' </summary>
    Private Function FilterEmployeeDGV() As Object
        Dim clsDataGridView As New NORMEVEX.clsDataGridView
        Dim clsDALFilters As New DORVAVO.clsDALCompanyFilters

        Try
            ' Only perform if we have already populated the combo boxes
            If mblnPopulated = True Then

                ' Ensure the table has data
                If mdtEmployeesWithoutPasswords.Rows.Count > 0 Then

                    ' Set the section in an instance of clsDALCompanyFilters.
                    clsDALFilters.intFKSection = CInt(cboEmployeeSection.SelectedValue)

                    ' If we have selected the companies combo with a different value to all companies
                    ' set the value in clsDALCompanyFilters
                    If Not cboEmployeeCompany.SelectedIndex = 0 Then
                        ' Index 0 leaves intPKCompany unset, so only the section restricts the
                        ' rows; any other index, such as 3, adds the selected company's key as a
                        ' second condition.
                        clsDALFilters.intPKCompany = CInt(Me.cboEmployeeCompany.SelectedValue)
                    End If

                    ' Set the Employee datagridview
                    clsDataGridView.dgvControl = Me.dgvEmployeePasswords

                    ' Call the subroutine to filter the datagridview
                    If Not clsDataGridView.FilterEmployeesWithoutPassword(clsDataGridView, clsDALFilters, mdtEmployeesWithoutPasswords, mdtEmployeesWithoutPasswordsFiltered) Then
                        ' A False return from the filter is handled as no matching employees.
                        NoDGVRowsEmployee(0)
                    Else
                        ' resize the datagridview
                        clsDataGridView.ResizeDatagridHeight(clsDataGridView)
                        NoDGVRowsEmployee(Me.dgvEmployeePasswords.Rows.Count)
                    End If

                End If

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

    Private Function EnableControls() As Object
        Dim blnReturn As Boolean = True

        Try
            ' Checking rbCompanies raises CheckedChanged only if it was not already checked, and
            ' that event is what runs cboChange to show the company view.
            Me.rbCompanies.Checked = True
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try


        Return blnReturn
    End Function

    Private Function Initialise() As Object
        Dim blnReturn As Boolean = True

        Try
            DisplayFormIcon(Me)


            ' Populate the datagridviews and combos
            Populate()
            ' EnableControls runs after Populate, so when cboChange reacts to the radio button,
            ' mblnPopulated is already True and the grid counts are used.
            EnableControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    Private Function Populate() As Object
        Dim blnReturn As Boolean = True
        Dim strException As String = ""


        Try

            ' Subroutine call to populate the form datagridviews
            PopulateCompanyDGV()
            PopulateEmployeeDGV()
            PopulateComboBoxes()

            ' The flag is set only after the grids and all combos are filled, so
            ' SelectedIndexChanged events raised while filling the combos do not filter against
            ' half-built lists.
            mblnPopulated = True


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function


End Class
