' Maintains the AE contacts of the current company through a list box and a set of detail fields,
' and loads, validates, inserts, updates and deletes them through gobjVELRERIX. PopulateForm
' reloads everything: it fills the title combo, fetches the company's contacts into
' mcolAEContacts, rebuilds the list at a position worked out from the old selection and the
' modification mode, and loads the chosen contact into the fields. While a load runs, Populated is
' False, so the TextChanged handlers don't set Dirty; once Populated is True, any edit sets Dirty,
' which enables Save and Undo. The add, save, undo and delete buttons all go through
' ModificationActions. Save picks insert or update from ModificationMode, runs it in a transaction
' and reloads the form, and clearing Dirty afterwards returns the form to update mode.
Imports VELRERIX

Friend Class frmAEContact
	Inherits System.Windows.Forms.Form
	Private Const mstr_MODULE_NAME As String = "frmAEContact"
	
	''' <summary>
	''' Written only by the Dirty setter, and only while Populated is True. It becomes True once an
	''' edit follows a load, and is cleared after a successful save or a delete.
	''' </summary>
	Private mblnDirty As Boolean
	''' <summary>
	''' False while PopulateForm or PopulateControlsforAEContact write to the controls, so their
	''' TextChanged events don't mark the form dirty. The Dirty setter does nothing at all while
	''' this is False.
	''' </summary>
	Private mblnPopulated As Boolean
	''' <summary>
	''' The contact whose PK UpdateData writes to. PopulateAEContactList sets it while rebuilding
	''' the list, and each successful PopulateControlsforAEContact fetch replaces it.
	''' </summary>
	Private mobjAEContact As clsAEContact
	''' <summary>
	''' Insert after AddNew or when the company's contacts can't be fetched, Update otherwise.
	''' ModificationSave branches on it, and PopulateForm uses it to choose which list position to
	''' reselect.
	''' </summary>
	Private mlngModificationMode As qgModificationModeEnum
	
	''' <summary>
	''' The current company's contacts as last fetched by PopulateForm; PopulateAEContactList builds
	''' the list box from it in the order it holds them.
	''' </summary>
	Private mcolAEContacts As clsAEContacts
	
	''' <summary>
	''' Button states passed to EnableControls: Default disables Save and Undo, Modification enables
	''' them, and Close stays enabled in both.
	''' </summary>
	Private Enum qgFormStateEnum
		qgFormStateDefault
		qgFormStateModification
	End Enum
	
	Public Property ModificationMode() As qgModificationModeEnum
		Get
			'---------------------------------------------------------------
			' Purpose - Used to get the ModificationMode.
			' Inputs -
			' Returns -
			' Assumptions -
			' Effects -
			'---------------------------------------------------------------
			
			ModificationMode = mlngModificationMode
		End Get
		Set(ByVal lngModificationMode As qgModificationModeEnum)
			'---------------------------------------------------------------
			' Purpose - Used to set the ModificationMode.
			' Inputs -
			' Returns -
			' Assumptions -
			' Effects -
			'---------------------------------------------------------------
			mlngModificationMode = lngModificationMode
		End Set
	End Property
	Public Property Populated() As Boolean
		Get
			'---------------------------------------------------------------
			' Purpose - Used to get the selected Populated flag.
			' Inputs -
			' Returns -
			' Assumptions -
			' Effects -
			'---------------------------------------------------------------
			Populated = mblnPopulated
		End Get
		Set(ByVal blnPopulated As Boolean)
			'---------------------------------------------------------------
			' Purpose - Used to specify the Populated flag.
			' Inputs -
			' Returns -
			' Assumptions -
			' Effects -
			'---------------------------------------------------------------
			mblnPopulated = blnPopulated
		End Set
	End Property
	Public Property Dirty() As Boolean
		Get
			'---------------------------------------------------------------
			' Purpose - Used to get the selected dirty flag.
			' Inputs -
			' Returns -
			' Assumptions -
			' Effects -
			'---------------------------------------------------------------
			Dirty = mblnDirty
		End Get
		Set(ByVal blnDirty As Boolean)
			'---------------------------------------------------------------
			' Purpose - Used to specify the dirty flag.
			' Inputs -
			' Returns -
			' Assumptions -
			' Effects -
			'---------------------------------------------------------------
			On Error GoTo ErrLabel
			
			' The whole assignment is ignored while Populated is False, so neither the flag nor
			' the buttons change during a load.
			If Populated Then
				If blnDirty Then
					mblnDirty = blnDirty
					EnableControls(qgFormStateEnum.qgFormStateModification)
				Else
					mblnDirty = blnDirty
					' Clearing the flag always leaves the form in update mode, whatever mode it
					' was in before.
					ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
					EnableControls(qgFormStateEnum.qgFormStateDefault)
				End If
			End If
			
ExitProcedure: 
			Exit Property
			
ErrLabel: 
			' Errors are re-raised to the caller. When the source is the program's own name
			' (compared upper-cased), it is replaced by this member's name so the report points
			' here. The click and load handlers use the same tagging but show the error instead of
			' raising it.
			With Err
				If UCase(.Source) = "NORSAVEL" Then
					.Source = "frmAEContact.Dirty (Property Let)"
				End If
				.Raise(Err.Number, .Source, Err.Description)
			End With
			GoTo ExitProcedure
		End Set
	End Property
	
	
	
	''' <summary>
	''' Closes straight away without looking at Dirty, so unsaved edits are dropped.
	''' </summary>
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Like every TextChanged handler here, this marks the form dirty only after loading has
	''' finished, so values written by code don't count as edits.
	''' </summary>
	Private Sub cboTitle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	''' <summary>
	''' Picking a title from the list counts as an edit, just as typing one does.
	''' </summary>
	Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	''' <summary>
	''' ValidateControl is called with no name, so it checks only the control that is active at this
	''' moment. Any error raised along the save path ends up here and is shown rather than raised.
	''' </summary>
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		On Error GoTo ErrLabel
		
		If ValidateControl() Then
			ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)
		End If
		
ExitProcedure: 
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.cmdSave_Click"
			End If
			
			DisplayErrorMessage(Err)
		End With
	End Sub
	Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		On Error GoTo ErrLabel
		
		ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionUndo)
		
ExitProcedure: 
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.cmdUndo_Click"
			End If
			
			DisplayErrorMessage(Err)
		End With
	End Sub
	
	''' <summary>
	''' F1 anywhere the form receives the key opens help for this form via ShowHelp.
	''' </summary>
	Private Sub frmAEContact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.F1 Then
			ShowHelp(Me)
		End If
	End Sub
	
	Private Sub frmAEContact_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrLabel
		
		' Sets the icon and does the first full load. An error there is shown by the handler
		' below, and the form stays open.
		Initialise()
		
ExitProcedure: 
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.Form_Load"
			End If
			
			DisplayErrorMessage(Err)
		End With
	End Sub
	
	Private Sub txtForename_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForename.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtForename_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForename.Enter
		SelectText(txtForename, 0)
	End Sub
	
	Private Sub txtSurname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	Private Sub txtSurname_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.Enter
		SelectText(txtSurname, 0)
	End Sub
	
	Private Sub txtTelephone_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephone.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtTelephone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephone.Enter
		SelectText(txtTelephone, 0)
	End Sub
	
	Private Sub txtTelephone_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTelephone.Validating
		' Cancel starts from the incoming value, so an earlier cancel is never cleared. Setting it
		' keeps focus in the field until the number passes.
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not ValidateControl("txtTelephone") Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtFax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFax.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtFax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFax.Enter
		SelectText(txtFax, 0)
	End Sub
	
	Private Sub txtFax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFax.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not ValidateControl("txtFax") Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Returns True unless the named control fails its check. With no name, it checks whichever
	''' control is active. Names other than txtFax, txtTelephone and txtEmail always pass.
	''' </summary>
	Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
		'---------------------------------------------------------------
		' Purpose - Handles validation of the controls on the form.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		On Error GoTo ErrLabel
		
		Dim strTelephone As String = ""
		
		Dim i As Integer
		Dim strControlName As String
		Dim rctlActiveControl As System.Windows.Forms.Control
		
		ValidateControl = True
		
		rctlActiveControl = Me.ActiveControl
		
		If vstrControlName <> "" Then
			strControlName = vstrControlName
		Else
			strControlName = rctlActiveControl.Name
		End If
		
		Select Case strControlName
			Case "txtFax"
				' An empty fax passes. Otherwise spaces are stripped before the numeric test, so
				' "01234 567890" is checked as "01234567890", while "01234-567890" keeps its dash
				' and goes to IsNumericNet as it is.
				If Len(txtFax.Text) > 0 Then
					For i = 1 To Len(txtFax.Text)
						If Mid(txtFax.Text, i, 1) <> " " Then
							strTelephone = strTelephone & Mid(txtFax.Text, i, 1)
						End If
					Next 
					If Not IsNumericNet(strTelephone) Then
						' The name's length less three is passed to RightString: 3 for txtFax and
						' 9 for txtTelephone.
						DisplayWarningMessage(RightString(txtFax.Name, Len(txtFax.Name) - 3) & " number is not valid")
						ValidateControl = False
					End If
				End If
			Case "txtTelephone"
				' Same rule as the fax: empty passes, and spaces are removed before IsNumericNet
				' sees the text.
				If Len(txtTelephone.Text) > 0 Then
					For i = 1 To Len(txtTelephone.Text)
						If Mid(txtTelephone.Text, i, 1) <> " " Then
							strTelephone = strTelephone & Mid(txtTelephone.Text, i, 1)
						End If
					Next 
					If Not IsNumericNet(strTelephone) Then
						DisplayWarningMessage(RightString(txtTelephone.Name, Len(txtTelephone.Name) - 3) & " number is not valid")
						ValidateControl = False
					End If
				End If
			Case "txtEmail"
				' Unlike the numbers, the email is checked even when empty; whether an empty
				' address passes is decided by ValidateEmailAddress.
				If Not ValidateEmailAddress(txtEmail.Text) Then
					DisplayWarningMessage("Email Address is not valid")
					ValidateControl = False
				End If
		End Select
		
ExitFunction: 
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.ValidateControl"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		GoTo ExitFunction
	End Function
	
	
	''' <summary>
	''' Errors are re-raised to frmAEContact_Load, which shows them.
	''' </summary>
	Private Function Initialise() As Boolean
		
		On Error GoTo ErrLabel
		
		DisplayFormIcon(Me)
		
		PopulateForm()
		
ExitFunction: 
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.Initialise"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		GoTo ExitFunction
	End Function
	
	''' <summary>
	''' Runs on load and again after save, delete and undo. It rebuilds everything from the
	''' database, so any unsaved edits in the fields are replaced.
	''' </summary>
	Private Sub PopulateForm()
		'---------------------------------------------------------------
		' Purpose - Populates all the form's controls.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		
		Dim lngFirstLetterRequired As Integer = 0
		
		On Error GoTo ErrLabel
		
		' Turned off first so that refilling the combo and the list, and loading the fields, don't
		' set Dirty.
		Populated = False
		
		PopulateLookupCombos(modEnums.qgLookupsEnum.qgLookupTitle, cboTitle, False, False)
		
		' A new collection on every load, so the list reflects only what this fetch returns.
		mcolAEContacts = New clsAEContacts
		' Fetches the AEContact rows whose Company key equals the current company. A False result
		' puts the form in insert mode, leaves the fields as they were and resets the title to its
		' first entry.
		If gobjVELRERIX.TorteTecSelectEntityByFK("AEContact", "Company", gobjGlobalData.CurrentCompany.PKCompany, mcolAEContacts, "") Then
			
			' Works out the 1-based position to reselect from the list as it stood before the
			' reload. In update mode it is the current selection, so with the third item selected
			' the value is 3. In insert mode it is one past the old count, so with 3 contacts
			' before an insert it is 4, which selects the fourth entry, or the last if the new
			' list is shorter. Otherwise it stays 0, which selects the first entry.
			If lstAEContact.Items.Count > 0 And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
				lngFirstLetterRequired = lstAEContact.SelectedIndex + 1
			ElseIf ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then 
				lngFirstLetterRequired = lstAEContact.Items.Count + 1
			End If
			
			' Rebuilding the list points mobjAEContact at the contact in that position, and the
			' next lines load its PK into the fields.
			Call PopulateAEContactList((lngFirstLetterRequired))
			' The fields are loaded with the mode at Insert, and the mode is then set to Update,
			' so after a successful fetch the form is always left in update mode.
			ModificationMode = qgModificationModeEnum.qgModificationModeInsert
			Call PopulateControlsforAEContact(mobjAEContact.PKAEContact)
			ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
			
		Else
			ModificationMode = qgModificationModeEnum.qgModificationModeInsert
			If cboTitle.Items.Count > 0 Then
				cboTitle.SelectedIndex = 0
			End If
		End If
		
		' Loading is over: from here on, edits mark the form dirty, and Save and Undo start out
		' disabled.
		Populated = True
		
		EnableControls(qgFormStateEnum.qgFormStateDefault)
		
ExitSub: 
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.PopulateForm"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	
	''' <summary>
	''' Refills rctlCombo with DataItem entries (lookup ID, text) for the requested lookup and
	''' returns whether the fetch worked. Only the title lookup is handled; any other value leaves
	''' blnOK False and shows the "Couldn't obtain" message with an empty lookup name. The combo is
	''' cleared only after a successful fetch, so a failure keeps the old items.
	''' </summary>
	Private Function PopulateLookupCombos(ByVal vlngLUEntity As qgLookupsEnum, ByRef rctlCombo As Windows.Forms.ComboBox, Optional ByVal vblnMainPension As Boolean = False, Optional ByVal vblnAdditionalPension As Boolean = False)
		'---------------------------------------------------------------
		' Purpose - Populates the lookup combo controls.
		' Inputs - vlngLUEntity - identifies the control concerned.
		' Returns - True for success, false for failure
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		
		On Error GoTo ErrLabel
		
		Dim objLUTitles As clsLUTitles
		Dim objLUTitle As clsLUTitle
		
		Dim strLookup As String = ""
		
		Dim blnOK As Boolean
		Dim objOldCursor As System.Windows.Forms.Cursor
		
		' On the normal path the wait cursor is put back at ExitProcedure.
		objOldCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		objLUTitles = New clsLUTitles
		
		Select Case vlngLUEntity
			Case qgLookupsEnum.qgLookupTitle
				strLookup = "Titles"
				blnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTitle", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionID, objLUTitles, False, False)
		End Select
		
		If blnOK Then
			With rctlCombo
				.Items.Clear()
				Select Case vlngLUEntity
					Case qgLookupsEnum.qgLookupTitle
						For	Each objLUTitle In objLUTitles.CollectionObj
							.Items.Add(New DataItem(objLUTitle.PKLUTitle, objLUTitle.Title))
						Next 
				End Select
			End With
		Else
			DisplayInformationMessage("Couldn't obtain a list of " & strLookup)
		End If
		
ExitProcedure: 
		objLUTitles = Nothing
		objLUTitle = Nothing
		System.Windows.Forms.Cursor.Current = objOldCursor
		PopulateLookupCombos = blnOK
		
ExitFunction: 
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.PopulateLookupCombos"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		GoTo ExitFunction
	End Function
	
	''' <summary>
	''' Resets the detail fields for a new entry: the title goes to its first item when there is
	''' one, and every text box becomes empty. Returns True, and errors are raised.
	''' </summary>
	Private Function ClearControls() As Boolean
		'---------------------------------------------------------------
		' Purpose - Clear all the form's controls.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		On Error GoTo ErrLabel
		
		txtEmail.Text = ""
		txtFax.Text = ""
		If cboTitle.Items.Count > 0 Then
			cboTitle.SelectedIndex = 0
		End If
		txtForename.Text = ""
		txtSurname.Text = ""
		txtTelephone.Text = ""
		txtCompanyAddress1.Text = ""
		txtCompanyAddress2.Text = ""
		txtCompanyAddress3.Text = ""
		txtCompanyAddress4.Text = ""
		txtPostcode.Text = ""
		txtCountry.Text = ""
		
		ClearControls = True
		
ExitFunction: 
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.ClearControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		GoTo ExitFunction
	End Function
	
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
		'---------------------------------------------------------------
		' Purpose - Enables/disables the command buttons on the form.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		On Error GoTo ErrLabel
		
		Select Case vlngState
			Case qgFormStateEnum.qgFormStateDefault
				cmdSave.Enabled = False
				cmdUndo.Enabled = False
				cmdClose.Enabled = True
				
			Case qgFormStateEnum.qgFormStateModification
				cmdSave.Enabled = True
				cmdUndo.Enabled = True
				cmdClose.Enabled = True
		End Select
		
ExitSub: 
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.EnableControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub
	''' <summary>
	''' The single entry point for the add, delete, close, save and undo actions. Errors are raised
	''' to the click handler that called it, which shows them.
	''' </summary>
	Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
		'---------------------------------------------------------------
		' Purpose - Handles the different modification processes.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		On Error GoTo ErrLabel
		
		Select Case vlngAction
			Case qgModificationActionEnum.qgModificationActionAddNew
				ModificationAddNew()
			Case qgModificationActionEnum.qgModificationActionDelete
				ModificationDeleteData()
				' Clearing Dirty forces update mode, so the mode the reload left is put back.
				Dim lngMode As qgModificationModeEnum = ModificationMode
				Dirty = False
				ModificationMode = lngMode
			Case qgModificationActionEnum.qgModificationActionClose
				Me.Close()
			Case qgModificationActionEnum.qgModificationActionSave
				' Dirty is cleared only after a successful save, so a failed insert or update
				' leaves Save and Undo enabled for another try.
				If ModificationSave = True Then
					Dirty = False
				End If
			Case qgModificationActionEnum.qgModificationActionUndo
				ModificationUndo()
		End Select
		
ExitSub: 
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.ModificationActions"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	
	''' <summary>
	''' Deletes the contact selected in the list unless a company AE letter record refers to it in
	''' any of four contact fields, and returns whether the delete happened. A list selection is
	''' needed, because the selected DataItem's ID is taken as the contact's PK.
	''' </summary>
	Function ModificationDeleteData()
		'---------------------------------------------------------------
		' Purpose - Handles the deletion of record.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		
		Dim objAEContacts As clsAEContacts
		Dim objAELetters As clsCompanyAELetterss
		
		Dim blnOK As Boolean = False
		
		Dim blnCancel As Boolean = False
		objAEContacts = New clsAEContacts
		objAELetters = New clsCompanyAELetterss
		
		On Error GoTo ErrLabel
		
		Dim objListDataItem As DataItem
		Dim lngIndex As Integer
		Dim strCompanyName As String
		
		' Get the selected AE Contact's pk.
		objListDataItem = lstAEContact.Items(lstAEContact.SelectedIndex)
		lngIndex = objListDataItem.ID
		
		' Get the selected AE Contact.
		objAEContacts = New clsAEContacts
		' Everything below depends on this fetch; if it fails, nothing is deleted, no message is
		' shown and False is returned.
		If gobjVELRERIX.TorteTecSelectEntity("AEContact", lngIndex, objAEContacts) Then
			
			strCompanyName = objAEContacts(1).CompanyName
			
			' Each of the four checks fetches CompanyAELetters rows whose named key field equals
			' the contact's PK. All four run even after one has cancelled the delete, so the user
			' may see up to four messages, and any non-zero count blocks the delete.
			If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyAELetters", "GeneralAEQueries", lngIndex, objAELetters, "") Then
				
				If objAELetters.Count = 1 Then
					DisplayInformationMessage("Deletion cancelled because there is a company AE letter record linked to this AE Contact as a General AE Queries contact.")
					blnCancel = True
				ElseIf objAELetters.Count > 1 Then 
					DisplayInformationMessage("Deletion cancelled because there are company AE letter records linked to this AE Contact as a General AE Queries contact.")
					blnCancel = True
				End If
			End If
			
			If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyAELetters", "EmpOptIn", lngIndex, objAELetters, "") Then
				
				If objAELetters.Count = 1 Then
					DisplayInformationMessage("Deletion cancelled because there is a company AE letter record linked to this AE Contact as a Employee Opt In contact.")
					blnCancel = True
				ElseIf objAELetters.Count > 1 Then 
					DisplayInformationMessage("Deletion cancelled because there are company AE letter records linked to this AE Contact as a Employee Opt In contact.")
					blnCancel = True
				End If
			End If
			
			If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyAELetters", "SignatoryAELetters", lngIndex, objAELetters, "") Then
				
				If objAELetters.Count = 1 Then
					DisplayInformationMessage("Deletion cancelled because there is a company AE letter record linked to this AE Contact as a Signatory AE Letters contact.")
					blnCancel = True
				ElseIf objAELetters.Count > 1 Then 
					DisplayInformationMessage("Deletion cancelled because there are company AE letter records linked to this AE Contact as a Signatory AE Letters contact.")
					blnCancel = True
				End If
			End If
			
			If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyAELetters", "EmpOptOut", lngIndex, objAELetters, "") Then
				
				If objAELetters.Count = 1 Then
					DisplayInformationMessage("Deletion cancelled because there is a company AE letter record linked to this AE Contact as a Employee Opt Out contact.")
					blnCancel = True
				ElseIf objAELetters.Count > 1 Then 
					DisplayInformationMessage("Deletion cancelled because there are company AE letter records linked to this AE Contact as aEmployee Opt Out contact.")
					blnCancel = True
				End If
			End If
			
			' After a delete attempt the form is reloaded whether the delete succeeded or not, but
			' it is not reloaded when the delete was cancelled.
			If Not blnCancel Then
				blnOK = gobjVELRERIX.TorteTecDeleteEntity("AEContact", objAEContacts(1))
				If blnOK Then
					' The message uses the CompanyName fetched before the delete.
					DisplayInformationMessage(strCompanyName & " deleted by user request")
				Else
					DisplayInformationMessage("AE Contact could not be deleted")
				End If
				
				Call PopulateForm()
			End If
		End If
		
ExitProcedure: 
		ModificationDeleteData = blnOK
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.ModificationDeleteData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		GoTo ExitProcedure
	End Function
	
	''' <summary>
	''' Switches to insert mode and empties the fields. Setting Dirty here enables Save and Undo
	''' even when no cleared field actually changed and so raised no TextChanged.
	''' </summary>
	Private Sub ModificationAddNew()
		'---------------------------------------------------------------
		' Purpose - Handles the add new record action.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		On Error GoTo ErrLabel
		
		ModificationMode = qgModificationModeEnum.qgModificationModeInsert
		ClearControls()
		
		Dirty = True
		
ExitSub: 
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.ModificationAddNew"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	
	''' <summary>
	''' Undoes edits by reloading everything through PopulateForm. In update mode that keeps the
	''' current list position; after AddNew, in insert mode, it selects one past the old count,
	''' which lands on the last entry. Returns True unless an error is raised.
	''' </summary>
	Function ModificationUndo()
		'---------------------------------------------------------------
		' Purpose - Handles the undo action.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		On Error GoTo ErrLabel
		
		Call PopulateForm()
		
		ModificationUndo = True
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.ModificationUndo"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Has no error handler, so errors from InsertData, UpdateData or the reload reach
	''' ModificationActions. Returns True on success, and also when the mode is neither Insert nor
	''' Update, in which case nothing is written.
	''' </summary>
	Function ModificationSave()
		'---------------------------------------------------------------
		' Purpose - Handles the update/insert process.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		
		Dim blnOK As Boolean = True
		
		Select Case ModificationMode
			Case qgModificationModeEnum.qgModificationModeInsert
				If InsertData() Then
					blnOK = True
					' A successful write is followed by a full reload, which reselects the contact
					' by list position as PopulateForm works it out.
					Call PopulateForm()
				Else
					blnOK = False
				End If
			Case qgModificationModeEnum.qgModificationModeUpdate
				If UpdateData() Then
					blnOK = True
					Call PopulateForm()
				Else
					blnOK = False
				End If
		End Select
		
		ModificationSave = blnOK
		
	End Function
	
	''' <summary>
	''' Inserts a new AEContact built from the fields inside a transaction: it commits on success,
	''' rolls back on failure, and shows the last error text if there is one. Returns False when the
	''' transaction can't be opened, the insert fails, or the commit or rollback fails.
	''' </summary>
	Private Function InsertData() As Boolean
		'---------------------------------------------------------------
		' Purpose - Handles the insertion of record.
		' Inputs -
		' Returns - True for success, false for failure
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		
		On Error GoTo ErrLabel
		
		InsertData = False
		
		Dim objAEContact As clsAEContact
		
		Dim blnOK As Boolean
		Dim strError As String = ""
		Dim lngNewID As Long
		
		
		blnOK = gobjVELRERIX.TorteTecBeginTransaction
		
		If blnOK Then
			objAEContact = New clsAEContact
			
			If CopyControlsToAEContactObject(objAEContact, Me) Then
				' lngNewID receives the new key; the reload afterwards finds the new row by list
				' position, not by this key.
				If gobjVELRERIX.TorteTecInsertEntity("AEContact", objAEContact, lngNewID) Then
				Else
					blnOK = False
					strError = "AEContact details could not be inserted"
				End If
			End If
			
			If blnOK Then
				If Not gobjVELRERIX.TorteTecCommitTransaction() Then
					strError = "Failed to commit transaction"
					blnOK = False
				End If
			Else
				' A failed rollback replaces the insert's error text, so only the last failure is
				' reported.
				If Not gobjVELRERIX.TorteTecRollbackTransaction() Then
					strError = "Failed to rollback the transaction"
					blnOK = False
				End If
			End If
			
		Else
			strError = "Failed to open transaction"
		End If
		
		If Not blnOK Then
			If strError <> "" Then
				DisplayInformationMessage(strError)
			End If
		End If
		
		InsertData = blnOK
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.InsertData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	''' <summary>
	''' Fills robjAEContact from the detail controls and always sets FKCompany to the current
	''' company. Name, telephone and email are trimmed, while the address fields are copied as
	''' typed. Returns True, or raises on error.
	''' </summary>
	Public Function CopyControlsToAEContactObject(ByRef robjAEContact As clsAEContact, ByRef rfrm As System.Windows.Forms.Form) As Boolean
		'---------------------------------------------------------------
		' Purpose - Copies the information from the AE contact's controls
		'           to the AE contact object.
		' Inputs - robjAEContact - the object the data should be copied to.
		'          rfrm - the form that contains the controls that the data is
		'               to be taken from.
		' Returns - True for success, false for failure
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		
		On Error GoTo ErrLabel
		
		Dim cboSelectedItem As DataItem
		
		With robjAEContact
			
			' With no title selected, FKLUTitle is left as the object already held it.
			If cboTitle.SelectedIndex <> -1 Then
				cboSelectedItem = cboTitle.Items(cboTitle.SelectedIndex)
				'UPGRADE_WARNING: Couldn't resolve default property of object cboSelectedItem.ID. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.FKLUTitle = cboSelectedItem.ID
			End If
			
			.FKCompany = gobjGlobalData.CurrentCompany.PKCompany
			
			.Forename = Trim(txtForename.Text)
			.Surname = Trim(txtSurname.Text)
			.TelephoneNumber = Trim(txtTelephone.Text)
			.Email = Trim(txtEmail.Text)
			
			.Address1 = txtCompanyAddress1.Text
			.Address2 = txtCompanyAddress2.Text
			.Address3 = txtCompanyAddress3.Text
			.Address4 = txtCompanyAddress4.Text
			.Postcode = txtPostcode.Text
			.Country = txtCountry.Text
			
		End With
		
		
		'success
		CopyControlsToAEContactObject = True
		
		
ExitFunction: 
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.CopyControlsToAEContactObject"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Follows the same transaction pattern as InsertData. It writes over the record whose PK comes
	''' from mobjAEContact, which is normally the contact last loaded into the fields.
	''' </summary>
	Private Function UpdateData() As Boolean
		'---------------------------------------------------------------
		' Purpose - Handles the saving of an existing record.
		' Inputs -
		' Returns - True for success, false for failure
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		
		On Error GoTo ErrLabel
		
		Dim blnOK As Boolean = True
		Dim objAEContact As clsAEContact
		Dim strError As String = ""
		
		blnOK = gobjVELRERIX.TorteTecBeginTransaction
		
		If blnOK Then
			objAEContact = New clsAEContact
			If CopyControlsToAEContactObject(objAEContact, Me) Then
				objAEContact.PKAEContact = mobjAEContact.PKAEContact
				
				If gobjVELRERIX.TorteTecUpdateEntity("AEContact", objAEContact) Then
				Else
					blnOK = False
					strError = "AE Contact details could not be updated"
				End If
			Else
				blnOK = False
				strError = "AE Contact details could not be updated"
			End If
			
			If blnOK Then
				If Not gobjVELRERIX.TorteTecCommitTransaction() Then
					strError = "Failed to commit transaction"
					blnOK = False
				End If
			Else
				If Not gobjVELRERIX.TorteTecRollbackTransaction() Then
					strError = "Failed to rollback the transaction"
					blnOK = False
				End If
			End If
		Else
			strError = "Failed to open transaction"
		End If
		
		If Not blnOK Then
			If strError <> "" Then
				DisplayInformationMessage(strError)
			End If
		End If
		
		'success
		UpdateData = blnOK
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.UpdateData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Fetches the contact by PK, keeps it in mobjAEContact and writes its values to the fields.
	''' Populated is held False meanwhile and restored afterwards, so the load doesn't mark the form
	''' dirty, whatever state the caller was in. A failed fetch leaves the fields unchanged, and the
	''' function returns True in both cases.
	''' </summary>
	Public Function PopulateControlsforAEContact(ByVal vlngAEContact As Integer) As Boolean
		'---------------------------------------------------------------
		' Purpose - Populates the AE Contact controls on screen from the
		'           AE contact object.
		' Inputs - vlngAEContact - identifies the record to be loaded.
		' Returns - True for success, false for failure
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		
		On Error GoTo ErrLabel
		
		Dim blnOldPopulated As Boolean
		
		blnOldPopulated = Populated
		
		Populated = False 'otherwise multiple events within this procedure fire
		
		Dim blnOK As Boolean
		Dim objAEContacts As clsAEContacts
		Dim objAEContact As clsAEContact
		
		objAEContacts = New clsAEContacts
		
		blnOK = gobjVELRERIX.TorteTecSelectEntity("AEContact", vlngAEContact, objAEContacts)
		
		If blnOK Then
			
			objAEContact = objAEContacts.Item(1)
			mobjAEContact = objAEContacts.Item(1)
			
			txtEmail.Text = objAEContact.Email
			' The combo index comes from GetListIndexFromItemDataCbo, given the contact's title
			' key.
			cboTitle.SelectedIndex = GetListIndexFromItemDataCbo(cboTitle, CInt(objAEContact.FKLUTitle))
			txtForename.Text = objAEContact.Forename
			txtSurname.Text = objAEContact.Surname
			txtTelephone.Text = objAEContact.TelephoneNumber
			
			txtCompanyAddress1.Text = objAEContact.Address1
			txtCompanyAddress2.Text = objAEContact.Address2
			txtCompanyAddress3.Text = objAEContact.Address3
			txtCompanyAddress4.Text = objAEContact.Address4
			txtPostcode.Text = objAEContact.Postcode
			txtCountry.Text = objAEContact.Country
			
			objAEContact = Nothing
			
		End If
		
ExitFunction: 
		Populated = blnOldPopulated
		PopulateControlsforAEContact = True
		Exit Function
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.PopulateControlsforAEContact"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	
	Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click
		'---------------------------------------------------------------
		' Purpose - Handles the addnew button's click event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		On Error GoTo ErrLabel
		
		' Errors from starting a new entry are shown here, not raised.
		ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionAddNew)
		
ExitSub: 
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.cmdAddNew_Click"
			End If
			
			DisplayErrorMessage(Err)
		End With
	End Sub
	
	''' <summary>
	''' Loads whichever contact becomes selected, whether the user clicked it or
	''' PopulateAEContactList set SelectedIndex during a reload. Errors are shown rather than
	''' raised.
	''' </summary>
	Private Sub lstBureau_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAEContact.SelectedIndexChanged
		On Error GoTo ErrLabel
		
		'---------------------------------------------------------------
		' Purpose - Handles the lstAEContact's click event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		Dim objListDataItem As DataItem
		objListDataItem = lstAEContact.Items(lstAEContact.SelectedIndex)
		'UPGRADE_WARNING: Couldn't resolve default property of object objListDataItem.ID. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		PopulateControlsforAEContact(objListDataItem.ID)
		
ExitSub: 
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.lstBureau_SelectedIndexChanged"
			End If
			
			DisplayErrorMessage(Err)
		End With
	End Sub
	
	Private Sub txtCompanyAddress1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress1.Enter
		'---------------------------------------------------------------
		' Purpose - Handles the txtCompanyAddress1's enter event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		SelectText(txtCompanyAddress1, 0)
	End Sub
	
	Private Sub txtCompanyAddress1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress1.TextChanged
		'---------------------------------------------------------------
		' Purpose - Handles the txtCompanyAddress1's text change event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		If Populated Then
			' As with the other fields, typing here counts as an edit only after loading has
			' finished.
			Dirty = True
		End If
	End Sub
	
	Private Sub txtCompanyAddress2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress2.Enter
		'---------------------------------------------------------------
		' Purpose - Handles the txtCompanyAddress2's enter event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		SelectText(txtCompanyAddress2, 0)
	End Sub
	
	Private Sub txtCompanyAddress2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress2.TextChanged
		'---------------------------------------------------------------
		' Purpose - Handles the txtCompanyAddress2's text change event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtCompanyAddress3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress3.Enter
		'---------------------------------------------------------------
		' Purpose - Handles the txtCompanyAddress3's enter event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		SelectText(txtCompanyAddress3, 0)
	End Sub
	
	Private Sub txtCompanyAddress3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress3.TextChanged
		'---------------------------------------------------------------
		' Purpose - Handles the txtCompanyAddress3's text change event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtCompanyAddress4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress4.Enter
		'---------------------------------------------------------------
		' Purpose - Handles the txtCompanyAddress4's enter event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		SelectText(txtCompanyAddress4, 0)
	End Sub
	
	Private Sub txtCompanyAddress4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress4.TextChanged
		'---------------------------------------------------------------
		' Purpose - Handles the txtCompanyAddress4's text change event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtPostcode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPostcode.Enter
		'---------------------------------------------------------------
		' Purpose - Handles the txtPostcode's enter event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		SelectText(txtPostcode, 0)
	End Sub
	
	Private Sub txtPostcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPostcode.TextChanged
		'---------------------------------------------------------------
		' Purpose - Handles the txtPostcode's text change event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtCountry_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCountry.Enter
		'---------------------------------------------------------------
		' Purpose - Handles the txtCountry's enter event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		SelectText(txtCountry, 0)
	End Sub
	
	Private Sub txtCountry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCountry.TextChanged
		'---------------------------------------------------------------
		' Purpose - Handles the txtCountry's text change event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub cmdUndo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUndo.Click
		On Error GoTo ErrLabel
		
		'---------------------------------------------------------------
		' Purpose - Handles the cmdUndo's click event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionUndo)
		
ExitSub: 
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.cmdUndo_Click"
			End If
			
			DisplayErrorMessage(Err)
		End With
	End Sub
	
	Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
		'---------------------------------------------------------------
		' Purpose - Handles the delete button's click event.
		' Inputs -
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		On Error GoTo ErrLabel
		
		' Delete does nothing when the list is empty.
		If lstAEContact.Items.Count > 0 Then
			ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionDelete)
		End If
		
ExitSub: 
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.cmdDelete_Click"
			End If
			
			DisplayErrorMessage(Err)
		End With
	End Sub
	
	Private Sub txtEmail_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.Enter
		SelectText(txtEmail, 0)
	End Sub
	
	Private Sub txtEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtEmail_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEmail.Validating
		Dim Cancel As Boolean = e.Cancel
		' Same pattern as the telephone and fax checks: a failed email keeps focus in the field.
		If Not ValidateControl("txtEmail") Then
			Cancel = True
		End If
		e.Cancel = Cancel
	End Sub
	
	
	
	''' <summary>
	''' Rebuilds the list box from mcolAEContacts with one DataItem per contact (PK, then forename
	''' and surname joined by a space, e.g. "Jane Smith"), and then selects the entry at the 1-based
	''' position vlngIndex. A position past the end selects the last entry, and 0 or less selects
	''' the first; with 5 contacts, 7 selects index 4 and 2 selects index 1. Setting SelectedIndex
	''' raises the list's SelectedIndexChanged, which loads that contact.
	''' </summary>
	Private Sub PopulateAEContactList(ByVal vlngIndex As Integer)
		'---------------------------------------------------------------
		' Purpose - Populates the AE contact listbox.
		' Inputs - vlngIndex - the position of the AE contact that is
		'           to be selected.
		' Returns -
		' Assumptions -
		' Effects -
		'---------------------------------------------------------------
		On Error GoTo ErrLabel
		
		Dim lngIndex As Integer
		Dim objCursor As System.Windows.Forms.Cursor
		Dim objAEContact As clsAEContact
		Dim lngSelectedIndex As Integer
		
		objCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		With lstAEContact
			.Items.Clear()
			For	Each objAEContact In mcolAEContacts.CollectionObj
				' Unless a position matches, mobjAEContact ends the loop on the last contact; the
				' block after the list settles it either way.
				mobjAEContact = objAEContact
				.Items.Add(New DataItem(objAEContact.PKAEContact, objAEContact.Forename & " " & objAEContact.Surname))
				lngIndex = lngIndex + 1
				
				If lngIndex = vlngIndex Then
					mobjAEContact = objAEContact
					lngSelectedIndex = vlngIndex
				End If
				
			Next 
			
			' An empty collection leaves the list empty, with nothing selected and mobjAEContact
			' unchanged.
			If .Items.Count > 0 Then
				
				If vlngIndex > .Items.Count Then
					.SelectedIndex = .Items.Count - 1
				ElseIf vlngIndex > 0 Then 
					.SelectedIndex = vlngIndex - 1
				Else
					.SelectedIndex = 0
				End If
			End If
		End With
		
		' mcolAEContacts.Item is indexed from 1, like lngIndex. A position past the end uses the
		' last contact, and otherwise when no position matched, the first contact is used.
		If lngSelectedIndex > 0 Then
			mobjAEContact = mcolAEContacts.Item(lngSelectedIndex)
		ElseIf vlngIndex > mcolAEContacts.Count AndAlso mcolAEContacts.Count > 0 Then
			mobjAEContact = mcolAEContacts.Item(mcolAEContacts.Count)
		ElseIf mcolAEContacts.Count > 0 Then 
			mobjAEContact = mcolAEContacts.Item(1)
		End If
		
ExitSub: 
		' The saved cursor is restored here on the normal path.
		System.Windows.Forms.Cursor.Current = objCursor
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAEContact.PopulateAEContactList"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
End Class
