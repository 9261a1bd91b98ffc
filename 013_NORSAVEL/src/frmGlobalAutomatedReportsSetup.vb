''' <summary>
''' Lists and maintains the automated reports set up for one company and one pay frequency, and
''' shows them in a read-only grid. On load the form applies its design, fills the pay frequency
''' combo and the grid, then fills the company list and selects the current company.
''' PopulateDataGrid rebuilds the grid from the database whenever the pay frequency or company
''' selection changes, and after each add, edit or delete. The grid and the Add, Edit and Delete
''' handlers share mlngPKCompany, which the company list overwrites, and the pay frequency combo's
''' selected item. Edit and Delete act on the first selected grid row, and EnableControls hides both
''' buttons when the grid is empty.
''' </summary>
Friend Class frmGlobalAutomatedReportsSetup


#Region " Class Scope Variables "

    Private mblnPopulated As Boolean
    Private mlngModificationMode As qgModificationModeEnum
    ''' <summary>
    ''' Both fields are read from the global data when the form instance is created; mlngPKCompany
    ''' starts as the current company and is later replaced by the company list selection.
    ''' </summary>
    Private mstrConnection As String = gobjGlobalData.ConnectionString
    Private mlngPKCompany As Integer = gobjGlobalData.CurrentCompany.PKCompany
    ''' <summary>
    ''' Replaced with a new DataSet on every grid rebuild, so rows from an earlier company or pay
    ''' frequency never persist.
    ''' </summary>
    Private data As New DataSet
    ''' <summary>
    ''' Disposed and recreated on each grid rebuild rather than kept open between calls.
    ''' </summary>
    Private connection As SqlClient.SqlConnection
    Private masterDataAdapter As SqlClient.SqlDataAdapter
    Private commandbuilder As SqlClient.SqlCommandBuilder
    Private mintCount As Integer


#End Region

#Region " Form Level Functions "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmGlobalAutomatedReportsSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The design is applied before Initialise so that population and control adjustment work
        ' on the styled form; any failure is reported rather than stopping the load.
        Dim objDesign As NORMEVEX.Design.clsDesign
        objDesign = New NORMEVEX.Design.clsDesign()
        Try
            objDesign.SetFormDesign(Me)
            Initialise()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False if population or adjustment throws, after the error has been shown.
    ''' </summary>
    Private Function Initialise() As Boolean
        Dim fReturn As Boolean = True

        Try
            DisplayFormIcon(Me)
            PopulateForm()

            ' Runs after population so the adjustment sees the filled combo, grid and list.
            Call AdjustFormControls(Me)

        Catch ex As Exception
            fReturn = False
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return fReturn
    End Function

    Private Function PopulateForm() As Boolean
        Dim fblnReturn = True
        Dim objLSBACompanies As New NORMEVEX.clsListBox
        Try
            ' The combo must be filled first because PopulateDataGrid reads its selected item;
            ' setting its index inside PopulatePayFrequencyCombo already raises
            ' SelectedIndexChanged, which builds the grid once before this explicit call.
            PopulatePayFrequencyCombo()
            PopulateDataGrid()

            objLSBACompanies.lstControl = lstCompanies
            objLSBACompanies.PopulateCompaniesByUser(objLSBACompanies, gobjGlobalData.CurrentUser.PKUser)
            ' Clearing the selection before assigning SelectedValue makes the current company the
            ' only selected row, and the resulting selection change raises
            ' lstCompanies_SelectedIndexChanged, which sets mlngPKCompany and rebuilds the grid
            ' again.
            lstCompanies.ClearSelected()
            lstCompanies.SelectedValue = gobjGlobalData.CurrentCompany.PKCompany
            ' If the combo is already at index 0 this raises no further change event.
            cboPayFrequency.SelectedIndex = 0
        Catch ex As Exception
            fblnReturn = False
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return fblnReturn
    End Function

    Private Function PopulatePayFrequencyCombo() As Boolean
        Dim fblnReturn As Boolean
        Dim clsPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim MyCursor As Cursor
        Dim strLUMaritalStatusPK As Integer
        Dim objCustomer As VELRERIX.clsCustomer
        Dim LUclsPayFrequency As VELRERIX.clsLUPayFrequency
        Try
            clsPayFrequencys = New VELRERIX.clsLUPayFrequencys
            ' Loads every pay frequency lookup row into clsPayFrequencys; the returned flag
            ' becomes this function's result unless an exception follows.
            fblnReturn = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgintNullSelection, clsPayFrequencys)

            With Me.cboPayFrequency
                .Items.Clear()
                For Each LUclsPayFrequency In clsPayFrequencys.CollectionObj
                    ' Each item holds the lookup key as ID and the description text as Value;
                    ' PopulateDataGrid filters on ID, while Add and Edit map Value back to a key.
                    .Items.Add(New DataItem(LUclsPayFrequency.PKLUPayFrequency, LUclsPayFrequency.PayFrequency))
                Next LUclsPayFrequency
                ' Raises SelectedIndexChanged and so a grid rebuild; with an empty lookup this
                ' assignment throws, and the error is caught and reported with a False result.
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            fblnReturn = False
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return fblnReturn


    End Function

    ''' <summary>
    ''' vintSelectedItem of 0 selects the first row when any exist; a positive value reselects the
    ''' row at that index, which Edit uses to keep the user's place.
    ''' </summary>
    Private Function PopulateDataGrid(Optional ByVal vintSelectedItem As Integer = 0) As Boolean

        'You need the Selected Index of the combobox as this populates the command
        'select the data grid if the selected index is not zero

        Dim fblnReturn As Boolean = True
        Dim objClsDatagrid As NORMEVEX.clsDataGridView
        Dim objDataItem As DataItem
        Dim drvDevelopment As DataRowView
        Dim m_UserADO As New SqlClient.SqlCommand
        Dim ConnectionString As String
        Dim strSQL As String = ""
        Dim strCommandBuilderError As String
        Dim objCommandBuilder As SqlClient.SqlCommandBuilder
        Dim strColumnName As String = ""
        Dim intColumnCounter As Integer
        Dim lngPKUser As Long
        Dim vstrSelectStatement As String
        Dim lngUserType As Long
        Dim strActionDescription As String = ""
        Dim bsgrid As New BindingSource
        Dim strColumn As String = ""
        Dim curNode As New TreeNode
        Dim tvBranches As New TreeView
        Dim strReportDescription As String = ""
        Dim strRecipientDescription As String = ""
        Dim eps As New GalneRen.Payroll.EnumConversion.clsEnumConversion
        Dim frm As FormCollection
        Dim m_MainForm As frmMain
        Dim strNodeName As String = ""

        fblnReturn = True

        objClsDatagrid = New NORMEVEX.clsDataGridView

        Try
            frm = System.Windows.Forms.Application.OpenForms
            ' Finds the running frmMain by name among the open forms so that its company tree's
            ' selected node can be read.
            m_MainForm = CType(frm.Item("frmMain"), frmMain) 'access current instance of frmMain,

            tvBranches = CType(m_MainForm.Controls("fraTreeView").Controls("tvwCompany"), TreeView)
            curNode = tvBranches.SelectedNode

            If m_MainForm Is Nothing Then
                'do nothing as the node is already created

            Else
                strNodeName = m_MainForm.tvwCompany.SelectedNode.Name

            End If

            ' A fresh BindingSource is attached before it has data; its source is set after the
            ' fill below.
            Me.dgvReports.DataSource = bsgrid

            ConnectionString = mstrConnection

            ' The previous connection is disposed before a new one replaces it, so repeated
            ' rebuilds do not leave connections behind.
            If connection IsNot Nothing Then
                connection.Dispose()
            End If
            connection = New SqlClient.SqlConnection(ConnectionString)

            ' Throws when the combo has no selection (index -1); the catch below reports it.
            objDataItem = CType(Me.cboPayFrequency.Items(Me.cboPayFrequency.SelectedIndex), DataItem)

            data = New DataSet
            data.Locale = Globalization.CultureInfo.InvariantCulture

            ' The query renames the report 'Payslip QC01' to 'Payslip' and returns empty
            ' strEnumAction and strRecipient columns, which are filled from the numeric enum
            ' columns after binding.
            strSQL = "SELECT " & _
                    "tblCompanyAutomatedReport.lngPKCompanyAutomatedReport, " & _
                    "tblCompanyAutomatedReport.lngFKCompany, " & _
                    "tblCompanyAutomatedReport.lngReportNumber, " & _
                    "(CASE tblReport.strReportName WHEN 'Payslip QC01' THEN 'Payslip' ELSE tblReport.strReportName END) AS 'strReportName', " & _
                    "'' AS strEnumAction, " & _
                    "'' AS strRecipient, " & _
                    "tblCompanyAutomatedReport.lngEnumAction, " & _
                    "tblCompanyAutomatedReport.blnCheckingReport, " & _
                    "tblCompanyAutomatedReport.blnFinalReport, " & _
                    "tblReport.lngEnumReportEngine, " & _
                    "tblCompanyAutomatedReport.lngenmRecipient " & _
                    "FROM " & _
                    "tblCompanyAutomatedReport " & _
                    "INNER JOIN tblReport ON tblCompanyAutomatedReport.lngReportNumber = tblReport.lngReportNumber " & _
                    "WHERE lngFKLUPayFrequency = @PayFrequency" & _
                    " AND lngFKCompany = @Company"

            masterDataAdapter = New SqlClient.SqlDataAdapter()
            masterDataAdapter.SelectCommand = New SqlClient.SqlCommand(strSQL, connection)
            masterDataAdapter.SelectCommand.Parameters.AddWithValue("@PayFrequency", objDataItem.ID)
            masterDataAdapter.SelectCommand.Parameters.AddWithValue("@Company", mlngPKCompany.ToString)

            objCommandBuilder = New SqlClient.SqlCommandBuilder(masterDataAdapter)

            ' Fill would open and close the connection by itself; since it is opened explicitly
            ' here, Fill leaves it open and it must be closed straight after.
            connection.Open()

            masterDataAdapter.Fill(data, "tblCompanyAutomatedReport")
            connection.Close()

            ' Clearing the old columns lets the grid regenerate them from the new table when the
            ' binding is set.
            dgvReports.Columns.Clear()

            bsgrid.DataSource = data
            bsgrid.DataMember = "tblCompanyAutomatedReport"

            ' Rows are never edited in place; changes go through the record dialog opened by Add
            ' and Edit.
            dgvReports.ReadOnly = True
            dgvReports.RowHeadersVisible = False
            dgvReports.AllowUserToAddRows = False
            dgvReports.AllowUserToDeleteRows = True
            dgvReports.AllowUserToResizeColumns = False
            dgvReports.AllowUserToResizeRows = False

            dgvReports.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            ' With 5 rows and vintSelectedItem = 3, row 3 is selected; if the grid now has 3 rows
            ' or fewer, Rows(3) throws and the error is reported; with 0 and no rows, the
            ' selection is just cleared.
            If dgvReports.RowCount > 0 And vintSelectedItem = 0 Then
                dgvReports.Rows(0).Selected = True
            ElseIf vintSelectedItem > 0 Then
                dgvReports.ClearSelection()
                dgvReports.Rows(vintSelectedItem).Selected = True
            Else
                dgvReports.ClearSelection()
            End If

            'Turn off any fields which do not require being shown to the users
            'note that at this stage these fields have not been formatted

            With dgvReports

                For intColumnCounter = 0 To .Columns.Count - 1
                    strColumn = .Columns(intColumnCounter).Name

                    ' Substring(0, 5) needs names of at least five characters, which every column
                    ' from the query has; key, report number, engine and raw enum columns are
                    ' hidden.
                    If strColumn.Substring(0, 5) = "lngPK" Or strColumn.Substring(0, 5) = "lngFK" Then
                        .Columns(intColumnCounter).Visible = False
                    ElseIf strColumn.ToLower = "lngenumreportengine" Then
                        .Columns(intColumnCounter).Visible = False
                    ElseIf strColumn.ToLower = "lngreportnumber" Then
                        .Columns(intColumnCounter).Visible = False
                    ElseIf strColumn.ToLower = "lngenumaction" Then
                        .Columns(intColumnCounter).Visible = False
                    ElseIf strColumn.ToLower = "lngenmrecipient" Then
                        .Columns(intColumnCounter).Visible = False
                    End If

                    ' Only the columns left visible get readable headers.
                    If strColumn.ToLower = "strenumaction" Then
                        .Columns(intColumnCounter).HeaderText = "Action"
                    ElseIf strColumn.ToLower = "strreportname" Then
                        .Columns(intColumnCounter).HeaderText = "Report"
                    ElseIf strColumn.ToLower = "blncheckingreport" Then
                        .Columns(intColumnCounter).HeaderText = "Checking Report"
                    ElseIf strColumn.ToLower = "blnfinalreport" Then
                        .Columns(intColumnCounter).HeaderText = "Final Report"
                    ElseIf strColumn.ToLower = "strrecipient" Then
                        .Columns(intColumnCounter).HeaderText = "Recipient"
                    End If
                Next

                ' For each row the stored action and recipient codes are converted to text by
                ' clsEnumConversion and written into the placeholder cells, which updates the
                ' bound table.
                For intColumnCounter = 0 To dgvReports.Rows.Count - 1
                    eps.GetGlobalAutomatedReportActionFromEnum(Me.dgvReports.Rows(intColumnCounter).Cells("lngEnumAction").Value, strActionDescription)
                    Me.dgvReports.Rows(intColumnCounter).Cells("strEnumAction").Value = strActionDescription
                    eps.GetGlobalAutomatedReportRecipientFromEnum(Me.dgvReports.Rows(intColumnCounter).Cells("lngenmRecipient").Value, strRecipientDescription)
                    Me.dgvReports.Rows(intColumnCounter).Cells("strRecipient").Value = strRecipientDescription
                Next
            End With

            ' Resizes the grid's height to suit the rows just loaded.
            objClsDatagrid.dgvControl = dgvReports
            objClsDatagrid.ResizeDatagridHeight(objClsDatagrid)

            ' Runs after every successful rebuild so the buttons match the new row count.
            EnableControls()
        Catch ex As Exception
            fblnReturn = False
            gobjMessage.DisplayExceptionError(ex)
        End Try


        Return fblnReturn
    End Function

#End Region

#Region " Support Functions "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddReport.Click

        Dim objDataItem As DataItem
        ' The record dialog is shown modally, and the grid is rebuilt after it closes whatever the
        ' user did in it.
        Dim frmAutomatedReportsSetupRecord As New frmGlobalAutomatedReportsSetupRecord

        Try
            objDataItem = CType(Me.cboPayFrequency.Items(Me.cboPayFrequency.SelectedIndex), DataItem)

            With frmAutomatedReportsSetupRecord
                .FKCompany = mlngPKCompany
                ' -1 is passed where Edit passes the selected row's key.
                .FKCompanyAutomatedReport = -1
                ' The key is looked up again from the description text rather than taken from the
                ' item's ID.
                .FKLUPayFrequency = ReturnPayFrequencyFKForDescription(objDataItem.Value)
                .ShowDialog()
                ' Reloads with the first row selected, since the new record's position is not
                ' known.
                PopulateDataGrid(0)
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnEdit_e_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click

        Dim objDataItem As DataItem
        Dim frmAutomatedReportsSetupRecord As New frmGlobalAutomatedReportsSetupRecord
        Dim fdrvData As New DataGridViewRow
        Dim intRowIndex As Integer


        Try

            ' Uses the first selected row; with none selected SelectedRows(0) throws and the error
            ' is shown instead of the dialog.
            intRowIndex = dgvReports.SelectedRows(0).Index
            fdrvData = dgvReports.SelectedRows(0)

            objDataItem = CType(Me.cboPayFrequency.Items(Me.cboPayFrequency.SelectedIndex), DataItem)
            With frmAutomatedReportsSetupRecord
                .FKCompanyAutomatedReport = fdrvData.Cells("lngPKCompanyAutomatedReport").Value
                .FKLUPayFrequency = ReturnPayFrequencyFKForDescription(objDataItem.Value)
                .ShowDialog()
                ' Rebuilds and reselects the row at the same index the user edited.
                PopulateDataGrid(intRowIndex)
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub cboPayFrequency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPayFrequency.SelectedIndexChanged

        ' Each pay frequency change reloads the grid for that frequency with its first row
        ' selected.
        PopulateDataGrid(0)

    End Sub

    Private Sub btnDelete_C_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim row As New DataGridViewRow

        Try
            row = dgvReports.SelectedRows(0)

            ' Only a Yes answer deletes; the row is removed by its primary key, then the grid is
            ' reloaded with the first row selected.
            If MsgBox("Are you sure you would like to delete " + row.Cells("strReportName").Value + "?", MsgBoxStyle.YesNo, "Are you sure you wish to remove this report?") = MsgBoxResult.Yes Then
                gobjVELRERIX.TorteTecDeleteEntityBylng("CompanyAutomatedReport", "PKCompanyAutomatedReport", row.Cells("lngPKCompanyAutomatedReport").Value)
                PopulateDataGrid()

            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Sets the company used by the grid query and by Add, then reloads the grid.
    ''' </summary>
    Private Sub lstCompanies_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCompanies.SelectedIndexChanged
        Dim blnValue As Boolean = False


        Try

            'Set the current company to the first column of the selected list box row
            For Each vobjRow As DataRowView In lstCompanies.SelectedItems

                ' If several rows are selected the last one wins; with none selected the previous
                ' company stays and the grid reloads for it.
                mlngPKCompany = vobjRow(0)

            Next vobjRow

            PopulateDataGrid()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Edit and Delete both read SelectedRows(0), so both buttons are hidden whenever the grid has
    ''' no rows.
    ''' </summary>
    Private Function EnableControls() As Boolean
        Try
            With Me
                If dgvReports.Rows.Count() <= 0 Then
                    btnEdit.Visible = False
                    btnDelete.Visible = False
                Else
                    btnEdit.Visible = True
                    btnDelete.Visible = True
                End If
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function

#End Region

End Class
