' Lists email messages either for one company or for the whole database, depending on whether
' FKCompany is greater than zero. On load the form applies its design and icon, then Initialise
' calls Populate, which fills the grid through PopulateDGV and sets the header title, and only
' then is the dirty handler attached. Add and Edit open frmEmailMessageItem modally in company or
' database mode, then refill the grid and reselect the row that was selected before. Delete asks
' for confirmation, removes the selected record by its key and refills the grid with no
' reselection. FKCompany must be set before the form loads, because load is the only place
' Populate runs.
Imports NORMEVEX
Imports BRASAVEL
Imports DORVAVO.Datasets.Standard

Public Class frmEmailMessageManagement

#Region " Class Level Variables "

    ' Variable to determine whether user is deleting a list item
    Dim mblnDeleting As Boolean = False

    ' Variable to store FKCompany
    Dim mlngFKCompany As Integer

#End Region

#Region " Class Level Properties "

    Public Property FKCompany() As Integer
        Get
            Return mlngFKCompany
        End Get
        Set(ByVal Value As Integer)
            mlngFKCompany = Value
        End Set
    End Property

#End Region

#Region " Form Load Code "

    ''' <summary>
    ''' The dirty handler is attached after Initialise, so it is set up once the grid and title have
    ''' already been filled.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cDesign As New NORMEVEX.Design.clsDesign
        Dim objDirty As New NORMEVEX.clsDirtyHandler(Me.pnlFooter)

        Try

            ' Set form design and icon
            cDesign.SetFormDesign(Me)
            modMain.DisplayFormIcon(Me)

            ' Initialise
            Initialise()

            ' Initialise Dirty Handler
            objDirty.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

#Region " Populate Routine "

    ''' <summary>
    ''' Returns True unless PopulateDGV returns False; exceptions are reported and leave the result
    ''' True.
    ''' </summary>
    Private Function Populate() As Object

        Dim objCompany As New clsCompany

        Populate = True

        Try

            ' Populate datagrid
            If PopulateDGV(0) = False Then Populate = False

            ' For example, FKCompany 7 gives the title "Email Message Management - " followed by
            ' the name GetCompanyName returns for 7.
            If mlngFKCompany > 0 Then

                ' Populate title details
                lblHeaderTitle.Text = "Email Message Management - " & objCompany.GetCompanyName(mlngFKCompany)

            Else

                lblHeaderTitle.Text = "Email Message Management - Database"

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

#End Region

#Region " PopulateDGV Routine "

    ''' <summary>
    ''' vintSelectedItem is a grid row index. Because the test is greater than zero, passing 0
    ''' leaves the selection to the grid's default, so row 0 is never explicitly selected. An index
    ''' past the end of the refilled grid raises an exception, which the Catch block reports.
    ''' </summary>
    Private Function PopulateDGV(ByVal vintSelectedItem As Integer) As Object

        Dim objDgv As New clsDataGridView
        Dim objCboBox As New clsComboBox
        Dim objListBox As New clsListBox

        PopulateDGV = True

        Try

            ' The helper must be bound to the form's grid before either populate call, and it is
            ' also passed to those calls as an argument.
            objDgv.dgvControl = dgv

            If mlngFKCompany > 0 Then

                objDgv.PopulateCompanyEmailMessages(mlngFKCompany, objDgv)

            Else

                objDgv.PopulateDatabaseEmailMessages(objDgv)

            End If

            If vintSelectedItem > 0 Then
                dgv.Rows(vintSelectedItem).Selected = True
            End If

            ' Resizing runs after the rows are loaded and after any reselection.
            objDgv.ResizeDatagridHeight(objDgv)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

#End Region

#Region " Initialise Routine "

    Private Function Initialise() As Object

        Initialise = True

        Try

            ' Set form icon
            DisplayFormIcon(Me)

            Populate()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

#End Region

#Region " Close Button Code "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

#Region " Enable Action Button Setup "

    Private Sub EnableActionButtons(ByVal vdgvr As DataGridViewRow)

    End Sub

#End Region

#Region " Datagridview Row Code "

    Private Sub dgvManageRegularCharges_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.RowEnter

        ' Ensure we are not in the process of deleting an item
        If Not mblnDeleting Then

            EnableActionButtons(dgv.Rows(e.RowIndex))

        End If

    End Sub

#End Region

#Region " Add, Edit & Delete Item Code "

    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddItem.Click

        Dim objItem As New frmEmailMessageItem
        ' Stays 0 when no row is selected, so the refill afterwards makes no explicit selection.
        Dim intItem As Integer

        Try

            ' Get current item
            If dgv.SelectedRows.Count > 0 Then

                intItem = dgv.SelectedRows(0).Index

            End If

            With objItem

                If mlngFKCompany > 0 Then

                    ' Mode 0 is company scope and carries the company key; mode 1 is database
                    ' scope and sets no company key.
                    .MessageItemType = 0
                    .FKCompany = mlngFKCompany

                Else

                    .MessageItemType = 1

                End If

                ' ShowDialog blocks, so the grid refill below runs only after the item form has
                ' closed. The form is then disposed.
                .ShowDialog()
                .Dispose()
                objItem = Nothing

            End With

            ' Re-populate datagrid
            PopulateDGV(intItem)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnEditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditItem.Click

        Dim objItem As New frmEmailMessageItem
        Dim objCoEmailMessage As New dstCompanyEmailMessage.tblCompanyEmailMessageDataTable
        Dim objDbEmailMessage As New dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable
        ' Stays 0 if no row is selected, and the item form is still opened with that key.
        Dim lngKey As Integer
        Dim intItem As Integer

        Try

            ' Check datagrid has rows
            If dgv.SelectedRows.Count > 0 Then

                intItem = dgv.SelectedRows(0).Index

                If mlngFKCompany > 0 Then

                    ' The new typed DataTable is used only to supply the key column's name, which
                    ' is also the name of the grid cell that holds the primary key.
                    lngKey = CInt(dgv.SelectedRows(0).Cells(objCoEmailMessage.lngPKCompanyEmailMessageColumn.ColumnName).Value)

                Else

                    lngKey = CInt(dgv.SelectedRows(0).Cells(objDbEmailMessage.lngPKDatabaseEmailMessageColumn.ColumnName).Value)

                End If


            End If

            With objItem

                If mlngFKCompany > 0 Then

                    .MessageItemType = 0
                    .FKCompany = mlngFKCompany
                    .FKCompanyEmailMessage = lngKey

                Else

                    .MessageItemType = 1
                    .FKDatabaseEmailMessage = lngKey

                End If


                .ShowDialog()
                .Dispose()
                objItem = Nothing
            End With

            PopulateDGV(intItem)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub btnDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteItem.Click

        Dim intKey As Integer
        Dim objCoEmailMessage As New clsCompanyEmailMessage
        Dim objDbEmailMessage As New clsDatabaseEmailMessage
        Dim objCoEmailMessageDT As New dstCompanyEmailMessage.tblCompanyEmailMessageDataTable
        Dim objDbEmailMessageDT As New dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable

        Try

            ' Are you sure?
            If MessageBox.Show("Are you sure you want to delete this record?", "Delete Record", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then

                If dgv.SelectedRows.Count > 0 Then
                    If mlngFKCompany > 0 Then

                        ' Get key from datagridview
                        intKey = CInt(dgv.SelectedRows(0).Cells(objCoEmailMessageDT.lngPKCompanyEmailMessageColumn.ColumnName).Value)

                        ' Call Datalayer select procedure
                        objCoEmailMessage.DeleteCompanyEmailMessageRow(intKey)

                    Else

                        ' Get key from datagridview
                        intKey = CInt(dgv.SelectedRows(0).Cells(objDbEmailMessageDT.lngPKDatabaseEmailMessageColumn.ColumnName).Value)

                        ' Call Datalayer select procedure
                        objDbEmailMessage.DeleteDatabaseEmailMessageRow(intKey)

                    End If

                    ' Refills with index 0, so no row is explicitly reselected after a deletion.
                    PopulateDGV(0)

                End If

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

End Class
