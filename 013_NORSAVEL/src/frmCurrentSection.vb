' Lets the user choose which section is their current one. On load, Initialise fills cboSection
' with every section sorted by strSection, preselects the user's current section and leaves Save
' disabled. Picking another section shows its description and sets Dirty, which enables Save
' through EnableControls. Save first looks up companies for the chosen section and only then calls
' SetNewCurrentSection; if that lookup fails, the combo goes back to the user's current section.
' Helpers tag and re-raise errors, and the event handlers display them.
Imports VB = Microsoft.VisualBasic
Imports VELRERIX

Partial Friend Class frmCurrentSection
	Inherits System.Windows.Forms.Form
	
	Private Const mstr_MODULE_NAME As String = "frmCurrentSection"
	Private Const mbln_DEBUG_MODE As Boolean = False
	
	Private mcolBankAccounts As clsBankAccounts
	Private mcolLUBanks As clsLUBanks
	
	''' <summary>
	''' Write this through the Dirty property so that the button states follow the flag.
	''' </summary>
	Private mblnDirty As Boolean
	Private mblnPopulated As Boolean 'set when the form object is populated
	
	Private mlngModificationMode As qgModificationModeEnum 'set when the form is show is either add or modify mode
	
	''' <summary>
	''' Rebuilt on each PopulateSections call; holds the section rows that the combo lists.
	''' </summary>
	Private mcolSections As clsSections
	
	''' <summary>
	''' The two button layouts that EnableControls knows how to apply.
	''' </summary>
	Private Enum qgFormStateEnum As Integer
		qgFormStateDefault = 0
		qgFormStateModification = 1
	End Enum
	
	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value
		End Set
	End Property
	
	Public Property ModificationMode() As qgModificationModeEnum
		Get
			ModificationMode = mlngModificationMode
		End Get
		Set(ByVal Value As qgModificationModeEnum)
			mlngModificationMode = Value
		End Set
	End Property
	
	''' <summary>
	''' Setting True enables Save and setting False disables it; Close stays enabled either way.
	''' </summary>
	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
		End Get
		Set(ByVal Value As Boolean)
			On Error GoTo Dirty_Renamed_Err

			mblnDirty = Value
			
			EnableControls(If(Value, qgFormStateEnum.qgFormStateModification, qgFormStateEnum.qgFormStateDefault))
			
Dirty_Renamed_End: 
			
			Exit Property
			
Dirty_Renamed_Err: 
			' The source is replaced only while it still holds the bare project name, so errors
			' from deeper calls keep their own origin, and the error is then raised again to the
			' caller.
			With Err
				If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmCurrentSection.Dirty (Property Let)"
				.Raise(.Number, .Source, .Description)
			End With
		End Set
	End Property
	
	''' <summary>
	''' Populated stays False while the combo is filled and its selection events fire.
	''' </summary>
	Private Function Initialise() As Boolean
		
		On Error GoTo Initialise_Err
		
		Populated = False
		
		DisplayFormIcon(Me)
		
		PopulateForm()
		
		
		' Selecting an item during PopulateSections fires SelectedIndexChanged, which sets Dirty
		' and enables Save, so the buttons are put back to their default state here.
		EnableControls(qgFormStateEnum.qgFormStateDefault)
		
		Populated = True
		
Initialise_End: 
		
		Exit Function
		
Initialise_Err: 
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmCurrentSection.Initialise"
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
		
		On Error GoTo EnableControls_Err
		
		Select Case vlngState
			Case qgFormStateEnum.qgFormStateDefault
				cmdSave.Enabled = False
				cmdClose.Enabled = True
			Case qgFormStateEnum.qgFormStateModification
				cmdSave.Enabled = True
				cmdClose.Enabled = True
		End Select
		
		' The description box gets the display style in both states.
		ShowControlColourTextBox(txtDescription, qgControlTypeEnum.qgControlTypedisplay)
EnableControls_End: 
		
		Exit Sub
		
EnableControls_Err: 
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmCurrentSection.EnableControls"
			.Raise(.Number, .Source, .Description)
		End With
	End Sub
	
	''' <summary>
	''' Fires on user changes and also whenever code sets SelectedIndex, including during population
	''' and after a refused save.
	''' </summary>
	Private Sub cboSection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSection.SelectedIndexChanged
		
		On Error GoTo cboSection_Click_Err
		
		PopulateControls()
		
		Dirty = True
		
		
cboSection_Click_End: 
		
		Exit Sub
		
cboSection_Click_Err: 
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmCurrentSection.cboSection_Click"
			' As an event handler it has no caller to raise to, so the error is shown instead.
			Call DisplayErrorMessage(Err)
		End With
	End Sub
	
	Private Sub PopulateForm()
		
		On Error GoTo PopulateForm_Err
		With gobjGlobalData
			' Passing the user's current section key lets PopulateSections preselect that entry.
			PopulateSections(.CurrentUser.FKCurrentSection)
		End With
		
PopulateForm_End: 
		
		Exit Sub
		
PopulateForm_Err: 
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmCurrentSection.PopulateForm"
			.Raise(.Number, .Source, .Description)
		End With
	End Sub
	
	Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
		
		On Error GoTo ModificationActions_Err
		
		Select Case vlngAction
			Case qgModificationActionEnum.qgModificationActionClose
				Me.Close()
			Case qgModificationActionEnum.qgModificationActionSave
				' Dirty is cleared only on a successful save, so Save stays enabled after a
				' refusal and the user can pick again.
				If ModificationSave = True Then
					Dirty = False
				End If
		End Select
		
ModificationActions_End: 
		
		Exit Sub
		
ModificationActions_Err: 
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmCurrentSection.ModificationActions"
			.Raise(.Number, .Source, .Description)
		End With
	End Sub
	
	Function ModificationSave()
		
		Dim objCompanys As clsCompanys
		Dim objcurrentSection As DataItem
		
		objCompanys = New clsCompanys
		' Needs a selection: with an empty combo SelectedIndex is -1 and this lookup throws.
		objcurrentSection = cboSection.Items.Item(cboSection.SelectedIndex)
		
		' Looks up Company rows whose Section foreign key equals the chosen section's key, and
		' switches the user's current section only when that lookup succeeds.
		If gobjVELRERIX.TorteTecSelectEntityByFK("Company", "Section", CInt(objcurrentSection.Id), objCompanys, "") Then
			ModificationSave = SetNewCurrentSection(CInt(objcurrentSection.Id)) 'note savetodatabase must be set to true for the section (passed via the objcurrentsection variable)
		Else
			' Changing SelectedIndex here fires SelectedIndexChanged again whenever the index
			' actually moves, which reloads the description and sets Dirty.
			cboSection.SelectedIndex = GetListIndexFromItemDataCbo(cboSection, gobjGlobalData.CurrentUser.FKCurrentSection)
			
			Call DisplayInformationMessage("Selected section has no companies")
			ModificationSave = False
		End If
	End Function
	
	Private Sub frmCurrentSection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			Call ShowHelp(Me)
		End If
	End Sub
	
	''' <summary>
	''' Load has no caller to raise to, so failures from Initialise are shown to the user.
	''' </summary>
	Private Sub frmCurrentSection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		On Error GoTo Form_Load_Err
		
		Initialise()
		
Form_Load_End: 
		
		Exit Sub
		
Form_Load_Err: 
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmCurrentSection.Form_Load"
			Call DisplayErrorMessage(Err)
		End With
	End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		
		On Error GoTo cmdSave_Click_Err
		
		ModificationActions(qgModificationActionEnum.qgModificationActionSave)
		
cmdSave_Click_End: 
		
		Exit Sub
		
cmdSave_Click_Err: 
		' Errors raised while saving are shown with their own message.
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmCurrentSection.cmdSave_Click"
			Call DisplayErrorMessage(Err)
		End With
		
	End Sub
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		
		On Error GoTo cmdClose_Click_Err
		
		ModificationActions(qgModificationActionEnum.qgModificationActionClose)
		
cmdClose_Click_End: 
		
		Exit Sub
		
cmdClose_Click_Err: 
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmCurrentSection.cmdClose_Click"
			Call DisplayErrorMessage(Err)
		End With
	End Sub
	
	Private Function PopulateSections(ByRef vlngCurrentSection As Integer) As Boolean
		
		On Error GoTo PopulateSections_Err
		
		Dim objsection As clsSection
		Dim lngFKCurrentSection As Long
		Dim strOrderByClause As Collection
		Dim strWhereClause As Collection
		Dim intLoop As Integer
		Dim objcurrentSection As DataItem
		Dim objcursor As System.Windows.Forms.Cursor
		
		PopulateSections = False
		
		' The previous cursor is kept so that it can be put back once the combo is filled.
		objcursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		mcolSections = Nothing
		mcolSections = New clsSections
		
		strOrderByClause = New VB.Collection
		strOrderByClause.Add("strSection")
		
		strWhereClause = New VB.Collection
		objsection = New clsSection
		strWhereClause.Add(objsection.Description)
		
		'UPGRADE_WARNING: Couldn't resolve default property of object gobjVELRERIX.TorteTecSelectEntities(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		PopulateSections = gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsSpecificFields, mcolSections, strOrderByClause, clsQTACBL.TorteTecSortOrderEnum.qgSortAscending)
		
		With cboSection
			.Items.Clear()
			'populate the combo
			If mcolSections.Count > 0 Then
				For Each objsection In mcolSections.CollectionObj
					' Each item carries the primary key as text in Id and the section name as its
					' display text, and later code converts Id back to a number.
					.Items.Add(New DataItem(CStr(objsection.PKSection), objsection.Section))
				Next objsection
			End If
			
			' Defaults to the first entry, which the loop below overrides with a match. For
			' example, with keys 3, 7 and 9 and current section 7, the selection ends on index 1;
			' with no match it stays on index 0.
			If .Items.Count > 0 Then .SelectedIndex = 0
			
			For intLoop = 0 To cboSection.Items.Count - 1
				objcurrentSection = cboSection.Items.Item(intLoop)
				'UPGRADE_WARNING: Couldn't resolve default property of object objcurrentSection.ID. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				lngFKCurrentSection = CLng(objcurrentSection.ID)
				' Each assignment may fire SelectedIndexChanged, so matching can run
				' PopulateControls more than once.
				If lngFKCurrentSection = vlngCurrentSection Then .SelectedIndex = intLoop
			Next intLoop
		End With
		
		System.Windows.Forms.Cursor.Current = objcursor
		PopulateSections = True
		
PopulateSections_End: 
		
		Exit Function
		
PopulateSections_Err: 
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmCurrentSection.PopulateSections"
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	''' <summary>
	''' Fetches the selected section by its Id and copies its description into the text box; if the
	''' fetch returns False, the box keeps its previous text.
	''' </summary>
	Private Function PopulateControls() As Boolean
		
		On Error GoTo PopulateControls_Err
		
		Dim objSections As clsSections
		Dim objsection As DataItem
		
		objSections = New clsSections
		
		objsection = cboSection.Items.Item(cboSection.SelectedIndex)
		'UPGRADE_WARNING: Couldn't resolve default property of object gobjVELRERIX.TorteTecSelectEntity(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If gobjVELRERIX.TorteTecSelectEntity("Section", objsection.Id, objSections) Then
			' The collection is indexed from 1, so this is the first returned section.
			txtDescription.Text = objSections.Item(1).Description
		End If
		
		PopulateControls = True
		
PopulateControls_End: 
		
		Exit Function
		
PopulateControls_Err: 
		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "frmCurrentSection.PopulateDivisionControls"
			.Raise(.Number, .Source, .Description)
		End With
	End Function
End Class
