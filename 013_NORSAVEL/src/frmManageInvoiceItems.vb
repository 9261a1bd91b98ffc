' Lists regular charge records in a grid and lets the user add, edit or delete them. On load the
' form is styled, then Initialise calls Populate, which calls PopulateDGV to fill and resize the
' grid. Add and Edit open frmManageRegularCharge modally, dispose it and rebuild the grid,
' reselecting the previously selected row index. Delete removes the record through
' BRASAVEL.clsLURegularCharge, then the grid row, with mblnDeleting keeping RowEnter from updating
' buttons mid-removal.
#Region " Option Statements "

Option Explicit On

#End Region

#Region " Imports "

Imports DORVAVO.Datasets.Standard
Imports NORMEVEX
Imports NORMEVEX.Design

#End Region

Public Class frmManageInvoiceItems

#Region " Class Variables "
    ''' <summary>
    ''' Raised only around the grid row removal in the delete handler, so the RowEnter that RemoveAt
    ''' causes does not call EnableActionButtons.
    ''' </summary>
    Private mblnDeleting As Boolean = False
#End Region

#Region " Form Events "

#Region " Form Load "

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As New clsDesign
        ' The dirty handler is attached only after Initialise has filled the grid.
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try

            ' Set the form design
            objDesign.SetFormDesign(Me)

            ' Set the form icon
            modMain.DisplayFormIcon(Me)

            ' Initialise the form
            Initialise()

            ' Set the dirty handler
            objDirtyHandler.SetDirtyHandler(Me)

        Catch objException As Exception

            gobjMessage.DisplayExceptionError(objException)

        End Try

    End Sub

    Private Function Populate()

        Dim blnProceed As Boolean = True

        Try

            ' Returns False only when PopulateDGV reports failure; an exception here is shown and
            ' leaves the result True.
            If PopulateDGV() = False Then
                blnProceed = False
            End If

        Catch objException As Exception

            gobjMessage.DisplayExceptionError(objException)

        End Try

        Return blnProceed

    End Function

    ''' <summary>
    ''' blnProceed is never changed here, so callers get True even after an exception has been
    ''' shown.
    ''' </summary>
    Private Function PopulateDGV(Optional ByVal vintSelectedItem As Integer = Nothing)

        Dim blnProceed As Boolean = True

        Dim objDGV As New clsDataGridView
        Dim objCBO As New clsComboBox
        Dim objLST As New clsListBox

        Try

            '' Set DGV object properties
            objDGV.dgvControl = Me.dgvManageRegularCharges

            '' Initial load (populate entire DGV)
            objDGV.PopulateManageRegularChargesDataGrid(objDGV)

            ' Nothing is 0 for an Integer, so the default and index 0 both skip explicit
            ' selection; a positive index picks the same position in the refilled grid, not
            ' necessarily the same record.
            If vintSelectedItem > 0 Then

                Me.dgvManageRegularCharges.Rows(vintSelectedItem).Selected = True

            End If

            '' Resize the DGV
            objDGV.ResizeDatagridHeight(objDGV)

        Catch objException As Exception

            gobjMessage.DisplayExceptionError(objException)

        End Try

        Return blnProceed

    End Function

    Private Function Initialise()

        Dim blnproceed As Boolean = True

        Try

            ' Set the form icon
            modMain.DisplayFormIcon(Me)

            ' Populate shows its own exceptions; its result is not used here.
            Populate()

        Catch objException As Exception

            gobjMessage.DisplayExceptionError(objException)

        End Try

        blnproceed = blnproceed

    End Function

#End Region

#Region "Close"

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click

        'Close Form
        [Close]()

    End Sub

#End Region

#Region "Enable Action Buttons"

    ''' <summary>
    ''' A new empty table is created only to supply the deletable column's name; btnDeleteItem is
    ''' shown only when that cell converts to True.
    ''' </summary>
    Private Function EnableActionButtons(ByVal vdgvr As DataGridViewRow)

        Dim ldtbRegularCharge As dstLURegularCharge.tblLURegularChargeDataTable

        ldtbRegularCharge = New dstLURegularCharge.tblLURegularChargeDataTable

        'If this can be deleted allow the delete button to be visible
        If CBool(vdgvr.Cells(ldtbRegularCharge.blnDeletableColumn.ColumnName).Value) = False Then

            'Disable Buttons
            btnDeleteItem.Visible = False

        Else

            'Enable Buttons
            btnDeleteItem.Visible = True

        End If

    End Function

    Private Sub dgvManageRegularCharges_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvManageRegularCharges.RowEnter

        If mblnDeleting = False Then

            EnableActionButtons(Me.dgvManageRegularCharges.Rows(e.RowIndex))

        End If

    End Sub

#End Region

#End Region

#Region "Add Invoice Item"

    Private Sub btnAddItem_Click(sender As System.Object, e As System.EventArgs) Handles btnAddItem.Click

        Dim objForm As frmManageRegularCharge
        Dim intSelectedRow As Integer

        objForm = New frmManageRegularCharge

        ' With no selected row intSelectedRow stays 0, so the refreshed grid gets no explicit
        ' reselection.
        If Me.dgvManageRegularCharges.SelectedRows.Count > 0 Then
            intSelectedRow = Me.dgvManageRegularCharges.SelectedRows(0).Index
        End If

        Try

            'Add Item
            With objForm

                'Display and dispose form
                .ShowDialog()

                .Dispose()
                objForm = Nothing

                ' The grid is rebuilt after the dialog closes, however it was closed.
                PopulateDGV(intSelectedRow)

            End With

        Catch objException As Exception

            gobjMessage.DisplayExceptionError(objException)

        End Try

    End Sub

#End Region

#Region "Edit Invoice Item"

    Private Sub btnEditItem_Click(sender As System.Object, e As System.EventArgs) Handles btnEditItem.Click

        Dim objForm As New frmManageRegularCharge
        Dim ldtbRegularCharge As New dstLURegularCharge.tblLURegularChargeDataTable
        Dim intSelectedRow As Integer

        Try

            ' With no selected row this indexing throws, the Catch below reports it, and the
            ' dialog never opens.
            intSelectedRow = Me.dgvManageRegularCharges.SelectedRows(0).Index

            'Edit Item
            With objForm

                ' The record's key is read by column name from the selected row and handed to the
                ' dialog before it is shown.
                .PKRegularCharge = CInt(Me.dgvManageRegularCharges.SelectedRows(0).Cells(ldtbRegularCharge.lngPKLURegularChargeColumn.ColumnName).Value)

                'Display and dispose form
                .ShowDialog()

                .Dispose()
                objForm = Nothing

                PopulateDGV(intSelectedRow)

            End With

        Catch objException As Exception

            gobjMessage.DisplayExceptionError(objException)

        End Try

    End Sub

#End Region

#Region "Remove Invoice Item"

    Private Sub btnDeleteItem_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteItem.Click

        Dim ldtbRegularCharge As dstLURegularCharge.tblLURegularChargeDataTable
        Dim lintResult As Integer
        Dim lobjLURegularCharge As New BRASAVEL.clsLURegularCharge

        ldtbRegularCharge = New dstLURegularCharge.tblLURegularChargeDataTable

        Try

            'Confirm delete
            lintResult = CInt(MessageBox.Show("Are you sure you want to delete this record?", "Delete Record", MessageBoxButtons.YesNoCancel))

            ' MessageBox returns a DialogResult whose Yes value equals vbYes; No and Cancel both
            ' leave the record untouched.
            If lintResult = vbYes Then

                'Delete Record
                lobjLURegularCharge.DeleteLURegularChargeRow(CInt(Me.dgvManageRegularCharges.SelectedRows(0).Cells(ldtbRegularCharge.lngPKLURegularChargeColumn.ColumnName).Value))
                ' Reached only if the database delete did not throw, so a failed delete keeps the
                ' grid row.
                mblnDeleting = True

                'Delete row from datagrid
                Me.dgvManageRegularCharges.Rows.RemoveAt(Me.dgvManageRegularCharges.SelectedRows(0).Index)
                mblnDeleting = False

                ' RowEnter was suppressed during removal, so the first remaining row is selected
                ' and the buttons set here; an empty grid leaves the delete button as it was.
                If Me.dgvManageRegularCharges.Rows.Count > 0 Then

                    Me.dgvManageRegularCharges.Rows(0).Selected = True
                    EnableActionButtons(Me.dgvManageRegularCharges.Rows(0))

                End If

            End If

        Catch objException As Exception

            gobjMessage.DisplayExceptionError(objException)

        End Try

    End Sub

#End Region

End Class
