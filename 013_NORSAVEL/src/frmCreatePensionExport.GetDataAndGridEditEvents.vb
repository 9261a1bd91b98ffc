' Edits a pension export definition. Header values from the form's controls and module-level SQL
' strings are copied into a VELRERIX.clsPensionExport record, which is saved inside a begin,
' commit or rollback transaction. The definition's detail rows are loaded into DataGridView1
' through a SqlDataAdapter that has a command builder, and the connection, adapter and DataSet are
' kept in form fields so the grid's event handlers can reach them. The grid handlers fill defaults
' for new rows, replace DBNull after edits, set Dirty, and keep the user on a row until Field, Row
' Group and Column Order are entered. The older routines re-raise errors tagged with the method
' name, while the grid handlers show a message box.
Partial Public Class frmCreatePensionExport
	Inherits System.Windows.Forms.Form
	
	' Put connection info in more global scope so it can be 'seen' by event handlers 

#Region " Windows Form Designer generated code "
	
	
	
	''' <summary>
	''' Writes the control values onto the passed record and returns True, but saves nothing, so the
	''' caller (UpdateData here) must persist the object afterwards; on error it re-raises rather
	''' than returning False.
	''' </summary>
	Private Function CopyControlsToPensionExportObject(ByRef robjPensionExport As VELRERIX.clsPensionExport) As Boolean
		On Error GoTo L0
		Dim objItem As DataItem
		With robjPensionExport
			.FileDefinitionName = Trim(txtPensionDefinitionFileName.Text)
			' With no provider selected, FKBeneficiary is set to -1 instead of keeping its earlier
			' value.
			If cboPensionProvider.SelectedIndex >= 0 Then
				' Combo items are DataItem objects whose ID carries the beneficiary key.
				objItem = cboPensionProvider.Items.Item(cboPensionProvider.SelectedIndex)
				.FKBeneficiary = CLng(objItem.ID)
			Else
				.FKBeneficiary = -1
			End If
			' The detail, header and trailer SQL come from module fields, while FROM and WHERE are
			' rebuilt from the current controls at the moment of copying.
			.SQL = mstrSQLDetail
			.SQLHeader = mstrSQLHeader
			.SQLTrailer = mstrSQLTrailer
			.SQLFrom = GetSQLFromClause()
			.SQLWhere = GetSQLWhereClause()
			.SQLOrderBy = mstrOrderBy
		End With
		CopyControlsToPensionExportObject = True
		Exit Function
L0: 
		With Err()
			' Only errors whose Source is "NORSAVEL" (in any case) are re-tagged with this module
			' and method, so a source set deeper down is kept as the error propagates.
			If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".CopyControlsToPensionExportObject"
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
	End Function
	''' <summary>
	''' Reloads the list's selected export by ID, overlays the control values and updates it inside
	''' a transaction. When nothing is selected or the select fails, blnOK stays True from the begin
	''' step, and the empty transaction is committed and reported as success.
	''' </summary>
	Private Function UpdateData() As Boolean
		Dim blnOK As Boolean
		Dim strError As String = ""
		Dim colPensionExports As VELRERIX.clsPensionExports
		Dim objSelectedPensionExport As DataItem
		Dim lngPensionExportID As Integer
		Dim objPensionExport As VELRERIX.clsPensionExport
		
		
		
		On Error GoTo L0
		
		'Start the transaction
		blnOK = True
		' A failed begin skips all work and returns False with "Failed to open transaction".
		blnOK = gobjVELRERIX.TorteTecBeginTransaction()
		If blnOK Then
			'Make changes to Pension Definition object
			If lst.SelectedIndex >= 0 Then
				objSelectedPensionExport = lst.Items.Item(lst.SelectedIndex)
				lngPensionExportID = objSelectedPensionExport.ID
				
				colPensionExports = New VELRERIX.clsPensionExports
				If gobjVELRERIX.TorteTecSelectEntity("PensionExport", lngPensionExportID, colPensionExports) Then
					' The collection is one-based; a select by a single ID is read as one record.
					objPensionExport = colPensionExports.Item(1)
					Call CopyControlsToPensionExportObject(objPensionExport)
					'Update the pension export object in the database
					blnOK = gobjVELRERIX.TorteTecUpdateEntity("PensionExport", objPensionExport)
				End If
			End If
			If blnOK Then
				If gobjVELRERIX.TorteTecCommitTransaction() = False Then
					strError = "Failed to commit transaction"
					blnOK = False
				End If
			Else
				' After a failed update, a successful rollback leaves strError empty, so no
				' message is shown below, yet the caller still receives False.
				If gobjVELRERIX.TorteTecRollbackTransaction() = False Then
					strError = "Failed to rollback the transaction"
					blnOK = False
				End If
			End If
		Else
			strError = "Failed to open transaction"
		End If
		
		' A message appears only when a named transaction step failed.
		If blnOK = False And strError <> "" Then
			Call DisplayInformationMessage(strError)
		End If
		
		UpdateData = blnOK
		Exit Function
L0: 
		With Err()
			If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".UpdateData"
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
	End Function
	''' <summary>
	''' Asks for confirmation, then deletes the selected export and its detail rows, returning a
	''' boxed Boolean that is False for "No", no selection, or a failed header delete.
	''' </summary>
	Public Function ModificationDeleteData() As Object
		Dim blnOK As Boolean = False
		On Error GoTo L0
		Dim blnDeletedDetails As Boolean
		Dim colPensionExports As VELRERIX.clsPensionExports
		Dim objSelectedPensionExport As DataItem
		Dim intResponse As Integer
		Dim lngPensionExportID As Integer
		Dim objPensionExport As VELRERIX.clsPensionExport
		Dim strMessage As String = "Are you sure you want to delete this Pension Definition?"
		
		intResponse = MsgBox(strMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)
		If intResponse = MsgBoxResult.Yes Then
			If lst.SelectedIndex >= 0 Then
				objSelectedPensionExport = lst.Items.Item(lst.SelectedIndex)
				lngPensionExportID = objSelectedPensionExport.ID
				
				colPensionExports = New VELRERIX.clsPensionExports
				' The collection is filled by a select on the selected item's ID; if that select
				' fails, blnOK stays False and the "could not be deleted" message follows.
				If gobjVELRERIX.TorteTecSelectEntity("PensionExport", lngPensionExportID, colPensionExports) Then
					objPensionExport = colPensionExports.Item(1)
					'Delete the pension export and then its detail rows
					blnOK = gobjVELRERIX.TorteTecDeleteEntity("PensionExport", objPensionExport)
					If blnOK Then
						' Detail rows keyed to this export's primary key are removed only after
						' the header delete succeeded; the return value reflects the header delete
						' alone.
						blnDeletedDetails = gobjVELRERIX.TorteTecDeleteEntityByFK("PensionExportDetail", "PensionExport", objPensionExport.PKPensionExport)
					End If
				End If
			End If
			If blnOK Then
				strMessage = "Pension Definition deleted"
				Call DisplayInformationMessage(strMessage)
				' The list is reloaded so the deleted item disappears; if it is now empty, the
				' controls are cleared so they no longer show the deleted definition.
				Call PopulateList()
				If lst.Items.Count = 0 Then
					Call ClearCurrentControls()
				End If
			Else
				strMessage = "Pension Definition could not be deleted. Make sure the Pension definition is selected."
				Call DisplayInformationMessage(strMessage)
			End If
		End If
		
		ModificationDeleteData = blnOK
		Exit Function
L0: 
		With Err()
			If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".ModificationDeleteData"
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
	End Function
	
	
	''' <summary>
	''' Binds DataGridView1 to the tblPensionExportDetail rows of mlngPKPensionExport, ordered by
	''' lngRowOrder, and puts combo-box columns in place of the two lookup keys. Any exception is
	''' shown in a message box and leaves the grid with whatever binding had been made.
	''' </summary>
	Private Sub GetData()
		Dim sb As System.Data.SqlClient.SqlCommandBuilder
		Dim strColname As String = ""
		Dim strWhere As String = ""
		Dim bs As New BindingSource
		Dim FieldDataSet As New DataSet
		Dim DataSet As New DataSet
		Dim MasterFieldSQL As String = ""
		Dim lngParentID As Integer = 0
		Try
			' The grid is bound to a still-empty BindingSource, and its columns are generated once
			' bs receives the DataSet and DataMember further down.
			DataGridView1.DataSource = bs
			
			' Open a connection
			connection = New System.Data.SqlClient.SqlConnection(mstrConnection)
			data = New DataSet
			' The DataSet uses InvariantCulture, so its comparisons and formatting do not follow
			' the machine's regional settings.
			data.Locale = System.Globalization.CultureInfo.InvariantCulture
			
			MasterFieldSQL = "SELECT * FROM tblPensionExportDetail"
			lngParentID = mlngPKPensionExport
			' With no saved export (key 0 or less), the filter becomes lngFKPensionExport = -1,
			' which gives an empty table that still has every column, so the grid layout is still
			' built; e.g. 0 gives " WHERE ... = -1 order by lngRowOrder".
			If lngParentID > 0 Then
				strWhere = " WHERE tblPensionExportDetail.lngFKPensionExport = " & lngParentID
			Else
				strWhere = " WHERE tblPensionExportDetail.lngFKPensionExport = -1"
			End If
			' strWhere is never empty at this point, so the ordering is always appended.
			If strWhere.Trim.Length > 0 Then
				MasterFieldSQL = MasterFieldSQL & strWhere & " order by lngRowOrder"
			End If
			
			masterDataAdapter = New SqlClient.SqlDataAdapter
			masterDataAdapter.SelectCommand = New SqlClient.SqlCommand(MasterFieldSQL, Connection)
			
			' Create the commandBuilder to update the data source    
			sb = New System.Data.SqlClient.SqlCommandBuilder(masterDataAdapter)
			' The command builder made above derives INSERT, UPDATE and DELETE commands from this
			' single-table SELECT, so masterDataAdapter can write the table's changes back.
			connection.Open()
			masterDataAdapter.Fill(data, "tblPensionExportDetail")
			
			Dim FieldDataAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter( _
			"select lngPKPensionExportField, strFieldDescription from tblPensionExportField order by strFieldDescription", Connection)
			' This is the lookup for the Field combo: ID and description, sorted by description.
			FieldDataAdapter.Fill(FieldDataSet, "tblPensionExportField")
			Dim dt As DataTable = FieldDataSet.Tables("tblPensionExportField")
			
			Dim GroupDataAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter( _
			"select lngPKPensionExportGroup, strRowGroup, lngRowOrder from tblPensionExportGroup order by lngRowOrder", Connection)
			' This is the lookup for the Row Group combo, in lngRowOrder order.
			GroupDataAdapter.Fill(DataSet, "tblPensionExportGroup")
			Dim dtGroups As DataTable = DataSet.Tables("tblPensionExportGroup")
			
			
			' Assign the data to the binding source.
			bs.DataSource = data
			' Setting DataMember makes the grid generate one column per column of
			' tblPensionExportDetail, and the loop below then adjusts those columns.
			bs.DataMember = "tblPensionExportDetail"
			
			' Change DataGridView style and behaviour.
			With DataGridView1
				.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
				.AllowUserToAddRows = True
				.DefaultCellStyle.NullValue = ""
				' VB evaluates the loop bound once, so the combo columns added inside the loop are
				' appended after the generated ones and are not visited.
				For s = 0 To .Columns.Count - 1
					strColname = .Columns(s).Name
					' Key and identity columns are hidden; the Field and Row Group keys are hidden
					' as well but get a visible combo column bound to the same data field.
					If strColname.Substring(0, 5) = "lngPK" Or strColname.Substring(0, 5) = "lngFK" Or strColname.Contains("SCOPE_IDENTITY") Then
						If strColname <> "lngFKPensionExportField" And strColname <> "lngFKPensionExportGroup" Then
							.Columns(s).Visible = False
						ElseIf strColname = "lngFKPensionExportField" Then
							.Columns(s).Visible = False
							' Because DataPropertyName is lngFKPensionExportField, picking a
							' description stores its lngPKPensionExportField in the row.
							Dim compTypeCBX As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
							compTypeCBX.DataSource = dt
							compTypeCBX.Name = "cboFieldDescription"
							compTypeCBX.HeaderText = "Field"
							compTypeCBX.DataPropertyName = "lngFKPensionExportField"
							compTypeCBX.DisplayMember = dt.Columns("strFieldDescription").ToString()
							compTypeCBX.ValueMember = dt.Columns("lngPKPensionExportField").ToString()
							' DisplayIndex changes only where the column is shown; its index in
							' Columns stays at the end, which matters for the fixed cell indexes
							' used below.
							compTypeCBX.DisplayIndex = 1
							compTypeCBX.Width = 200
							.Columns.Add(compTypeCBX)
						ElseIf strColname = "lngFKPensionExportGroup" Then
							.Columns(s).Visible = False
							Dim compGroup As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
							compGroup.DataSource = dtGroups
							compGroup.Name = "cboRowGroup"
							compGroup.HeaderText = "Row Group"
							compGroup.DataPropertyName = "lngFKPensionExportGroup"
							compGroup.DisplayMember = dtGroups.Columns("strRowGroup").ToString()
							compGroup.ValueMember = dtGroups.Columns("lngPKPensionExportGroup").ToString()
							compGroup.DisplayIndex = 6
							compGroup.Width = 80
							.Columns.Add(compGroup)
						End If
					Else
						' Select Case True takes the first substring that matches; columns that
						' match none keep their generated header, and rowtype columns are hidden.
						Select Case True
							Case strColname.ToLower.Contains("columnname")
								.Columns(s).HeaderText = "Column Name"
							Case strColname.ToLower.Contains("defaultvalue")
								.Columns(s).HeaderText = "Default Value"
							Case strColname.ToLower.Contains("rowtype")
								.Columns(s).Visible = False
							Case strColname.ToLower.Contains("roworder")
								.Columns(s).HeaderText = "Column Order"
							Case strColname.ToLower.Contains("format")
								.Columns(s).HeaderText = "Format"
						End Select
						
					End If
				Next
			End With
		Catch ex As Exception
			MsgBox(ex.Message.ToString)
		End Try
	End Sub
#End Region
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Try
			Me.Close()
		Catch ex As Exception
			MsgBox(ex.Message.ToString)
			
		End Try
	End Sub
	
	Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
		Dim FullFileName As String = ""
		Try
			' This opens a fixed file under the application's datafiles folder in Notepad; the
			' file is not created here.
			FullFileName = My.Application.Info.DirectoryPath & "\datafiles\TestExport.csv"
			Process.Start("notepad.exe", FullFileName)
		Catch ex As Exception
			MsgBox(ex.Message.ToString)
		End Try
	End Sub
	
	Private Sub AddRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRowToolStripMenuItem.Click
		Try
			' Moving the current cell to the new-row placeholder starts a new row; Cells(9) is a
			' position in the Columns collection, so it depends on the column order GetData
			' produced.
			Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(Me.DataGridView1.NewRowIndex).Cells(9)
		Catch ex As Exception
			MsgBox(ex.Message.ToString)
		End Try
	End Sub
	
	Private Sub DeleteRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowToolStripMenuItem.Click
		Try
			If DataGridView1.CurrentRow Is Nothing Then Exit Sub
			
			' The removed row is the one holding the first selected cell, which may differ from
			' CurrentRow.
			If DataGridView1.RowCount > 0 Or (Me.DataGridView1.RowCount = 1 And DataGridView1.CurrentRow.Index <> DataGridView1.NewRowIndex) Then
				DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.SelectedCells.Item(0).RowIndex))
			End If
		Catch ex As Exception
			MsgBox(ex.Message.ToString)
		End Try
	End Sub
	
	
	Private Sub UndoRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoRowToolStripMenuItem.Click
		Try
			' Reverts the current cell's uncommitted edit only, not the whole row.
			DataGridView1.CancelEdit()
		Catch ex As Exception
			MsgBox(ex.Message.ToString)
		End Try
	End Sub
	
	Private Sub CurrencyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrencyToolStripMenuItem.Click
		Try
			' Writes a fixed format string into column index 8 of the current row; if there is no
			' current row, the exception is shown as a message.
			Me.DataGridView1.CurrentRow.Cells(8).Value = "Currency"
		Catch ex As Exception
			MsgBox(ex.Message.ToString)
		End Try
	End Sub
	
	Private Sub DdmmyyyyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DdmmyyyyToolStripMenuItem.Click
		Try
			Me.DataGridView1.CurrentRow.Cells(8).Value = "dd/mm/yyyy"
		Catch ex As Exception
			MsgBox(ex.Message.ToString)
		End Try
	End Sub
	
	Private Sub YyyymmddToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YyyymmddToolStripMenuItem.Click
		Try
			Me.DataGridView1.CurrentRow.Cells(8).Value = "yyyy-mm-dd"
		Catch ex As Exception
			MsgBox(ex.Message.ToString)
		End Try
	End Sub
	
	Private Sub YyyymmddToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YyyymmddToolStripMenuItem1.Click
		Try
			Me.DataGridView1.CurrentRow.Cells(8).Value = "yyyy/mm/dd"
		Catch ex As Exception
			MsgBox(ex.Message.ToString)
		End Try
	End Sub
	
	Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
		' Dirty is raised as soon as editing starts, even if the edit is later cancelled.
		Dirty = True
	End Sub
	
	Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
		Try
			
			' Fixed positions in the column order: DBNull in columns 3, 4 or 8 becomes "", and in
			' column 5 becomes 0.
			Select Case Me.DataGridView1.CurrentCell.ColumnIndex
				Case 3, 4, 8
					If IsDBNull(Me.DataGridView1.CurrentCell.Value) Then
						Me.DataGridView1.CurrentCell.Value = ""
					End If
				Case 5
					If IsDBNull(Me.DataGridView1.CurrentCell.Value) Then
						Me.DataGridView1.CurrentCell.Value = 0
					End If
			End Select
			Dirty = True
		Catch ex As Exception
			MsgBox(ex.Message.ToString)
		End Try
	End Sub
	
	''' <summary>
	''' Shows one message per error context; a commit error calls RejectChanges on the whole
	''' DataSet, discarding all pending grid edits and not just this row's.
	''' </summary>
	Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
		Dim dgv As DataGridView
		Try
			If e.Context = DataGridViewDataErrorContexts.Commit Then
				MessageBox.Show("Commit error")
				data.RejectChanges()
			End If
			If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
				MessageBox.Show("Cell change")
			End If
			If e.Context = DataGridViewDataErrorContexts.Parsing Then
				MessageBox.Show("parsing error")
			End If
			If e.Context = DataGridViewDataErrorContexts.LeaveControl Then
				MessageBox.Show("leave control error")
			End If
			
			' Constraint violations mark the row and cell and suppress the exception; for other
			' exceptions ThrowException is left as the grid supplied it.
			If TypeOf (e.Exception) Is ConstraintException Then
				dgv = CType(sender, DataGridView)
				dgv.Rows(e.RowIndex).ErrorText = "an error"
				dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"
				
				e.ThrowException = False
			End If
		Catch SqlException As System.Data.SqlClient.SqlException

			MessageBox.Show(SqlException.Message.ToString())
		Catch ex As Exception
			
			MessageBox.Show(ex.Message.ToString())
		End Try
	End Sub
	
	Private Sub DataGridView1_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.DefaultValuesNeeded
		Try
			With e.Row
				' A new row receives the current export's key, so it belongs to this definition;
				' the string cells start as "" rather than DBNull.
				.Cells("lngFKPensionExport").Value = mlngPKPensionExport
				.Cells("strColumnName").Value = ""
				.Cells("strDefaultValue").Value = ""
				.Cells("strFormat").Value = ""
			End With
			
		Catch ex As Exception
			MessageBox.Show(ex.Message.ToString())
		End Try
	End Sub
	
	''' <summary>
	''' Keeps the user on the row unless Field, Row Group and Column Order have values, or the row
	''' is fully blank. DBNull.ToString is "", so a DBNull cell clears the flag, while a Nothing
	''' cell leaves it unchanged; e.g. Field 3 with Group DBNull cancels.
	''' </summary>
	Private Sub DataGridView1_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.RowValidating
		Dim blnOKToProceed As Boolean = True
		Dim blnOKToFinishEditRow As Boolean = False
		Dim blnEmptyRow As Boolean = False
		Try
			
			If Not Me.DataGridView1.CurrentRow Is Nothing Then
				If Not Me.DataGridView1.CurrentRow.Cells("lngFKPensionExportField").Value Is Nothing Then
					If Me.DataGridView1.CurrentRow.Cells("lngFKPensionExportField").Value.ToString = "" Then
						blnOKToProceed = False
					ElseIf Me.DataGridView1.CurrentRow.Cells("lngFKPensionExportField").Value <> 0 Then
						blnOKToProceed = True
					End If
				End If
				If blnOKToProceed Then
					If Not Me.DataGridView1.CurrentRow.Cells("lngFKPensionExportGroup").Value Is Nothing Then
						If Me.DataGridView1.CurrentRow.Cells("lngFKPensionExportGroup").Value.ToString = "" Then
							blnOKToProceed = False
						ElseIf Me.DataGridView1.CurrentRow.Cells("lngFKPensionExportGroup").Value <> 0 Then
							blnOKToProceed = True
						End If
					End If
				End If
				If blnOKToProceed Then
					If Not Me.DataGridView1.CurrentRow.Cells("lngRowOrder").Value Is Nothing Then
						If Me.DataGridView1.CurrentRow.Cells("lngRowOrder").Value.ToString = "" Then
							blnOKToProceed = False
						ElseIf Me.DataGridView1.CurrentRow.Cells("lngRowOrder").Value >= 0 Then
							blnOKToProceed = True
						End If
					End If
				End If
				' A row counts as blank only when all six cells are non-Nothing with empty text,
				' such as an untouched new row filled by DefaultValuesNeeded.
				If Not blnOKToProceed Then
					If Not Me.DataGridView1.CurrentRow.Cells("lngFKPensionExportField").Value Is Nothing Then
						If Me.DataGridView1.CurrentRow.Cells("lngFKPensionExportField").Value.ToString = "" Then
							If Not Me.DataGridView1.CurrentRow.Cells("lngFKPensionExportGroup").Value Is Nothing Then
								If Me.DataGridView1.CurrentRow.Cells("lngFKPensionExportGroup").Value.ToString = "" Then
									If Not Me.DataGridView1.CurrentRow.Cells("lngRowOrder").Value Is Nothing Then
										If Me.DataGridView1.CurrentRow.Cells("lngRowOrder").Value.ToString = "" Then
											If Not Me.DataGridView1.CurrentRow.Cells("strDefaultValue").Value Is Nothing Then
												If Me.DataGridView1.CurrentRow.Cells("strDefaultValue").Value.ToString = "" Then
													If Not Me.DataGridView1.CurrentRow.Cells("strFormat").Value Is Nothing Then
														If Me.DataGridView1.CurrentRow.Cells("strFormat").Value.ToString = "" Then
															If Not Me.DataGridView1.CurrentRow.Cells("strColumnName").Value Is Nothing Then
																If Me.DataGridView1.CurrentRow.Cells("strColumnName").Value.ToString = "" Then
																	blnEmptyRow = True
																End If
															End If
														End If
													End If
												End If
											End If
										End If
									End If
								End If
							End If
						End If
					End If
					
					If blnEmptyRow Then
						' A blank row may be left without error, and Dirty is cleared so it is not
						' treated as a pending change.
						e.Cancel = False
						Dirty = False
					Else
						MsgBox("Field, Row Group and Column Order must be entered. Press Esc to undo row.")
						e.Cancel = True
					End If
				Else
					e.Cancel = False
				End If
			End If
			
		Catch ex As Exception
			MessageBox.Show(ex.Message.ToString())
		End Try
	End Sub
	
End Class
