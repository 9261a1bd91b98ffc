' Maintains the P38A records of the current company in a Windows form: a list box shows unsent
' entries followed by entries already sent, and selecting one loads its fields into the edit
' controls. Loading runs Initialise, PopulateForm, PopulateP38AList and PopulateP38A in that order
' while the Populated flag is False, so text set by code does not mark the form dirty. Edits set
' Dirty, which calls EnableControls to switch the buttons between the default and modification
' states. Saving validates the focused control and the date pair, inserts or updates inside a
' transaction according to ModificationMode, and then rebuilds the list. Records already sent stay
' listed, but their fields are disabled using the comma-delimited key string built while listing.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VELRERIX
Friend Class frmP38A
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The two display states used by EnableControls. The default state allows Add New and blocks
	''' Save and Undo. The modification state does the opposite. Cancel is enabled in both.
	''' </summary>
	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification
	End Enum
	
	'Constants used to identify this form
	'e.g. when reporting errors
	Private Const mstr_MODULE_NAME As String = "frmP38A"
	
	'Control variable to indicate data
	'has been modified since last save
	Private mblnDirty As Boolean
	''' <summary>
	''' Guard flag. While it is False, the Dirty setter ignores assignments and the list selection
	''' handler loads no record, so text that code sets during loading is not treated as a user
	''' edit.
	''' </summary>
	Private mblnPopulated As Boolean
	
	'collection to store all of the P38As for the selected category
	Private mcolP38As As clsP38As
	
	'the current P38A
	Private mobjP38A As clsP38A
	
	''' <summary>
	''' Key of the company whose records are listed. It is read from the global company object in
	''' both Initialise and PopulateForm, and written into each saved record as FKCompany.
	''' </summary>
	Private mlngCurrentCompany As Integer
	''' <summary>
	''' Key of the selected record. The list selection handler sets it, PopulateP38A and UpdateP38As
	''' read it, InsertP38A passes it to the insert call, and PopulateP38AList uses it to choose
	''' which entry to reselect after a rebuild.
	''' </summary>
	Private mlngCurrentP38A As Integer
	''' <summary>
	''' Chooses between insert and update in ModificationSave. It is set to update when the list has
	''' unsent named entries. It is set to insert by ModificationAddNew, by an empty unsent list, or
	''' when a record fails to load.
	''' </summary>
	Private mlngModificationMode As qgModificationModeEnum
	''' <summary>
	''' Keys of already-sent records wrapped in commas, for example ",12,15,". EnableControls tests
	''' membership with InStr on ",key,", so key 1 never matches inside 12.
	''' </summary>
	Private mstrP38ASent As String
	
	''' <summary>
	''' Rebuilds the list from two queries: unsent records that have a surname, shown as forenames
	''' and surname, then sent records prefixed with Sent. Clearing the list resets the selection to
	''' -1, so the later SelectedIndex assignment always raises SelectedIndexChanged. If Populated
	''' is True at that point the handler loads the record; otherwise the caller must load it.
	''' </summary>
	Private Sub PopulateP38AList()
		'**Description: Populate P38A list
		
		On Error GoTo PROC_ERR
		
		Dim objCurP38A As clsP38A
		Dim objListbox As ListBox
		Dim objDataItem As DataItem
		Dim j As Integer
		' Index among the added unsent entries that matches mlngCurrentP38A. It stays 0 when there
		' is no match, including when the current record is one of the sent entries.
		Dim indexToSelect As Integer
		
		Dim objPrevCursor As Cursor
		' The previous cursor is kept so it can be put back after both queries.
		objPrevCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		lstP38A.Items.Clear()
		gobjGlobalData.ResubP38ACorrelationID = -1
		
		' A fresh collection is used for each query. After this method ends, mcolP38As holds the
		' sent records, not the unsent ones.
		mcolP38As = New clsP38As
		
		' The first query fills mcolP38As with the unsent records of the current company. When it
		' returns False, no unsent entries are listed and ModificationMode is left as it was.
		If gobjVELRERIX.TorteTecSelectP38AforXml(mlngCurrentCompany, mcolP38As) Then
			
			objListbox = lstP38A
			For Each objCurP38A In mcolP38As.CollectionObj
				' Records with an empty surname are left out, and j counts only the entries
				' actually added, so indexToSelect is a real list position. Example: records 5 (no
				' surname), 7 and 9 with current key 9 give entries 7 and 9, and indexToSelect 1.
				If Len(objCurP38A.Surname) > 0 Then
					objDataItem = New DataItem((objCurP38A.PKP38A), objCurP38A.Forenames & " " & objCurP38A.Surname)
					objListbox.Items.Add(objDataItem)
					If (mlngCurrentP38A = objCurP38A.PKP38A) Then
						indexToSelect = (j)
					End If
					j = j + 1
				End If
			Next objCurP38A
			'UPGRADE_NOTE: Object objListbox may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			objListbox = Nothing
			
			' Update mode is chosen when at least one unsent entry was listed. mobjP38A becomes
			' the first record returned, and DeleteP38A acts on it until a selection loads
			' another.
			If ((j) > 0) Then
				mobjP38A = mcolP38As.Item(1)
				ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
			Else
				ModificationMode = qgModificationModeEnum.qgModificationModeInsert
			End If
			
		End If
		
		mcolP38As = New clsP38As
		
		' Second query: records already sent. Each is listed with a Sent prefix, including any
		' without a surname, and its key is appended to mstrP38ASent.
		If gobjVELRERIX.TorteTecSelectP38ASent(mlngCurrentCompany, mcolP38As) Then
			objListbox = lstP38A
			' Starting with a comma and appending each key plus a comma makes every key
			' comma-bounded; keys 12 and 15 give ",12,15,". If this query returns False, the
			' string keeps its value from an earlier call.
			mstrP38ASent = ","
			For Each objCurP38A In mcolP38As.CollectionObj
				objListbox.Items.Add(New DataItem((objCurP38A.PKP38A), "Sent " & objCurP38A.Forenames & " " & objCurP38A.Surname))
				mstrP38ASent = mstrP38ASent & objCurP38A.PKP38A & ","
			Next objCurP38A
			'UPGRADE_NOTE: Object objListbox may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			objListbox = Nothing
		End If
		
		' Sent entries come after the unsent ones, so indexToSelect, counted over unsent entries
		' only, still points at the matching row. With no current key (0), the first row is
		' selected.
		With lstP38A
			If .Items.Count > 0 Then
				If mlngCurrentP38A > 0 Then
					.SelectedIndex = indexToSelect
					.SetSelected(.SelectedIndex, True)
				Else
					If .Items.Count > 0 Then
						.SelectedIndex = 0
						.SetSelected(.SelectedIndex, True)
					End If
				End If
			End If
		End With
		
		' This runs after the selection change above. When Populated is True, the handler's
		' PopulateP38A leaves the modification state, and this call returns the buttons to the
		' default state with Save and Undo disabled.
		EnableControls(qgFormStateEnum.qgFormStateDefault)
		
		System.Windows.Forms.Cursor.Current = objPrevCursor
		Exit Sub
PROC_ERR: 
		' Shared error pattern. When the source is still the plain project name, it is replaced
		' with the form and method name so the caller's handler can report where the error arose.
		' The error is then re-raised.
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.PopulateP38AList"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Sub
	
	
	''' <summary>
	''' Both combo events set Dirty directly. The Dirty setter ignores the change while Populated is
	''' False, so setting the section during loading does not enable Save.
	''' </summary>
	Private Sub cboP38ASection_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboP38ASection.TextChanged
		Dirty = True
	End Sub
	
	Private Sub cboP38ASection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboP38ASection.SelectedIndexChanged
		Dirty = True
	End Sub
	
	
	'----------------------------------------------------------------
	' BUTTONS
	'----------------------------------------------------------------
	Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click
		'**Description of function
		'**Design Document Reference
		
		ModificationAddNew()
		
	End Sub
	
	''' <summary>
	''' Closes without checking Dirty, so unsaved edits are dropped.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		Me.Close()
		
	End Sub
	
	''' <summary>
	''' Deletes the record held in mobjP38A without asking for confirmation.
	''' </summary>
	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
		
		DeleteP38A()
		
	End Sub
	''' <summary>
	''' Only the company key reaches the report parameters, not the selected record's key.
	''' </summary>
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		
		PrintP38ADetails()
		
	End Sub
	
	''' <summary>
	''' Validates, then saves. ValidateControl is called without a name, so it checks whichever
	''' control has focus; a control whose name has no case, such as a button, passes. The date pair
	''' is checked again here because the focused control may not be a date box.
	''' </summary>
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		'**Description: Save data
		'**Design Document Reference:
		
		On Error GoTo PROC_ERR
		
		'UPGRADE_NOTE: objResult was upgraded to objResult_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
		Dim objResult_Renamed As Object
		
		If ValidateControl() = True Then
			
			'validate elements outside of name, address NINumber, TaxCourt and CentralAssessed)
			If IsDate(Me.mecStartDate.Text) Then
				' The check uses strict less-than, so equal start and end dates pass. An end date
				' one day before the start is rejected, and focus moves to the end date.
				If Me.mecEndDate.Text <> DateEmpty Then
					If CDate(Me.mecEndDate.Text) < CDate(Me.mecStartDate.Text) Then
						DisplayValidationMessage("End Date must be after start date.")
						Me.mecEndDate.Focus()
						Exit Sub
					End If
				End If
			End If
			
			' ModificationSave returns a Boolean boxed as Object. With Option Strict Off, the
			' comparison below converts it.
			objResult_Renamed = ModificationSave
			
			' Clearing Dirty resets mblnDirty and puts the buttons back into the default state.
			' After a failed save the form stays dirty, so the user can correct the data and save
			' again.
			If objResult_Renamed = True Then
				Dirty = False
			End If
			
		End If
		
		Exit Sub
		
' Every error raised during the save is reported here and is not re-raised. This includes an
' unparsable date from CDate in CopyControlsToP38AObject and errors from the transaction calls.
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.cmdSave_Click"
			End If
			DisplayErrorMessage(VB.Err)
		End With
	End Sub
	
	''' <summary>
	''' Reloads the current record from the store, overwriting unsaved edits in the controls. It
	''' also re-enables the list that ModificationAddNew disabled.
	''' </summary>
	Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click
		PopulateP38A(mlngCurrentP38A)
	End Sub
	
	Private Sub frmP38A_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			ShowHelp(Me)
		End If
	End Sub
	
	''' <summary>
	''' Any error raised anywhere in Initialise ends up here and is displayed, not re-raised.
	''' </summary>
	Private Sub frmP38A_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		On Error GoTo PROC_ERR
		
		Initialise()
		
		Exit Sub
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.Form_Load"
			End If
			DisplayErrorMessage(VB.Err)
		End With
	End Sub
	
	''' <summary>
	''' Populated is set False first, so the Dirty assignments caused by SetDefaultValues and the
	''' loading steps are ignored. Dirty = False only takes effect because PopulateForm leaves
	''' Populated True; it then puts the buttons into the default state before Populated is set True
	''' again.
	''' </summary>
	Private Function Initialise() As Boolean
		'**Description: Initialise form
		'**Design Document Reference:
		
		On Error GoTo PROC_ERR
		
		Populated = False
		
		DisplayFormIcon(Me)
		
		' load current company object
		mlngCurrentCompany = gobjGlobalData.CurrentCompany.PKCompany
		
		'Set the default values
		SetDefaultValues()
		
		PopulateForm()
		Dirty = False
		
		Populated = True
		
		Exit Function
		
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.Initialise"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function
	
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
	
	''' <summary>
	''' Setting Dirty while Populated is False changes nothing, not even mblnDirty. Otherwise the
	''' setter stores the value and calls EnableControls with the modification state for True or the
	''' default state for False.
	''' </summary>
	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
		End Get
		Set(ByVal Value As Boolean)
			'*Description: Flag to track whether data has been altered on the form
			
			On Error GoTo PROC_ERR
			
			Dim lngActive As Integer
			
			If Populated = True Then
				
				If Value = True Then
					lngActive = qgFormStateEnum.qgFormStateModification
				Else
					lngActive = qgFormStateEnum.qgFormStateDefault
				End If
				
				mblnDirty = Value
				EnableControls(lngActive)
				
			End If
			
			Exit Property
			
PROC_ERR: 
			With VB.Err
				If UCase(.Source) = "NORSAVEL" Then
					.Source = "frmP38A.Dirty (Property Let)"
				End If
				.Raise(VB.Err.Number, .Source, VB.Err.Description)
			End With
		End Set
	End Property
	
	'----------------------------------------------------------------
	' LISTBOXES
	'----------------------------------------------------------------
	Private Sub lstP38A_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstP38A.SelectedIndexChanged
		'**Description Filter list and populate when current selection changes
		
		Dim objDataItem As DataItem
		
		' SelectedIndex is -1 after the list is cleared, and nothing is loaded then.
		If lstP38A.SelectedIndex < 0 Then
			Exit Sub
		End If
		
		' Each list entry is a DataItem holding the record key. The key is stored even while
		' Populated is False, so PopulateForm can load that record afterwards.
		objDataItem = lstP38A.Items(lstP38A.SelectedIndex)
		mlngCurrentP38A = objDataItem.ID
		
		If Populated Then
			PopulateP38A(mlngCurrentP38A)
		End If
		
	End Sub
	
	Private Sub mecEndDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecEndDate.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub mecEndDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecEndDate.Enter
		SelectMaskedEditText(mecEndDate, 0)
	End Sub
	
	''' <summary>
	''' Setting Cancel keeps focus in the date box until ValidateControl accepts the text. The
	''' incoming Cancel value is kept when validation passes.
	''' </summary>
	Private Sub mecEndDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecEndDate.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not ValidateControl("mecEndDate") Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	'----------------------------------------------------------------
	' MASKED EDIT BOXES
	'----------------------------------------------------------------
	Private Sub mecStartDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStartDate.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub mecStartDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStartDate.Enter
		SelectMaskedEditText(mecStartDate, 0)
	End Sub
	
	Private Sub mecStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecStartDate.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not ValidateControl("mecStartDate") Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Called from Initialise. The list is built while Populated is False, so its selection only
	''' records mlngCurrentP38A, and PopulateP38A then loads that record explicitly. With an empty
	''' list, mlngCurrentP38A keeps its earlier value, 0 on first load. Items A and B are added on
	''' each call, so a second call would list them twice.
	''' </summary>
	Private Sub PopulateForm()
		'**Description:
		'**Design Document Reference:
		
		On Error GoTo PROC_ERR
		
		Populated = False
		
		'If populating the form for the first time
		'set the display mode to default.
		EnableControls(qgFormStateEnum.qgFormStateDefault)
		
		' load current company object
		mlngCurrentCompany = gobjGlobalData.CurrentCompany.PKCompany
		
		PopulateP38AList()
		
		With cboP38ASection
			.Items.Add("A")
			.Items.Add("B")
		End With
		
		cboP38ASection.SelectedIndex = 0
		
		PopulateP38A(mlngCurrentP38A)
		Populated = True
		
		Exit Sub
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.str_PROC_NAME"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Sub
	
	''' <summary>
	''' Sets the buttons for the given state and enables Delete only when the list has entries. The
	''' employee fields are enabled only when mlngCurrentP38A is not among the sent keys. Example:
	''' with ",12,15," and current key 15, ",15," is found and the fields are disabled; with current
	''' key 1 nothing is found and they stay enabled.
	''' </summary>
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
		'**Description: Enable, Disable appropriate controls depending
		' on form state
		'**Design Document Reference: 1.1.3.2.3
		
		On Error GoTo PROC_ERR
		
		Dim blnEmployeeEnabled As Boolean
		
		Select Case vlngState
			Case qgFormStateEnum.qgFormStateDefault
				cmdSave.Enabled = False
				cmdCancel.Enabled = True
				cmdAddNew.Enabled = True
				cmdUndo.Enabled = False
				
			Case qgFormStateEnum.qgFormStateModification
				cmdSave.Enabled = True
				cmdCancel.Enabled = True
				cmdAddNew.Enabled = False
				cmdUndo.Enabled = True
				
		End Select
		
		If lstP38A.Items.Count() = 0 Then
			cmdDelete.Enabled = False
		Else
			cmdDelete.Enabled = True
		End If
		
		'check if P38A already sent
		If InStr(mstrP38ASent, "," & mlngCurrentP38A & ",") = 0 Then
			'only allow modifications if not already sent
			blnEmployeeEnabled = True
		Else
			'disable
			blnEmployeeEnabled = False
		End If
		
		txtSurname.Enabled = blnEmployeeEnabled
		txtForenames.Enabled = blnEmployeeEnabled
		txtEmployeeAddress(0).Enabled = blnEmployeeEnabled
		txtEmployeeAddress(1).Enabled = blnEmployeeEnabled
		txtEmployeeAddress(2).Enabled = blnEmployeeEnabled
		txtEmployeeAddress(3).Enabled = blnEmployeeEnabled
		txtEmployeePostCode.Enabled = blnEmployeeEnabled
		txtCountry.Enabled = blnEmployeeEnabled
		txtNINumber.Enabled = blnEmployeeEnabled
		txtWorkType.Enabled = blnEmployeeEnabled
		mecStartDate.Enabled = blnEmployeeEnabled
		mecEndDate.Enabled = blnEmployeeEnabled
		txtTotalPay.Enabled = blnEmployeeEnabled
		cboP38ASection.Enabled = blnEmployeeEnabled
		
		Exit Sub
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.EnableControls"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Sub
	
	Private Sub txtTotalPay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalPay.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtTotalPay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalPay.Enter
		SelectText(txtTotalPay, 0)
	End Sub
	
	Private Sub txtSurname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtSurname_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.Enter
		SelectText(txtSurname, 0)
	End Sub
	
	''' <summary>
	''' Filters keystrokes. Letters, apostrophe and hyphen pass, and codes up to 26 pass (control
	''' keys such as Backspace, code 8). Space passes only when the box already holds non-blank
	''' text. Anything else becomes 0 and is marked Handled so it is not inserted. Example: typing 7
	''' gives code 55, which is not in the set and is above 26, so it is dropped.
	''' </summary>
	Private Sub txtSurname_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSurname.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If InStr(1, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-", UCase(Chr(KeyAscii))) = 0 And KeyAscii > 26 Then
			If KeyAscii = 32 Then
				'allow space, unless it is the first character entered
				If Trim(txtSurname.Text) = "" Then
					KeyAscii = 0
				End If
			Else
				KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtSurname_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSurname.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not ValidateControl("txtSurname") Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Checks one control by name and shows a message for the first failure found. With no name, it
	''' uses the name of the focused control, and names with no case return True. A date failure
	''' exits before the result is assigned, so the function returns False by default.
	''' </summary>
	Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
		'**Description Control level validation. If all validation tests
		' are passed for a particular control, the return value
		' remains True. Each control can fail validation in
		' serveral ways and each failure will produce a
		' discrete warning message.
		
		'**Design Document Reference:
		
		On Error GoTo PROC_ERR
		
		Dim blnReturn As Boolean
		Dim strControlName As String
		Dim objControl As System.Windows.Forms.Control
		Dim strP38ASection As String
		
		'local copy
		blnReturn = True
		
		If vstrControlName <> "" Then
			strControlName = vstrControlName
		Else
			objControl = Me.ActiveControl
			strControlName = objControl.Name
		End If
		
		'validate control according to name
		Select Case strControlName
			
			' An empty NI number passes. Otherwise, a length under 8 and a length of exactly 8
			' fail with separate messages. The characters are then checked in order: two letters,
			' six digits, and a ninth that is a letter or a space. Only a ninth letter leads to
			' IsValidNINumber, which is also the only check that looks past the ninth character.
			' Example: AB123456 plus a space passes without that call, while AB123456C goes on to
			' it.
			Case "txtNINumber"
				If txtNINumber.Text <> "" Then
					'letter first, so need to do seperate tests
					strP38ASection = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
					If Len(txtNINumber.Text) < 8 Then
						DisplayWarningMessage("NI number must be 9 characters.")
						blnReturn = False
					ElseIf Len(txtNINumber.Text) = 8 Then 
						DisplayWarningMessage("Last character on NI Number must be a space or a valid character not blank.")
						blnReturn = False
					Else
						If InStr(strP38ASection, UCase(LeftString(txtNINumber.Text, 1))) = 0 Then
							DisplayWarningMessage("First character must be alphabetical. Invalid NI Number")
							blnReturn = False
						Else
							'char 2 must be a letter
							If InStr(strP38ASection, UCase(Mid(txtNINumber.Text, 2, 1))) = 0 Then
								DisplayWarningMessage("Second character must be alphabetical. Invalid NI Number")
								blnReturn = False
							Else
								If Not IsNumericNet(Mid(txtNINumber.Text, 3, 1)) Then
									DisplayWarningMessage("Third character must be Numeric. Invalid NI Number")
									blnReturn = False
								Else
									If Not IsNumericNet(Mid(txtNINumber.Text, 4, 1)) Then
										DisplayWarningMessage("Fourth character must be Numeric. Invalid NI Number")
										blnReturn = False
									Else
										If Not IsNumericNet(Mid(txtNINumber.Text, 5, 1)) Then
											DisplayWarningMessage("Fifth character must be Numeric. Invalid NI Number")
											blnReturn = False
										Else
											If Not IsNumericNet(Mid(txtNINumber.Text, 6, 1)) Then
												DisplayWarningMessage("Sixth character must be Numeric. Invalid NI Number")
												blnReturn = False
											Else
												If Not IsNumericNet(Mid(txtNINumber.Text, 7, 1)) Then
													DisplayWarningMessage("Seventh character must be Numeric. Invalid NI Number")
													blnReturn = False
												Else
													If Not IsNumericNet(Mid(txtNINumber.Text, 8, 1)) Then
														DisplayWarningMessage("Eighth character must be Numeric. Invalid NI Number")
														blnReturn = False
													Else
														'finally the last character
														'may be a letter or a space
														If InStr(strP38ASection, UCase(Mid(txtNINumber.Text, 9, 1))) = 0 Then
															' At least nine characters exist here, because
															' shorter text was rejected above, so Mid returns a
															' real ninth character.
															If UCase(Mid(txtNINumber.Text, 9, 1)) = " " Then
																blnReturn = True
															Else
																DisplayWarningMessage("Last character must be alphabetical. Invalid NI Number")
																blnReturn = False
															End If
														Else
															If Not IsValidNINumber((txtNINumber.Text)) Then
																If Len(txtNINumber.Text) = 8 Then
																	DisplayWarningMessage("Last character on NI Number must be a space or a valid character not blank.")
																	blnReturn = False
																Else
																	DisplayWarningMessage("Invalid NI Number.")
																	blnReturn = False
																End If
															Else
																blnReturn = True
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
				
			' Forenames and surname use the same allowed characters as their KeyPress filters.
			' ValidateName receives the trimmed text, so leading and trailing spaces do not count.
			Case "txtForenames"
				If Not gobjVELRERIX.ValidateName(Trim(txtForenames.Text), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
					blnReturn = False
					DisplayValidationMessage("A Forename must only contain alpha characters and be upto 35 characters in length")
				End If
				
			Case "txtSurname"
				If Not gobjVELRERIX.ValidateName(Trim(txtSurname.Text), "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-") Then
					blnReturn = False
					DisplayValidationMessage("Surname contains an invalid character")
				End If
				
			' One or two characters fail with their own message. An empty postcode is not caught
			' by the length test and still goes to CheckPostcode, so CheckPostcode decides whether
			' a blank postcode passes.
			Case "txtEmployeePostCode"
				If Len(txtEmployeePostCode.Text) > 0 And Len(txtEmployeePostCode.Text) < 3 Then
					DisplayValidationMessage("Postcode must be at least 3 characters long.")
					blnReturn = False
				ElseIf Not CheckPostcode(txtEmployeePostCode.Text) Then 
					DisplayValidationMessage("Invalid UK postcode. Non UK postcodes should be entered into address line 4.")
					blnReturn = False
				End If
				
			' Text equal to DateEmpty, an unfilled mask, passes. Text that is not a date exits at
			' once, returning False.
			Case "mecStartDate"
				If mecStartDate.Text <> DateEmpty Then
					If Not IsDate(Me.mecStartDate.Text) Then
						DisplayValidationMessage("Start date is not a valid date.")
						blnReturn = False
						Exit Function
					End If
				End If
				
			' The end date is also compared with the start date when both parse, using the same
			' strict less-than as cmdSave_Click.
			Case "mecEndDate"
				If mecEndDate.Text <> DateEmpty Then
					If Not IsDate(Me.mecEndDate.Text) Then
						DisplayValidationMessage("End date is not a valid date.")
						blnReturn = False
						Exit Function
					End If
					If IsDate(Me.mecStartDate.Text) Then
						If CDate(Me.mecEndDate.Text) < CDate(Me.mecStartDate.Text) Then
							DisplayValidationMessage("End Date must be after start date.")
							blnReturn = False
						End If
					End If
				End If
				
		End Select
		
		'return control validation result
		ValidateControl = blnReturn
		
		Exit Function
		
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.ValidateControl"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function
	
	Private Sub txtForenames_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForenames.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtForenames_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForenames.Enter
		SelectText(txtForenames, 0)
	End Sub
	
	Private Sub txtForenames_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtForenames.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If InStr(1, "ABCDEFGHIJKLMNOQPRSTUVWXYZ'-", UCase(Chr(KeyAscii))) = 0 And KeyAscii > 26 Then
			If KeyAscii = 32 Then
				'allow space, unless it is the first character entered
				If Trim(txtForenames.Text) = "" Then
					KeyAscii = 0
				End If
			Else
				KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Index identifies which of the four address boxes raised the event; a change in any of them
	''' marks the form dirty.
	''' </summary>
	Private Sub txtEmployeeAddress_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeAddress.TextChanged
		Dim Index As Short = txtEmployeeAddress.GetIndex(eventSender)
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtEmployeeAddress_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeAddress.Enter
		Dim Index As Short = txtEmployeeAddress.GetIndex(eventSender)
		SelectText(txtEmployeeAddress(Index), 0)
	End Sub
	
	''' <summary>
	''' Unlike the other Validating handlers, this one traps errors and re-raises them with its own
	''' source. It reaches PROC_EXIT and sets eventArgs.Cancel only when no error occurs.
	''' </summary>
	Private Sub txtForenames_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtForenames.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		On Error GoTo PROC_ERR
		
		If Not ValidateControl("txtForenames") Then
			Cancel = True
		End If
		
		GoTo PROC_EXIT
		
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.txtForenames_Validate"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
		
PROC_EXIT: 
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtEmployeePostCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeePostCode.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtEmployeePostCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeePostCode.Enter
		SelectText(txtEmployeePostCode, 0)
	End Sub
	
	''' <summary>
	''' ValidAlphaNumeric returns 0 for a rejected key, which is then marked Handled. The same
	''' pattern filters the country and NI number boxes.
	''' </summary>
	Private Sub txtEmployeePostCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeePostCode.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidAlphaNumeric(KeyAscii, True, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtEmployeePostCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmployeePostCode.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not ValidateControl("txtEmployeePostCode") Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtCountry_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCountry.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtCountry_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCountry.Enter
		SelectText(txtCountry, 0)
	End Sub
	
	Private Sub txtCountry_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCountry.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidAlphaNumeric(KeyAscii, True, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtNINumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNINumber.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtNINumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNINumber.Enter
		SelectText(txtNINumber, 0)
	End Sub
	
	Private Sub txtNINumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNINumber.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidAlphaNumeric(KeyAscii, True, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtNINumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNINumber.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not ValidateControl("txtNINumber") Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' ValidDigit filters the pay box with the same return-zero-to-reject pattern.
	''' </summary>
	Private Sub txtTotalPay_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalPay.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Reformats the pay text on leaving the box. Cancel is passed through unchanged, so this
	''' handler never keeps focus.
	''' </summary>
	Private Sub txtTotalPay_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTotalPay.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		FormatNumber_Renamed(txtTotalPay, 2)
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtWorkType_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWorkType.TextChanged
		If Populated Then
			Dirty = True
		End If
	End Sub
	
	Private Sub txtWorkType_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWorkType.Enter
		SelectText(txtWorkType, 0)
	End Sub
	
	''' <summary>
	''' Loads one record by key into the controls with Populated False, so the text changes do not
	''' set Dirty. When the read fails, the controls keep their current text and the mode switches
	''' to insert. In both cases the buttons go to the modification state, the list is re-enabled
	''' and Populated is set True. It returns True unless an error is raised.
	''' </summary>
	Private Function PopulateP38A(ByVal vlngPKP38A As Integer) As Boolean
		'**Description:
		'**Design Document Reference:
		
		On Error GoTo PROC_ERR
		
		'UPGRADE_NOTE: objP38A was upgraded to objP38A_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
		Dim objP38A_Renamed As clsP38A
		Dim blnReturn As Boolean
		
		blnReturn = True
		Populated = False
		
		Dim objP38As As New clsP38As
		
		If gobjVELRERIX.TorteTecSelectEntity("P38A", vlngPKP38A, objP38As) Then
			' Only the first record of the result is used.
			objP38A_Renamed = objP38As.Item(1)
			
			txtSurname.Text = Trim(objP38A_Renamed.Surname)
			txtForenames.Text = Trim(objP38A_Renamed.Forenames)
			
			txtEmployeeAddress(0).Text = Trim(objP38A_Renamed.Address1)
			txtEmployeeAddress(1).Text = Trim(objP38A_Renamed.Address2)
			txtEmployeeAddress(2).Text = Trim(objP38A_Renamed.Address3)
			txtEmployeeAddress(3).Text = Trim(objP38A_Renamed.Address4)
			txtEmployeePostCode.Text = Trim(objP38A_Renamed.Postcode)
			txtCountry.Text = Trim(objP38A_Renamed.Country)
			txtNINumber.Text = Trim(objP38A_Renamed.NINumber)
			txtWorkType.Text = Trim(objP38A_Renamed.WorkType)
			
			' A stored date equal to 1 January 1800 is shown as an empty box. The mask is removed
			' before the text is cleared and then applied again, so the box shows an unfilled
			' mask.
			If objP38A_Renamed.StartDate = #1/1/1800# Then
				Me.mecStartDate.Mask = ""
				Me.mecStartDate.Text = ""
				Me.mecStartDate.Mask = DateMask()
			Else
				mecStartDate.Text = FormatString(objP38A_Renamed.StartDate, DateFormat())
				ToolTip1.SetToolTip(mecStartDate, mecStartDate.Text)
			End If
			
			If objP38A_Renamed.EndDate = #1/1/1800# Then
				Me.mecEndDate.Mask = ""
				Me.mecEndDate.Text = ""
				Me.mecEndDate.Mask = DateMask()
			Else
				mecEndDate.Text = FormatString(objP38A_Renamed.EndDate, DateFormat())
				ToolTip1.SetToolTip(mecEndDate, mecEndDate.Text)
			End If
			
			' The pay is formatted with the pattern ending in 0.00, so a stored 1234.5 appears as
			' 1234.50.
			txtTotalPay.Text = FormatString(objP38A_Renamed.TotalPay, "################0.00")
			
			With objP38A_Renamed
				' Only A or B is shown; any other stored section falls back to the first item, A.
				If .Section = "A" Or .Section = "B" Then
					cboP38ASection.Text = .Section
				Else
					cboP38ASection.SelectedIndex = 0
				End If
			End With
			
			' mobjP38A is replaced only on a successful read, so after a failed read DeleteP38A
			' still acts on the record loaded before.
			mobjP38A = objP38As.Item(1)
			objP38A_Renamed = Nothing
		Else
			ModificationMode = qgModificationModeEnum.qgModificationModeInsert
		End If
		
		' This leaves Save and Undo enabled. Callers that need the default state, such as
		' PopulateP38AList and Initialise, reset it afterwards.
		EnableControls(qgFormStateEnum.qgFormStateModification)
		' Re-enables the list that ModificationAddNew disables.
		lstP38A.Enabled = True
		Populated = True
		
		PopulateP38A = blnReturn
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.PopulateP38A"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Prepares the form for a new record: insert mode, cleared controls, default date and pay
	''' values, and section A. The list is disabled so a selection cannot replace the half-entered
	''' record; it is enabled again when PopulateP38A runs after a save or Undo. Dirty = True, set
	''' last, enables Save and Undo and disables Add New.
	''' </summary>
	Public Sub ModificationAddNew()
		'*Description: Clear the new controls and select the name control
		
		On Error GoTo PROC_ERR
		
		ModificationMode = qgModificationModeEnum.qgModificationModeInsert
		ClearControls(Me)
		
		SetDefaultValues()
		lstP38A.Enabled = False
		cboP38ASection.SelectedIndex = 0
		Dirty = True
		
		Exit Sub
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.ModificationAddNew"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Sub
	
	''' <summary>
	''' Dispatches to InsertData or UpdateData according to ModificationMode. After success it
	''' rebuilds the list, which reloads the current record through the selection handler. If
	''' ModificationMode holds any other value, nothing is saved and True is still returned.
	''' </summary>
	Public Function ModificationSave() As Object
		'**Description: Generic modification save function
		'**Design Document Reference:
		
		Dim blnReturn As Boolean
		
		blnReturn = True
		
		Select Case ModificationMode
			Case qgModificationModeEnum.qgModificationModeInsert
				If InsertData() Then
					blnReturn = True
				Else
					blnReturn = False
				End If
				
			Case qgModificationModeEnum.qgModificationModeUpdate
				If UpdateData() Then
					blnReturn = True
				Else
					blnReturn = False
				End If
				
		End Select
		
		If blnReturn Then
			PopulateP38AList()
		End If
		
		ModificationSave = blnReturn
	End Function
	
	''' <summary>
	''' Wraps InsertP38A in a transaction: begin, insert, then commit on success or roll back on
	''' failure. A failed insert that rolls back cleanly shows no message here; only transaction
	''' failures get an information message. Any correlation row that CopyControlsToP38AObject
	''' inserts is created between the begin and the commit or rollback.
	''' </summary>
	Private Function InsertData() As Boolean
		'**Description: Insert new data
		'**Design Document Reference:
		
		On Error GoTo PROC_ERR
		
		Dim blnReturn As Boolean
		Dim strMessage As String = ""
		
		'begin DB transaction.  All SQL statements
		'from this point are temporary until committed
		blnReturn = gobjVELRERIX.TorteTecBeginTransaction
		
		If blnReturn Then
			If InsertP38A() Then
				blnReturn = True
			Else
				blnReturn = False
				strMessage = ""
			End If
			
			If blnReturn Then
				
				If gobjVELRERIX.TorteTecCommitTransaction = True Then
					
				Else
					strMessage = "Failed to commit transaction"
					blnReturn = False
				End If
			Else
				If gobjVELRERIX.TorteTecRollbackTransaction = True Then
					
				Else
					strMessage = "Failed to rollback the transaction"
					blnReturn = False
				End If
			End If
		Else
			' blnReturn is already False from the begin call, so the message below is shown.
			strMessage = "Failed to open transaction"
		End If
		
		If blnReturn = False And strMessage <> "" Then
			DisplayInformationMessage(strMessage)
		End If
		
		InsertData = blnReturn
		
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.InsertData"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Copies the controls into a new record, validates it, and inserts it only when validation
	''' passes. The result is assigned only on the insert path, so any earlier failure returns
	''' False. When the first returned error has error importance, the control tied to that property
	''' is looked up by its Tag.
	''' </summary>
	Private Function InsertP38A() As Boolean
		Dim blnReturn As Boolean
		Dim blnValid As Boolean
		Dim objErrors As clsTALMEVIKErrors
		Dim objP38A As New clsP38A
		Dim objControlInError As System.Windows.Forms.Control
		Dim nErrorIndex As Integer
		Dim objForm As System.Windows.Forms.Form
		
		On Error GoTo PROC_ERR
		
		If CopyControlsToP38AObject(objP38A) Then
			' create new instance of error collection class
			objErrors = New clsTALMEVIKErrors
			
			'add default values for those items not displayed on the screen
			If gobjVELRERIX.TorteTecValidateP38A(objP38A, objErrors) Then
				blnValid = True
				
			Else
				blnReturn = False
				
				' response from validate P38A is a collection of DB errors
				DisplayTorteTec2ValidationErrors(objErrors, "Insert new", blnValid, False, False)
				
				' cycle through the errors in the collection
				'**NOTE Only display one error message at a time
				
				'check for error at importance level = 0 - i.e. errors
				' only display message and set focus for errors (importance = 0)
				' do not display message and set focus for warnings (importance > 0)
				If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
					
					objForm = Me
					If GetControlFromTagProperty(objErrors.Item(1).ErrorPropertyName, objForm, objControlInError, nErrorIndex) Then
					End If
					
				End If
				
			End If
			
		Else
			blnValid = False
		End If
		
		
		If blnValid Then
			' mlngCurrentP38A is passed to the insert call, and PopulateP38AList then uses its
			' value to pick the entry to select.
			InsertP38A = gobjVELRERIX.TorteTecInsertEntity("P38A", objP38A, mlngCurrentP38A)
		End If
		
		'UPGRADE_NOTE: Object objP38A may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objP38A = Nothing
		
		Exit Function
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.InsertP38A"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Follows the same begin, commit or rollback, and message pattern as InsertData, around
	''' UpdateP38As for mlngCurrentP38A.
	''' </summary>
	Private Function UpdateData() As Boolean
		'**Description: Update existing data
		'**Design Document Reference:
		
		On Error GoTo PROC_ERR
		
		Dim blnReturn As Boolean
		Dim strMessage As String = ""
		
		blnReturn = True
		
		'begin DB transaction.  All SQL statements
		'from this point are temporary until committed
		blnReturn = gobjVELRERIX.TorteTecBeginTransaction
		
		If blnReturn Then
			If UpdateP38As(mlngCurrentP38A) Then
				blnReturn = True
			Else
				blnReturn = False
				strMessage = ""
			End If
			
			If blnReturn Then
				If gobjVELRERIX.TorteTecCommitTransaction = True Then
					
				Else
					strMessage = "Failed to commit transaction"
					blnReturn = False
				End If
			Else
				If gobjVELRERIX.TorteTecRollbackTransaction = True Then
					
				Else
					strMessage = "Failed to rollback the transaction"
					blnReturn = False
				End If
			End If
		Else
			strMessage = "Failed to open transaction"
		End If
		
		If blnReturn = False And strMessage <> "" Then
			DisplayInformationMessage(strMessage)
		End If
		
		
		UpdateData = blnReturn
		
		Exit Function
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.UpdateData"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Re-reads the stored record by key and overwrites its fields from the controls, so properties
	''' not shown on the form keep their stored values. It then validates and updates. A failed read
	''' shows a message and returns False, the default value of blnReturn.
	''' </summary>
	Private Function UpdateP38As(ByVal vlngPKP38A As Integer) As Boolean
		'**Description:
		'**Design Document Reference:
		
		On Error GoTo PROC_ERR
		
		Dim objP38As As clsP38As
		Dim objP38A_Renamed As clsP38A
		Dim objErrors As clsTALMEVIKErrors
		Dim blnReturn As Boolean
		Dim blnValid As Boolean
		
		objP38As = New clsP38As
		
		objP38As = New clsP38As
		
		If gobjVELRERIX.TorteTecSelectEntity("P38A", vlngPKP38A, objP38As) Then
			' A successful read that returns no rows is reported separately from a failed read.
			Select Case objP38As.Count
				Case Is = 0
					DisplayInformationMessage("There are no P38A's entered.")
					blnReturn = False
					
				Case Else
					
					objP38A_Renamed = objP38As.Item(1)
					
					'copy controls to object
					If CopyControlsToP38AObject(objP38A_Renamed) = True Then
						' create new instance of error collection class
						objErrors = New clsTALMEVIKErrors
						
						'add default values for those items not displayed on the screen
						If gobjVELRERIX.TorteTecValidateP38A(objP38A_Renamed, objErrors) Then
							blnValid = True
							
						Else
							
							' response from validate P38A is a collection of DB errors
							DisplayTorteTec2ValidationErrors(objErrors, "Update existing", blnValid, False, False)
							
							' cycle through the errors in the collection
							'**NOTE Only display one error message at a time
							
							'check for error at importance level = 0 - i.e. errors
							' only display message and set focus for errors (importance = 0)
							' do not display message and set focus for warnings (importance > 0)
							If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
								blnReturn = False
							End If
							
						End If
					Else
						blnValid = False
					End If
					
					' Whether the update goes ahead depends on blnValid after
					' DisplayTorteTec2ValidationErrors, which receives it as an argument.
					If blnValid Then
						blnReturn = gobjVELRERIX.TorteTecUpdateEntity("P38A", objP38A_Renamed)
					Else
						blnReturn = False
					End If
					
					objErrors = Nothing
					objP38A_Renamed = Nothing
					objErrors = Nothing
					
			End Select
		Else
			DisplayInformationMessage("Problem reading data.")
		End If
		
		'UPGRADE_NOTE: Object objP38As may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objP38As = Nothing
		
		UpdateP38As = blnReturn
		
		Exit Function
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.UpdateP38As"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Copies every edit control into the given record and attaches a correlation key. Most text is
	''' trimmed, but the postcode and NI number are copied as typed, so a space accepted as the
	''' ninth NI character is kept. Reaching the end always gives True; failures come back only as
	''' raised errors.
	''' </summary>
	Private Function CopyControlsToP38AObject(ByRef robjP38A As clsP38A) As Boolean
		'**Description:
		'**Design Document Reference:
		
		On Error GoTo PROC_ERR
		
		'UPGRADE_NOTE: objP38ACorrelationIDs was upgraded to objP38ACorrelationIDs_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
		Dim objP38ACorrelationIDs_Renamed As clsP38ACorrelationIDs
		'UPGRADE_NOTE: objP38ACorrelationID was upgraded to objP38ACorrelationID_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
		Dim objP38ACorrelationID_Renamed As clsP38ACorrelationID
		Dim lngPKCorrelationID As Long
		
		Dim blnReturn As Boolean
		
		With robjP38A
			
			.FKCompany = mlngCurrentCompany
			.Surname = Trim(txtSurname.Text)
			.Forenames = Trim(txtForenames.Text)
			.Address1 = Trim(txtEmployeeAddress(0).Text)
			.Address2 = Trim(txtEmployeeAddress(1).Text)
			.Address3 = Trim(txtEmployeeAddress(2).Text)
			.Address4 = Trim(txtEmployeeAddress(3).Text)
			.Postcode = txtEmployeePostCode.Text
			.Country = Trim(txtCountry.Text)
			.NINumber = txtNINumber.Text
			.WorkType = Trim(txtWorkType.Text)
			
			' An unfilled date box stores DateNotDefined; any other text is converted by CDate.
			If mecStartDate.Text = DateEmpty Then
				.StartDate = DateNotDefined
			Else
				.StartDate = CDate(mecStartDate.Text)
			End If
			
			If mecEndDate.Text = DateEmpty Then
				.EndDate = DateNotDefined
			Else
				.EndDate = CDate(mecEndDate.Text)
			End If
			
			' TotalPay is set from the text formatted with the same pattern used for display.
			.TotalPay = FormatString(txtTotalPay.Text, "################0.00")
			.Section = cboP38ASection.Text
			
			'get correlation ID
			objP38ACorrelationIDs_Renamed = New clsP38ACorrelationIDs
			
			' An existing correlation row flagged Blank is reused, taking the first one found. If
			' none is found, a new Blank row is inserted, and lngPKCorrelationID, passed to that
			' insert, becomes the foreign key.
			If gobjVELRERIX.TorteTecSelectEntityBybln("P38ACorrelationID", "Blank", -1, objP38ACorrelationIDs_Renamed) Then
				.FKP38ACorrelationID = objP38ACorrelationIDs_Renamed.Item(1).PKP38ACorrelationID
			Else
				objP38ACorrelationID_Renamed = New clsP38ACorrelationID
				objP38ACorrelationID_Renamed.Blank = True
				blnReturn = gobjVELRERIX.TorteTecInsertEntity("P38ACorrelationID", objP38ACorrelationID_Renamed, lngPKCorrelationID)
				.FKP38ACorrelationID = lngPKCorrelationID
			End If
			
		End With
		
		blnReturn = True
PROC_EXIT: 
		CopyControlsToP38AObject = blnReturn
		Exit Function
		
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.CopyControlsToP38AObject"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Resets pay to 0.00 and both date boxes to an unfilled mask, the form's state for an
	''' undefined date. Each mask is removed before its text is cleared and then set again. Called
	''' from Initialise, ModificationAddNew and DeleteP38A.
	''' </summary>
	Private Function SetDefaultValues() As Boolean
		' the frmEmployees default dates to 01/01/1900
		'**Description: Set default fields for tblEmployee
		'**Design Document Reference:
		
		' the frmP38A default dates to NOT DEFINED (i.e. NULL)
		
		On Error GoTo PROC_ERR
		
		' default fields in all cases
		Me.txtTotalPay.Text = "0.00"
		
		'set date controls to required format
		Me.mecStartDate.Mask = ""
		Me.mecStartDate.Text = ""
		Me.mecStartDate.Mask = DateMask()
		
		Me.mecEndDate.Mask = ""
		Me.mecEndDate.Text = ""
		Me.mecEndDate.Mask = DateMask()
		
		Exit Function
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.SetDefaultValues"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Deletes the record in mobjP38A outside any transaction, then clears the controls, restores
	''' the defaults and rebuilds the list. Nothing happens when no record has been loaded. The
	''' delete call's result is returned, but the form is cleared whatever that result is.
	''' </summary>
	Private Function DeleteP38A() As Boolean
		'To delete
		On Error GoTo PROC_ERR
		
		Dim blnReturn As Boolean
		
		If Not mobjP38A Is Nothing Then
			blnReturn = gobjVELRERIX.TorteTecDeleteEntity("P38A", mobjP38A)
			ClearControls(Me)
			Call SetDefaultValues()
			
			Call PopulateP38AList()
		End If
		
PROC_EXIT: 
		DeleteP38A = blnReturn
		Exit Function
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.DeleteP38A"
			End If
			.Raise(VB.Err.Number, .Source, VB.Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Builds report parameters with a fixed report id and the current company key, then passes
	''' them to InitReport. Errors are displayed here, not raised.
	''' </summary>
	Private Function PrintP38ADetails() As Boolean
		'**Description: Print the P38A details report
		'**Design Document Reference:
		
		On Error GoTo PROC_ERR
		
		Dim objReportValues As clsReportValues
		
		objReportValues = New clsReportValues
		
		objReportValues.ReportId = 111
		objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
		
		Call InitReport(objReportValues, Nothing)
		objReportValues = Nothing
		
		Exit Function
PROC_ERR: 
		With VB.Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmP38A.PrintP38ADetails"
			End If
			DisplayErrorMessage(VB.Err)
		End With
	End Function
End Class
