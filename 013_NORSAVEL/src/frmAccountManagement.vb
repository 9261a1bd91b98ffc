' Form that lists stored credential accounts for one parent scope (a company, a bureau, or the
' database itself when neither key is set) and lets the user add, edit or delete them. The caller
' sets the title and the company or bureau key before Load, which runs Initialise and then
' Populate to fill the scope combo, load the grid and set button visibility. The company key wins
' if both keys are above zero. Add and edit open a modal record form and reload the grid when it
' closes, while delete asks for confirmation first. The mblnPopulated flag stops combo changes
' from reloading the grid until the first population has finished.
Imports NORMEVEX
Imports DORVAVO
Imports BRASAVEL

Public Class frmAccountManagement

    '*******************************************************************************************
    '* Screen:      frmAccountManagement
    '* Created:     October 2017
    '* Abstract:    Allows users to add/edit/delete application/company credentials
    '*******************************************************************************************
#Region "Form Variables"
    Dim mstrFormTitle As String 'Title of form
    ''' <summary>
    ''' Any value above zero selects company scope, and it is checked before the bureau key. It
    ''' chooses the scope only; the key actually loaded comes from the combo selection.
    ''' </summary>
    Dim mlngFKCompany As Integer = 0 'Parent company for application credentials
    ''' <summary>
    ''' Used only when the company key is zero or less. If both keys are zero or below, the form
    ''' works in database scope.
    ''' </summary>
    Dim mlngFKBureau As Integer = 0 'Parent bureau for application credentials
    ''' <summary>
    ''' Stays False while Populate runs, so setting the combo's SelectedValue during population does
    ''' not trigger a reload from SelectedIndexChanged. It becomes True only when Populate completes
    ''' without an exception.
    ''' </summary>
    Dim mblnPopulated As Boolean = False
#End Region


#Region "Properties"
    ''' <summary>
    ''' Populate copies this into both the header label and the window caption, so it must be set
    ''' before the form loads.
    ''' </summary>
    Public Property strFormTitle() As String
        Get
            strFormTitle = mstrFormTitle
        End Get
        Set(ByVal Value As String)
            mstrFormTitle = Value
        End Set
    End Property

    Public Property lngFKCompany() As Integer
        Get
            lngFKCompany = mlngFKCompany
        End Get
        Set(ByVal Value As Integer)
            mlngFKCompany = Value
        End Set
    End Property

    Public Property lngFKBureau() As Integer
        Get
            lngFKBureau = mlngFKBureau
        End Get
        Set(ByVal Value As Integer)
            mlngFKBureau = Value
        End Set
    End Property
#End Region

#Region "Form Events"
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objDesign As New Design.clsDesign
        Dim objDirtyHandler As New clsDirtyHandler(pnlFooter)
        Try
            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            ' Initialise repeats the icon call and then does all of the population.
            Initialise()
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Sub

    Private Function Populate()
        Populate = True

        Try
            ' Cleared first so that combo events raised below are ignored. If an exception is
            ' caught, the flag stays False and later combo changes will not reload the grid.
            mblnPopulated = False

            'Set header and form titles
            lblHeaderTitle.Text = mstrFormTitle
            Me.Text = mstrFormTitle

            'Company, bureau or neither (database)
            If mlngFKCompany > 0 Then
                'Parent company
                PopulateCompanyCombo()
            ElseIf mlngFKBureau > 0 Then
                'Parent bureau
                PopulateBureauCombo()
            Else
                'Parent database
                HideComboForDB()
            End If

            ' Must run after the combo is filled, because the company and bureau branches read the
            ' combo's SelectedValue. For example, with mlngFKCompany = 5 the grid shows accounts
            ' for the company preselected from global data, which need not be 5.
            PopulateCredentials()

            ' Buttons follow whatever selection the grid has after the reload.
            SetActionButtons()

            mblnPopulated = True
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same branch order as Populate. It is shared by population, combo changes and the
    ''' add, edit and delete handlers.
    ''' </summary>
    Private Function PopulateCredentials()
        'In use 23/10/2017
        Try
            If mlngFKCompany > 0 Then
                'Parent company
                PopulateCompanyCredentials(cboManagementType.SelectedValue)
            ElseIf mlngFKBureau > 0 Then
                'Parent bureau
                PopulateBureauCredentials(cboManagementType.SelectedValue)
            Else
                'Parent database
                PopulateDBCredentials()
            End If
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Function

    ''' <summary>
    ''' Edit and delete both act on SelectedRows(0), so they are shown only while at least one row
    ''' is selected.
    ''' </summary>
    Private Function SetActionButtons() As Object
        'In use 19/03/2018
        SetActionButtons = True
        Try
            If dgvAccounts.SelectedRows.Count > 0 Then
                btnDeleteAccount.Visible = True
                btnEditAccount.Visible = True
            Else
                btnDeleteAccount.Visible = False
                btnEditAccount.Visible = False
            End If
        Catch excpError As Exception

        End Try
    End Function

#End Region


#Region "Sub Routines / Functions"
    Private Function Initialise()
        Initialise = True
        Try
            DisplayFormIcon(Me)
            Populate()
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Function

    Private Function PopulateCompanyCombo() As Object
        'In use 06/11/2017. Called by Populate.
        PopulateCompanyCombo = True
        Dim objCombo As New clsComboBox

        Try
            ' The helper fills whichever control is assigned here, so this assignment must come
            ' before the populate call.
            objCombo.cboControl = cboManagementType
            objCombo.PopulateCompanies(objCombo, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.CompanyName)
            ' Preselects the current company from global data. This value, not mlngFKCompany,
            ' becomes the key that PopulateCredentials passes to the grid.
            cboManagementType.SelectedValue = gobjGlobalData.CurrentCompany.PKCompany
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Function

    Private Function PopulateBureauCombo() As Object
        'In use 23/10/2017. Called by Populate.
        PopulateBureauCombo = True
        Dim objCombo As New clsComboBox

        Try
            objCombo.cboControl = cboManagementType
            objCombo.PopulateBureaus(objCombo)
            ' Preselects the bureau linked to the current company, and PopulateCredentials then
            ' uses it as the bureau key.
            cboManagementType.SelectedValue = gobjGlobalData.CurrentCompany.FKContactBureau
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Function

    Private Function HideComboForDB()
        'In use 23/10/2017. Called by Populate.
        Try
            ' Database scope has no parent to choose, so the combo and its label are hidden.
            ' PopulateCredentials then ignores the combo.
            cboManagementType.Visible = False
            lblManagementType.Visible = False
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Function

    Private Function PopulateCompanyCredentials(ByVal vintPKCompany As Integer) As Object
        'In use 23/10/2017
        PopulateCompanyCredentials = True
        Dim objDataGrid As New clsDataGridView

        Try
            ' The grid is bound to the helper before loading and resized afterwards, so the height
            ' reflects the rows just loaded.
            objDataGrid.dgvControl = dgvAccounts
            objDataGrid.PopulateAccountsByCompany(objDataGrid, vintPKCompany)
            'Size the datagridview height dynamically based on amount of rows
            objDataGrid.ResizeDatagridHeight(objDataGrid)
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Function

    Private Function PopulateBureauCredentials(ByVal vintPKBureau As Integer) As Object
        'In use 23/10/2017
        PopulateBureauCredentials = True
        Dim objDataGrid As New clsDataGridView

        Try
            objDataGrid.dgvControl = dgvAccounts
            objDataGrid.PopulateAccountsByBureau(objDataGrid, vintPKBureau)
            'Size the datagridview height dynamically based on amount of rows
            objDataGrid.ResizeDatagridHeight(objDataGrid)
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Function

    Private Function PopulateDBCredentials() As Object
        'In use 23/10/2017
        PopulateDBCredentials = True
        Dim objDataGrid As New clsDataGridView

        Try
            objDataGrid.dgvControl = dgvAccounts
            ' Database scope takes no key and loads accounts for the database as a whole.
            objDataGrid.PopulateAccountsByDB(objDataGrid)
            'Size the datagridview height dynamically based on amount of rows
            objDataGrid.ResizeDatagridHeight(objDataGrid)
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Function
#End Region

#Region "Control Events"
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cboManagementType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboManagementType.SelectedIndexChanged
        ' Ignored until Populate has finished, so filling and preselecting the combo does not load
        ' the grid a second time.
        If mblnPopulated Then
            PopulateCredentials()
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        'In use 19/03/2018
        Dim objFrmAccountManagementManageRecord As frmAccountManagementManageRecord
        Try
            objFrmAccountManagementManageRecord = New frmAccountManagementManageRecord
            With objFrmAccountManagementManageRecord
                'Parent company
                If mlngFKCompany > 0 Then
                    ' The new record's parent is the current combo selection. In database scope
                    ' neither key is set, and only the credential key below is passed.
                    .lngFKCompany = cboManagementType.SelectedValue
                    'Parent bureau
                ElseIf mlngFKBureau > 0 Then
                    .lngFKBureau = cboManagementType.SelectedValue
                    'Otherwise parent database
                End If
                ' Zero is what this form passes for a new account, where the edit handler passes
                ' the selected row's key instead.
                .lngPKCredential = 0
                .ShowDialog()
                ' The grid is reloaded after the modal dialog closes, whether or not anything was
                ' saved. The dialog is then disposed explicitly, since a form shown with
                ' ShowDialog is not disposed on close.
                PopulateCredentials()

                .Dispose()
            End With
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Sub

    Private Sub btnEditAccount_Click(sender As Object, e As EventArgs) Handles btnEditAccount.Click
        'In use 19/03/2018.
        Dim objDataGridViewRow As New DataGridViewRow
        Dim objFrmAccountManagementManageRecord As New frmAccountManagementManageRecord

        Try
            ' The edit button is visible only while a row is selected, so SelectedRows(0) is
            ' expected to exist.
            objDataGridViewRow = dgvAccounts.SelectedRows(0)

            With objFrmAccountManagementManageRecord
                ' The grid must have a column named lngPKCredential, and its value becomes the
                ' record form's key.
                .lngPKCredential = objDataGridViewRow.Cells("lngPKCredential").Value
                .lngFKCompany = mlngFKCompany
                .ShowDialog()
                PopulateCredentials()

                .Dispose()
            End With
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Sub

    Private Sub btnDeleteAccount_Click(sender As Object, e As EventArgs) Handles btnDeleteAccount.Click
        'In use 19/03/2018.
        Dim objDataGridViewRow As New DataGridViewRow
        Dim objCredential As New clsCredential

        Try
            ' The row is read before the confirmation prompt.
            objDataGridViewRow = dgvAccounts.SelectedRows(0)

            ' Nothing is deleted unless the user answers Yes, and the grid is reloaded only after
            ' a delete.
            If MsgBox("Are you sure you would like to delete this account?", MsgBoxStyle.YesNo, "Delete Account") = MsgBoxResult.Yes Then
                objCredential.DeleteCredentialRow(objDataGridViewRow.Cells("lngPKCredential").Value)
                PopulateCredentials()
            End If
        Catch excError As Exception
            gobjMessage.DisplayExceptionError(excError)
        End Try
    End Sub

    Private Sub dgvAccounts_SelectionChanged(sender As Object, e As EventArgs) Handles dgvAccounts.SelectionChanged
        ' Keeps the edit and delete buttons in step with the selection, including the selection
        ' left after each reload.
        SetActionButtons()
    End Sub
#End Region

End Class
