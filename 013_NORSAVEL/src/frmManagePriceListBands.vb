''' <summary>
''' A form for choosing a price list from a combo box, viewing that list's bands in a grid, and
''' adding, editing or deleting bands and whole price lists through modal dialogs. On load it
''' applies the form design, then Initialise calls Populate, which fills the combo first and then
''' the grid for the selected list. The flag mblnPopulated gates the combo's selection-change
''' handler, so the grid is reloaded only once the initial fill is done. After each dialog closes,
''' the grid or combo is reloaded, and EnableActionButtons works out which buttons are visible from
''' the grid selection and the combo's item count.
''' </summary>
Public Class frmManagePriceListBands

    ''' <summary>
    ''' The RowEnter handler refreshes the buttons only while this is False.
    ''' </summary>
    Dim mblnDeleting As Boolean = False
    ''' <summary>
    ''' Starts False so that selection changes fired while the combo is first filled do not each
    ''' reload the grid; Populate sets it True once both controls are filled.
    ''' </summary>
    Private mblnPopulated As Boolean = False

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign()
        ' The dirty handler is built around the footer panel and attached only after Initialise,
        ' so the values loaded by Initialise are already in place when it is hooked up.
        Dim clsDirtyHandler As New NORMEVEX.clsDirtyHandler(Me.pnlFooter)
        Try
            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Initialise()
            clsDirtyHandler.SetDirtyHandler(Me)
        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try

    End Sub

    ''' <summary>
    ''' The combo is filled before the grid because PopulateDGV reads cboPriceList.SelectedValue.
    ''' Returns False only when PopulateDGV reports False.
    ''' </summary>
    Private Function Populate()
        Dim blnReturn As Boolean = True
        Try

            PopulatePriceLists()

            If PopulateDGV() = False Then
                blnReturn = False
            End If

            mblnPopulated = True
        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Loads the bands of the currently selected price list into the grid, resizes the grid height
    ''' and refreshes the buttons. vintSelectedItem is a row index, and 0 means no explicit
    ''' selection, so row 0 can never be selected through this argument. An index past the last row
    ''' throws, and the exception is reported by the Catch.
    ''' </summary>
    Private Function PopulateDGV(Optional ByVal vintSelectedItem As Integer = 0)
        Dim blnReturn As Boolean = True
        Dim objDatagridviewHelper As New NORMEVEX.clsDataGridView
        Dim objComboboxHelper As New NORMEVEX.clsComboBox
        Dim objListBoxHelper As New NORMEVEX.clsListBox
        Try
            objDatagridviewHelper.dgvControl = dgvManagePriceLists
            objDatagridviewHelper.PopulatePriceListBandsDataGrid(cboPriceList.SelectedValue, objDatagridviewHelper)
            If vintSelectedItem > 0 Then
                dgvManagePriceLists.Rows(vintSelectedItem).Selected = True
            End If
            objDatagridviewHelper.ResizeDatagridHeight(objDatagridviewHelper)

            EnableActionButtons()
        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Refills the combo, then reselects a price list by key when vintSelectedItem is above 0. For
    ''' example, passing 7 keeps list 7 selected after the refill.
    ''' </summary>
    Private Function PopulatePriceLists(Optional ByVal vintSelectedItem = 0)
        Dim blnReturn As Boolean = True
        Dim objCombobox As New NORMEVEX.clsComboBox

        Try
            objCombobox.cboControl = Me.cboPriceList
            objCombobox.PopulatePriceLists(objCombobox)
            If vintSelectedItem > 0 Then
                Me.cboPriceList.SelectedValue = vintSelectedItem
            End If
        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnReturn
    End Function

    Private Function Initialise()
        Dim blnReturn As Boolean = True
        Try
            DisplayFormIcon(Me)
            Populate()

            EnableActionButtons()

        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnReturn
    End Function

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The band edit and delete buttons need a selected grid row. The price list edit and delete
    ''' buttons, and the band add button, need at least one price list in the combo.
    ''' </summary>
    Private Function EnableActionButtons()
        'refresh buttons to accomodate grid change
        If dgvManagePriceLists.SelectedRows.Count > 0 Then
            btnEditItem.Visible = True
            btnDeleteItem.Visible = True
        Else
            btnEditItem.Visible = False
            btnDeleteItem.Visible = False
        End If

        If cboPriceList.Items.Count > 0 Then
            btnEditPriceList.Visible = True
            btnDeletePriceList.Visible = True
            btnAddItem.Visible = True
        Else
            btnEditPriceList.Visible = False
            btnDeletePriceList.Visible = False
            btnAddItem.Visible = False
        End If
    End Function
    ''' <summary>
    ''' Keeps the button visibility in step as the user moves between grid rows.
    ''' </summary>
    Private Sub dgvManageRegularCharges_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvManagePriceLists.RowEnter
        If mblnDeleting = False Then
            EnableActionButtons()
        End If
    End Sub

    Private Sub btnAddItem_Click_1(sender As System.Object, e As System.EventArgs) Handles btnAddItem.Click
        Dim objManagePriceListBand As New frmManagePriceListBand
        Try

            With objManagePriceListBand
                ' The band dialog is given the owning price list key. The grid is reloaded after
                ' the dialog closes so that any new band appears.
                .FKPriceList = CInt(cboPriceList.SelectedValue)
                .ShowDialog()
                .Dispose()
            End With
            PopulateDGV()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnEditItem_Click(sender As System.Object, e As System.EventArgs) Handles btnEditItem.Click
        Dim objManagePriceListBand As New frmManagePriceListBand
        ' SelectedRows(0) is read outside the Try. The button is shown only while a row is
        ' selected, as EnableActionButtons arranges.
        Dim intSelectedRow As Integer = dgvManagePriceLists.SelectedRows.Item(0).Index
        ' This empty typed table is created only to supply the key column name used to read the
        ' selected row's key from the grid.
        Dim dstPriceListBandForDisplayByPriceList As New DORVAVO.Datasets.Extended.dstxPriceListBandsForDisplayByPriceList.spxSelectPriceListBandsForDisplayByPriceListDataTable

        Try
            With objManagePriceListBand
                .FKPriceListBand = CInt(dgvManagePriceLists.SelectedRows.Item(0).Cells(dstPriceListBandForDisplayByPriceList.lngPKPriceListBandColumn.ColumnName).Value)
                .FKPriceList = CInt(cboPriceList.SelectedValue)
                .ShowDialog()
                .Dispose()
            End With
            PopulateDGV()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnDeleteItem_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteItem.Click
        Dim objConfirmDelete As New NORMEVEX.frmDisplayQuestion
        Dim objPriceListBand As New BRASAVEL.clsPriceListBand
        Dim dstPriceListBand As New DORVAVO.Datasets.Extended.dstxPriceListBandsForDisplayByPriceList.spxSelectPriceListBandsForDisplayByPriceListDataTable
        Try
            'ask are you sure, are you really sure, are you really really sure:-)
            With objConfirmDelete
                .strFormTitle = "Are you sure?"
                .strMessage = "Are you sure you would like to delete the selected price list band?"
                .strHyperlink = ""
                objConfirmDelete.ShowDialog()
                ' The band is deleted only when the user confirms. The grid is reloaded only if
                ' DeletePriceListBandRow returns True.
                If .blnResult = True Then
                    If objPriceListBand.DeletePriceListBandRow(dgvManagePriceLists.SelectedRows.Item(0).Cells(dstPriceListBand.lngPKPriceListBandColumn.ColumnName).Value) = True Then
                        'its been deleted suitable, so repopulate the datagrid and display the default values
                        PopulateDGV()
                    End If
                End If

            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        ' Whether or not anything was deleted, the combo is then refilled and the current list is
        ' reselected by its key.
        objConfirmDelete.Dispose()
        PopulatePriceLists(CInt(cboPriceList.SelectedValue))
    End Sub

    Private Sub btnAddPriceList_Click(sender As System.Object, e As System.EventArgs) Handles btnAddPriceList.Click
        Dim objFrmPriceList As New frmManagePriceList
        Try
            'initiate the form
            With objFrmPriceList
                .ShowDialog()
                .Dispose()
            End With
            'upon add clear the datable populate the combo box
            'set not populated until finishd with combo so the database isnt be pulled everytime
            'there is a selection.
            mblnPopulated = False
            PopulatePriceLists()  'populate the combo box
            mblnPopulated = True

            PopulateDGV()

        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try
    End Sub

    Private Sub btnEditPriceList_Click(sender As System.Object, e As System.EventArgs) Handles btnEditPriceList.Click
        Dim objFrmPriceList As New frmManagePriceList
        ' The key is captured before the dialog opens so that the same list can be reselected
        ' after the combo is refilled.
        Dim intPKPriceList As Integer = CInt(cboPriceList.SelectedValue)
        Try
            'initiate the form
            With objFrmPriceList
                .PKPriceList = cboPriceList.SelectedValue
                .ShowDialog()
                .Dispose()
            End With
            PopulatePriceLists(intPKPriceList)
        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try
    End Sub

    Private Sub btnDeletePriceList_Click(sender As System.Object, e As System.EventArgs) Handles btnDeletePriceList.Click
        Dim objConfirmDelete As New NORMEVEX.frmDisplayQuestion
        Dim objPriceList As New BRASAVEL.clsPriceList
        Dim objPriceListBand As New BRASAVEL.clsPriceListBand
        Try
            With objConfirmDelete
                .strFormTitle = "Are you sure?"
                .strMessage = "Are you sure you would like to delete the price list " & cboPriceList.Text & "?"
                .strHyperlink = ""
                objConfirmDelete.ShowDialog()
                If .blnResult = True Then
                    ' The price list row is deleted first. Its bands are removed only when that
                    ' deletion returns True.
                    If objPriceList.DeletePriceListRow(cboPriceList.SelectedValue) = True Then
                        'also delete the bands
                        objPriceListBand.DeleteRowsByWFKPriceList(cboPriceList.SelectedValue)
                        PopulatePriceLists()
                    End If
                End If
            End With
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        objConfirmDelete.Dispose()
        ' The combo is refilled once more with no key, so the selection becomes whatever the combo
        ' helper leaves selected. Because mblnPopulated is True here, any selection change during
        ' the refill can also reload the grid.
        PopulatePriceLists()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reloads the grid for the newly chosen price list, but only after the initial population has
    ''' finished.
    ''' </summary>
    Private Sub cboPriceList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPriceList.SelectedIndexChanged
        If mblnPopulated = True Then
            PopulateDGV()
        End If
    End Sub


End Class
