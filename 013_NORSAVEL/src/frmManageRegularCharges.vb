Imports DORVAVO.Datasets.Standard

Public Class frmManageRegularCharges

    ''' <summary>
    ''' Set only around RemoveAt, so the RowEnter raised while the grid moves off the removed row is
    ''' ignored. The delete button is then set from the row the grid has moved to.
    ''' </summary>
    Private mblnDeleting As Boolean = False

#Region "Form Level Functions And Procedures"

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Purpose :	Handles subs that need to be run when first loading the form.
        '			Establishes a dirty handler for a button.

        'Standard form handlders
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try
            ' Form level procedures
            objDesign.SetFormDesign(Me)
            modMain.DisplayFormIcon(Me)

            ' Populate the screen
            Initialise()
            objDirtyHandler.SetDirtyHandler(Me)

        Catch Ex As Exception
            modDeclarations.gobjMessage.DisplayExceptionError(Ex)

        End Try

    End Sub

    Private Function Populate()
        ' Purpose :	Manages the setup and population of the form and the associated datagridview.

        ' Set return value
        Dim blnReturn As Boolean = True

        Try
            If PopulateDGV(0) = False Then
                blnReturn = False
            End If
        Catch Ex As Exception
            modDeclarations.gobjMessage.DisplayExceptionError(Ex)

        End Try

        ' Return message
        Populate = blnReturn

    End Function

    Private Function PopulateDGV(ByVal vintSelectedItem As Integer)
        ' Purpose:	Populates the regular charges datagridview and selects the given row.

        Dim blnReturn As Boolean = True

        Dim objDataGridView As New NORMEVEX.clsDataGridView()
        Dim objCombo As New NORMEVEX.clsComboBox
        Dim objListBox As New NORMEVEX.clsListBox

        Try

            objDataGridView.dgvControl = dgvManageRegularCharges

            objDataGridView.PopulateManageRegularChargesDataGrid(objDataGridView)

            ' Select relevant row
            If vintSelectedItem > 0 Then
                ' Row 0 is never selected here. That row is left to the grid's own selection after
                ' it is filled.
                dgvManageRegularCharges.Rows(vintSelectedItem).Selected = True
            End If

            ' Runs after the grid is filled, so the height matches the new row count.
            objDataGridView.ResizeDatagridHeight(objDataGridView)

        Catch Ex As Exception
            modDeclarations.gobjMessage.DisplayExceptionError(Ex)

        End Try

        Return blnReturn

    End Function

    Private Function Initialise()
        ' Purpose:	Handles subs that need to be run when first loading the form.

        ' Set return value
        Dim blnReturn As Boolean = True

        Try

            ' Simple form level subs    
            modMain.DisplayFormIcon(Me)

            ' Populate the screen  
            Populate()

        Catch Ex As Exception
            modDeclarations.gobjMessage.DisplayExceptionError(Ex)


        End Try

        blnReturn = blnReturn

    End Function

#End Region

#Region "Form Buttons"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close() 'Close the form

    End Sub

    Private Function EnableActionButtons(ByVal vdgvr As DataGridViewRow)
        ' Purpose:	Shows the delete button only for rows that can be deleted.

        Dim objLURegularChargeTable As New dstLURegularCharge.tblLURegularChargeDataTable

        ' Delete button
        If CBool(vdgvr.Cells(objLURegularChargeTable.blnDeletableColumn.ColumnName).Value) = False Then
            ' Only the delete button is toggled. Add and Edit stay visible for every row.
            btnDeleteItem.Visible = False
        Else
            btnDeleteItem.Visible = True
        End If

    End Function

    ''' <summary>
    ''' Fires whenever the current row changes, so the delete button always follows the row the user
    ''' is on.
    ''' </summary>
    Private Sub dgvManageRegularCharges_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvManageRegularCharges.RowEnter

        If mblnDeleting = False Then
            EnableActionButtons(dgvManageRegularCharges.Rows(e.RowIndex))
        End If

    End Sub

#End Region

#Region "Button Actions"

    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddItem.Click

        Dim ofrm As New frmManageRegularCharge
        ' MultiSelect is off and selection is full-row, so SelectedRows holds at most one row. The
        ' index is taken before the dialog, because the grid is refilled afterwards.
        Dim intSelectedItem As Integer = If(Me.dgvManageRegularCharges.SelectedRows.Count > 0, Me.dgvManageRegularCharges.SelectedRows(0).Index, 0)

        Try
            With ofrm
                .ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                .Dispose()
            End With

            'Set DGV and ensure the correct item remains selected.
            PopulateDGV(intSelectedItem)

        Catch Ex As Exception
            modDeclarations.gobjMessage.DisplayExceptionError(Ex)


        End Try

    End Sub

    Private Sub btnEditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditItem.Click

        Dim ofrm As New frmManageRegularCharge
        Dim objTable As New dstLURegularCharge.tblLURegularChargeDataTable
        Dim intSelectedItem As Integer = If(Me.dgvManageRegularCharges.SelectedRows.Count > 0, Me.dgvManageRegularCharges.SelectedRows(0).Index, 0)

        Try
            With ofrm
                ' The dialog is given the primary key from the selected row. The key is read by
                ' the column name the dataset defines.
                .PKRegularCharge = CInt(Me.dgvManageRegularCharges.SelectedRows(0).Cells(objTable.lngPKLURegularChargeColumn.ColumnName).Value)
                .ShowDialog()
                .Dispose()
            End With

            'Set DGV and ensure the correct item remains selected.
            PopulateDGV(intSelectedItem)

        Catch Ex As Exception
            modDeclarations.gobjMessage.DisplayExceptionError(Ex)


        End Try

    End Sub

    Private Sub btnDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteItem.Click

        Dim objLURegularCharge As New BRASAVEL.clsLURegularCharge
        Dim objTable As New dstLURegularCharge.tblLURegularChargeDataTable
        Dim intAnswer As Integer

        Try

            ' Only Yes deletes. No and Cancel both leave the record untouched.
            intAnswer = MessageBox.Show("Are you sure you want to delete this record?", "Delete Record", MessageBoxButtons.YesNoCancel)

            If intAnswer = DialogResult.Yes Then
                ' The record is deleted from the database before the grid row is removed. If the
                ' delete throws, the Catch runs first and the row stays in the grid.
                objLURegularCharge.DeleteLURegularChargeRow(CInt(Me.dgvManageRegularCharges.SelectedRows(0).Cells(objTable.lngPKLURegularChargeColumn.ColumnName).Value))
                mblnDeleting = True
                dgvManageRegularCharges.Rows.RemoveAt(dgvManageRegularCharges.SelectedRows(0).Index)
                mblnDeleting = False
                If dgvManageRegularCharges.CurrentRow IsNot Nothing Then EnableActionButtons(dgvManageRegularCharges.CurrentRow)

            End If

        Catch Ex As Exception
            modDeclarations.gobjMessage.DisplayExceptionError(Ex)


        End Try

    End Sub

#End Region

End Class
