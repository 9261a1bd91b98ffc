' Edits the single FBIRegistration row and the Contact row it points to, and can copy its Sender
' ID and password onto every Company row. Load runs Initialise and PopulateForm with Populated
' False, so filling the controls does not count as an edit. After that, each control change sets
' Dirty, which switches the buttons through EnableControls. Save runs ValidateControl and
' FormValidation, then ModificationSave, which picks InsertData or UpdateData from
' ModificationMode; Undo reloads through PopulateForm. Insert, update and the all-companies copy
' each run inside their own gobjVELRERIX transaction. The Populated, Dirty, DirtyPassword and
' ModificationMode flags and mobjFBIRegistration tie these steps together.
Option Explicit On

Imports VELRERIX
Friend Class frmFBI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The two button states that EnableControls handles: Default leaves only Close usable, and
    ''' Modification also enables Save, Undo and Set All Companies.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum

    Const mstr_MODULE_NAME As String = "frmFBI"
    ''' <summary>
    ''' Set only through the Dirty property, and only once the form is populated; True after any
    ''' tracked control change and cleared when a save succeeds.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Set when the Sender ID or password text changes after population; InsertData and
    ''' UpdateFBIPassword copy credentials onto Company rows only while it is True.
    ''' </summary>
    Private mblnDirtyPassword As Boolean
    ''' <summary>
    ''' False while Load fills the controls, so the change events raised by that filling neither
    ''' mark the form dirty nor change the buttons.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Insert when PopulateForm finds no registration row and Update once one is loaded; the Dirty
    ''' setter also forces Update when the flag is cleared. ModificationSave chooses InsertData or
    ''' UpdateData from this value.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum
    ''' <summary>
    ''' The registration row kept by PopulateForm. UpdateData takes the primary and contact keys
    ''' from it, and cmdSetAllCompanies reselects by its key, so both need it set; in Insert mode on
    ''' first load it is Nothing.
    ''' </summary>
    Private mobjFBIRegistration As clsFBIRegistration

    Public Property ModificationMode() As qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get

        Set(ByVal Value As qgModificationModeEnum)
            mlngModificationMode = Value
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

    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            ' Called every time a control on the form changes
            ' Set the dirty flag, so we know there are changes to the form

            On Error GoTo ErrorHandler

            Dim lngControl As qgFormStateEnum

            ' Before population the whole assignment is ignored, mblnDirty included. That is what
            ' keeps Load's own text and checkbox assignments from counting as user edits.
            If Populated = True Then
                If Value = True Then
                    lngControl = qgFormStateEnum.qgFormStateModification
                Else
                    lngControl = qgFormStateEnum.qgFormStateDefault
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

                ' Set form's dirty flag
                mblnDirty = Value

                ' Enable modification command buttons
                EnableControls(lngControl)
            End If

            Exit Property

' An error whose Source is still the bare project name gets this member's name, so the message
' shows where it arose; errors already tagged deeper down keep their source. UCase makes the match
' case-insensitive. The error is then raised again to the caller, and the click and load handlers
' finally display it.
ErrorHandler:
            With Err
                If UCase$(.Source) = "NORSAVEL" Then
                    .Source = "frmFBI.Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
    End Property

    Public Property DirtyPassword() As Boolean
        Get
            DirtyPassword = mblnDirtyPassword
        End Get
        Set(ByVal Value As Boolean)
            ' Called every time the ID AUthentication area is updated
            ' Set the dirty flag, so we know there are changes to the form
            On Error GoTo ErrorHandler

            ' Same Populated gate as Dirty, but only the flag is stored; no buttons change here.
            If Populated = True Then
                mblnDirtyPassword = Value
            End If

            Exit Property

ErrorHandler:
            With Err
                If UCase$(.Source) = "NORSAVEL" Then
                    .Source = "frmFBI.DirtyPassword (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
    End Property

    ''' <summary>
    ''' Every edit handler in this form follows this pattern: setting Dirty to True enables Save,
    ''' Undo and Set All Companies once the form is populated.
    ''' </summary>
    Private Sub cboSender_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSender.TextChanged

        Dirty = True
    End Sub


    Private Sub cboSender_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSender.SelectedIndexChanged

        Dirty = True
    End Sub


    Private Sub chkAgentRequired_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAgentRequired.CheckStateChanged

        Dirty = True
        ' Because Dirty = True has just run EnableControls, which reads this checkbox, ticking or
        ' unticking it enables or disables the agent fields at once.
        If Me.chkAgentRequired.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            ' Unticking leaves a single space rather than an empty string. PopulateForm trims it
            ' to nothing and so shows the box unticked on reload, and
            ' CopyControlsToFBIRegistrationObject stores " " as AgentID. Setting the text also
            ' raises txtAgentID_TextChanged, which sets Dirty again.
            txtAgentID.Text = " "
        End If

    End Sub

    Private Sub chkEmailPreferred_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEmailPreferred.CheckStateChanged

        Dirty = True
    End Sub

    Private Sub chkEmailWork_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEmailWork.CheckStateChanged

        Dirty = True
    End Sub

	Private Sub chkFaxMobile_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFaxMobile.CheckStateChanged
		
		Dirty = True
	End Sub
	

	Private Sub chkFaxPreferred_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFaxPreferred.CheckStateChanged
		
		Dirty = True
	End Sub
	

	Private Sub chkFaxWork_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFaxWork.CheckStateChanged
		
		Dirty = True
	End Sub


	Private Sub chkTelephoneMobile_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTelephoneMobile.CheckStateChanged
		
		Dirty = True
	End Sub
	

	Private Sub chkTelephonePreferred_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTelephonePreferred.CheckStateChanged
		
		Dirty = True
	End Sub
	

	Private Sub chkTelephoneWork_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTelephoneWork.CheckStateChanged
		
		Dirty = True
	End Sub
	

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		
		' Errors from the action are displayed here rather than raised again, because this handler
		' is the top of the call chain for the click.
		On Error GoTo ErrorHandler
		
		ModificationActions(qgModificationActionEnum.qgModificationActionClose)
		
		Exit Sub

ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.cmdCancel_Click"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub
	

	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		
		On Error GoTo ErrorHandler
		
		
		' With no name given, ValidateControl checks whichever control has focus at click time.
		' Only if that passes does FormValidation check the required fields across the form, and
		' only if both pass is the save attempted.
		If ValidateControl() = True Then
			If FormValidation() = True Then
				ModificationActions(qgModificationActionEnum.qgModificationActionSave)
			End If
		End If
		
		Exit Sub

ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.cmdSave_Click"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub
	

	Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click
		
		On Error GoTo ErrorHandler
		
		ModificationActions(qgModificationActionEnum.qgModificationActionUndo)
		
		Exit Sub

ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.cmdUndo_Click"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub
	

    Private Sub frmFBI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' F1 opens help for this form. The form's own KeyDown sees keys pressed while a child
        ' control has focus only when the form's KeyPreview is on.
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If

    End Sub

	Private Sub frmFBI_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		On Error GoTo ErrorHandler
		
		' Populated must be False before Initialise and True only after it. Reversing the order
		' would make every loaded value mark the form dirty and enable Save and Undo at once.
		Populated = False
		
		Initialise()
		
		Populated = True
		
		Exit Sub

ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.Form_Load"
			End If
			' If Initialise fails, this handler shows the error and Populated stays False, so
			' later edits on this form never set Dirty or enable Save.
			DisplayErrorMessage(Err)
		End With
	End Sub
	

	Private Function Initialise() As Boolean
		
		' The icon is set before the data is loaded. Any error is raised to frmFBI_Load, which
		' shows it.
		On Error GoTo ErrorHandler
		
		Call DisplayFormIcon(Me)
		
		PopulateForm()
		
		Exit Function

ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.Initialise"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	

	''' <summary>
	''' The state argument decides only the command buttons. The agent fields always follow the
	''' Agent Required checkbox, and txtCurrency is restyled on every call with the display control
	''' type.
	''' </summary>
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
		' Enable or disable controls depending on the state of the form

		On Error GoTo ErrorHandler

		Dim blnAgentEnabled As Boolean

		Select Case vlngState
			Case qgFormStateEnum.qgFormStateDefault
				cmdSave.Enabled = False
				cmdUndo.Enabled = False
				cmdClose.Enabled = True

                cmdSetAllCompanies.Enabled = False

            Case qgFormStateEnum.qgFormStateModification
                cmdSave.Enabled = True
                cmdUndo.Enabled = True
                cmdClose.Enabled = True

                cmdSetAllCompanies.Enabled = True

        End Select

		' The agent fields are read from the checkbox rather than from vlngState, so both states
		' keep them in step with it.
		If chkAgentRequired.CheckState = System.Windows.Forms.CheckState.Checked Then
			blnAgentEnabled = True
		Else
            blnAgentEnabled = False
        End If

        ShowControlColourTextBox(txtCurrency, qgControlTypeEnum.qgControlTypedisplay)

        ' Runs in both states. This is what makes a change to the checkbox, routed through Dirty,
        ' enable or disable the agent fields.
        EnableAgent(blnAgentEnabled)

        Exit Sub

ErrorHandler:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

	''' <summary>
	''' Applies one enabled value to every agent and contact field and to all lblAgent labels.
	''' cboSender, txtSenderID, txtPassword, txtSenderEmail and txtCurrency are not in the list, so
	''' they stay editable whatever the checkbox says.
	''' </summary>
	Private Sub EnableAgent(ByVal blnEnableAgent As Boolean)
		
		On Error GoTo ErrorHandler
		
		Dim intCount As Integer
		
		txtAddressLine1.Enabled = blnEnableAgent
		txtAddressLine2.Enabled = blnEnableAgent
		txtAddressLine3.Enabled = blnEnableAgent
		txtAddressLine4.Enabled = blnEnableAgent
		txtCountry.Enabled = blnEnableAgent
		txtAgentID.Enabled = blnEnableAgent
		txtPostcode.Enabled = blnEnableAgent
		txtEmail.Enabled = blnEnableAgent
		txtCompany.Enabled = blnEnableAgent
		chkEmailPreferred.Enabled = blnEnableAgent
		chkEmailWork.Enabled = blnEnableAgent
		chkFaxMobile.Enabled = blnEnableAgent
		txtFax.Enabled = blnEnableAgent
		txtFaxExtension.Enabled = blnEnableAgent
		chkFaxPreferred.Enabled = blnEnableAgent
		chkFaxWork.Enabled = blnEnableAgent
		cboTitle.Enabled = blnEnableAgent
        txtForename.Enabled = blnEnableAgent
		txtSurname.Enabled = blnEnableAgent
		txtTelephoneExtension.Enabled = blnEnableAgent
		chkTelephoneMobile.Enabled = blnEnableAgent
		txtTelephone.Enabled = blnEnableAgent
		chkTelephonePreferred.Enabled = blnEnableAgent
		chkTelephoneWork.Enabled = blnEnableAgent
		
		
		' lblAgent is indexed from 0; for example, with a Count of 5, indexes 0 to 4 are set.
		For intCount = 0 To lblAgent.Count() - 1
			lblAgent(CShort(intCount)).Enabled = blnEnableAgent
		Next intCount
		
		
		Exit Sub
		
ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.EnableAgent"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	

	Private Sub PopulateForm()
		Dim blnAgentEnabled As Boolean
        Dim objFBIRegistrations As clsFBIRegistrations

        On Error GoTo ErrorHandler

		' The combos are filled first because PopulateControlsforFBIRegistration,
		' PopulateControlsforContact and ClearControls all set SelectedIndex on them, and that
		' needs their items to exist. The Boolean result is not checked here.
		PopulateLookupCombos(qgLookupsEnum.qgLookupTitles, cboTitle)
		
		PopulateLookupCombos(qgLookupsEnum.qgLookupSender, cboSender)
		
		objFBIRegistrations = New clsFBIRegistrations
		
		' All FBIRegistration rows are selected but only Item(1) is used, for both the controls
		' and mobjFBIRegistration. A True result means Update mode; otherwise the form clears for
		' a new record in Insert mode.
		If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAllFields, objFBIRegistrations, Nothing, clsQTACBL.TorteTecSortOrderEnum.TorteTecUnSorted) = True Then
			
			PopulateControlsforFBIRegistration(objFBIRegistrations.Item(1))
			PopulateControlsforContact(objFBIRegistrations.Item(1).FKContact)
			' mobjFBIRegistration is assigned only on this branch; on the insert branch it keeps
			' whatever it held before.
			mobjFBIRegistration = objFBIRegistrations.Item(1)
			ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
		Else
			ModificationMode = qgModificationModeEnum.qgModificationModeInsert
            ClearControls()
		End If

        ' Check Agent Required
        If Len(Trim(txtAgentID.Text)) > 0 Then
            chkAgentRequired.CheckState = System.Windows.Forms.CheckState.Checked
            blnAgentEnabled = True
        Else
            chkAgentRequired.CheckState = System.Windows.Forms.CheckState.Unchecked
            blnAgentEnabled = False
        End If

        EnableControls(qgFormStateEnum.qgFormStateDefault)

        EnableAgent(blnAgentEnabled)

        Exit Sub

ErrorHandler:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

	''' <summary>
	''' Loads one Contact by its key and copies it into the contact controls. If the select returns
	''' False, the controls keep their current values and the function still returns True. Errors
	''' are raised to the caller with this member's name as source.
	''' </summary>
	Public Function PopulateControlsforContact(ByVal vlngContact As Integer) As Boolean
		
		On Error GoTo ErrorHandler
		
		Dim objContacts As clsContacts
		Dim objContact As clsContact
		
		objContacts = New clsContacts
		
		If gobjVELRERIX.TorteTecSelectEntity("Contact", vlngContact, objContacts) = True Then
			
			objContact = objContacts.Item(1)
			
			txtEmail.Text = objContact.Email
			
			If objContact.EmailPreferred = True Then
				chkEmailPreferred.Checked = True
			Else
				chkEmailPreferred.Checked = False
			End If
			
			' The type fields are strings. Only "1" ticks the matching Work box, and any other
			' value, including an empty string, leaves it unticked; the fax and telephone types
			' below use the same rule.
			If objContact.EmailType = CStr(1) Then
				chkEmailWork.Checked = True
			Else
				chkEmailWork.Checked = False
			End If
			
			If objContact.FaxMobile = True Then
				chkFaxMobile.Checked = True
			Else
				chkFaxMobile.Checked = False
			End If
			
			txtFax.Text = objContact.FaxNumber
			
			txtFaxExtension.Text = objContact.FaxExtension
			
			If objContact.FaxPreferred = True Then
				chkFaxPreferred.Checked = True
			Else
				chkFaxPreferred.Checked = False
			End If
			
			If objContact.FaxType = CStr(1) Then
				chkFaxWork.Checked = True
			Else
				chkFaxWork.Checked = False
			End If
			
			' The title is chosen by matching FKLUTitle against the item data of cboTitle, so
			' cboTitle must already hold the LUTitle rows.
			cboTitle.SelectedIndex = GetListIndexFromItemDataCbo(cboTitle, objContact.FKLUTitle)
			txtForename.Text = objContact.Forename
			txtSurname.Text = objContact.Surname
			
			txtTelephoneExtension.Text = objContact.TelephoneExtension
			
			If objContact.TelephoneMobile = True Then
				chkTelephoneMobile.Checked = True
			Else
				chkTelephoneMobile.Checked = False
			End If
			
			txtTelephone.Text = objContact.TelephoneNumber
			
			If objContact.TelephonePreferred = True Then
				chkTelephonePreferred.Checked = True
			Else
				chkTelephonePreferred.Checked = False
			End If
			
			If objContact.TelephoneType = CStr(1) Then
				chkTelephoneWork.Checked = True
			Else
				chkTelephoneWork.Checked = False
			End If
			
			objContact = Nothing
		End If
		
		PopulateControlsforContact = True
		
		Exit Function
		
ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.PopulateControlsforContact"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	

	Private Sub cboTitle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
		
		Dirty = True
	End Sub
	

	''' <summary>
	''' Shows the wait cursor, loads one lookup table, then replaces the combo's items with DataItem
	''' entries pairing each key with its display text. It returns whether the lookup succeeded; on
	''' failure the combo keeps its previous items and an information message names the list.
	''' </summary>
	Private Function PopulateLookupCombos(ByVal vlngLUEntity As qgLookupsEnum, ByRef rctlCombo As System.Windows.Forms.ComboBox) As Boolean
		' Populate the specified combo with the specified LU entity
		
		On Error GoTo ErrorHandler
		
		Dim objLUSender As clsLUSender
		Dim objLUSenders As New clsLUSenders
        Dim objLUTitle As clsLUTitle
        Dim objLUTitles As New clsLUTitles
		Dim objCursor As System.Windows.Forms.Cursor
		Dim blnOK As Boolean
		Dim strEntity As String
		
		' Set in each case, so a failed lookup reads, for example, "Couldn't obtain a list of
		' Titles".
		strEntity = ""
		
		' The current cursor is saved so that whatever was showing before is put back at the end,
		' rather than the cursor being forced to the default.
		objCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' Any other enum value leaves blnOK False. The combo is then untouched and the message
		' shows no list name.
		Select Case vlngLUEntity
			
			Case qgLookupsEnum.qgLookupTitles
                strEntity = "Titles"
                objLUTitles = New clsLUTitles
                blnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTitle", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAllFields, objLUTitles, False, False)
                                
			Case qgLookupsEnum.qgLookupSender
				strEntity = "Sender"
				objLUSenders = New clsLUSenders
                blnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUSender", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAllFields, objLUSenders, False, False)

        End Select

        If blnOK = True Then
            With rctlCombo
                ' Clears existing entries from combo
                .Items.Clear()

                ' Add items from collection
                Select Case vlngLUEntity
            
                    Case qgLookupsEnum.qgLookupTitles
                        For Each objLUTitle In objLUTitles.CollectionObj()
                            ' The "(None)" title is listed as a single space but keeps its own
                            ' key, so choosing no title still stores a valid FKLUTitle.
                            If objLUTitle.Title = "(None)" Then
                                .Items.Add(New DataItem(objLUTitle.PKLUTitle, " "))
                            Else
                                .Items.Add(New DataItem(objLUTitle.PKLUTitle, objLUTitle.Title))
                            End If
                        Next

                    Case qgLookupsEnum.qgLookupSender
                        For Each objLUSender In objLUSenders.CollectionObj()
                            ' Only these three sender names are listed, and every other LUSender
                            ' row is skipped. The combo therefore holds at most three items, and
                            ' the SelectedIndex of 2 in ClearControls needs all three to be
                            ' present.
                            If objLUSender.Sender = "Employer" Or objLUSender.Sender = "Agent" _
                                    Or objLUSender.Sender = "Bureau" Then
                                .Items.Add(New DataItem(objLUSender.PKLUSender, objLUSender.Sender))
                            End If
                        Next

                End Select

			End With
			
		Else
			DisplayInformationMessage("Couldn't obtain a list of " & strEntity)
		End If
		
        ' The objects are released and the cursor restored on both the success and the failure
        ' path before the result is returned.
        objLUTitles = Nothing
		objLUTitle = Nothing
		objLUSenders = Nothing
		objLUSender = Nothing
        System.Windows.Forms.Cursor.Current = objCursor
		
		PopulateLookupCombos = blnOK
		
		Exit Function
		
ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.PopulateLookupCombos"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	

	Private Sub txtAddressLine1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressLine1.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtAddressLine1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressLine1.Enter
		
		SelectText(txtAddressLine1, 0)
	End Sub
	

	Private Sub txtAddressLine1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAddressLine1.Validating
		' Cancel starts from the incoming value so an earlier cancel is not undone. Setting it
		' True keeps focus in the box until ValidateControl passes, and every Validating handler
		' below works the same way.
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtAddressLine1") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

	Private Sub txtAddressLine2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressLine2.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtAddressLine2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressLine2.Enter
		
		SelectText(txtAddressLine2, 0)
	End Sub
	

	Private Sub txtAddressLine2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAddressLine2.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtAddressLine2") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

	Private Sub txtAddressLine3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressLine3.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtAddressLine3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressLine3.Enter
		
		SelectText(txtAddressLine3, 0)
	End Sub
	

	Private Sub txtAddressLine3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAddressLine3.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtAddressLine3") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

	Private Sub txtAddressLine4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressLine4.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtAddressLine4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddressLine4.Enter
		
		SelectText(txtAddressLine4, 0)
	End Sub
	

	Private Sub txtAddressLine4_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAddressLine4.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtAddressLine4") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

	Private Sub txtAgentID_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAgentID.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtAgentID") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

	Private Sub txtCompany_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCompany.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtCompany") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

    Private Sub txtCountry_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCountry.KeyPress
        ' Each typed character goes through ValidAlphaNumeric. A return of 0 rejects the key, so
        ' Handled drops it; otherwise the returned code replaces the character typed.
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

        KeyAscii = ValidAlphaNumeric(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	

	Private Sub txtCurrency_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCurrency.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtCurrency") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

    Private Sub txtFax_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFax.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

        ' Parentheses and hyphen (codes 40, 41 and 45) are accepted directly; every other key goes
        ' through ValidDigit, and a 0 result drops it.
        If KeyAscii = 40 Or KeyAscii = 41 Or KeyAscii = 45 Then
            'Accept ( ) -
        Else
            KeyAscii = ValidDigit(KeyAscii, False, False)
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	

    Private Sub txtFaxExtension_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFaxExtension.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

        ' Extensions take only what ValidDigit lets through; there is no exception for ( ) or -,
        ' unlike the fax number.
        KeyAscii = ValidDigit(KeyAscii, False, False)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	

	Private Sub txtPassword_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.TextChanged
		
		' A password edit also sets DirtyPassword, so the next insert or Set All Companies copies
		' the credentials onto the Company rows.
		Dirty = True
		DirtyPassword = True
	End Sub
	

	Private Sub txtPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.Enter
		
		SelectText(txtPassword, 0)
	End Sub
	

	Private Sub txtPassword_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPassword.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtPassword") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

	Private Sub txtPostcode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPostcode.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtPostcode") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

    Private Sub txtSenderEmail_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSenderEmail.KeyPress

        Dim strMsg As String

        ' Blocks a second @ and the characters ^ ' < > and double quote, each with its own
        ' message; Handled stops the key from being inserted. For example, with "ab@c" already
        ' typed, IndexOf returns 2, so another @ is rejected.
        If txtSenderEmail.Text.IndexOf("@") > 0 And (CStr(e.KeyChar)) = "@" Then
            strMsg = "Only one @ may be entered."
            DisplayValidationMessage(strMsg)
            e.Handled = True
        End If

        If (CStr(e.KeyChar)) = "^" Then
            strMsg = "^ is an invalid character."
            DisplayValidationMessage(strMsg)
            e.Handled = True
        End If

        If (CStr(e.KeyChar)) = "'" Then
            strMsg = "' is an invalid character."
            DisplayValidationMessage(strMsg)
            e.Handled = True
        End If

        If (CStr(e.KeyChar)) = "<" Then
            strMsg = "< is an invalid character."
            DisplayValidationMessage(strMsg)
            e.Handled = True
        End If

        If (CStr(e.KeyChar)) = ">" Then
            strMsg = "> is an invalid character."
            DisplayValidationMessage(strMsg)
            e.Handled = True
        End If

        If e.KeyChar = Chr(34) Then
            strMsg = "Invalid character entered."
            DisplayValidationMessage(strMsg)
            e.Handled = True
        End If

    End Sub
	

	Private Sub txtSenderEmail_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSenderEmail.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtSenderEmail_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSenderEmail.Enter
		
		SelectText(txtSenderEmail, 0)
	End Sub
	

	Private Sub txtSenderEmail_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSenderEmail.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtSenderEmail") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub


	Private Sub txtAgentID_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAgentID.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtAgentID_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAgentID.Enter
		
		SelectText(txtAgentID, 0)
	End Sub
	

	Private Sub txtCompany_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompany.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtCompany_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompany.Enter
		
		SelectText(txtCompany, 0)
	End Sub
	

	Private Sub txtCountry_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCountry.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtCountry_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCountry.Enter
		
		SelectText(txtCountry, 0)
	End Sub
	

	Private Sub txtCurrency_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCurrency.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtCurrency_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCurrency.Enter
		
		SelectText(txtCurrency, 0)
	End Sub
	

    Private Sub txtEmail_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail.KeyPress

        Dim strMsg As String

        If txtEmail.Text.IndexOf("@") > 0 And (CStr(e.KeyChar)) = "@" Then
            strMsg = "Only one @ may be entered."
            DisplayValidationMessage(strMsg)
            e.Handled = True
        End If

        If (CStr(e.KeyChar)) = "^" Then
            strMsg = "^ is an invalid character."
            DisplayValidationMessage(strMsg)
            e.Handled = True
        End If

        If (CStr(e.KeyChar)) = "'" Then
            strMsg = "' is an invalid character."
            DisplayValidationMessage(strMsg)
            e.Handled = True
        End If

        If (CStr(e.KeyChar)) = "<" Then
            strMsg = "< is an invalid character."
            DisplayValidationMessage(strMsg)
            e.Handled = True
        End If

        If (CStr(e.KeyChar)) = ">" Then
            strMsg = "> is an invalid character."
            DisplayValidationMessage(strMsg)
            e.Handled = True
        End If

        If e.KeyChar = Chr(34) Then
            strMsg = "Invalid character entered."
            DisplayValidationMessage(strMsg)
            e.Handled = True
        End If
    End Sub
	

	Private Sub txtEmail_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmail.TextChanged
		
		Dirty = True
	End Sub


	Private Sub txtEmail_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmail.Enter
		
		SelectText(txtEmail, 0)
	End Sub
	

	Private Sub txtEmail_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmail.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtEmail") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

	Private Sub txtFax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFax.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtFax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFax.Enter
		
		SelectText(txtFax, 0)
	End Sub
	

	Private Sub txtFax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFax.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtFax") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

	Private Sub txtFaxExtension_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFaxExtension.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtFaxExtension_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFaxExtension.Enter
		
		SelectText(txtFaxExtension, 0)
	End Sub
	

	Private Sub txtFaxExtension_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFaxExtension.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtFaxExtension") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

	Private Sub txtForename_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForename.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtForename_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForename.Enter
		
		SelectText(txtForename, 0)
	End Sub


	Private Sub txtPostcode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostcode.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtPostCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostcode.Enter
		
		SelectText(txtPostcode, 0)
	End Sub
	

    Private Sub txtPostcode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPostcode.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

        KeyAscii = ValidAlphaNumeric(KeyAscii, True, True)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	

	Private Sub txtSenderID_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSenderID.TextChanged
		
		Dirty = True
		' The Sender ID is half of the credentials copied to companies, so it sets DirtyPassword
		' just as the password does.
		DirtyPassword = True
	End Sub
	

	Private Sub txtSenderID_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSenderID.Enter
		
		SelectText(txtSenderID, 0)
	End Sub


	Private Sub txtSenderID_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSenderID.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtSenderID") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

	Private Sub txtSurname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtSurname_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.Enter
		
		SelectText(txtSurname, 0)
	End Sub
	

    ''' <summary>
    ''' Checks one control by name and returns False to cancel its Validating event. Names with no
    ''' case below, such as txtTelephone, txtFax, txtCountry and the extensions, return True. The
    ''' email cases show a warning but leave the result True, so focus can still leave an address
    ''' that fails ValidateEmailAddress.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
        ' Validates a specific control and displays a message as required

        On Error GoTo ErrorHandler

        Dim ctlActive As System.Windows.Forms.Control
        Dim strControlName As String

        ValidateControl = True

        ' ActiveControl is read on every call but used only when no name is passed. If no control
        ' has focus it is Nothing, and reading its Name raises an error that the handler passes on
        ' to the caller.
        ctlActive = Me.ActiveControl

        If vstrControlName <> "" Then
            strControlName = vstrControlName
        Else
            strControlName = ctlActive.Name
        End If

        Select Case strControlName

            Case "txtSenderEmail"
                If ValidateEmailAddress(txtSenderEmail.Text) = False Then
                    DisplayWarningMessage("Email Address is not valid")
                End If

            Case "txtEmail"
                If ValidateEmailAddress(txtEmail.Text) = False Then
                    DisplayWarningMessage("Email Address is not valid")
                End If

            Case "txtSenderID"
                If Len(txtSenderID.Text) = 0 Then
                    DisplayWarningMessage("You must enter a value for Sender ID")
                    ValidateControl = False
                End If

            Case "txtPassword"
                If Len(txtPassword.Text) = 0 Then
                    DisplayWarningMessage("You must enter a value for Password")
                    ValidateControl = False
                End If

            Case "txtPostcode"
                ' An empty postcode is allowed. Otherwise the length must be from 3 to 8 before
                ' CheckPostcode runs: for example, "SW1" (3 characters) goes on to CheckPostcode,
                ' while a 9-character entry gets the format warning and CheckPostcode is skipped.
                If Len(txtPostcode.Text) > 0 Then
                    If Len(txtPostcode.Text) > 8 Or Len(txtPostcode.Text) < 3 Then
                        DisplayWarningMessage("Postcode is in an invalid format")
                        ValidateControl = False
                    Else
                        If CheckPostcode(txtPostcode.Text) = False Then
                            DisplayValidationMessage("Invalid UK postcode. Non UK postcodes should be entered into address line 4.")
                            ValidateControl = False
                        End If
                    End If
                End If

            Case "txtAgentID"
                If Len(txtAgentID.Text) = 0 Then
                    DisplayWarningMessage("You must enter an Agent ID")
                    ValidateControl = False
                End If

            Case "txtCurrency"
                If Len(txtCurrency.Text) = 0 Then
                    DisplayWarningMessage("Currency must be GBP or EUR")
                    ValidateControl = False
                End If

            Case "txtAddressLine1"
                ' The 140-character limit applies to the four lines together and is checked from
                ' whichever line is being left; for example, 40 + 40 + 40 + 21 = 141 fails. The |
                ' and ` checks look only at this line, and each failing check shows its own
                ' warning, so up to three can appear.
                If Len(txtAddressLine1.Text) + Len(txtAddressLine2.Text) + Len(txtAddressLine3.Text) _
                        + Len(txtAddressLine4.Text) > 140 Then
                    DisplayWarningMessage("Address line has too many characters")
                    ValidateControl = False
                End If

                If InStr(txtAddressLine1.Text, "|") > 0 Then
                    DisplayWarningMessage("| is an invalid character for address.")
					ValidateControl = False
                End If

                If InStr(txtAddressLine1.Text, "`") > 0 Then
                    DisplayWarningMessage("` is an invalid character for address.")
                    ValidateControl = False
                End If

            Case "txtAddressLine2"
                If Len(txtAddressLine1.Text) + Len(txtAddressLine2.Text) + Len(txtAddressLine3.Text) _
                        + Len(txtAddressLine4.Text) > 140 Then
                    DisplayWarningMessage("Address line has too many characters")
                    ValidateControl = False
                End If

                If InStr(txtAddressLine2.Text, "|") > 0 Then
                    DisplayWarningMessage("| is an invalid character for address.")
                    ValidateControl = False
                End If

                If InStr(txtAddressLine2.Text, "`") > 0 Then
                    DisplayWarningMessage("` is an invalid character for address.")
                    ValidateControl = False
                End If

            Case "txtAddressLine3"
                If Len(txtAddressLine1.Text) + Len(txtAddressLine2.Text) + Len(txtAddressLine3.Text) _
                        + Len(txtAddressLine4.Text) > 140 Then
                    DisplayWarningMessage("Address line has too many characters")
                    ValidateControl = False
                End If

                If InStr(txtAddressLine3.Text, "|") > 0 Then
                    DisplayWarningMessage("| is an invalid character for address.")
                    ValidateControl = False
                End If

                If InStr(txtAddressLine3.Text, "`") > 0 Then
                    DisplayWarningMessage("` is an invalid character for address.")
                    ValidateControl = False
                End If

            Case "txtAddressLine4"
                If Len(txtAddressLine1.Text) + Len(txtAddressLine2.Text) + Len(txtAddressLine3.Text) _
                        + Len(txtAddressLine4.Text) > 140 Then
                    DisplayWarningMessage("Address line has too many characters")
                    ValidateControl = False
                End If

                If InStr(txtAddressLine4.Text, "|") > 0 Then
                    DisplayWarningMessage("| is an invalid character for address.")
                    ValidateControl = False
                End If

                If InStr(txtAddressLine4.Text, "`") > 0 Then
                    DisplayWarningMessage("` is an invalid character for address.")
                    ValidateControl = False
                End If

            Case "txtCompany"
                ' Only the result is used here; ValidateCompanyName's Boolean-convertible result
                ' is turned into True or False with CBool, and no message is shown in this method.
                If Not CBool(ValidateCompanyName(txtCompany.Text)) Then
                    ValidateControl = False
                End If

        End Select

        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.ValidateControl"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	

    Private Sub txtSurname_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSurname.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

        ' Any character that IsNumericNet accepts is rejected, so digits cannot be typed into the
        ' surname; all other keys pass unchanged.
        If IsNumericNet(Chr(KeyAscii)) Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	

	Private Sub txtTelephone_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephone.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtTelephone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephone.Enter
		
		SelectText(txtTelephone, 0)
	End Sub
	

    Private Sub txtTelephone_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTelephone.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

        ' Same filter as txtFax: ( ) and - pass directly, and everything else must get through
        ' ValidDigit.
        If KeyAscii = 40 Or KeyAscii = 41 Or KeyAscii = 45 Then
            'Accept ( ) -
        Else
            KeyAscii = ValidDigit(KeyAscii, False, False)
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	

	Private Sub txtTelephone_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTelephone.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtTelephone") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	

	Private Sub txtTelephoneExtension_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephoneExtension.TextChanged
		
		Dirty = True
	End Sub
	

	Private Sub txtTelephoneExtension_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephoneExtension.Enter
		
		SelectText(txtTelephoneExtension, 0)
	End Sub
	

    Private Sub txtTelephoneExtension_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTelephoneExtension.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

        KeyAscii = ValidDigit(KeyAscii, False, False)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	

	Private Sub txtTelephoneExtension_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTelephoneExtension.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidateControl("txtTelephoneExtension") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub


	''' <summary>
	''' Close closes the form directly. Save clears Dirty only when ModificationSave reports
	''' success, which also sets Update mode and returns the buttons to Default. Undo reloads from
	''' the database.
	''' </summary>
	Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
		
		On Error GoTo ErrorHandler
		
		
		Select Case vlngAction
			Case qgModificationActionEnum.qgModificationActionClose
				Close()
				
			Case qgModificationActionEnum.qgModificationActionSave
				If ModificationSave() = True Then
					Dirty = False
				End If
				
			Case qgModificationActionEnum.qgModificationActionUndo
				ModificationUndo()
				
		End Select

		Exit Sub
		
ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.ModificationActions"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	

	''' <summary>
	''' lblnError holds True for success and False for failure. There is no error handler here, so
	''' errors raised by InsertData or UpdateData reach ModificationActions and then the click
	''' handler.
	''' </summary>
	Public Function ModificationSave()
		' Save the data to the database
		
		Dim lblnError As Boolean
        lblnError = True

        Select Case ModificationMode

            Case qgModificationModeEnum.qgModificationModeInsert
                If InsertData() = True Then
                    lblnError = True
                    ' After a successful insert the form is reloaded, so mobjFBIRegistration and
                    ' Update mode are in place before any later save.
                    PopulateForm()
                Else
                    lblnError = False
                End If


            Case qgModificationModeEnum.qgModificationModeUpdate
                If UpdateData() = True Then
                    lblnError = True
                Else
                    lblnError = False
                End If

        End Select

        ' The global flag is set and the menu refreshed only after a successful insert or update.
        If lblnError = True Then
            ' Only after success does the global registered flag turn on and the MDI menu refresh.
            gobjGlobalData.FBIRegistered = True
            My.Forms.frmMDI.EnableMenu()
        End If
        ModificationSave = lblnError
	End Function
	

    ''' <summary>
    ''' Works inside one transaction. It builds the registration from the controls, inserts the
    ''' Contact first to get its key, inserts the registration with that key, optionally copies the
    ''' credentials to every company, then commits or rolls back. It returns True only after a
    ''' successful commit.
    ''' </summary>
    Private Function InsertData() As Boolean
        ' Inserts the database record

        On Error GoTo ErrorHandler

        Dim lblnError As Boolean
        Dim lintContact As Integer
        Dim objFBIRegistration As clsFBIRegistration
        Dim objCompanys As clsCompanys
        Dim objCompany As clsCompany
        Dim lstrmsg As String
        Dim lblnInTransaction As Boolean
        Dim lblnCompanyCopied As Boolean
        Dim lintErrNumber As Integer
        Dim lstrErrSource As String
        Dim lstrErrDescription As String

        lblnError = False

        lstrmsg = ""
        ' lblnError takes the result of beginning the transaction; False here means nothing was
        ' written, and the "Failed to open transaction" message follows.
        lblnError = gobjVELRERIX.TorteTecBeginTransaction()

        If lblnError = True Then
            lblnInTransaction = True

            objFBIRegistration = New clsFBIRegistration

            If CopyControlsToFBIRegistrationObject(objFBIRegistration) = True Then

                ' InsertContact fills lintContact with the new contact's key, which must be on the
                ' registration before it is inserted.
                If InsertContact(lintContact, Me) = True Then

                    objFBIRegistration.FKContact = lintContact

                    If gobjVELRERIX.TorteTecInsertEntity("FBIRegistration", objFBIRegistration, -1) = True Then
                        lblnError = True
                    Else
                        lblnError = False
                        lstrmsg = "FBIRegistration details could not be inserted"
                    End If
                Else
                    lblnError = False
                    lstrmsg = "Contact details could not be inserted"
                End If

            End If


            ' If password entries are new/dirty then update
            If lblnError = True Then

                ' Credentials are copied onto every Company row only when Sender ID or password
                ' was edited since population. The loop stops at the first failed update, which
                ' leaves lblnError False and rolls back the whole transaction, registration
                ' included.
                If DirtyPassword = True Then


                    ' Loop through companies and set fields
                    objCompanys = New clsCompanys
                    If gobjVELRERIX.TorteTecSelectEntities("Company", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAllFields, objCompanys, Nothing, clsQTACBL.TorteTecSortOrderEnum.TorteTecUnSorted) = True Then

                        For Each objCompany In objCompanys.CollectionObj()
                            objCompany.SenderId = objFBIRegistration.SenderId
                            objCompany.AuthenicationValue = objFBIRegistration.AuthenicationValue

                            ' Set before each update, but read only after a successful commit,
                            ' when every company update has succeeded.
                            lblnCompanyCopied = True

                            If gobjVELRERIX.TorteTecUpdateEntity("Company", objCompany) = True Then
                                lblnError = True
                            Else
                                lblnError = False
                                lstrmsg = "Company FBI UserName and Password could not be updated for company " & objCompany.CompanyName
                                Exit For
                            End If
                        Next
                    End If
                End If

            End If

            'Check for errors and whether committing to the database is required
            lblnInTransaction = False
            ' lblnInTransaction was cleared just before this commit or rollback, so an error
            ' raised by those calls is passed on without a second rollback attempt.
            If lblnError = True Then
                If gobjVELRERIX.TorteTecCommitTransaction() = False Then
                    lstrmsg = "Failed to commit transaction"
                    lblnError = False
                ElseIf lblnCompanyCopied = True Then
                    ' The in-memory current company is kept in step with the committed
                    ' credentials. Only that object's status is changed here, and only
                    ' when it is 1.
                    gobjGlobalData.CurrentCompany.SenderId = objFBIRegistration.SenderId
                    gobjGlobalData.CurrentCompany.AuthenicationValue = objFBIRegistration.AuthenicationValue
                    If gobjGlobalData.CurrentCompany.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                        gobjGlobalData.CurrentCompany.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End If
                End If
            Else
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then
                    lstrmsg = "Failed to rollback the transaction"
                    lblnError = False
                End If
            End If
        Else
            ' lblnError is already False from the failed begin, so the message below is shown and
            ' nothing was written.
            lstrmsg = "Failed to open transaction"
        End If

        ' Messages are shown only for failures. For example, a failed contact insert is rolled
        ' back and reports "Contact details could not be inserted".
        If lblnError = False Then
            If lstrmsg <> "" Then
                DisplayInformationMessage(lstrmsg)
            End If
        End If

        InsertData = lblnError

        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.InsertData"
            End If

            ' Inside a transaction, the error details are captured before the rollback call so
            ' that call cannot overwrite Err, then raised again. The line after this block is
            ' reached only when no transaction was open.
            If lblnInTransaction = True Then
                lintErrNumber = .Number
                lstrErrSource = .Source
                lstrErrDescription = .Description
                gobjVELRERIX.TorteTecRollbackTransaction()
                .Raise(lintErrNumber, lstrErrSource, lstrErrDescription)
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	

	''' <summary>
	''' Copies the controls into the given object, trimming each text. The sender key comes from the
	''' selected DataItem; with no selection, SelectedIndex is -1 and Items.Item raises, which is
	''' passed on. It returns True or raises, and never returns False.
	''' </summary>
	Private Function CopyControlsToFBIRegistrationObject(ByRef robjFBIRegistration As clsFBIRegistration) As Boolean
        Dim objSender As DataItem
		
		 On Error GoTo ErrorHandler

        With robjFBIRegistration
            .AgentAddressLine1 = Trim(txtAddressLine1.Text)
            .AgentAddressLine2 = Trim(txtAddressLine2.Text)
            .AgentAddressLine3 = Trim(txtAddressLine3.Text)
            .AgentAddressLine4 = Trim(txtAddressLine4.Text)
            .AgentCountry = Trim(txtCountry.Text)

            ' An empty or single-space Agent ID is stored as " ", matching what unticking Agent
            ' Required leaves in the box; any other value is trimmed, so " A12 " becomes "A12".
            If txtAgentID.Text = "" Or txtAgentID.Text = " " Then
                .AgentID = " "
            Else
                .AgentID = Trim(txtAgentID.Text)
            End If

            .AgentPostCode = Trim(txtPostcode.Text)
            .AuthenicationValue = Trim(txtPassword.Text)
            .Company = Trim(txtCompany.Text)
            .DefaultCurrency = Trim(txtCurrency.Text)
            .EmailAddress = Trim(txtSenderEmail.Text)
            .SenderId = Trim(txtSenderID.Text)
            objSender = CType(cboSender.Items.Item(cboSender.SelectedIndex), DataItem)
            .FKLUSender = CInt(objSender.ID)

        End With

		CopyControlsToFBIRegistrationObject = True


        Exit Function

ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.CopyControlsToFBIRegistrationObject"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Copies the stored registration values into the controls as they are, without trimming.
	''' cboSender is matched by item data, so the sender combo must already be filled.
	''' </summary>
	Private Function PopulateControlsforFBIRegistration(ByVal vobjFBIRegistration As clsFBIRegistration) As Boolean
		
		On Error GoTo ErrorHandler
		
		Dim objFBIRegistration As clsFBIRegistration		
		
		objFBIRegistration = vobjFBIRegistration
		
		txtAddressLine1.Text = objFBIRegistration.AgentAddressLine1
		txtAddressLine2.Text = objFBIRegistration.AgentAddressLine2
		txtAddressLine3.Text = objFBIRegistration.AgentAddressLine3
		txtAddressLine4.Text = objFBIRegistration.AgentAddressLine4
		txtCountry.Text = objFBIRegistration.AgentCountry
		txtAgentID.Text = objFBIRegistration.AgentID
		txtPostcode.Text = objFBIRegistration.AgentPostCode
		txtPassword.Text = objFBIRegistration.AuthenicationValue
		txtCompany.Text = objFBIRegistration.Company
		txtCurrency.Text = objFBIRegistration.DefaultCurrency
		txtSenderEmail.Text = objFBIRegistration.EmailAddress
		txtSenderID.Text = objFBIRegistration.SenderId
		cboSender.SelectedIndex = GetListIndexFromItemDataCbo(cboSender, objFBIRegistration.FKLUSender)
		
		objFBIRegistration = Nothing
		PopulateControlsforFBIRegistration = True
        Exit Function

ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.PopulateControlsforFBIRegistration"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	
	End Function


    ''' <summary>
    ''' Undo discards unsaved edits by reloading from the database; in Insert mode with no row yet,
    ''' PopulateForm simply clears the controls again.
    ''' </summary>
    Public Function ModificationUndo()
        ' Undo changes to the current data
        ' Basically repopulate the form

        On Error GoTo ErrorHandler

        PopulateForm()
        ModificationUndo = True

        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.ModificationUndo"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function



    ''' <summary>
    ''' Inside one transaction, updates the Contact and then the registration. Both are new objects
    ''' built from the controls, with keys copied from mobjFBIRegistration, so every field is
    ''' written from the form rather than merged with the stored values. It does not touch Company
    ''' rows or read DirtyPassword.
    ''' </summary>
    Private Function UpdateData() As Boolean
        ' Updates database with data from the form

        On Error GoTo ErrorHandler

        Dim lblnError As Boolean
        Dim lstrmsg As String
        Dim lobjFBIRegistration As clsFBIRegistration
        Dim lobjFBIRegistration2 As clsFBIRegistration
        Dim lobjContact As clsContact
        Dim lblnInTransaction As Boolean
        Dim lintErrNumber As Integer
        Dim lstrErrSource As String
        Dim lstrErrDescription As String


        lblnError = True
        lstrmsg = ""

        lblnError = gobjVELRERIX.TorteTecBeginTransaction()

        If lblnError = True Then
            lblnInTransaction = True

            ' Copy form contents to existing FBIRegistration object

            lobjFBIRegistration = mobjFBIRegistration

            lobjContact = New clsContact

            If CopyControlsToContactObject(lobjContact, Me) = True Then

                ' The contact key comes from the loaded registration's FKContact; the contact row
                ' itself is not reselected before it is overwritten.
                lobjContact.PKContact = lobjFBIRegistration.FKContact
                If gobjVELRERIX.TorteTecUpdateEntity("Contact", lobjContact) = True Then

                    ' copy values onto the object
                    lobjFBIRegistration2 = New clsFBIRegistration
                    If CopyControlsToFBIRegistrationObject(lobjFBIRegistration2) = True Then

                        ' copy primary keys onto the object
                        lobjFBIRegistration2.PKFBIRegistration = lobjFBIRegistration.PKFBIRegistration
                        ' Both keys come from mobjFBIRegistration, so this method needs a
                        ' registration loaded, which Update mode implies after PopulateForm.
                        lobjFBIRegistration2.FKContact = lobjFBIRegistration.FKContact

                        If gobjVELRERIX.TorteTecUpdateEntity("FBIRegistration", lobjFBIRegistration2) = True Then
                            lblnError = True
                        Else
                            lblnError = False
                            lstrmsg = "FBIRegistration details could not be updated"
                        End If

                    Else
                        lblnError = False
                        lstrmsg = "FBIRegistration details could not be updated"
                    End If

                Else
                    lblnError = False
                    lstrmsg = "Contact details could not be updated"
                End If

            Else
                lblnError = False
                lstrmsg = "Contact details could not be updated"
            End If

            ' Only the local reference is dropped; mobjFBIRegistration still holds the row as
            ' PopulateForm loaded it, with its values from before the save.
            lobjFBIRegistration = Nothing

            lblnInTransaction = False
            If lblnError = True Then
                If gobjVELRERIX.TorteTecCommitTransaction = False Then
                    lstrmsg = "Failed to commit transaction"
                    lblnError = False
                End If
            Else
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then
                    lstrmsg = "Failed to rollback the transaction"
                    lblnError = False
                ElseIf lstrmsg = "" Then
                    lstrmsg = "Failed to commit transaction"
                End If
            End If

        Else
            lstrmsg = "Failed to open transaction"
        End If

        If lblnError = False Then
            If lstrmsg <> "" Then
                DisplayInformationMessage(lstrmsg)
            End If
        End If

        UpdateData = lblnError

        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.UpdateData"
            End If

            If lblnInTransaction = True Then
                lintErrNumber = .Number
                lstrErrSource = .Source
                lstrErrDescription = .Description
                gobjVELRERIX.TorteTecRollbackTransaction()
                .Raise(lintErrNumber, lstrErrSource, lstrErrDescription)
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	

	''' <summary>
	''' Blanks every field for a new record and unticks all the checkboxes. The title combo goes to
	''' its first entry, and the sender combo ends on its third entry, because the later
	''' SelectedIndex of 2 replaces the earlier 0.
	''' </summary>
	Private Function ClearControls() As Boolean
		' clear all the controls - used when inserting a new record
		
		On Error GoTo ErrorHandler
		
		txtAddressLine1.Text = ""
		txtAddressLine2.Text = ""
		txtAddressLine3.Text = ""
		txtAddressLine4.Text = ""
		txtCountry.Text = ""
		txtAgentID.Text = ""
		txtPostcode.Text = ""
		txtSenderID.Text = ""
		txtCompany.Text = ""
		' The currency is the only field given a default value, so the required-currency check
		' passes on a new record unless the user clears it.
		txtCurrency.Text = "GBP"
		txtEmail.Text = ""
		txtPassword.Text = ""
		txtSenderEmail.Text = ""
		chkEmailPreferred.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkEmailWork.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkFaxMobile.CheckState = System.Windows.Forms.CheckState.Unchecked
		txtFax.Text = ""
		txtFaxExtension.Text = ""
		chkFaxPreferred.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkFaxWork.CheckState = System.Windows.Forms.CheckState.Unchecked
		' Index 0 needs at least one title loaded; with the "(None)" row present, that first entry
		' may be the blank title.
		cboTitle.SelectedIndex = 0
		cboSender.SelectedIndex = 0
		txtForename.Text = ""
			
		txtSurname.Text = ""
		
		txtTelephoneExtension.Text = ""
		chkTelephoneMobile.CheckState = System.Windows.Forms.CheckState.Unchecked
		txtTelephone.Text = ""
		chkTelephonePreferred.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkTelephoneWork.CheckState = System.Windows.Forms.CheckState.Unchecked
		' Needs three sender items loaded; PopulateLookupCombos lists at most the three named
		' senders, in lookup order.
		cboSender.SelectedIndex = 2
		
		ClearControls = True
		
		Exit Function
		
ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.ClearControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	

	''' <summary>
	''' Checks every required field and reports each failure, so several warnings can appear at
	''' once. Agent ID is required only while the box is ticked, and is trimmed first, so " " counts
	''' as empty. The postcode, address and email rules are left to the Validating events.
	''' </summary>
	Private Function FormValidation() As Boolean
		
		On Error GoTo ErrorHandler
		
		Dim lblnError As Boolean
		
		FormValidation = True
		
		If Len(txtSenderID.Text) = 0 Then
			DisplayWarningMessage("You must enter a value for Sender ID")
			FormValidation = False
		End If
		
		If Len(txtPassword.Text) = 0 Then
			DisplayWarningMessage("You must enter a value for Password")
			FormValidation = False
		End If
		
		
		If chkAgentRequired.CheckState = System.Windows.Forms.CheckState.Checked Then
			If Len(Trim(txtAgentID.Text)) = 0 Then
				DisplayWarningMessage("You must enter an Agent ID")
				FormValidation = False
			End If
		End If
		
		' This only checks that a currency is present; the text itself is not compared with any
		' list.
		If Len(txtCurrency.Text) = 0 Then
			DisplayWarningMessage("Currency must be GBP or EUR")
			FormValidation = False
		End If
		
		
		Exit Function
		
ErrorHandler: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmFBI.FormValidation"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

    ''' <summary>
    ''' Runs inside the caller's transaction and only while DirtyPassword is True. It updates only
    ''' companies whose stored SenderId or AuthenicationValue differs from the text, stopping with a
    ''' message at the first failure. It returns True when nothing needed changing, when every
    ''' update succeeded, or when the Company select returned False.
    ''' </summary>
    Private Function UpdateFBIPassword(ByRef rstrMsg As String, ByRef rblnCopied As Boolean) As Boolean
        ' Updates all company records with FBI passwords
        ' Returns False if a db error occurred/form control can be enabled

        On Error GoTo ErrorHandler


        Dim lblnDBOK As Boolean
        Dim objFBIRegistration As clsFBIRegistration
        Dim objFBIRegistrations As clsFBIRegistrations
        Dim objCompanys As clsCompanys
        Dim objCompany As clsCompany

        lblnDBOK = True

        If DirtyPassword = True Then


            ' Loop through companies and set fields
            objCompanys = New clsCompanys
            If gobjVELRERIX.TorteTecSelectEntities("Company", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAllFields, objCompanys, Nothing, clsQTACBL.TorteTecSortOrderEnum.TorteTecUnSorted) = True Then


                For Each objCompany In objCompanys.CollectionObj
                    If objCompany.SenderId <> txtSenderID.Text Or objCompany.AuthenicationValue <> txtPassword.Text Then
						objCompany.SenderId = Trim(txtSenderID.Text)
						objCompany.AuthenicationValue = Trim(txtPassword.Text)
						' Set before the update is attempted; the caller acts on it only after a
						' successful commit.
						rblnCopied = True

                        If gobjVELRERIX.TorteTecUpdateEntity("Company", objCompany) = True Then
                            lblnDBOK = True
                        Else
                            lblnDBOK = False
                            rstrMsg = "Company FBI UserName and Password could not be updated for company " & objCompany.CompanyName
                            Exit For
                        End If
                    End If
                Next
            End If
        End If

        UpdateFBIPassword = lblnDBOK
        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.UpdateFBIPassword"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Needs a loaded registration. Within one transaction it copies the credentials onto the
    ''' companies and then the registration, commits, and brings the in-memory current company into
    ''' line. The button is enabled only in the Modification state, and is disabled again after a
    ''' success.
    ''' </summary>
    Private Sub cmdSetAllCompanies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetAllCompanies.Click

        On Error GoTo ErrorHandler

        Dim lblnOK As Boolean
        Dim lobjFBIRegistration As clsFBIRegistration
        Dim lobjFBIRegistrations As clsFBIRegistrations
        Dim lstrMsg As String
        Dim lblnCopied As Boolean

        lblnOK = True
        lstrMsg = ""

        If mobjFBIRegistration Is Nothing Then
            DisplayInformationMessage("FBIRegistration details could not be updated")
            Exit Sub
        End If

        lblnOK = gobjVELRERIX.TorteTecBeginTransaction()

        ' Company updates run first; if any fails, the registration is left alone and everything
        ' is rolled back below.
        If UpdateFBIPassword(lstrMsg, lblnCopied) = False Then
            lblnOK = False
        Else
            lblnOK = True

            lobjFBIRegistrations = New clsFBIRegistrations
            ' The registration is reselected by its primary key so that only the two credential
            ' fields change and every other field keeps its stored value, unlike UpdateData, which
            ' writes every field from the controls.
            If gobjVELRERIX.TorteTecSelectEntity("FBIRegistration", mobjFBIRegistration.PKFBIRegistration, lobjFBIRegistrations) = True Then
                lobjFBIRegistrations.Item(1).SenderId = Trim(txtSenderID.Text)
                lobjFBIRegistrations.Item(1).AuthenicationValue = Trim(txtPassword.Text)

                If gobjVELRERIX.TorteTecUpdateEntity("FBIRegistration", lobjFBIRegistrations.Item(1)) = True Then
                    lblnOK = True
                Else
                    lblnOK = False
                    lstrMsg = "FBIRegistration details could not be updated"
                End If
            End If
        End If

        If lblnOK = True Then
            If gobjVELRERIX.TorteTecCommitTransaction = False Then
                lstrMsg = "Failed to commit transaction"
                lblnOK = False
            ElseIf lblnCopied = True Then
                ' The in-memory current company is kept in step with the committed credentials.
                gobjGlobalData.CurrentCompany.SenderId = Trim(txtSenderID.Text)
                gobjGlobalData.CurrentCompany.AuthenicationValue = Trim(txtPassword.Text)
                ' A current company already marked Sent is moved to SendAndUpdate; any other
                ' status is left as it is.
                If gobjGlobalData.CurrentCompany.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                    gobjGlobalData.CurrentCompany.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                End If
            End If
        Else
            If gobjVELRERIX.TorteTecRollbackTransaction = False Then
                lstrMsg = "Failed to rollback the transaction"
                lblnOK = False
            ElseIf lstrMsg = "" Then
                lstrMsg = "Failed to commit transaction"
            End If
        End If

        If lblnOK = False Then
            If lstrMsg <> "" Then
                DisplayInformationMessage(lstrMsg)
            End If
        Else
            ' Only this button is disabled after success; Save and Undo keep the state that the
            ' Dirty flag last set.
            cmdSetAllCompanies.Enabled = False
        End If

        Exit Sub

ErrorHandler:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.UpdateData"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
End Class
