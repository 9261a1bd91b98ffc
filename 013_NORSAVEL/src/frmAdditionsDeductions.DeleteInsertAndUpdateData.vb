' Handles deleting, inserting, updating and undoing edits of the company Addition or Deduction
' shown on the form's active tab. Delete and update read the record key from the focused item of
' the active tab's list. Delete first checks for linked batch input, employee and pay records,
' then locks the company, deletes inside one transaction, may queue a TempSync row, and finally
' unlocks the company. Save sends the form to InsertData or UpdateData based on ModificationMode,
' and each of those wraps a single-record helper in its own transaction. Errors whose source is
' NORSAVEL are raised again with the failing method's name as their source.
Imports NORSAVEL.modEnums
Imports VELRERIX
Imports BRASAVEL
Imports DORVAVO
Imports DORVAVO.Datasets.Standard
Imports NORMEVEX

Partial Friend Class frmAdditionsDeductions
	Inherits Form

	''------------------------------------------------------------------
	'' Method: ModificationDeleteData of frmAdditionsDeductions
	'' Date: 10-04-2008
	'' Purpose: Deletes a record
	''------------------------------------------------------------------
	Public Function ModificationDeleteData() As Object

		''Declarations
		Dim blnOK As Boolean
		' Filled by the select by primary key just before the delete, so the delete works on the
		' stored record and not only on the form values.
		Dim udtAdditionDeduction As clsAdditionDeductions
		Dim blnCancelling As Boolean = False
		Dim strMessage As String = ""
		Dim blnAddition As Boolean
		Dim datDateTime As DateTime
		Dim colEmployeeAdditionDeductions As clsEmployeeAdditionDeductions
		Dim colPayAdditionDeductions As clsPayAdditionDeductions
		Dim intResponse As Integer
		Dim udtTempBatchInput As clsTempBatchInputs
		Dim strCurrentUser As String
		Dim objDataItem As DataItem
		Dim lngCompanyWPK As Integer
		Dim objTempSync As New clsTempSync
		Dim TempSyncTable As New dstTempSync.tblTempSyncDataTable
		Dim TempSyncRow As dstTempSync.tblTempSyncRow = TempSyncTable.NewRow
		Dim lngSyncWPK As Integer
		Dim objAddDedData As VELRERIX.clsAdditionDeduction
		Dim genericList As List(Of clsBLLMessage) = New List(Of clsBLLMessage)
		Dim lngselectAdditionLvw As Integer
		Dim strTypeAddDed As String
		' Set only when the user has agreed to lose linked batch input and no employee or pay
		' links were found.
		Dim blnDeleteBatchInput As Boolean = False
		' Records whether a transaction was actually begun, so a rollback is only tried for one
		' that is open.
		Dim blnTransaction As Boolean = False

		On Error GoTo PROC_ERR

		'Confirm deletion
		If tabAdditionDeduction.SelectedIndex = 0 Then
			blnAddition = True
			strTypeAddDed = "Addition"
			' The list item's Tag holds the record's primary key, which drives every link check
			' and the batch input delete.
			lngselectAdditionLvw = lvwAddition.FocusedItem.Tag
		Else
			blnAddition = False
			strTypeAddDed = "Deduction"

			lngselectAdditionLvw = lvwDeduction.FocusedItem.Tag
		End If


		strMessage = "Are you sure you want to delete this Company " & strTypeAddDed
		intResponse = MsgBox(strMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

		' Any answer other than Yes skips everything below, so blnOK keeps its default False and
		' the method returns False.
		If intResponse = MsgBoxResult.Yes Then
			udtTempBatchInput = New clsTempBatchInputs
			'Check for related Temp Batch Input data
			If gobjVELRERIX.TorteTecSelectEntityByFK("TempBatchInput", "AdditionDeduction", lngselectAdditionLvw, udtTempBatchInput, "") Then
				' A second confirmation is asked only when batch input rows point to this record;
				' the employee and pay checks still follow and can cancel the delete.
				strMessage = "This " & strTypeAddDed & " has related Bureau Batch Input data " & vbNewLine & "which will be lost. " & vbNewLine & vbNewLine & "Are you sure you want to delete this Company " & strTypeAddDed & " ?"
				intResponse = MsgBox(strMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo)
				If intResponse = MsgBoxResult.Yes Then
					colEmployeeAdditionDeductions = New clsEmployeeAdditionDeductions
					'Before an Addition/Deduction is deleted, check if any Employees with are employeed with
					'that Addition/Deduction currently exist

					If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAdditionDeduction", "AdditionDeduction", lngselectAdditionLvw, colEmployeeAdditionDeductions, "") Then
						DisplayInformationMessage("Deletion cancelled because Employee " & strTypeAddDed & " Exists. ")
						blnCancelling = True
					Else
						colPayAdditionDeductions = New clsPayAdditionDeductions

						'Before an Addition/Deduction is deleted, check if any Pay Dates currently exist where that Addition/Deduction
						'is being widely used.
						If gobjVELRERIX.TorteTecSelectEntityByFK("PayAdditionDeduction", "AdditionDeduction", lngselectAdditionLvw, colPayAdditionDeductions, "") Then
							DisplayInformationMessage("Deletion cancelled because Pay " & strTypeAddDed & " Exists.")
							blnCancelling = True
						Else
							'Remove the related Temp Batch Input data together with the record below
							blnDeleteBatchInput = True
						End If
					End If
				Else
					'Response is No
					DisplayInformationMessage(strTypeAddDed & " deletion cancelled by user request")
					blnCancelling = True
				End If
			Else
				' With no batch input linked, only the employee and pay link checks apply, and
				' blnDeleteBatchInput stays False.
				colEmployeeAdditionDeductions = New clsEmployeeAdditionDeductions
				'Before an Addition/Deduction is deleted, check if any Employees with are employeed with
				'that Addition/Deduction currently exist

				If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAdditionDeduction", "AdditionDeduction", lngselectAdditionLvw, colEmployeeAdditionDeductions, "") Then
					DisplayInformationMessage(" deletion cancelled because Employee " & strTypeAddDed & " Exists. ")
					blnCancelling = True
				Else
					colPayAdditionDeductions = New clsPayAdditionDeductions

					'Before an Addition/Deduction is deleted, check if any Pay Dates currently exist where that Addition/Deduction
					'is being widely used.
					If gobjVELRERIX.TorteTecSelectEntityByFK("PayAdditionDeduction", "AdditionDeduction", lngselectAdditionLvw, colPayAdditionDeductions, "") Then
						DisplayInformationMessage("Deletion cancelled because Pay " & strTypeAddDed & " Exists.")
						blnCancelling = True
					End If
				End If

			End If

			' All cancel paths end here with blnOK still False, so nothing is locked or deleted.
			If Not blnCancelling Then
				strCurrentUser = gobjGlobalData.CurrentUser.UserName
				objDataItem = cboCompany.Items.Item(cboCompany.SelectedIndex)
				lngCompanyWPK = objDataItem.ID

				' The company is locked for the whole delete and is unlocked further down whether
				' or not the delete works; if locking fails, only a warning is shown and the
				' result is False.
				If LockUnlockCompany(lngCompanyWPK, clsQTACBL.TorteTecRecLockEnum.RecLock, strCurrentUser, datDateTime) Then

					objAddDedData = New VELRERIX.clsAdditionDeduction
					' The form values give the primary key used for the reload; if that select
					' finds nothing, the copied object is deleted as it stands.
					blnOK = CopyControlsToAdditionDeductionObject(objAddDedData)

					'Dim used in replicating quoted addition_deduction value
					'used to populate TempSync table in SQL server.

					If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objAddDedData.PKAdditionDeduction, udtAdditionDeduction) Then
						objAddDedData = udtAdditionDeduction.Item(1)
					End If

					' The batch input and the record are deleted in one transaction, and only if
					' the copy worked.
					If blnOK Then
						blnOK = gobjVELRERIX.TorteTecBeginTransaction()
						blnTransaction = blnOK
					End If

					' The batch input rows go first, inside the same transaction, so a failed
					' record delete rolls them back as well.
					If blnOK And blnDeleteBatchInput Then
						blnOK = gobjVELRERIX.TorteTecDeleteEntityByFK("TempBatchInput", "AdditionDeduction", lngselectAdditionLvw)
					End If

					If blnOK Then
						blnOK = gobjVELRERIX.TorteTecDeleteEntity("additiondeduction", objAddDedData)
					End If

					' Only rows with portal status 1 or 2 get a TempSync row, saved after the
					' delete worked. A failed SaveRow sets blnOK to False, which rolls the delete back.
					If blnOK And (CLng(objAddDedData.enmPortalRowStatus) = 2 Or _
						CLng(objAddDedData.enmPortalRowStatus) = 1) Then


						' The row carries the local key, the web key and the current company's web
						' key. The operation and status values are fixed numbers.
						TempSyncRow.strEntityName = "AdditionDeduction"
						TempSyncRow.lngenmOperation = 3
						TempSyncRow.lngLocalPrimaryKey = objAddDedData.PKAdditionDeduction
						TempSyncRow.lngWebPrimaryKey = objAddDedData.WPKAdditionDeduction
						TempSyncRow.lngenmPortalRowStatus = 2
						TempSyncRow.lngWFKCompany = gobjGlobalData.CurrentCompany.WPKCompany
						If objTempSync.SaveRow(TempSyncRow, lngSyncWPK, genericList) = False Then
							blnOK = False
						End If
					End If

					' A failed commit turns the result to False, and the user is told the record
					' could not be deleted. A rollback runs only when a transaction was begun.
					If blnOK Then
						If gobjVELRERIX.TorteTecCommitTransaction() = False Then
							blnOK = False
						End If
					ElseIf blnTransaction Then
						gobjVELRERIX.TorteTecRollbackTransaction()
					End If

					If blnOK Then
						strMessage = strTypeAddDed & " " & Trim(objAddDedData.Description) & " deleted"
						DisplayInformationMessage(strMessage)
						' The lists are reloaded first, so the count check below sees the list
						' without the deleted record; an empty list on the active tab leaves the
						' form cleared with default values.
						PopulateCurrentCompanyDetails()
						Select Case tabAdditionDeduction.SelectedIndex
							Case 0
								If lvwAddition.Items.Count = 0 Then
									ClearControls(Me)
									SetDefaultValues()
								End If
							Case 1
								If lvwDeduction.Items.Count = 0 Then
									ClearControls(Me)
									SetDefaultValues()
								End If
						End Select
					Else
						strMessage = strTypeAddDed & " " & Trim(objAddDedData.Description) & " could not be deleted"
						DisplayInformationMessage(strMessage)
					End If
					' The unlock runs after both success and failure; if it fails, the whole
					' method returns False even though the delete may already be committed.
					strCurrentUser = gobjGlobalData.CurrentUser.UserName
					objDataItem = cboCompany.Items.Item(cboCompany.SelectedIndex)
					lngCompanyWPK = objDataItem.ID

					If LockUnlockCompany(lngCompanyWPK, clsQTACBL.TorteTecRecLockEnum.RecUnlock, strCurrentUser, datDateTime) Then
					Else
						blnOK = False
						DisplayWarningMessage("Company record was locked by " & strCurrentUser & " at " & datDateTime & ".")
					End If
				Else
					DisplayWarningMessage("Company record was locked by " & strCurrentUser & " at " & datDateTime & ".")
				End If

			End If
		End If

		' True only when the delete, the optional TempSync save and the commit all worked and the
		' company was unlocked.
		ModificationDeleteData = blnOK

		Exit Function

PROC_ERR:
		With Err
			' UCase makes the source check ignore case; errors from other sources are raised again
			' with their source unchanged.
			If UCase(Err.Source) = "NORSAVEL" Then
				.Source = "frmAdditionsDeductions.ModificationDeleteData"
			End If
			.Raise(Err.Number, Err.Source, Err.Description)
		End With

	End Function

	''------------------------------------------------------------------
	'' Method: ModificationSave of frmAdditionsDeductions
	'' Date: 10-04-2008
	'' Purpose: Takes the data that's on the screen and either inserts a new
	''          record or update an existing one
	''------------------------------------------------------------------
	Function ModificationSave() As Object
		''Declarations
		Dim blnOK As Boolean = True
		' Holds the helper's result; the company details are reloaded only after a successful
		' save.
		Dim blnRefresh As Boolean

		' Any mode other than insert or update saves nothing and returns True.
		Select Case Me.ModificationMode
			Case qgModificationModeEnum.qgModificationModeInsert
				blnRefresh = InsertData()
				If blnRefresh = True Then
					PopulateCurrentCompanyDetails()
				Else
					blnOK = False
				End If
			Case qgModificationModeEnum.qgModificationModeUpdate
				blnRefresh = UpdateData()
				If blnRefresh = True Then
					PopulateCurrentCompanyDetails()
				Else
					blnOK = False
				End If
		End Select
		ModificationSave = blnOK

	End Function

	''------------------------------------------------------------------
	'' Method: ModificationUndo of frmAdditionsDeductions
	'' Date: 08-08-2008
	'' Purpose: If we attempt to reset the form by clicking cancel during
	''          a modification when the database is empty then there's
	''          no point trying to populate it again.
	''------------------------------------------------------------------
	Function ModificationUndo() As Object

		''Declarations
		Dim blnOK As Boolean
		Dim datDateTime As DateTime

		On Error GoTo PROC_ERR

		' The check uses the list on the active tab: if it has records the form is reloaded from
		' them, otherwise the form is cleared to its defaults.
		If (tabAdditionDeduction.SelectedIndex = 0 And lvwAddition.Items.Count > 0) Or (tabAdditionDeduction.SelectedIndex = 1 And lvwDeduction.Items.Count > 0) Then
			blnOK = True
		Else
			blnOK = False
		End If

		If blnOK Then
			PopulateCurrentCompanyDetails()

			''//////////////////////////////////////////////////////////////////////////
			Dim strCurrentUser As String
			Dim objDataItem As DataItem
			Dim lngCompanyWPK As Integer

			strCurrentUser = gobjGlobalData.CurrentUser.UserName


			' With no company selected, key 0 is passed to the unlock.
			If cboCompany.SelectedIndex >= 0 Then
				objDataItem = cboCompany.Items.Item(cboCompany.SelectedIndex)
				lngCompanyWPK = objDataItem.ID
			Else
				lngCompanyWPK = 0
			End If

			' Only update mode releases the company lock here; a failed unlock only shows a
			' warning.
			If Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then


				If LockUnlockCompany(lngCompanyWPK, clsQTACBL.TorteTecRecLockEnum.RecUnlock, strCurrentUser, datDateTime) Then
				Else
					DisplayWarningMessage("Company record was locked by " & strCurrentUser & " at " & datDateTime & ".")
				End If
			End If

			''///////////////////////////////////////////////////////////////////////
		Else
			ClearControls(Me)
			SetDefaultValues()
		End If

		' Returns before the error handler, so every undo that raises no error returns True.
		Return True

PROC_ERR:
		With Err
			If UCase(Err.Source) = "NORSAVEL" Then
				.Source = "frmAdditionsDeductions.ModificationUndo"
			End If
			.Raise(Err.Number, Err.Source, Err.Description)
		End With

	End Function

	''------------------------------------------------------------------
	'' Method: InsertData of frmAdditionsDeductions
	'' Date: 10-04-2008
	'' Purpose: Insert a record
	''------------------------------------------------------------------
	Private Function InsertData() As Boolean

		''Declarations
		Dim blnOK As Boolean
		Dim strMessage As String = ""

		On Error GoTo PROC_ERR

		blnOK = True

		' Insert runs inside its own transaction. If the transaction cannot be opened, blnOK is
		' False and the open failure is reported.
		blnOK = gobjVELRERIX.TorteTecBeginTransaction()

		If blnOK Then
			'Insert Addition/Deduction data
			If InsertAdditionDeduction() Then
				blnOK = True
			Else
				blnOK = False
				' An empty message means no extra message box, since InsertAdditionDeduction has
				' already shown any validation errors.
				strMessage = ""
			End If

			If blnOK Then 'Commit the transaction

				If gobjVELRERIX.TorteTecCommitTransaction() = False Then
					strMessage = "Failed to commit transaction"
					blnOK = False
				End If
			Else 'Rollback the transaction

				' A failed rollback also reports a message. The result is False on this path
				' either way.
				If gobjVELRERIX.TorteTecRollbackTransaction() = False Then
					strMessage = "Failed to rollback the transaction"
					blnOK = False
				End If
			End If
		Else
			strMessage = "Failed to open transaction"
		End If


		' Both conditions are needed, so failures already reported to the user are not reported
		' twice.
		If blnOK = False And strMessage <> "" Then
			DisplayInformationMessage(strMessage)
		End If

		InsertData = blnOK

		Exit Function

PROC_ERR:
		With Err
			If UCase(Err.Source) = "NORSAVEL" Then
				.Source = "frmAdditionsDeductions.InsertData"
			End If
			.Raise(Err.Number, Err.Source, Err.Description)
		End With

	End Function

	''------------------------------------------------------------------
	'' Method: InsertAdditionDeduction of frmAdditionsDeductions
	'' Date: 09-04-2008
	'' Purpose: Inserts a single record into the AdditionDeduction table
	''------------------------------------------------------------------
	Private Function InsertAdditionDeduction() As Boolean

		''Declarations
		Dim udtAdditionDeduction As VELRERIX.clsAdditionDeduction
		Dim udtErrors As clsTALMEVIKErrors
		Dim blnOK As Boolean
		' A placeholder that GetControlFromTagProperty may replace with the control tied to the
		' first validation error.
		Dim ctl As Control = New Control
		Dim intTab As Integer
		' -1 is the starting value passed to TorteTecInsertEntity.
		Dim lngPK As Long = -1

		On Error GoTo PROC_ERR

		' A fresh object, so an insert starts only from what the form holds.
		udtAdditionDeduction = New VELRERIX.clsAdditionDeduction

		'Copy data from controls to object

		If CopyControlsToAdditionDeductionObject(udtAdditionDeduction) Then
			udtErrors = New clsTALMEVIKErrors

			'Validate data
			If gobjVELRERIX.TorteTecValidateAdditionDeduction(udtAdditionDeduction, udtErrors) Then
				blnOK = True
			Else
				' The value blnOK holds after this call decides whether the insert below still
				' runs.
				DisplayTorteTec2ValidationErrors(udtErrors, "Insert New", blnOK, False, False)
				' Only the first error is checked, and focus moves only if it has error
				' importance; errors of lesser importance move no focus.
				If udtErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
					If GetControlFromTagProperty(udtErrors.Item(1).ErrorPropertyName, Me, ctl, intTab) Then
						SetFocusByTagDetails(ctl, intTab)
					End If
				End If
			End If
		Else
			blnOK = False
		End If

		If blnOK Then
			' The return value is set only here; when the copy or validation fails, the function
			' returns its default False.
			InsertAdditionDeduction = gobjVELRERIX.TorteTecInsertEntity("additiondeduction", udtAdditionDeduction, lngPK)
		End If

		udtAdditionDeduction = Nothing

		Exit Function

PROC_ERR:
		With Err
			If UCase(Err.Source) = "NORSAVEL" Then
				.Source = "frmAdditionsDeductions.InsertAdditionDeduction"
			End If
			.Raise(Err.Number, Err.Source, Err.Description)
		End With

	End Function

	''------------------------------------------------------------------
	'' Method: UpdateData of frmAdditionsDeductions
	'' Date: 10-04-2008
	'' Purpose: Update a record
	''------------------------------------------------------------------
	Private Function UpdateData() As Boolean

		''Declarations
		Dim blnOK As Boolean
		Dim strMessage As String = ""
		Dim strCurrentUser As String
		Dim objDataItem As DataItem
		Dim lngCompanyWPK As Integer
		Dim datDateTime As DateTime

		On Error GoTo PROC_ERR

		blnOK = True

		' The update and the company unlock both happen while this transaction is open.
		blnOK = gobjVELRERIX.TorteTecBeginTransaction()

		If blnOK Then

			If UpdateAdditionDeduction() Then
				blnOK = True
			Else
				blnOK = False
				' Left empty because validation errors are already shown by
				' UpdateAdditionDeduction.
				strMessage = ""
			End If

			strCurrentUser = gobjGlobalData.CurrentUser.UserName

			If cboCompany.SelectedIndex >= 0 Then
				objDataItem = cboCompany.Items.Item(cboCompany.SelectedIndex)
				lngCompanyWPK = objDataItem.ID
			Else
				lngCompanyWPK = 0
			End If


			' The lock taken for editing is released after the update attempt, whether it worked
			' or not and before commit or rollback. A failed unlock only warns and does not change
			' blnOK. When no transaction could be opened, this unlock is not reached.
			If LockUnlockCompany(lngCompanyWPK, clsQTACBL.TorteTecRecLockEnum.RecUnlock, strCurrentUser, datDateTime) Then
			Else
				DisplayWarningMessage("Company record was locked by " & strCurrentUser & " at " & datDateTime & ".")
			End If

			If blnOK = True Then

				If gobjVELRERIX.TorteTecCommitTransaction() = False Then
					strMessage = "Failed to commit transaction"
					blnOK = False
				End If
			Else

				If gobjVELRERIX.TorteTecRollbackTransaction() = False Then

					strMessage = "Failed to rollback the transaction"
					blnOK = False
				End If
			End If
		Else
			'Transaction cannot be opened

			strMessage = "Failed to open transaction"
		End If

		' Only commit, rollback or open failures show a message here.
		If blnOK = False And strMessage <> "" Then
			DisplayInformationMessage(strMessage)
		End If


		UpdateData = blnOK

		Exit Function

PROC_ERR:
		With Err
			If UCase(Err.Source) = "NORSAVEL" Then
				.Source = "frmAdditionsDeductions.UpdateData"
			End If
			.Raise(Err.Number, Err.Source, Err.Description)
		End With

	End Function

	''------------------------------------------------------------------
	'' Method: UpdateAdditionDeduction of frmAdditionsDeductions
	'' Date: 09-04-2008
	'' Purpose: Updates a single record in the AdditionDeduction table
	''------------------------------------------------------------------
	Private Function UpdateAdditionDeduction() As Boolean

		''Declarations
		Dim udtAdditionDeduction As VELRERIX.clsAdditionDeduction
		Dim udtAdditionDeductions As clsAdditionDeductions
		Dim udtErrors As clsTALMEVIKErrors
		Dim blnOK As Boolean
		Dim ctl As Control = New Control
		Dim intTab As Integer
		Dim lngAdditionDeductionPK As Integer

		On Error GoTo PROC_ERR

		udtAdditionDeduction = New VELRERIX.clsAdditionDeduction

		' The key comes from the focused item on the active tab's list, the same way the delete
		' gets it.
		If tabAdditionDeduction.SelectedIndex = 0 Then
			lngAdditionDeductionPK = lvwAddition.FocusedItem.Tag
		Else
			lngAdditionDeductionPK = lvwDeduction.FocusedItem.Tag
		End If
		udtAdditionDeductions = New clsAdditionDeductions

		' The stored record is loaded first, so fields the form does not set keep their stored
		' values. If none is found, the empty new object receives only the form values.
		If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", lngAdditionDeductionPK, udtAdditionDeductions) Then
			udtAdditionDeduction = udtAdditionDeductions.Item(1)
		End If

		'Copy data from controls to object
		If CopyControlsToAdditionDeductionObject(udtAdditionDeduction) Then
			udtErrors = New clsTALMEVIKErrors

			'Validate clsAdditionDeduction
			If gobjVELRERIX.TorteTecValidateAdditionDeduction(udtAdditionDeduction, udtErrors) Then
				blnOK = True
			Else
				' As with insert, whatever blnOK holds after this call decides whether the update
				' runs.
				DisplayTorteTec2ValidationErrors(udtErrors, "Update existing", blnOK, False, False)
				If udtErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
					If GetControlFromTagProperty(udtErrors.Item(1).ErrorPropertyName, Me, ctl, intTab) Then
						SetFocusByTagDetails(ctl, intTab)
					End If
				End If
			End If
		Else
			blnOK = False
		End If

		If blnOK Then
			' The result is set only when validation passed; otherwise the function returns False
			' and UpdateData rolls back.
			UpdateAdditionDeduction = gobjVELRERIX.TorteTecUpdateEntity("additiondeduction", udtAdditionDeduction)
		End If
		' Releases only this local reference; the loaded collection is not used after this point.
		udtAdditionDeduction = Nothing

		Exit Function

PROC_ERR:
		With Err
			If UCase(Err.Source) = "NORSAVEL" Then
				.Source = "frmAdditionsDeductions.UpdateAdditionDeduction"
			End If
			.Raise(Err.Number, Err.Source, Err.Description)
		End With

	End Function


End Class
