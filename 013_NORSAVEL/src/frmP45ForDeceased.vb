''' <summary>
''' A Windows form for viewing and editing the personal representative linked to the current
''' employee: title, forenames, surname, four address lines and postcode, plus a further-payment
''' check box. On load, Initialise fills the title combo from the title lookup, then loads the first
''' personal rep whose employee key matches the current employee, or starts a blank one. An edit to
''' any field sets Dirty, which enables Save through EnableControls. Save runs UpdateData, which
''' inserts or updates the rep inside a transaction and reloads the form on success. Closing while
''' dirty asks the user to confirm. Helpers re-raise errors with a method-specific Source, and the
''' event handlers display them.
''' </summary>
Friend Class frmP45ForDeceased
	Inherits System.Windows.Forms.Form
	'''<summary>Module Name. Used for Error Handing</summary>
	Const mstr_MODULE_NAME As String = "frmP45ForDeceased"
	'''<summary>Debug Mode Flag</summary>
	Const mbln_DEBUG_MODE As Boolean = False 'Shared Debug Mode Flag

	''' <summary>
	''' True once the user has changed something after population; it drives the Save button and the
	''' discard prompt on close.
	''' </summary>
	Private mblnDirty As Boolean
	''' <summary>
	''' Kept False while PopulateForm fills the controls, so the change events this fires are
	''' ignored by the Dirty setter.
	''' </summary>
	Private mblnPopulated As Boolean
	''' <summary>
	''' Held on the form rather than on the rep object; PopulateForm shows it in the check box and
	''' CopyControlsToPersonalRep reads it back from there.
	''' </summary>
	Private mblnFurtherPaymentToBeMade As Boolean

	Private mlngStartPKCompany As Integer

	''' <summary>
	''' ModificationSave writes to the database only in Update mode; setting Dirty to False always
	''' switches the form to Update.
	''' </summary>
	Private mlngModificationMode As modEnums.qgModificationModeEnum

	'''<summary>Personal Rep object</summary>
	Private mobjPersonalRep As VELRERIX.clsPersonalRep
	Private mobjUser As VELRERIX.clsUser
	Private mstrDatabaseFileSpec As String

	Public Property FurtherPaymentToBeMade() As Boolean
		Get
			FurtherPaymentToBeMade = mblnFurtherPaymentToBeMade
		End Get
		Set(ByVal Value As Boolean)
			mblnFurtherPaymentToBeMade = Value
		End Set
	End Property
	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value
		End Set
	End Property


	''''<summary>Property procedure - Used with Modification mode</summary>
	Public Property ModificationMode() As modEnums.qgModificationModeEnum
		Get
			ModificationMode = mlngModificationMode
		End Get
		Set(ByVal Value As modEnums.qgModificationModeEnum)
			mlngModificationMode = Value
		End Set

	End Property


	''''<summary>Property procedure - Used to maintain the dirty status of the form.
	''''	Setting the value to TRUE will enable the appropriate save/cancel UI for
	''''	non auto save functionality</summary>
	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
		End Get
		Set(ByVal Value As Boolean)
			On Error GoTo ErrLabel
			Dim lngFormState As qgFormStateEnum

			' Until Populated is True the assignment is dropped entirely, so mblnDirty stays False
			' and the buttons are left alone.
			If Populated Then
				If Not (mblnDirty) Then
					If Value Then
						'Do nothing - no need to repeat the code
					End If
				End If

				' Clearing the flag also forces Update mode, so Initialise leaves the form in
				' Update mode with Save disabled.
				If Value Then
					lngFormState = qgFormStateEnum.qgFormStateModification
				Else
					lngFormState = qgFormStateEnum.qgFormStateDefault
					Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
				End If

				mblnDirty = Value
				EnableControls(lngFormState)
			End If


			Exit Property
' Re-raises the error, replacing Source with this member's name only when it still reads NORSAVEL
' in any letter case; the same pattern recurs in the other helpers.
ErrLabel:
			With Err
				If (UCase(.Source) = "NORSAVEL") Then
					.Source = "frmP45ForDeceased.Dirty (Property Let)"
				End If
				.Raise(Err.Number, .Source, Err.Description)
			End With
		End Set
	End Property



	''''<summary>Initialises the form
	''''	Loads the form with information</summary>
	Private Function Initialise() As Boolean
		On Error GoTo ErrLabel

		' Must come before PopulateForm so that filling the text boxes and combo does not mark the
		' form dirty.
		Populated = False

		Call DisplayFormIcon(Me)

		'Call to PopulateForm - this loads form with information
		Call PopulateForm()

		Populated = True
		' Runs with Populated already True, so the setter takes effect: it sets Update mode and
		' disables Save.
		Dirty = False


		Exit Function
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.Initialise"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''''<summary>Enables the controls depending on the state of the form</summary>
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
		On Error GoTo ErrLabel

		Select Case vlngState
			Case qgFormStateEnum.qgFormStateDefault
				cmdSave.Enabled = False
				cmdClose.Enabled = True
			Case qgFormStateEnum.qgFormStateModification
				cmdSave.Enabled = True
				cmdClose.Enabled = True
		End Select

		Exit Sub
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.EnableControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub


	''''<summary>Tidies up and Unloads the form</summary>
	Private Sub TidyForm()
		On Error GoTo ErrLabel

		mobjPersonalRep = Nothing

		Exit Sub
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.TidyForm"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub

	''' <summary>
	''' Passes the key to TorteTecLockUnlockUser as an Integer and returns its result; the name and
	''' date arguments are not assigned here.
	''' </summary>
	Private Function LockUnlockUser(ByVal vlngPKUser As Object, ByVal vlngAction As VELRERIX.clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean
		On Error GoTo ErrLabel

		Return (gobjVELRERIX.TorteTecLockUnlockUser(CInt(vlngPKUser), vlngAction))

		Exit Function
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.LockUnlockUser"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''''<summary>Populates the form</summary>
	Private Sub PopulateForm()
		On Error GoTo ErrLabel

		'1) Load Combo boxes
		Call Me.PopulateLookupCombos(modEnums.qgLookupsEnum.qgLookupTitle, cboTitle)


		'2) Obtain personal rep object from the database and load the combo boxes
		Dim lobjPersonalReps As New VELRERIX.clsPersonalReps
		' Fetches every PersonalRep row whose Employee foreign key equals the current employee's
		' key into lobjPersonalReps.
		If gobjVELRERIX.TorteTecSelectEntityByFK("PersonalRep", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, lobjPersonalReps, "") Then

			' When several reps match, only the first (Item(1) of the collection) is shown and
			' saved.
			If lobjPersonalReps.Count > 0 Then
				'Set module level reference
				mobjPersonalRep = lobjPersonalReps.Item(1)

				'Has an existing personal rep
				With mobjPersonalRep
					' Selects the combo entry whose stored ID matches the rep's title key.
					cboTitle.SelectedIndex = GetListIndexFromItemDataCbo(cboTitle, .FKTitlePersonalRep)
					txtSurname.Text = .PersonalRepSurname
					txtForenames.Text = .PersonalRepForenames
					txtAddress1.Text = .PersonalRepAddress1
					txtAddress2.Text = .PersonalRepAddress2
					txtAddress3.Text = .PersonalRepAddress3
					txtAddress4.Text = .PersonalRepAddress4
					txtPostCode.Text = .PersonalRepPostCode
				End With
			Else
				' No rep exists yet, so the form is blanked, the first title preselected and a
				' fresh rep object created for the save to fill.
				ClearControls(Me)
				If cboTitle.Items.Count > 0 Then
					cboTitle.SelectedIndex = 0
				End If
				mobjPersonalRep = New VELRERIX.clsPersonalRep
			End If
		Else
			ClearControls(Me)
			If cboTitle.Items.Count > 0 Then
				cboTitle.SelectedIndex = 0
			End If
			mobjPersonalRep = New VELRERIX.clsPersonalRep
		End If

		' Assigning CheckState raises CheckStateChanged; while Populated is False this has no
		' effect on Dirty.
		If FurtherPaymentToBeMade = True Then
			chkFurtherPaymentToBeMade.CheckState = 1
		Else
			chkFurtherPaymentToBeMade.CheckState = 0
		End If


		Exit Sub
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.PopulateForm"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub

	''''<summary>
	''''Process the user activities called from the Save Cancel and Amend buttons 
	''''</summary>
	Private Sub ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum)
		On Error GoTo ErrLabel

		Select Case vlngAction
			Case modEnums.qgModificationActionEnum.qgModificationActionClose
				Me.Close()
			Case modEnums.qgModificationActionEnum.qgModificationActionSave
				If Me.ModificationSave = True Then
					' Runs after ModificationSave has reloaded the form; that reload may have set
					' Dirty through the change events, so clearing it here disables Save again.
					Me.Dirty = False
				End If
		End Select


		Exit Sub
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.ModificationActions"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub

	''''<summary>
	''''Save process called from the modification actions. 
	''''Issues a message describing the reason the save failed
	''''</summary>
	Public Function ModificationSave() As Object
		' Defaults to True, so AddNew and SearchAdd modes report success without writing anything.
		Dim blnSuccess As Boolean = True
		Select Case Me.ModificationMode

			Case qgModificationModeEnum.qgModificationModeAddNew, _
				qgModificationModeEnum.qgModificationModeSearchAdd

			Case qgModificationModeEnum.qgModificationModeUpdate
				' On success the form is reloaded, which picks up the key of a newly inserted rep
				' for later saves.
				If UpdateData Then
					Call PopulateForm()
				Else
					blnSuccess = False
				End If

		End Select

		Return blnSuccess
	End Function

	''''<summary>Updates the data to the database</summary>
	Private Function UpdateData() As Boolean
		On Error GoTo ErrLabel
		Dim blnSuccess As Boolean = True
		Dim strFailureMessage As String = ""
		Dim blnInTransaction As Boolean = False

		'Start Transaction
		blnSuccess = gobjVELRERIX.TorteTecBeginTransaction
		' Tracks whether the error handler still owes a rollback.
		blnInTransaction = blnSuccess

		If blnSuccess Then
			' A False result from the insert or update leads to the rollback below rather than a
			' commit.
			If Me.UpdatePersonalRep Then
				blnSuccess = True
			Else
				blnSuccess = False
				strFailureMessage = "Personal Representative details could not be updated"
			End If

			If blnSuccess Then
				If Not gobjVELRERIX.TorteTecCommitTransaction Then
					strFailureMessage = "Failed to commit transaction"
					blnSuccess = False
				End If

			Else
				blnInTransaction = False
				' A failed rollback overwrites the update failure message, so the user sees only
				' the rollback failure.
				If Not gobjVELRERIX.TorteTecRollbackTransaction Then
					strFailureMessage = "Failed to rollback the transaction"
					blnSuccess = False
				End If
			End If
			blnInTransaction = False
		Else
			strFailureMessage = "Failed to open transaction"
		End If

		' A single message is shown for whichever step failed last; a successful save shows
		' nothing.
		If Not blnSuccess Then
			DisplayInformationMessage(strFailureMessage)
		End If

		Return blnSuccess

		Exit Function
ErrLabel:
		' Err is copied before the rollback and restored after it, so the rollback call cannot
		' replace the original error that is re-raised.
		If blnInTransaction Then
			Dim lngErrNumber As Integer = Err.Number
			Dim strErrSource As String = Err.Source
			Dim strErrDescription As String = Err.Description
			blnInTransaction = False
			Call gobjVELRERIX.TorteTecRollbackTransaction()
			Err.Number = lngErrNumber
			Err.Source = strErrSource
			Err.Description = strErrDescription
		End If
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.UpdateData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''''<summary>Updates the database with the mobjPersonalRep information</summary>
	Private Function UpdatePersonalRep() As Boolean
		On Error GoTo ErrLabel

		' CopyControlsToPersonalRep either returns True or raises, so without an error the rep is
		' always written.
		If Me.CopyControlsToPersonalRep(mobjPersonalRep) Then
			' A key of -1 or 0 marks a rep that has not been stored, so it is inserted; any other
			' key updates the existing row.
			If mobjPersonalRep.PKPersonalRep = -1 Or mobjPersonalRep.PKPersonalRep = 0 Then
				Return gobjVELRERIX.TorteTecInsertEntity("PersonalRep", mobjPersonalRep, -1)
			Else
				Return gobjVELRERIX.TorteTecUpdateEntity("PersonalRep", mobjPersonalRep)
			End If

		End If

		Exit Function
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.UpdatePersonalRep"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''''<summary>Copies the controls to PersonalRep</summary>
	Private Function CopyControlsToPersonalRep(ByRef rObjPersonalRep As VELRERIX.clsPersonalRep) As Boolean
		On Error GoTo ErrLabel

		' UpdatePersonalRep passes mobjPersonalRep itself, so writes through the With block and
		' through mobjPersonalRep reach the same object.
		With rObjPersonalRep
			If Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
				If Not mobjPersonalRep Is Nothing Then
					.PKPersonalRep = mobjPersonalRep.PKPersonalRep
				End If
			End If

			'Code the FK's
			mobjPersonalRep.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
			Dim curItemData As DataItem
			Dim intPK As Long
			' Needs a selected title; with an empty combo SelectedIndex is -1, Items(-1) raises
			' and the error is re-raised to the caller.
			curItemData = CType(cboTitle.Items(cboTitle.SelectedIndex), DataItem)
			' The ID was stored as the string form of PKLUTitle in PopulateLookupCombos and is
			' turned back into a number here.
			intPK = CType(curItemData.ID, Long)

			mobjPersonalRep.FKTitlePersonalRep = intPK

			'Code the controls
			mobjPersonalRep.PersonalRepSurname = txtSurname.Text
			mobjPersonalRep.PersonalRepForenames = txtForenames.Text
			mobjPersonalRep.PersonalRepAddress1 = txtAddress1.Text
			mobjPersonalRep.PersonalRepAddress2 = txtAddress2.Text
			mobjPersonalRep.PersonalRepAddress3 = txtAddress3.Text
			mobjPersonalRep.PersonalRepAddress4 = txtAddress4.Text
			mobjPersonalRep.PersonalRepPostCode = txtPostCode.Text

			' Only the form property is refreshed from the check box.
			If chkFurtherPaymentToBeMade.CheckState = 1 Then
				FurtherPaymentToBeMade = True
			Else
				FurtherPaymentToBeMade = False
			End If
		End With

		Return True


		Exit Function
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.CopyControlsToPersonalRep"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Like the text handlers, this is ignored by the Dirty setter until Populated is True.
	''' </summary>
	Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
		Me.Dirty = True
	End Sub

	Private Sub chkFurtherPaymentToBeMade_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFurtherPaymentToBeMade.CheckStateChanged
		Me.Dirty = True
	End Sub

	Private Sub frmP45ForDeceased_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		On Error GoTo ErrLabel


		Dim intAnswer As Integer
		Dim lstrJunk As String
		Dim lstrCheckMMStateName As String
		Dim strMsgBoxText As String

		' A form that is not dirty closes without a prompt after TidyForm.
		If Dirty Then
			strMsgBoxText = "Are you sure you want to lose the changes you have made to the Personal Rep Details ?"
			intAnswer = MsgBox(strMsgBoxText, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
			If intAnswer = MsgBoxResult.Yes Then
				' On Yes in Update mode the edits are discarded by reloading from the database; in
				' other modes Yes leaves e.Cancel as it was and TidyForm is skipped.
				If Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then

					lstrCheckMMStateName = gobjGlobalData.CurrentUser.UserName

					Call PopulateForm()

					Call TidyForm()
					e.Cancel = False
				End If
			Else
				' Answering No keeps the form open with the edits intact.
				e.Cancel = True
			End If
		Else
			Call TidyForm()
		End If


		Exit Sub
' Top-level handler, so the error is shown to the user instead of being raised further.
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.Form_Unload"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub



	Private Sub frmP45ForDeceased_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		On Error GoTo ErrLabel

		Dim intDialogResult As Integer
		Dim intPeriod As Integer


		' Any error from Initialise or PopulateForm lands in the handler below and is displayed.
		Call Initialise()


		Exit Sub
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.Form_Load"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub

	Private Sub frmP45ForDeceased_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
	End Sub

	''' <summary>
	''' Close goes through FormClosing, where a dirty form still gets the confirmation prompt.
	''' </summary>
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		On Error GoTo ErrLabel


		Call ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionClose)


		Exit Sub
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.cmdClose_Click"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub


	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		On Error GoTo ErrLabel


		Call ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)


		Exit Sub
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.cmdSave_Click"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub

	''' <summary>
	''' Only the title lookup is handled; any other value leaves blnSuccess False and shows the
	''' failure message with an empty entity description.
	''' </summary>
	Private Function PopulateLookupCombos(ByVal vlngLUEntity As qgLookupsEnum, ByRef rctlCombo As ComboBox, Optional ByVal vblnMainPension As Boolean = False, Optional ByVal vblnAdditionalPension As Boolean = False) As Object
		On Error GoTo ErrLabel

		Dim lobjLUTitles As New VELRERIX.clsLUTitles
		Dim lobjLUTitle As VELRERIX.clsLUTitle
		Dim varReturn As Object
		Dim blnSuccess As Boolean
		Dim strEntityDescription As String
		Dim objCursor As System.Windows.Forms.Cursor

		strEntityDescription = ""

		' The current cursor is saved so it can be restored once the lookup has finished.
		objCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		Select Case vlngLUEntity
			Case qgLookupsEnum.qgLookupTitle
				strEntityDescription = "Titles"
				lobjLUTitles = New VELRERIX.clsLUTitles
				blnSuccess = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTitle", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, lobjLUTitles, False, False)
		End Select

		If blnSuccess Then
			With rctlCombo

				'Clear existing data from combo
				.Items.Clear()

				Select Case vlngLUEntity
					Case qgLookupsEnum.qgLookupTitle
						' Each entry keeps the title key as its string ID and the title text for
						' display, which CopyControlsToPersonalRep and GetListIndexFromItemDataCbo
						' depend on.
						For Each lobjLUTitle In lobjLUTitles.CollectionObj
							.Items.Add(New DataItem(CStr(lobjLUTitle.PKLUTitle), lobjLUTitle.Title))
						Next
				End Select
			End With
		Else
			'Say we failed to get a list of ..
			Call DisplayInformationMessage("Couldn't obtain a list of " & strEntityDescription)
		End If


		'Tidy up
		lobjLUTitles = Nothing
		lobjLUTitle = Nothing
		System.Windows.Forms.Cursor.Current = objCursor

		' Returns the Boolean boxed as Object.
		PopulateLookupCombos = blnSuccess


		Exit Function
ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmP45ForDeceased.PopulateLookupCombos"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	Private Sub txtEmployeePostCode_Change()

	End Sub


	''' <summary>
	''' The TextChanged handler of each text box marks the form dirty, and each Enter handler calls
	''' SelectText with 0 when the box gains focus.
	''' </summary>
	Private Sub txtAddress1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress1.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub txtAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress1.Enter
		Call SelectText(txtAddress1, 0)
	End Sub

	Private Sub txtAddress2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress2.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub txtAddress2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress2.Enter
		Call SelectText(txtAddress2, 0)
	End Sub

	Private Sub txtAddress3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress3.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub txtAddress3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress3.Enter
		Call SelectText(txtAddress3, 0)
	End Sub

	Private Sub txtAddress4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress4.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub txtAddress4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress4.Enter
		Call SelectText(txtAddress4, 0)
	End Sub

	Private Sub txtForenames_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForenames.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub txtForenames_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForenames.Enter
		Call SelectText(txtForenames, 0)
	End Sub

	Private Sub txtPostcode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostCode.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub txtPostCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostCode.Enter
		Call SelectText(txtPostCode, 0)
	End Sub

	Private Sub txtSurname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub txtSurname_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.Enter
		Call SelectText(txtSurname, 0)
	End Sub

	''' <summary>
	''' Setting e.Cancel keeps focus in the postcode box until CheckPostcode accepts the text.
	''' </summary>
	Private Sub txtPostCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPostCode.Validating

		If Not CheckPostcode(txtPostCode.Text) Then
			DisplayValidationMessage("Invalid UK postcode. Non UK postcodes should be entered into address line 4.")
			e.Cancel = True
		End If

	End Sub

	''' <summary>
	''' F1 opens help for this form.
	''' </summary>
	Private Sub frmP45ForDeceased_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = Keys.F1 Then Call ShowHelp(Me)
	End Sub

	''' <summary>
	''' Default disables Save and Modification enables it; Close stays enabled in both states.
	''' </summary>
	Private Enum qgFormStateEnum As Integer
		qgFormStateDefault = 0
		qgFormStateModification = 1
	End Enum
End Class
