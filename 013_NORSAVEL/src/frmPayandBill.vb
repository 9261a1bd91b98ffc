' Maintains the current company's customers and each customer's billing rates on a two-tab form.
' Load runs Initialise, which reads the customers into mcolCustomers and lists them; each
' selection rereads that customer and its rates from the database into mobjCustomer and
' mcolBillingRates before the controls are filled. Edits stay in memory until Save: rate changes
' go into mcolBillingRates through an edit line, removed saved rates are queued in
' mcolDeletedBillingRates, and the Dirty and DirtyBillingRate flags switch the buttons between
' default and modification states. Saving writes the customer and its rates inside one
' gobjVELRERIX transaction, inserting or updating according to ModificationMode. Populated must be
' False while code fills controls, so that their TextChanged events do not mark the form dirty.
Option Strict Off
Option Explicit On

Imports VELRERIX

''' <summary>
''' Event handlers end in DisplayErrorMessage, while helper methods re-raise to their caller. Each
''' handler relabels an error whose Source is "NORSAVEL" with its own method name first, so the
''' message shows where the failure happened.
''' </summary>
Friend Class frmPayandBill
	Inherits System.Windows.Forms.Form

	'maintain pay and billing rate details using the customer object
	'this form addresses all areas of access and changing for these objects
	'any form wishing to access or change this information must call this form

	'constants
	Private Const mstr_MODULE_NAME As String = "frmPayandBill"
	Private Const mbln_DEBUG_MODE As Boolean = False
	Private Const mstr_DATE_MASK As String = "##/##/####"

	'local objects
	Private mcolSearchedCompanys As clsCompanys
	Private mlngSearchIndex As Integer
	''' <summary>
	''' Customer shown on the form, as last read from or written to the database; ModificationUndo
	''' refills the controls from it.
	''' </summary>
	Private mobjCustomer As clsCustomer
	''' <summary>
	''' All customers of the current company, ordered by name; its one-based positions match the
	''' zero-based list box rows plus one.
	''' </summary>
	Private mcolCustomers As clsCustomers
	Private mobjBillingRate As clsBillingRate
	''' <summary>
	''' Billing rates of the displayed customer, in list view order; rates added here and not yet
	''' saved carry PKBillingRate -1.
	''' </summary>
	Private mcolBillingRates As clsBillingRates
	''' <summary>
	''' Keys of saved billing rates removed since the last save; DeleteBillingRates deletes them
	''' from the database and then empties the list.
	''' </summary>
	Private mcolDeletedBillingRates As Collection

	'state variables
	Private mblnDisableTabs As Boolean
	''' <summary>
	''' Set only through Dirty, which also switches the buttons.
	''' </summary>
	Private mblnDirty As Boolean
	''' <summary>
	''' Guard flag: while False, the Dirty setter does nothing and DirtyBillingRate does not touch
	''' any control, so filling controls from code raises no edit state.
	''' </summary>
	Private mblnPopulated As Boolean
	''' <summary>
	''' True while the billing rate edit line holds an unsaved change.
	''' </summary>
	Private mblnDirtyBillingRate As Boolean
	Private mblnCompanyNameChanged As Boolean
	Private mblnCompanyNameChangedandSaved As Boolean
	Private mblnHolGPPerChanged As Boolean

	'flags
	Private mlngModificationMode As modEnums.qgModificationModeEnum

	'other variables
	Private mcolTaxDistricts As clsTaxDistricts
	Private mcolSections As clsSections
	''' <summary>
	''' Tab index recorded when a billing rate edit starts.
	''' </summary>
	Private mlngCurrentTab As Integer
	Private mlngModificationModeBillingRate As Integer

	''' <summary>
	''' Button layouts applied by EnableControls and EnableBillingRateControls: default is browsing,
	''' modification is editing with Save and Undo available.
	''' </summary>
	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification = 1
	End Enum

	''' <summary>
	''' Page indices of tabPayandBill.
	''' </summary>
	Private Enum qgTabNumberEnum
		qgTabGeneral = 0
		qgTabBillingRates = 1
	End Enum

	''' <summary>
	''' Callers save this value, set it False while filling controls and then restore it, so that
	''' TextChanged handlers run without marking the form dirty.
	''' </summary>
	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value
		End Set
	End Property

	''' <summary>
	''' Insert or Update; ModificationSave uses it to choose between InsertData and UpdateData.
	''' </summary>
	Public Property ModificationMode() As modEnums.qgModificationModeEnum
		Get
			ModificationMode = mlngModificationMode
		End Get
		Set(ByVal Value As modEnums.qgModificationModeEnum)
			mlngModificationMode = Value
		End Set
	End Property

	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
		End Get
		Set(ByVal vblnNewValue As Boolean)

			'Dirty is used to store the fact that the user has made at least one change
			'to any data on the form, into a member variable. The value is used
			'in various validation and behavioural methods.
			'The property procedure also handles the enabling of buttons based on the new value.

			On Error GoTo ErrLabel

			' Button layout chosen from the new value: True gives the modification state, False
			' the default state.
			Dim lngFormState As qgFormStateEnum

			' Before the form is populated, the value is neither stored nor applied.
			If Populated Then
				If Not mblnDirty Then
					If vblnNewValue Then
						If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
						End If
					End If
				End If
				If vblnNewValue Then
					lngFormState = qgFormStateEnum.qgFormStateModification
				Else
					lngFormState = qgFormStateEnum.qgFormStateDefault
					' Clearing the dirty flag always puts the form back into Update mode, so code
					' that needs Insert mode must set it after Dirty = False, as Initialise does.
					Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
				End If

				' The value is stored before EnableControls runs, so EnableBillingRateControls,
				' reading Dirty later, sees the new value.
				mblnDirty = vblnNewValue
				EnableControls(lngFormState)
			End If

			Exit Property

ErrLabel:
			With Err
				If UCase(.Source) = "NORSAVEL" Then
					.Source = "frmPayandBill.Dirty (Property Let)"
				End If
				.Raise(Err.Number, .Source, Err.Description)
			End With
		End Set
	End Property

	Public Property DirtyBillingRate() As Boolean
		Get
			DirtyBillingRate = mblnDirtyBillingRate
		End Get
		Set(ByVal Value As Boolean)
			' Stored even when the form is not yet populated; only the control changes below wait
			' for Populated.
			mblnDirtyBillingRate = Value
			If Me.Populated Then
				' With no rates in the collection, any rate edit can only add a new one, so the
				' rate mode is forced to Insert.
				If mcolBillingRates.Count = 0 Then
					Me.ModificationModeBillingRate = qgModificationModeEnum.qgModificationModeInsert
				End If
				' Opening a rate edit locks the list view and the main Save button until the rate
				' is saved or undone.
				If Value Then
					EnableBillingRateControls(qgFormStateEnum.qgFormStateModification)
					Me.DisableTabs = True
					mlngCurrentTab = tabPayandBill.SelectedIndex
				Else
					EnableBillingRateControls(qgFormStateEnum.qgFormStateDefault)
					' Closing a rate edit resets the rate mode to Update, so the next edit line
					' change is applied to the focused rate.
					Me.ModificationModeBillingRate = qgModificationModeEnum.qgModificationModeUpdate
					Me.DisableTabs = False
				End If
			End If
		End Set
	End Property

	Public Property ModificationModeBillingRate() As qgModificationModeEnum
		Get
			ModificationModeBillingRate = mlngModificationModeBillingRate
		End Get
		Set(ByVal Value As qgModificationModeEnum)
			mlngModificationModeBillingRate = Value
		End Set
	End Property

	''' <summary>
	''' Only stores the flag; nothing here changes the tab control.
	''' </summary>
	Public Property DisableTabs() As Boolean
		Get
			DisableTabs = mblnDisableTabs
		End Get
		Set(ByVal Value As Boolean)

			mblnDisableTabs = Value

		End Set
	End Property

	''' <summary>
	''' Runs once from Load. The order matters: the customer collection must exist before
	''' PopulateForm lists it, and mcolBillingRates must exist before PopulateCurrentCustomer clears
	''' and refills it.
	''' </summary>
	Private Function Initialise() As Boolean

		'sets up the form ready for use

		On Error GoTo ErrLabel

		' Kept False through the fill so selecting the first list row does not also trigger a
		' reload through lstCustomer_SelectedIndexChanged.
		Populated = False

		'setup the appearance of the form
		DisplayFormIcon(Me)

		'populate the customer collection
		PopulateCustomerCollection()

		'setup the forms child collections
		mcolBillingRates = New clsBillingRates

		'holds the billing rates deleted since the last save
		mcolDeletedBillingRates = New Collection

		'fill the form with data
		PopulateForm()

		'set the current tab
		tabPayandBill.SelectedIndex = 0

		Populated = True

		'display the first customer
		If lstCustomer.Items.Count > 0 Then
			' Fills the controls from the first customer in the collection, which is the row
			' PopulateCustomerList selected.
			mobjCustomer = New clsCustomer
			mobjCustomer = mcolCustomers.Item(1)
			PopulateCustomerControls(mobjCustomer)
		End If

		' Both flags are reset here to apply the default button states; Dirty = False also sets
		' Update mode.
		Dirty = False
		DirtyBillingRate = False

		' Placed after Dirty = False, which would otherwise put Update mode back; an empty
		' customer list means the first save must insert.
		If mcolCustomers.Count = 0 Then
			Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
		End If

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.Initialise"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Switches the customer-level buttons between browsing and editing layouts; called from the
	''' Dirty setter and from cmdSaveRate_Click.
	''' </summary>
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

		'changes the enabled propertys on all controls according to the enum passed
		On Error GoTo ErrLabel

		Select Case vlngState

			Case qgFormStateEnum.qgFormStateDefault

				cmdAddNew.Enabled = True

				' Delete is offered only when there is at least one customer listed.
				If lstCustomer.Items.Count > 0 Then
					cmdDelete.Enabled = True
				Else
					cmdDelete.Enabled = False
				End If
				cmdSave.Enabled = False
				cmdUndo.Enabled = False

				cmdClose.Enabled = True
				lstCustomer.Enabled = True

			Case qgFormStateEnum.qgFormStateModification

				cmdAddNew.Enabled = False
				cmdDelete.Enabled = False
				cmdSave.Enabled = True
				cmdUndo.Enabled = True

				cmdClose.Enabled = True
				' While editing, the customer list stays usable only when it is the control that
				' has focus.
				If Me.ActiveControl.Name = "lstCustomer" Then
					lstCustomer.Enabled = True
				Else
					lstCustomer.Enabled = False
				End If

		End Select

		EnableTabs(tabPayandBill.SelectedIndex)

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.EnableControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub

	''' <summary>
	''' Returns True for any index; neither case changes a control.
	''' </summary>
	Private Function EnableTabs(ByVal vlngCurrentTab As Integer) As Boolean

		' Sets up the contents of the current tab page
		On Error GoTo ErrLabel

		Select Case vlngCurrentTab

			Case qgTabNumberEnum.qgTabGeneral

			Case qgTabNumberEnum.qgTabBillingRates

		End Select

		EnableTabs = True

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.EnableTabs"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Releases the customer object and the customer collection.
	''' </summary>
	Private Sub TidyForm()

		'removes child objects from memory
		On Error GoTo ErrLabel

		'local user-defined object
		mobjCustomer = Nothing

		'parent collection

		mcolCustomers = Nothing

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.TidyForm"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub

	''' <summary>
	''' Returns the result of gobjVELRERIX.TorteTecLockUnlockCompany for the company key given,
	''' converted with CInt.
	''' </summary>
	Private Function LockUnlockCompany(ByVal vlngPKCompany As Object, ByVal vlngAction As clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean

		On Error GoTo ErrLabel

		Dim objCompanys As clsCompanys

		objCompanys = New clsCompanys
		' rstrUserName and rdtmLockDate are handed on ByRef to the library call.
		LockUnlockCompany = gobjVELRERIX.TorteTecLockUnlockCompany(CInt(vlngPKCompany), vlngAction, rstrUserName, rdtmLockDate)
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.LockUnlockCompany"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Resets the billing rate edit line, with Populated off while the text changes. Afterwards
	''' Populated is left True rather than restored.
	''' </summary>
	Private Function SetDefaultValues() As Boolean

		'refresh the display with default values for controls

		On Error GoTo ErrLabel

		Populated = False

		txtBillingRateCode.Text = ""
		txtRate.Text = "0.0000"

		Populated = True

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.SetDefaultValues"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Returns True once the active control has been read; cmdSave_Click saves only when this
	''' returns True.
	''' </summary>
	Private Function ValidateControl() As Boolean
		'validate the current control if possible
		On Error GoTo ErrLabel

		Dim ctlThisControl As Control
		Dim strControlName As String

		ValidateControl = True
		ctlThisControl = Me.ActiveControl
		strControlName = ctlThisControl.Name

		Exit Function
ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.ValidateControl"
				End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Lists the customers, which selects the first row, and then loads that customer and its
	''' rates.
	''' </summary>
	Private Sub PopulateForm()

		'populate all controls on the form

		On Error GoTo ErrLabel

		' Initialise the customer listbox.
		PopulateCustomerList()

		' Display the current customer.
		PopulateCurrentCustomer()

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.PopulateForm"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub

	''' <summary>
	''' The Add, Close, Delete, Save and Undo buttons all pass their action to ModificationActions.
	''' </summary>
	Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click

		'clears fields and enables adding a new record to the database

		On Error GoTo ErrLabel

		ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionAddNew)

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.cmdAddNew_Click"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub

	''' <summary>
	''' Opens the edit line for a new billing rate; cmdSaveRate_Click adds it to mcolBillingRates.
	''' </summary>
	Private Sub cmdAddNewRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNewRate.Click

		' adds a new billing rate

		On Error GoTo ErrLabel

		' Forces the next cmdSaveRate_Click to append a rate rather than overwrite the focused
		' one.
		ModificationModeBillingRate = qgModificationModeEnum.qgModificationModeInsert

		' A form in Update mode with no customers and no rates has nothing to update, so it
		' switches to inserting a new customer with empty in-memory state. All three conditions
		' are evaluated, because And does not short-circuit.
		If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate And mcolCustomers.Count = 0 And lvwBillingRates.Items.Count = 0 Then
			ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert
			mobjCustomer = Nothing
			mobjBillingRate = Nothing
			mcolCustomers.Clear()
			mcolBillingRates.Clear()
			EnableBillingRateControls(qgFormStateEnum.qgFormStateModification)
		End If

		ClearEditLineBillingRate()

		' Locks the list view and the main Save button until the new rate is saved or undone.
		DirtyBillingRate = True

		Me.Dirty = True

		txtBillingRateCode.Focus()

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.cmdAddNewRate_Click"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

		On Error GoTo ErrLabel

		ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionClose)

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.cmdClose_Click"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub

	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
		'deletes record and clears fields of controls
		On Error GoTo ErrLabel

		ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionDelete)

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.cmdDelete_Click"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub

	''' <summary>
	''' Removes the focused rate from memory only; a rate that was already saved has its key queued
	''' for deletion when the customer is next saved.
	''' </summary>
	Private Sub cmdDeleteRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteRate.Click

		' delete the billing rate

		On Error GoTo ErrLabel

		Dim lngElement As Integer
		Dim lngPKBillingRate As Integer

		' Example: the third row has Index 2, which gives element 3. The result is 0 only when
		' Index is -1.
		lngElement = lvwBillingRates.FocusedItem.Index + 1

		If lngElement <> 0 Then
			
			' The row Tag holds the rate's key as text, set by PopulateBillingRateListView.
			lngPKBillingRate = CInt(lvwBillingRates.FocusedItem.Tag)

			' A key of -1 marks a rate added since the last load, so there is no database row to
			' delete.
			If lngPKBillingRate <> -1 Then
				mcolDeletedBillingRates.Add(lngPKBillingRate)
			End If

			'remove the billing rate from the collection
			mcolBillingRates.Remove(lngElement)

			'repopulate the listview control
			PopulateBillingRateListView()

			'clear the edit line controls
			ClearEditLineBillingRate()

			'repopulate
			PopulateCurrentBillingRate()

			' Clearing the rate edit state first and then setting Dirty leaves the main Save and
			' Undo buttons enabled.
			DirtyBillingRate = False
			Me.Dirty = True

		Else
			MsgBox("No Item was highlighted for deletion.")
		End If

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.cmdDeleteBillingRate_Click"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub

	''' <summary>
	''' Saves the whole customer, including all rate changes held in memory.
	''' </summary>
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

		'saves the changes into the database

		On Error GoTo ErrLabel

		If ValidateControl() Then
			ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)
		End If
		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.cmdSave_Click"
			End If
			DisplayErrorMessage(Err)
		End With

	End Sub

	''' <summary>
	''' Applies the edit line to mcolBillingRates only; nothing reaches the database until the main
	''' Save.
	''' </summary>
	Private Sub cmdSaveRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveRate.Click

		'save the billing rate

		On Error GoTo ErrLabel

		Dim lngElement As Integer
		Dim objBillingRate As clsBillingRate

		' Insert appends a new rate; otherwise the edit line overwrites the rate at the focused
		' row.
		If ModificationModeBillingRate = modEnums.qgModificationModeEnum.qgModificationModeInsert Then

			' The rate collection's Add returns the new rate object, which is then filled in.
			objBillingRate = mcolBillingRates.Add("")

			With objBillingRate

				' -1 keys mark the rate as unsaved. UpdateBillingRates inserts any rate with
				' PKBillingRate -1, and InsertBillingRates stamps the real customer key over
				' FKCustomer.
				.PKBillingRate = -1
				.FKCustomer = -1
				.RateCode = txtBillingRateCode.Text
				' An empty rate box is stored as 0. Other text goes through CDbl, and text that is
				' not a number raises an error that reaches ErrLabel.
				If txtRate.Text = "" Then
					.RatePerHour = 0
				Else
					.RatePerHour = CDbl(txtRate.Text)
				End If

			End With
		Else
			'the collection is one-based, the listview zero-based
			lngElement = lvwBillingRates.FocusedItem.Index + 1

			' Overwrites the stored rate object in place, so the collection keeps its order.
			objBillingRate = mcolBillingRates.Item(lngElement)

			With objBillingRate
				' Uses the key of the customer shown on the form, so the rate stays linked to that
				' customer.
				.FKCustomer = mobjCustomer.PKCustomer
				.RateCode = txtBillingRateCode.Text
				If txtRate.Text = "" Then
					.RatePerHour = 0
				Else
					.RatePerHour = CDbl(txtRate.Text)
				End If
			End With
		End If

		'populate the listview control on the form
		PopulateBillingRateListView()

		'repopulate
		PopulateCurrentBillingRate()
		
		' Closes the rate edit first, which sets cmdSave from the current Dirty value;
		' EnableControls and Dirty = True then leave Save and Undo enabled.
		DirtyBillingRate = False
		EnableControls(qgFormStateEnum.qgFormStateModification)

		lvwBillingRates.Focus()

		Me.Dirty = True

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.cmdSaveRate_Click"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub

	''' <summary>
	''' Undo for the whole customer; rates use cmdUndoRate_Click.
	''' </summary>
	Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click

		'resets all fields to their original states

		On Error GoTo ErrLabel

		ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionUndo)

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.cmdUndo_Click"
			End If
			DisplayErrorMessage(Err)
		End With

	End Sub

	''' <summary>
	''' Drops the edit line change by reloading it from the focused row, or clearing it when there
	''' are no rates.
	''' </summary>
	Private Sub cmdUndoRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndoRate.Click

		' undo the any changes made to the billing rate

		On Error GoTo ErrLabel

		If mcolBillingRates.Count > 0 Then
			PopulateCurrentBillingRate()
		Else
			ClearEditLineBillingRate()
			txtBillingRateCode.Focus()
		End If

		' Closing the rate edit puts the rate mode back to Update and unlocks the list view.
		Me.DirtyBillingRate = False
		lvwBillingRates.Focus()

		Me.Dirty = True

		Exit Sub
ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.cmdUndoRate_Click"
			End If
			' This handler re-raises instead of showing the error, so the error goes to whatever
			' raised the Click event.
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub

	Private Sub frmPayandBill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' F1 opens help for this form.
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then ShowHelp(Me)
	End Sub

	''' <summary>
	''' Errors from Initialise end here and are shown to the user.
	''' </summary>
	Private Sub frmPayandBill_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		On Error GoTo ErrLabel

		Initialise()

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.Form_Load"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub

	Private Sub lstCustomer_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCustomer.SelectedIndexChanged
		
		'listbox changed event
		'fill controls with records depending on which record is selected

		Dim objCustomer As New clsCustomer

		' Reloads only after Initialise has finished and when a row is selected. This also runs
		' when PopulateCustomerList selects row 0 after a save or delete.
		If Populated Then
			If Not lstCustomer.SelectedIndex < 0 Then
				PopulateCurrentCustomer()
			End If
		End If
	End Sub

	''' <summary>
	''' Shows the clicked column's width converted by PixelsToTwipsXNET in a message box.
	''' </summary>
	Private Sub lvwBillingRates_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvwBillingRates.ColumnClick
		Dim objColumn As System.Windows.Forms.ColumnHeader
		objColumn = lvwBillingRates.Columns.Item(eventArgs.Column)
		MsgBox(PixelsToTwipsXNET(objColumn.Width))
	End Sub

	''' <summary>
	''' Copies the focused row into the edit line.
	''' </summary>
	Private Sub lvwBillingRates_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)

		PopulateCurrentBillingRate()

	End Sub

	Private Sub lvwBillingRates_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lvwBillingRates.KeyPress

		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		' Enter in the rate list moves focus to the rate code box for editing.
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			txtBillingRateCode.Focus()
		End If

		' The key is passed back unchanged; it is suppressed only if its code is 0.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Each customer text box marks the form dirty on change; the Dirty setter ignores this while
	''' Populated is False.
	''' </summary>
	Private Sub txtAddress1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress1.TextChanged
		Dirty = True
	End Sub

	Private Sub txtAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress1.Enter
		Call SelectText(txtAddress1, 0)
	End Sub

	Private Sub txtAddress2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress2.TextChanged
		Dirty = True
	End Sub

	Private Sub txtAddress2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress2.Enter
		Call SelectText(txtAddress2, 0)
	End Sub

	Private Sub txtAddress3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress3.TextChanged
		Dirty = True
	End Sub

	Private Sub txtAddress3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress3.Enter
		Call SelectText(txtAddress3, 0)
	End Sub

	Private Sub txtAddress4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress4.TextChanged
		Dirty = True
	End Sub

	Private Sub txtAddress4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress4.Enter
		Call SelectText(txtAddress4, 0)
	End Sub

	''' <summary>
	''' The rate boxes also open a rate edit, which disables the main Save button that Dirty = True
	''' has just enabled.
	''' </summary>
	Private Sub txtBillingRateCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBillingRateCode.TextChanged
		Dirty = True
		DirtyBillingRate = True
	End Sub

	Private Sub txtBillingRateCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBillingRateCode.Enter
		Call SelectText(txtBillingRateCode, 0)
	End Sub

	Private Sub txtClientNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtClientNumber.TextChanged
		Dirty = True
	End Sub

	Private Sub txtClientNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtClientNumber.Enter
		Call SelectText(txtClientNumber, 0)
	End Sub

	Private Sub txtCompanyName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyName.TextChanged
		Dirty = True
	End Sub

	Private Sub txtCompanyName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyName.Enter
		Call SelectText(txtCompanyName, 0)
	End Sub

	Private Sub txtPostcode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostCode.TextChanged
		Dirty = True
	End Sub

	Private Sub txtPostCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostCode.Enter
		Call SelectText(txtPostCode, 0)
	End Sub

	''' <summary>
	''' Same order as the rate code box: Dirty first, then DirtyBillingRate, so the rate edit layout
	''' applies last.
	''' </summary>
	Private Sub txtRate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRate.TextChanged
		Dirty = True
		DirtyBillingRate = True
	End Sub

	Private Sub txtRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRate.Enter
		Call SelectText(txtRate, 0)
	End Sub

	Private Sub txtRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRate.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' ValidDigit decides whether the key is kept; a returned 0 marks the key as handled, so it
		' is not typed.
		KeyAscii = ValidDigit(KeyAscii, True, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtRate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRate.Validating
		' Cancel is read and written back unchanged, so this handler never stops focus from
		' leaving the box.
		Dim Cancel As Boolean = eventArgs.Cancel
		' Len of a non-empty text is non-zero and counts as True, so only non-empty text is
		' reformatted with the #0.0000 mask.
		If Len(txtRate.Text) Then
			txtRate.Text = FormatString(txtRate.Text, "#0.0000")
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtSpecialTerms_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpecialTerms.TextChanged
		Dirty = True
	End Sub

	Private Sub txtSpecialTerms_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpecialTerms.Enter
		Call SelectText(txtSpecialTerms, 0)
	End Sub

	''' <summary>
	''' Writes the customer's fields, trimmed, into the text boxes. The caller's Populated value is
	''' put back afterwards, so the fill does not mark the form dirty.
	''' </summary>
	Private Function PopulateCustomerControls(ByVal vobjCustomer As clsCustomer) As Boolean

		'fills the form from the relevant customer object

		On Error GoTo ErrLabel

		Dim blnPrevPopulated As Boolean

		blnPrevPopulated = Populated
		Populated = False

		With vobjCustomer

			txtCompanyName.Text = Trim$(.CustomerName)
			txtAddress1.Text = Trim$(.Address1)
			txtAddress2.Text = Trim$(.Address2)
			txtAddress3.Text = Trim$(.Address3)
			txtAddress4.Text = Trim$(.Address4)
			txtPostCode.Text = Trim$(.PostCode)
			txtClientNumber.Text = Trim$(.CustomerCode)
			txtPurchaseOrderNumber.Text = Trim$(.PurchaseOrderNumber)
			txtSpecialTerms.Text = Trim$(.SpecialTerms)

		End With

		Populated = blnPrevPopulated

		PopulateCustomerControls = True

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.PopulateCompanyControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Rebuilds the customer list box from mcolCustomers in collection order, so row n matches
	''' collection item n + 1.
	''' </summary>
	Private Sub PopulateCustomerList()

		On Error GoTo ErrLabel

		Dim objCustomer As clsCustomer

		Dim prevCursor As System.Windows.Forms.Cursor
		Dim lngSelectedIndex As Integer
		Dim lngMaxIndex As Integer

		' A wait cursor is shown during the fill and the previous cursor is put back afterwards.
		prevCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		lngSelectedIndex = -1
		lngMaxIndex = -1

		With lstCustomer
			.Items.Clear()

			For	Each objCustomer In mcolCustomers.CollectionObj

				' Each row holds the customer key as text alongside the customer name.
				.Items.Add(New DataItem(CStr(objCustomer.PKCustomer), objCustomer.CustomerName))
				lngMaxIndex = lngMaxIndex + 1

			Next objCustomer

			' Selecting row 0 raises SelectedIndexChanged; that handler reloads the customer only
			' when Populated is True.
			If .Items.Count > 0 Then
				.SelectedIndex = 0
			End If
		End With

		System.Windows.Forms.Cursor.Current = prevCursor

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.PopulateCustomerList"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub

	''' <summary>
	''' Clears the form for a new customer. The Insert mode set here survives Dirty = True, because
	''' only Dirty = False puts it back to Update.
	''' </summary>
	Public Sub ModificationAddNew()
		'sets the controls back to original values and enables addition of a new record.
		On Error GoTo ErrLabel

		ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert

		ClearControls(Me)

		' Both the in-memory rates and their rows are cleared, so the new customer starts with no
		' rates.
		mcolBillingRates.Clear()
		lvwBillingRates.Items.Clear()

		' Also leaves Populated True, so the Dirty assignment below takes effect.
		SetDefaultValues()

		tabPayandBill.SelectedIndex = 0

		' Opens the edit layout for the customer while no rate edit is open.
		Dirty = True
		DirtyBillingRate = False

		txtCompanyName.Focus()

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.ModificationAddNew"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub

	''' <summary>
	''' Returns True only when the user confirms and the library delete succeeds;
	''' ModificationActions resets Dirty either way.
	''' </summary>
	Public Function ModificationDeleteData() As Object

		'deletes the displayed customer record from the database
		On Error GoTo ErrLabel

		Dim strMsg As String
		Dim intResp As Integer
		Dim blnDeleted As Boolean
		Dim objCustomer As clsCustomer

		strMsg = "Are you sure you want to delete this Customer ?"
		intResp = MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

		' Answering No returns False without touching the data.
		If intResp = MsgBoxResult.Yes Then

			' The selected row maps to collection item index + 1; for example, row 0 is item 1.
			objCustomer = mcolCustomers.Item(lstCustomer.SelectedIndex + 1)
			blnDeleted = gobjVELRERIX.TorteTecDeleteEntity("customer", objCustomer)

			' After deletion the customers are reread and relisted; selecting row 0 reloads that
			' customer's rates before the list view is rebuilt.
			If blnDeleted Then
				ClearControls(Me)
				PopulateCustomerCollection()
				PopulateCustomerList()
				PopulateBillingRateListView()
			End If
		End If

		Return blnDeleted

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.ModificationDeleteData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Returns True when the save succeeded, as an Object; ModificationActions compares it with
	''' True.
	''' </summary>
	Public Function ModificationSave() As Object

		'saves the current record based on the modification mode
		Dim lngElement As Integer
		Dim blnOK As Boolean
		Dim blnSaved As Boolean

		blnOK = True

		Select Case ModificationMode

			Case qgModificationModeEnum.qgModificationModeInsert
				' After an insert the collection and list are reread, so the new customer appears
				' in name order and row 0 is reselected.
				blnSaved = InsertData

				If blnSaved Then
					PopulateCustomerCollection()
					PopulateCustomerList()
				Else
					blnOK = False
				End If

			Case qgModificationModeEnum.qgModificationModeUpdate

				' UpdateCustomer replaces mobjCustomer with the saved object, which is then copied
				' into the collection.
				blnSaved = UpdateData

				If blnSaved Then

					'copy the customer object to the collection
					CopyCustomerObjectToCollection(mcolCustomers, lstCustomer.SelectedIndex + 1, mobjCustomer)

					' blnSaved is reused here to mean that the listed name differs from the edited
					' name. The row index is saved before Text is assigned and put back after it.
					blnSaved = lstCustomer.Text <> txtCompanyName.Text
					If blnSaved Then
						lngElement = lstCustomer.SelectedIndex
						lstCustomer.Text = txtCompanyName.Text
						lstCustomer.SelectedIndex = lngElement
					End If
				Else
					blnOK = False
				End If

		End Select

		Return blnOK

	End Function

	''' <summary>
	''' Refills the customer fields from mobjCustomer when customers exist, otherwise blanks the
	''' form; the rate list is not reloaded here.
	''' </summary>
	Public Function ModificationUndo() As Object
		
		'resets all fields to their original states

		On Error GoTo ErrLabel

		If mcolCustomers.Count > 0 Then
			PopulateCustomerControls(mobjCustomer)
		Else
			ClearControls(Me)
			SetDefaultValues()
		End If

		Return (True)

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.ModificationUndo"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Dispatches a button action. Save resets the flags only when ModificationSave returns True,
	''' so a failed save leaves the form dirty with its edits intact.
	''' </summary>
	Private Sub ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum)

		'user has launched the form and is changing the data on the form

		On Error GoTo ErrLabel

		Select Case vlngAction
			Case qgModificationActionEnum.qgModificationActionAddNew
				ModificationAddNew()
			Case qgModificationActionEnum.qgModificationActionDelete
				ModificationDeleteData()
				' Resets the buttons and sets Update mode whether or not the delete went ahead.
				Dirty = False
			Case qgModificationActionEnum.qgModificationActionUndo
				ModificationUndo()
				Dirty = False
			Case qgModificationActionEnum.qgModificationActionClose
				Close()
			Case qgModificationActionEnum.qgModificationActionSave
				' The two steps restore Populated and then put the form back in the default state
				' with Update mode; after an insert, later saves update the new customer.
				If ModificationSave = True Then
					Populated = True
					Dirty = False
				End If
		End Select

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.ModificationActions"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub

	''' <summary>
	''' Inserts the customer and then all its rates inside one transaction; a failure at either step
	''' rolls back both.
	''' </summary>
	Private Function InsertData() As Boolean

		On Error GoTo ErrLabel

		Dim lngPKCustomer As Integer
		Dim strMessage As String
		Dim blnOK As Boolean

		strMessage = ""
		' A failed begin leaves blnOK False with the open-transaction message; when a later step
		' fails and the rollback succeeds, that step's message is kept.
		blnOK = True

		' Start the transaction.
		blnOK = gobjVELRERIX.TorteTecBeginTransaction()
		' InsertCustomer must run first, because the rates need the key it returns in
		' lngPKCustomer.
		If blnOK Then
			' Insert customer
			If InsertCustomer(lngPKCustomer) Then
				' Insert billing rates
				If InsertBillingRates(lngPKCustomer) Then
					blnOK = True
				Else
					blnOK = False
					strMessage = "Billing rate details could not be inserted"
				End If
			Else
				blnOK = False
				strMessage = "Customer details could not be inserted"
			End If

			If blnOK Then
				' Commit the transaction.
				If Not gobjVELRERIX.TorteTecCommitTransaction() Then
					strMessage = "Failed to commit transaction"
					blnOK = False
				End If
			Else
				' Rollback the transaction.
				If Not gobjVELRERIX.TorteTecRollbackTransaction() Then
					strMessage = "Failed to rollback the transaction"
					blnOK = False
				End If
			End If
		Else
			strMessage = "Failed to open transaction"
		End If

		' Every failure path, including a failed commit or rollback, shows exactly one message.
		If Not blnOK Then
			DisplayInformationMessage(strMessage)
		End If

		Return blnOK

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.InsertData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Updates the customer, deletes the queued rates and then writes the remaining rates in one
	''' transaction. Only the customer update and the transaction calls decide whether it commits or
	''' rolls back; the rate calls' results are not read.
	''' </summary>
	Private Function UpdateData() As Boolean

		'updates the existing customer and its billing rates.
		On Error GoTo ErrLabel

		Dim blnOK As Boolean
		Dim strMessage As String

		blnOK = True
		strMessage = ""

		' Start the transaction.
		blnOK = gobjVELRERIX.TorteTecBeginTransaction()
		If blnOK Then
			' Update customer details.
			If UpdateCustomer(mobjCustomer.PKCustomer) Then
				' Queued deletions run before the updates, inside the same transaction.
				DeleteBillingRates()
				' Update the billing rates.
				UpdateBillingRates(mobjCustomer.PKCustomer)
			Else
				blnOK = False
				strMessage = "Customer details could not be updated"
			End If
			If blnOK Then
				' Commit the transaction.
				If Not gobjVELRERIX.TorteTecCommitTransaction() Then
					strMessage = "Failed to commit transaction"
					blnOK = False
				End If
			Else
				' Rollback the transaction.
				If Not gobjVELRERIX.TorteTecRollbackTransaction() Then
					strMessage = "Failed to rollback the transaction"
					blnOK = False
				End If
			End If
		Else
			strMessage = "Failed to open transaction"
		End If

		If Not blnOK Then
			DisplayInformationMessage(strMessage)
		End If

		Return blnOK

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.UpdateData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Builds a new customer from the controls and inserts it; rlngPKCustomer is passed on to the
	''' insert call for the new key.
	''' </summary>
	Private Function InsertCustomer(ByRef rlngPKCustomer As Integer) As Boolean

		On Error GoTo ErrLabel

		Dim objCustomer As New clsCustomer
		Dim objCustomers As clsCustomers
		Dim objErrors As VELRERIX.clsTALMEVIKErrors
		Dim blnOK As Boolean

		If CopyControlsToCustomerObject(objCustomer) Then
			objErrors = New VELRERIX.clsTALMEVIKErrors
			blnOK = True
		Else
			blnOK = False
		End If

		If blnOK Then
			' Insert customer
			blnOK = gobjVELRERIX.TorteTecInsertEntity("Customer", objCustomer, rlngPKCustomer)
			If blnOK Then
				If blnOK Then
					' The new key is written back onto the inserted object.
					objCustomer.PKCustomer = rlngPKCustomer
				End If
			End If
		Else
			blnOK = False
		End If

		objCustomer = Nothing
		objCustomers = Nothing
		objErrors = Nothing

		Return blnOK

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.InsertCustomer"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Rereads the customer by key, overwrites its fields from the controls and updates it. Exactly
	''' one matching row is required; 0 or more than 1 shows a message and returns False.
	''' </summary>
	Private Function UpdateCustomer(ByVal vlngPKCustomer As Integer) As Boolean

		On Error GoTo ErrLabel

		Dim objCustomers As clsCustomers
		Dim objCustomer As clsCustomer
		Dim objErrors As VELRERIX.clsTALMEVIKErrors
		Dim blnOK As Boolean
		Dim blnCopied As Boolean

		' Read the customer.
		objCustomers = New clsCustomers
		' A failed read leaves blnOK False and shows "Problem reading data."
		blnOK = gobjVELRERIX.TorteTecSelectEntity("Customer", vlngPKCustomer, objCustomers)
		If blnOK Then
			Select Case objCustomers.Count
				Case 0
					DisplayInformationMessage("There is no Customer with this ID.")
					blnOK = False
				Case 1
					objCustomer = objCustomers.Item(1)
					If CopyControlsToCustomerObject(objCustomer) Then
						objErrors = New VELRERIX.clsTALMEVIKErrors
						blnCopied = True
					Else
						blnCopied = False
					End If
					If blnCopied Then
						blnOK = gobjVELRERIX.TorteTecUpdateEntity("Customer", objCustomer)
					Else
						blnOK = False
					End If
					' The freshly read and updated object becomes mobjCustomer, so
					' ModificationSave copies the saved values into the collection.
					If blnCopied Then
						mobjCustomer = objCustomer
					End If
					objCustomer = Nothing
					objErrors = Nothing
				Case Else
					DisplayInformationMessage("There is more than one Customer with this ID.")
					blnOK = False
			End Select
		Else
			DisplayInformationMessage("Problem reading data.")
		End If

		objCustomers = Nothing

		Return blnOK

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.UpdateCustomer"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Copies the trimmed text box values onto the customer. FKCompany is set to the current
	''' company, which matches the filter PopulateCustomerCollection uses to list customers.
	''' </summary>
	Private Function CopyControlsToCustomerObject(ByRef robjCustomer As clsCustomer) As Boolean

		On Error GoTo ErrLabel

		With robjCustomer
			.CustomerName = Trim$(txtCompanyName.Text)
			.Address1 = Trim$(txtAddress1.Text)
			.Address2 = Trim$(txtAddress2.Text)
			.Address3 = Trim$(txtAddress3.Text)
			.Address4 = Trim$(txtAddress4.Text)
			.PostCode = Trim$(txtPostCode.Text)
			.CustomerCode = Trim$(txtClientNumber.Text)
			.PurchaseOrderNumber = Trim$(txtPurchaseOrderNumber.Text)
			.SpecialTerms = Trim$(txtSpecialTerms.Text)
			.FKCompany = gobjGlobalData.CurrentCompany.PKCompany
		End With

		Return True

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.CopyControlsToCustomerObject"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Copies field values into the existing collection element through CopyTableObjectValues, so
	''' the collection keeps its own object at that position.
	''' </summary>
	Private Function CopyCustomerObjectToCollection(ByRef rcolCustomers As clsCustomers, ByVal vlngElement As Integer, ByVal vobjCustomer As clsCustomer) As Boolean

		'copies the customer object to the collection
		On Error GoTo ErrLabel

		gobjVELRERIX.CopyTableObjectValues("Customer", vobjCustomer, rcolCustomers.Item(vlngElement))

		Return True

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.CopyCustomerObjectToCollection"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Resets the rate edit line to an empty code and a zero rate; Populated is not changed, so the
	''' TextChanged handlers run.
	''' </summary>
	Private Function ClearEditLineBillingRate()
		' Clear the edit line
		On Error GoTo ErrLabel

		txtBillingRateCode.Text = ""
		txtRate.Text = "0.0000"
		
		Return True

ErrLabel:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.ClearEditLineBillingRate"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Switches the rate buttons and list view between browsing and editing a rate.
	''' </summary>
	Private Sub EnableBillingRateControls(ByVal vlngState As qgFormStateEnum)
		'disables controls when entering billing rate details

		On Error GoTo ErrLabel

		Select Case vlngState

			Case qgFormStateEnum.qgFormStateDefault

				With lvwBillingRates
					.HideSelection = False
					.Enabled = True
				End With

				cmdAddNewRate.Enabled = True
				' Delete Rate is offered only when there is a rate to delete.
				If mcolBillingRates.Count > 0 Then
					cmdDeleteRate.Enabled = True
				Else
					cmdDeleteRate.Enabled = False
				End If
				cmdUndoRate.Enabled = False
				cmdSaveRate.Enabled = False
				' The main Save button follows Dirty once no rate edit is open.
				cmdSave.Enabled = Dirty
				
			Case qgFormStateEnum.qgFormStateModification

				' The list view is disabled and its selection hidden while a rate is being edited,
				' so the focused row, which cmdSaveRate_Click writes to, cannot change.
				With lvwBillingRates
					.FullRowSelect = True
					.HideSelection = True
					.Enabled = False
				End With

				cmdAddNewRate.Enabled = False
				cmdDeleteRate.Enabled = False
				cmdUndoRate.Enabled = True
				cmdSaveRate.Enabled = True
				cmdSave.Enabled = False

		End Select

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.EnableBillingRateControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub

	''' <summary>
	''' Copies the focused row into the edit line with Populated off, so the fill does not mark the
	''' form dirty.
	''' </summary>
	Private Function PopulateCurrentBillingRate() As Boolean

		'fills the edit line from the focused billing rate

		On Error GoTo ErrLabel

		Dim blnPrevPopulated As Boolean

		blnPrevPopulated = Populated
		Populated = False

		With lvwBillingRates
			If .Items.Count > 0 Then
				txtBillingRateCode.Text = .FocusedItem.Text
				' Sub item 1 holds the rate text written by PopulateBillingRateListView.
				With .FocusedItem.SubItems.Item(1)
					txtRate.Text = FormatString(.Text, "#0.0000")
				End With
			Else
				txtBillingRateCode.Text = ""
				txtRate.Text = "0.0000"
			End If
		End With

		Populated = blnPrevPopulated

		PopulateCurrentBillingRate = True

		Exit Function

ErrLabel:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.PopulateCurrentBillingRate"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Rebuilds the list view from mcolBillingRates; row n - 1 shows collection item n, with its
	''' key in Tag and its rate in sub item 1.
	''' </summary>
	Private Function PopulateBillingRateListView() As Boolean

		'fills the billing rate listview

		On Error GoTo ErrLabel

		Dim blnOK As Boolean
		Dim lngCount As Integer
		Dim objListItem As System.Windows.Forms.ListViewItem
		Dim objListViewSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
		Dim prevCursor As System.Windows.Forms.Cursor

		prevCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		blnOK = False

		With lvwBillingRates

			' Hidden while it is filled and shown again afterwards.
			.Visible = False
			.Items.Clear()
			.FullRowSelect = True

			' Add the billing rate items to the list.
			For	lngCount = 1 To mcolBillingRates.Count
				
				' Add a list item.
				objListItem = .Items.Insert(lngCount - 1, Trim$(mcolBillingRates.Item(lngCount).RateCode))
				' The key is stored as text; cmdDeleteRate_Click converts it back with CInt, and
				' -1 marks an unsaved rate.
				objListItem.Tag = CStr(mcolBillingRates.Item(lngCount).PKBillingRate)

				' Add a sub item.
				objListViewSubItem = objListItem.SubItems.Add("")

				' A zero rate is shown as the literal "0.0000"; other rates use the ##.0000 mask.
				If mcolBillingRates.Item(lngCount).RatePerHour = 0 Then
					objListViewSubItem.Text = "0.0000"
				Else
					objListViewSubItem.Text = FormatString(CStr(mcolBillingRates.Item(lngCount).RatePerHour), "##.0000")
				End If

			Next

			' Display the list.
			.Visible = True

			If .Items.Count > 0 Then
				' Focus goes to the first row, which PopulateCurrentBillingRate and the rate save
				' code then read.
				.FocusedItem = .Items.Item(0)
			End If

		End With

		'restores the cursor to the default pointer
		System.Windows.Forms.Cursor.Current = prevCursor

		objListItem = Nothing
		objListViewSubItem = Nothing

		' Fill successful
		blnOK = True

		Return blnOK

ErrLabel:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.PopulateBillingRateListView"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Loads the selected customer and its rates fresh from the database and fills every control.
	''' It ends with Populated True and both dirty flags cleared, which also sets Update mode.
	''' </summary>
	Private Sub PopulateCurrentCustomer()

		'fills the form from the relevant customer object

		On Error GoTo ErrLabel

		Dim blnPrevPopulated As Boolean
		Dim blnOK As Boolean
		Dim objCustomers As clsCustomers
		Dim lngPKCustomer As Integer

		blnPrevPopulated = Populated
		Populated = False

		' Populate the current customer controls
		' And related controls.
		If Not lstCustomer.SelectedIndex < 0 Then
			' List row n maps to collection item n + 1, which gives the customer key.
			lngPKCustomer = mcolCustomers.Item(lstCustomer.SelectedIndex + 1).PKCustomer

			' Populate the current customers billing rate.
			objCustomers = New clsCustomers
			' The customer is reread by key instead of taken from the collection.
			blnOK = gobjVELRERIX.TorteTecSelectEntity("Customer", lngPKCustomer, objCustomers)

			If blnOK Then
				mobjCustomer = objCustomers.Item(1)
			End If

			' Emptied first, so the select by FK below fills a clean collection.
			mcolBillingRates.Clear()

			' Loads all rates whose customer key matches, with no sort order given.
			blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("BillingRate", "Customer", mobjCustomer.PKCustomer, mcolBillingRates, "")

			PopulateCustomerControls(mobjCustomer)

			PopulateBillingRateListView()
			PopulateCurrentBillingRate()
		End If

		' Left True rather than restored, so the dirty resets below take effect.
		Populated = True

		Dirty = False
		DirtyBillingRate = False

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.PopulateCurrentCustomer"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub

	''' <summary>
	''' Stamps the new customer key on each in-memory rate and inserts it; stops at the first
	''' failure. An empty collection returns True.
	''' </summary>
	Private Function InsertBillingRates(ByVal vlngFKCustomer As Integer) As Boolean

		On Error GoTo ErrLabel

		Dim objBillingRate As clsBillingRate
		Dim blnOK As Boolean

		blnOK = True

		For	Each objBillingRate In mcolBillingRates.CollectionObj

			With objBillingRate
				' This replaces the -1 set by cmdSaveRate_Click with the key just created.
				.FKCustomer = vlngFKCustomer
				If True Then
					blnOK = gobjVELRERIX.TorteTecInsertEntity("BillingRate", objBillingRate, -1)
				Else
					blnOK = False
				End If
			End With

			If Not blnOK Then
				Exit For
			End If

		Next objBillingRate

		objBillingRate = Nothing

		Return blnOK

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.InsertBillingRates"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Replaces mcolCustomers with the current company's customers sorted by name and returns the
	''' library's select result.
	''' </summary>
	Public Function PopulateCustomerCollection()

		'populates the customer collection
		'with all the records in the database

		On Error GoTo ErrLabel

		mcolCustomers = New clsCustomers

		Return gobjVELRERIX.TorteTecSelectEntityByFK("Customer", "Company", gobjGlobalData.CurrentCompany.PKCompany, mcolCustomers, "tblCustomer.strCustomerName ASC")

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.PopulateCustomerCollection"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Deletes each queued rate key inside the caller's transaction and then empties the queue.
	''' Returns the result of the last select or delete, or False when nothing was queued.
	''' </summary>
	Private Function DeleteBillingRates() As Boolean

		' Delete the billing rates.

		On Error GoTo ErrLabel

		Dim objBillingRate As clsBillingRate
		Dim objBillingRates As clsBillingRates
		Dim intCount As Integer
		Dim intPKBillingRate As Integer
		Dim blnSelected As Boolean

		objBillingRates = New clsBillingRates
		For	intCount = 1 To mcolDeletedBillingRates.Count
			intPKBillingRate = mcolDeletedBillingRates.Item(intCount)
			' objBillingRates is shared by every pass of the loop.
			blnSelected = gobjVELRERIX.TorteTecSelectEntity("BillingRate", intPKBillingRate, objBillingRates)
			If blnSelected Then
				objBillingRate = objBillingRates.Item(1)
				With objBillingRate
					' Whatever row Item(1) holds, its key is set to the queued key, so the delete
					' targets the rate that was removed.
					.PKBillingRate = intPKBillingRate
					blnSelected = gobjVELRERIX.TorteTecDeleteEntity("BillingRate", objBillingRate)
				End With
			End If
		Next

		' Removed from the end backwards, so each index stays valid as items go; with 3 keys,
		' items 3, 2 and 1 are removed in that order.
		For intCount = mcolDeletedBillingRates.Count To 1 Step -1
			mcolDeletedBillingRates.Remove(intCount)
		Next

		objBillingRate = Nothing
		objBillingRates = Nothing

		Return blnSelected

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.DeleteBillingRates"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Inserts rates still keyed -1 under the given customer and updates the others; stops at the
	''' first failure. An empty collection returns False, since blnOK is never set.
	''' </summary>
	Private Function UpdateBillingRates(ByVal vlngFKCustomer As Integer) As Boolean

		On Error GoTo ErrLabel

		Dim objBillingRate As clsBillingRate
		Dim objErrors As VELRERIX.clsTALMEVIKErrors
		Dim blnOK As Boolean

		For	Each objBillingRate In mcolBillingRates.CollectionObj

			With objBillingRate

				If True Then
					If .PKBillingRate = -1 Then
						.FKCustomer = vlngFKCustomer
						blnOK = gobjVELRERIX.TorteTecInsertEntity("BillingRate", objBillingRate, -1)
					Else
						blnOK = gobjVELRERIX.TorteTecUpdateEntity("BillingRate", objBillingRate)
					End If
				Else
					blnOK = False
				End If

			End With

			If Not blnOK Then
				Exit For
			End If

		Next objBillingRate

		objBillingRate = Nothing
		objErrors = Nothing

		Return blnOK

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayandBill.UpdateBillingRates"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

End Class
