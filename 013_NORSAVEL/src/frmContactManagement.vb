' Lists the current company's contacts in a grid and lets the user add, edit or delete them. On
' load the form applies its design and icon, fills the grid through the shared grid helper, and
' then attaches a dirty handler to the footer panel. Add and edit open the contact dialog modally
' and refill the grid afterwards. For an edit, the dialog gets the selected row's person key,
' contact-type key and type text. Delete goes through the person business object, and a cell click
' shows or hides the edit and delete buttons based on the selected row's person key.
Option Explicit On
Imports BRASAVEL
Imports DORVAVO
Imports NORMEVEX
Imports System.Windows.Forms

Public Class frmContactManagement
    ''' <summary>
    ''' Receives messages from the business layer on delete; the same list instance is reused for
    ''' every delete on this form.
    ''' </summary>
    Private mlsBLLMessage As List(Of clsBLLMessage) = New List(Of clsBLLMessage)
    Private mobjDGV As clsDataGridView = New clsDataGridView
    ''' <summary>
    ''' Backing table for the grid. Each refill replaces it with a fresh empty table before the
    ''' helper loads it.
    ''' </summary>
    Private mdtCompanyContacts As Datasets.Extended.dstxCompanyContacts.vwCompanyContactsDataTable = New Datasets.Extended.dstxCompanyContacts.vwCompanyContactsDataTable

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New clsDirtyHandler(pnlFooter)
        Try
            objDesign.SetFormDesign(Me)
            Call DisplayFormIcon(Me)
            Call Initialise()
            ' Attached only after Initialise, so the controls are already populated before the
            ' dirty handler hooks into them.
            Call objDirtyHandler.SetDirtyHandler(CType(Me, Control))
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Function Populate()
        Dim blnOK As Boolean = True

        Try
            Call PopulateDGV()
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnOK
    End Function

    Private Function Initialise()
        Dim blnOK As Boolean = True

        Try
            Call DisplayFormIcon(Me)
            Call Populate()
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnOK
    End Function

    Private Function PopulateDGV() As Boolean
        Dim blnOK As Boolean = True

        Try

            mdtCompanyContacts = New Datasets.Extended.dstxCompanyContacts.vwCompanyContactsDataTable
            mobjDGV.dgvControl = dgvContacts
            ' Loads only the contacts of the current company, passing its key converted with CInt,
            ' into the fresh table and the bound grid.
            mobjDGV.PopulateCompanyContactDataGrid(mobjDGV, CInt(gobjGlobalData.CurrentCompany.PKCompany), mdtCompanyContacts)

            ' Must follow the fill so the row count reflects the data just loaded.
            Call CheckAndDisplayNoDGVItems()
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnOK
    End Function

    Private Function CheckAndDisplayNoDGVItems() As Boolean
        Dim blnOK As Boolean = True
        Try
            'Check if any items are in the DGV or not. If not Display label
            If dgvContacts.Rows.Count > 0 Then
                ' With at least one row the grid is shown; an empty result swaps in the
                ' placeholder panel instead.
                pnlNoDatagridRows.Visible = False
                Me.dgvContacts.Visible = True
            Else
                pnlNoDatagridRows.Visible = True
                Me.dgvContacts.Visible = False
            End If
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnOK
    End Function

    Private Function GetPersonPK() As Integer
        Dim intPersonPK As Integer = 0
        ' Empty typed table, used only to read the person-key column name so the cell lookup stays
        ' tied to the dataset schema.
        Dim dtNewDT As Datasets.Extended.dstxCompanyContacts.vwCompanyContactsDataTable = New Datasets.Extended.dstxCompanyContacts.vwCompanyContactsDataTable
        Try
            ' With no selected row the key stays 0, and callers treat 0 as "no contact selected".
            If dgvContacts.SelectedRows.Count >= 1 Then
                intPersonPK = Convert.ToInt32(dgvContacts.SelectedRows(0).Cells(dtNewDT.lngPKPersonColumn.ColumnName).Value)
            End If
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return intPersonPK
    End Function

    Private Function GetContactType() As String
        Dim strReturn As String = ""
        Dim lstRows As List(Of DataGridViewRow) = New List(Of DataGridViewRow)
        Try
            If dgvContacts.SelectedRows.Count >= 1 Then
                ' Reads the cell by its display name. A null cell value throws, the error is
                ' shown, and an empty string is returned.
                strReturn = dgvContacts.SelectedRows(0).Cells("Contact Type").Value.ToString
            End If
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return strReturn
    End Function

    Private Function GetContactTypePK() As Integer
        Dim inttypePK As Integer = 0
        ' Same schema-lookup trick as GetPersonPK, here for the contact-type key column.
        Dim dtNewDT As Datasets.Extended.dstxCompanyContacts.vwCompanyContactsDataTable = New Datasets.Extended.dstxCompanyContacts.vwCompanyContactsDataTable
        Dim lstRows As List(Of DataGridViewRow) = New List(Of DataGridViewRow)
        Try
            If dgvContacts.SelectedRows.Count >= 1 Then
                inttypePK = Convert.ToInt32(dgvContacts.SelectedRows(0).Cells(dtNewDT.lngPKContactTypeColumn.ColumnName).Value)
            End If
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return inttypePK
    End Function

    Private Sub btnAddContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddContact.Click
        Dim frmContactCreate As frmContactCreate = New frmContactCreate
        Try
            With frmContactCreate
                .ShowDialog()
                .Dispose()
                ' The grid is refilled whether the dialog saved or was cancelled, because its
                ' result isn't checked.
                Call PopulateDGV()
            End With
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnEditContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditContact.Click
        Dim frmContactCreate As frmContactCreate = New frmContactCreate
        Try
            With frmContactCreate
                ' With no selection, the dialog receives 0 for both keys and an empty contact
                ' type.
                .PKContact = GetPersonPK()
                .PKContactType = GetContactTypePK()
                .ContactType = GetContactType()
                .ShowDialog()
                .Dispose()
                Call PopulateDGV()
            End With
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnDeleteContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteContact.Click
        Try
            Dim objPerson As clsPerson = New clsPerson
            ' Skips the delete entirely when no row is selected, because the key is then 0.
            If GetPersonPK() > 0 Then

                If objPerson.DeleteContact(GetPersonPK(), mlsBLLMessage) = False Then
                    ' Only the first business message is shown to the user.
                    Call DisplayInformationMessage(mlsBLLMessage(0).MessageDescription)
                Else
                    ' Refills the grid only after a successful delete, so the removed contact
                    ' disappears.
                    Call PopulateDGV()
                End If
            End If


        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub HideButtons()
        btnEditContact.Visible = False
        btnDeleteContact.Visible = False
    End Sub

    Private Sub ShowButtons()
        btnEditContact.Visible = True
        btnDeleteContact.Visible = True
    End Sub

    Private Sub dgvContacts_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvContacts.CellClick
        ' For example, a selected row with person key 12 shows edit and delete, while clicking
        ' with nothing selected gives 0 and hides them.
        If GetPersonPK() > 0 Then
            ShowButtons()
        Else
            HideButtons()
        End If
    End Sub
End Class
