' Lets the user move companies between the "(None)" section and a section chosen in cboSection,
' then write both assignments back through gobjVELRERIX. Loading runs Initialise, PopulateForm,
' PopulateSections and PopulateControls in that order. PopulateControls fills two collections of
' "text,company PK" strings keyed by PK, and PopulateCompanyList redraws each list box from its
' collection. Add and Remove move entries between the collections and set Dirty, whose setter
' enables Save; ModificationSave then sends each list's PKs as one comma-separated string.
' Populated stays False while the form fills itself, so the Dirty setter and the combo handler
' ignore those changes.
Option Strict Off
Option Explicit On

Imports VELRERIX

Friend Class frmCompSection
	Inherits System.Windows.Forms.Form

	'------------------------------------------------------------------------------------------
	'   frmCompSection
	'------------------------------------------------------------------------------------------

	Const mstr_MODULE_NAME As String = "frmCompSection"

	' Objects
	'------------------------------------------------------------------------------------------
	Private mobjSection As clsSection
	''' <summary>
	''' Rebuilt by PopulateSections from the section select call; the combo items are created from
	''' its contents.
	''' </summary>
	Private mcolSections As clsSections
	'------------------------------------------------------------------------------------------

	' Form level variables
	'------------------------------------------------------------------------------------------

	' Modification details
	'------------------------------------------------------------------------------------------
	Private mblnDirtyCompanies As Boolean
	Private mblnDirty As Boolean
	''' <summary>
	''' False while the form is filling itself. While it is False the Dirty setter drops its value
	''' and the combo handler only records the index.
	''' </summary>
	Private mblnPopulated As Boolean
	Private mlngModificationMode As qgModificationModeEnum

	''' <summary>
	''' Drives the Save button in EnableControls: Default disables it and Modification enables it.
	''' </summary>
	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification = 1
	End Enum
	'------------------------------------------------------------------------------------------

	' Property variables and enumerated assignments
	'------------------------------------------------------------------------------------------
	' Other
	Private mcolSectionlessCompanys As Collection
	''' <summary>
	''' Both collections hold strings of the form "display text,company PK", keyed by the PK as
	''' text. Add therefore raises on a duplicate PK, and Remove finds an entry by PK. The list
	''' boxes are redrawn from these collections.
	''' </summary>
	Private mcolCompanysInSection As Collection
	''' <summary>
	''' Index of the last combo selection the user kept; the change handler puts it back when the
	''' user keeps pending edits.
	''' </summary>
	Private mlngSectionIndex As Integer
	'------------------------------------------------------------------------------------------


	Public Property DirtyCompanies() As Boolean
		Get
			DirtyCompanies = mblnDirtyCompanies
		End Get
		Set(ByVal Value As Boolean)
			mblnDirtyCompanies = Value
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


	Public Property ModificationMode() As qgModificationModeEnum
		Get
			ModificationMode = mlngModificationMode
		End Get
		Set(ByVal Value As qgModificationModeEnum)
			mlngModificationMode = Value
		End Set
	End Property


	''' <summary>
	''' Setting Dirty takes effect only once Populated is True; before that the value is dropped and
	''' mblnDirty keeps its old value. True moves the form to the modification state and enables
	''' Save. False returns it to the default state, disables Save and sets ModificationMode to
	''' update.
	''' </summary>
	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
		End Get

		Set(ByVal Value As Boolean)

			On Error GoTo PropertyError

			Dim lngState As qgFormStateEnum

			' If the form has been populated and nothing has been established
			' as being dirty (or not dirty), then we are being asked to determine
			' whether or not the form is dirty,
			If mblnPopulated Then
				If Not mblnDirty Then
					If Value Then
					End If
				End If

				If Value Then
					lngState = qgFormStateEnum.qgFormStateModification
				Else
					lngState = qgFormStateEnum.qgFormStateDefault
					Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
				End If

				mblnDirty = Value
				Call EnableControls(lngState)
			End If

PropertyExit:
			Exit Property

' A Source still equal to "NORSAVEL" (in any case) is replaced with this routine's name and the
' error is re-raised, so the innermost routine that caught it stays named as the error travels up.
PropertyError:
			With Err
				If UCase(.Source) = "NORSAVEL" Then
					.Source = "frmCompSection.Dirty (Property Let)"
				End If
				.Raise(.Number, .Source, .Description)
			End With
		End Set
	End Property

	''' <summary>
	''' Populated is held False while the form fills, so the combo selection made by
	''' PopulateSections does not reload the lists a second time. The label after PopulateForm is
	''' reached only on success, because the handler re-raises. There Populated is set before Dirty
	''' so that the False value is accepted, which disables Save.
	''' </summary>
	Private Function Initialise() As Boolean

		On Error GoTo ErrLabel

		Dim lstrMessage As String
		Dim vbErrorResponse As MsgBoxResult

		Me.Populated = False

		' Display the form's icon
		DisplayFormIcon(Me)

		' If everything is still OK, then go and load the form control's
		' collections and populate the combo boxes
		'--------------------------------------------------------------------------------------
		mcolSections = New clsSections

		Call PopulateForm()

TidyUpAndExit:
		Me.Populated = True
		Me.Dirty = False

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompSection.Initialise"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	''' <summary>
	''' Called by the Dirty setter on each accepted change; the description box is restyled as
	''' display-only whatever the state.
	''' </summary>
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
		On Error GoTo ErrLabel

		Select Case vlngState
			Case qgFormStateEnum.qgFormStateDefault
				Me.cmdSave.Enabled = False

			Case qgFormStateEnum.qgFormStateModification
				Me.cmdSave.Enabled = True
		End Select

		ShowControlColourTextBox(txtDescription, qgControlTypeEnum.qgControlTypeDisplay)

ExitProc:
		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompSection.EnableControls"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub

	''' <summary>
	''' The combo is filled first because PopulateControls reads the selected combo item to decide
	''' which companies go into the right-hand list.
	''' </summary>
	Private Sub PopulateForm()

		On Error GoTo ErrLabel

		PopulateSections(gobjGlobalData.CurrentUser.FKCurrentSection)

		PopulateControls()

ExitProc:
		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompSection.PopulateForm"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub

	''' <summary>
	''' Each section becomes a DataItem of PK and name, and mcolSections is refilled on each call.
	''' </summary>
	Private Function PopulateSections(ByRef vlngCurrentSection As Integer) As Boolean

		' ARGUMENTS:     vlngCurrentSection - specify a section to be selected in the
		'                combobox.
		'
		' RETURNS:      TRUE or FALSE depending on the outcome of the function.

		On Error GoTo ErrorLabel

		'*************************************************************************'
		' Declarations.
		'*************************************************************************'
		Dim FCursor As System.Windows.Forms.Cursor
		Dim blnOK As Boolean
		Dim itmSelected As DataItem
		Dim lngFoundSection As Integer
		Dim i As Integer, j As Integer, m As Integer
		Dim colFieldsToSelect As Collection
		Dim colMatchingFields As Collection

		'*************************************************************************'
		' Initialisation.
		'*************************************************************************'
		'Initialize the cursor
		FCursor = Cursor.Current
		Cursor.Current = Cursors.WaitCursor

		' Get all of the GoldSectors to put into the Combobox (cboSection)
		' Using the Select Function gets all of the columns back in a collection
		'*************************************************************************'
		mcolSections = Nothing
		mcolSections = New clsSections

		' Tell Gold which fields we want back from it
		colMatchingFields = New Collection
		colMatchingFields.Add("strSection")

		' Load the fields we wish to look on up
		colFieldsToSelect = New Collection
		' This over ride the Description Property
		dim objSection as new clsSection
		colFieldsToSelect.Add(objSection.Description)

		' Call the Select Function
		blnOK = gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.[Select], mcolSections, colMatchingFields)

		'*************************************************************************'
		' Main Processing.
		'*************************************************************************'
		'Populate the cbo with all sections.
		With cboSection

			'Clear the combo.
			.Items.Clear()

			'Populate the cboSection and assign all the Sections retrieved to IItems.
			If mcolSections.Count > 0 Then

				for each objSection in mcolSections.CollectionObj

					.Items.Add(new DataItem(objSection.PKSection, objSection.Section))

				next

			End If

			'Select the first item in the combo
			.SelectedIndex = 0

			' Index 0 is selected first as a fallback, then the loop moves the selection to the
			' item whose ID equals vlngCurrentSection; if none matches, the first item stays. For
			' example, with IDs 3, 8 and 12 and a current section of 8, the selection ends at
			' index 1. With an empty combo, setting index 0 raises and the error is passed up.
			For i = 0 To cboSection.Items.Count - 1

				itmSelected = CType(cboSection.Items(i), DataItem)

				If CLng(itmSelected.ID) = vlngCurrentSection Then
					cboSection.SelectedIndex = i
				End If

			Next i

		End With

		'*************************************************************************'
		' Tidy up and exit.
		'*************************************************************************'
		Cursor.Current = FCursor

		PopulateSections = True

		Exit Function

ErrorLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompSection.PopulateSections"
			End If

			.Raise(.Number, .Source, .Description)
		End With

	End Function

	''' <summary>
	''' A section change while edits are pending asks the user first. Answering No puts the old
	''' index back with Populated briefly False, so the re-entered handler only records the index
	''' and neither prompts again nor reloads; SetDescription then shows the restored section's
	''' text. Answering Yes clears Dirty, which disables Save, and the lists are reloaded from the
	''' store, dropping the unsaved moves.
	''' </summary>
	Private Sub cboSection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSection.SelectedIndexChanged

		On Error GoTo ErrLabel

		Dim lngMsgResponse As Integer
		Dim strMessage As String

		If (Me.Populated And Me.Dirty) Then

			If mlngSectionIndex <> cboSection.SelectedIndex Then

				strMessage = "Are you sure you want to lose the changes you have made to this Section ?"

				lngMsgResponse = MsgBox(strMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)

				If lngMsgResponse = MsgBoxResult.No Then
					Me.Populated = False
					cboSection.SelectedIndex = mlngSectionIndex
					Me.Populated = True

					Call SetDescription()

					Exit Sub
				Else
					Me.Dirty = False
				End If
			End If
		End If

		' Recorded before the reload so that a later prompt can roll back to this selection.
		mlngSectionIndex = cboSection.SelectedIndex

		If Me.Populated Then
			Call PopulateControls()
		End If

ExitProc:
		Exit Sub

' Event handlers end the error chain by showing the message instead of raising it, so the form
' stays open.
ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompSection.cboSection_Click"
			End If

			Call DisplayErrorMessage(Err)
		End With
	End Sub

	''' <summary>
	''' When the combo shows "(None)", both lists are built from the same section, so a move would
	''' add a PK the target collection already holds and Collection.Add would raise. Dirty is set
	''' before the move so that Save becomes enabled.
	''' </summary>
	Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click

		On Error GoTo ErrLabel

		'Check the user did not try adding the blank section (used to raise section less companies)
		If cboSection.Text = "(None)" Then
			Call DisplayInformationMessage("Select a section other than None.")
		Else
			Me.Dirty = True
			Call AddCompanies()
		End If

ExitProc:
		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompSection.Form_Load"
			End If
			Call DisplayErrorMessage(Err)
		End With
	End Sub

	''' <summary>
	''' Closes without a prompt, so moves that have not been saved are lost.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

		Me.Close()

	End Sub

	Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click

		On Error GoTo ErrLabel

		' Same guard as cmdAdd_Click. Companies leave a section by moving to the left-hand list,
		' which ModificationSave writes under "(None)".
		If cboSection.Text = "(None)" Then
			Call DisplayInformationMessage("Select a section other than None.")
		Else
			Me.Dirty = True
			Call RemoveCompanies()
		End If

ExitProc:
		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompSection.cmdRemove_Click"
			End If
			Call DisplayErrorMessage(Err)
		End With

	End Sub

	''' <summary>
	''' ModificationSave has no error handler of its own, so its errors land here and are shown.
	''' </summary>
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

		On Error GoTo ErrLabel

		Call ModificationSave()

ExitProc:
		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "frmCompSection.cmdSave_Click"
			End If

			Call DisplayErrorMessage(Err)
		End With
	End Sub

	''' <summary>
	''' Selects every entry in the left-hand list so that cmdAdd_Click moves them all.
	''' </summary>
	Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

		On Error GoTo ErrLabel
		Dim i As Integer

		For i = 0 To lstSectionlessCompanies.Items.Count - 1
			lstSectionlessCompanies.SetSelected(i, True)
		Next

ExitProc:
		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "frmCompSection.cmdSelectAll_Click"
			End If

			.Raise(.Number, .Source, .Description)
		End With
	End Sub

	''' <summary>
	''' Dirty is cleared first so the change handler does not prompt when PopulateSections resets
	''' the combo. The reload reselects the user's current section, not necessarily the one on
	''' screen, and rebuilds both lists from the store.
	''' </summary>
	Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click

		On Error GoTo ErrLabel

		Me.Dirty = False

		' Call the populate controls function to reset the form.
		Call PopulateForm()

ExitProc:
		Exit Sub

ErrLabel:

		' If we have any error, display it.
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmCompSection.Form_Load"
			End If

			DisplayErrorMessage(Err)
		End With

	End Sub

	''' <summary>
	''' F1 opens help for this form.
	''' </summary>
	Private Sub frmCompSection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.F1 Then ShowHelp(Me)
	End Sub

	Private Sub frmCompSection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		On Error GoTo ErrLabel

		Call Initialise

ExitProc:
		Exit Sub

ErrLabel:

		' If we have any error, display it.
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmCompSection.Form_Load"
			End If

			DisplayErrorMessage(Err)
		End With

	End Sub

	''' <summary>
	''' Finds the PK of the section named "(None)" by its name; if no such section exists, it stays
	''' 0. The left list gets that section's companies and the right list gets the selected
	''' section's. If the section query fails, the form shows a warning and closes, and the function
	''' still returns True.
	''' </summary>
	Private Function PopulateControls() As Boolean

		Dim i As Integer
		Dim lngNoneSection As Integer
		Dim blnMoveLeftAndSort As Boolean
		Dim oItem As DataItem

		On Error GoTo ErrLabel

		Call SetDescription()

		' 1262 - move companies that aren't in any section into the left-hand list box

		Dim objTempSections As New clsSections
		Dim objSection As clsSection

		' Get (None) section number
		If gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.[Select], objTempSections) Then
			For Each objSection In objTempSections.CollectionObj
				' find (none) section
				If objSection.Section = "(None)" Then
					lngNoneSection = objSection.PKSection
				End If
			Next

			' load (none) companies
			blnMoveLeftAndSort = False

			' clear all collections
			mcolSectionlessCompanys = New Collection

			Call BuildCompanyCollection(mcolSectionlessCompanys, lstSectionlessCompanies, lngNoneSection, blnMoveLeftAndSort)

			Call PopulateCompanyList(mcolSectionlessCompanys, lstSectionlessCompanies)

			oItem = CType(cboSection.Items(cboSection.SelectedIndex), DataItem)

			' True only when the selected section differs from "(None)". For example, with
			' "(None)" at PK 1 and a selected ID of 4 it is True; with ID 1 it stays False and
			' both lists show the same companies.
			If lngNoneSection <> CDbl(oItem.ID) Then
				blnMoveLeftAndSort = True
			End If
			mcolCompanysInSection = New Collection

			oItem = CType(cboSection.Items(cboSection.SelectedIndex), DataItem)

			Call BuildCompanyCollection(mcolCompanysInSection, lstCompaniesInSection, CInt(oItem.ID), blnMoveLeftAndSort)

			Call PopulateCompanyList(mcolCompanysInSection, lstCompaniesInSection)
		Else
			DisplayWarningMessage("Sections have not been set up correctly")
			Me.Close()
		End If

		PopulateControls = True

		Exit Function

ErrLabel:
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmCompSection.PopulateDivisionControls"
			End If

			.Raise(.Number, .Source, .Description)
		End With

	End Function

	''' <summary>
	''' Appends to rcolCompanys one "display,PK" string per company the current user can see in
	''' vlngSection, keyed by PK. The display is the client number when the CompanyClientCode
	''' setting is on and the row has one; otherwise it is the company name. The collection is not
	''' cleared here, so callers pass a new one, and a PK returned twice makes Collection.Add raise.
	''' </summary>
	Private Sub BuildCompanyCollection(ByRef rcolCompanys As Collection, ByRef rlstCompany As System.Windows.Forms.ListBox, ByVal vlngSection As Integer, ByVal vblnAllCompanies As Boolean)
		Dim rsTemp As New ADODB.Recordset
		Dim blnOK As Boolean
		Dim enumCurrentState As Cursor
		Dim objQBL As clsCompany
		Dim strComp As String

		On Error GoTo ErrLabel

		enumCurrentState = Cursor.Current
		Cursor.Current = Cursors.WaitCursor

		' Get all the visible companies ....
		With gobjGlobalData.CurrentUser
			blnOK = gobjVELRERIX.TorteTecSelectCompaniesUserCanViewBySectionRst(gobjGlobalData.CurrentUser.PKUser, rsTemp, vlngSection, gobjGlobalData.CurrentConfiguration.CompRefInCompCbo)
		End With


		objQBL = Nothing

		' ... and put them into a collection and add it to the component ListBox
		If Not (rsTemp.BOF And rsTemp.EOF) Then
			rsTemp.MoveFirst()

			Do While Not rsTemp.EOF
				If gobjGlobalData.CompanyClientCode And Len(rsTemp.Fields("strClientNumber").Value) > 0 Then
					rcolCompanys.Add((rsTemp.Fields("strClientNumber").Value & ",") & CStr(rsTemp.Fields("lngPKCompany").Value), CStr(rsTemp.Fields("lngPKCompany").Value))
				Else
					' Commas in names become spaces because PopulateCompanyList and the move
					' routines split entries at commas. For example, "Smith,Jones" with PK 42 is
					' stored as "Smith Jones,42" under the key "42".
					strComp = Replace(rsTemp.Fields("strCompanyName").Value, ",", " ")
					rcolCompanys.Add(strComp & "," & CStr(rsTemp.Fields("lngPKCompany").Value), CStr(rsTemp.Fields("lngPKCompany").Value))
				End If
				rsTemp.MoveNext()
			Loop
		End If

		If rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTemp.Close()

		Cursor.Current = enumCurrentState

ExitProc:
		Exit Sub

ErrLabel:
		' If we have any error raise it to the calling procedure.
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmCompSection.BuildCompanyCollection"
			End If

			.Raise(.Number, .Source, .Description)
		End With
	End Sub

	''' <summary>
	''' Moves each selected left-hand entry in two passes. The first adds it to
	''' mcolCompanysInSection and records its text and ID in strBuffer; the second removes those IDs
	''' from mcolSectionlessCompanys. Both lists are then redrawn from the collections, and nothing
	''' reaches the store until ModificationSave.
	''' </summary>
	Private Sub AddCompanies()
		Dim lngSelectedIndex As Integer
		Dim strBuffer As String
		Dim oItem As DataItem
		Dim strTemp As String
		Dim strList As String
		Dim currentCursor As Cursor

		On Error GoTo ErrLabel

		strBuffer = ""
		currentCursor = Cursor.Current
		Cursor.Current = Cursors.WaitCursor

		If mcolCompanysInSection.Count = 0 Then
			mcolCompanysInSection = New Collection
		End If

		With lstSectionlessCompanies
			For lngSelectedIndex = 0 To .Items.Count - 1
				If .GetSelected(lngSelectedIndex) = True Then
					.SelectedIndex = lngSelectedIndex
					oItem = CType(lstSectionlessCompanies.Items(lngSelectedIndex), DataItem)
					' strBuffer collects text,ID pairs; selecting Acme (7) and Beta (9) gives
					' "Acme,7,Beta,9,".
					strBuffer = strBuffer & GetItemStringNET(lstSectionlessCompanies, lngSelectedIndex) & "," & oItem.ID & ","
					strTemp = oItem.ID
					mcolCompanysInSection.Add(GetItemStringNET(lstSectionlessCompanies, lngSelectedIndex) & "," & strTemp, strTemp)
				End If
			Next
		End With

		strList = strBuffer

		' Each pass takes two tokens, the text and then the ID, and removes by the ID key; the
		' loop can end only as GetNextStr shortens strList. The pairs line up only while display
		' texts contain no comma.
		Do While Len(strList)

			strBuffer = GetNextStr(strList, ",")
			strTemp = GetNextStr(strList, ",")
			mcolSectionlessCompanys.Remove(strTemp)
		Loop

		Call PopulateCompanyList(mcolSectionlessCompanys, lstSectionlessCompanies)

		Call PopulateCompanyList(mcolCompanysInSection, lstCompaniesInSection)

		Cursor.Current = currentCursor

ExitProc:
		Exit Sub

ErrLabel:
		' If we have any error raise it to the calling procedure.
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmCompSection.AddCompanies"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub

	''' <summary>
	''' Clears the list and adds one DataItem per entry, using the text before the first comma as
	''' the display and the next token as the ID. Collection indexes start at 1, and the first entry
	''' is selected when the list is not empty.
	''' </summary>
	Private Function PopulateCompanyList(ByRef rcolCompanys As Collection, ByRef rlstCompany As System.Windows.Forms.ListBox) As Boolean

		Dim vbFalse As Object
		Dim vbTrue As Object
		Dim colCompanyList As Object
		Dim i As Integer
		Dim strItem As String
		Dim strCompany As String, strComps As String, strClient As String
		'----------------------------------------------------------------------------------------

		On Error GoTo ErrLabel

		With rlstCompany
			.Items.Clear()
			For i = 1 To rcolCompanys.Count
				strItem = rcolCompanys(i)
				strCompany = GetNextStr(strItem, ",")
				strClient = GetNextStr(strItem, ",")
				.Items.Add(New NORSAVEL.DataItem(strClient, strCompany))
			Next i
			If .Items.Count > 0 Then
				.SelectedIndex = 0
			End If
		End With

ExitProc:
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmCompSection.PopulateCompanyList"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

	''' <summary>
	''' Mirror of AddCompanies: selected right-hand entries are added to mcolSectionlessCompanys and
	''' then removed from mcolCompanysInSection by ID.
	''' </summary>
	Private Sub RemoveCompanies()
		Dim lngSelectedIndex As Integer
		Dim strBuffer As String
		Dim oItem As DataItem
		Dim strTemp As String
		Dim strList As String
		Dim currentCursor As Cursor

		On Error GoTo ErrLabel

		strBuffer = ""
		currentCursor = Cursor.Current
		Cursor.Current = Cursors.WaitCursor

		If mcolSectionlessCompanys.Count = 0 Then
			mcolSectionlessCompanys = New Collection
		End If

		With lstCompaniesInSection
			For lngSelectedIndex = 0 To .Items.Count - 1
				If .GetSelected(lngSelectedIndex) = True Then
					.SelectedIndex = lngSelectedIndex
					oItem = CType(lstCompaniesInSection.Items(lngSelectedIndex), DataItem)
					strBuffer = strBuffer & GetItemStringNET(lstCompaniesInSection, lngSelectedIndex) & "," & oItem.ID & ","
					strTemp = oItem.ID
					mcolSectionlessCompanys.Add(GetItemStringNET(lstCompaniesInSection, lngSelectedIndex) & "," & strTemp, strTemp)
				End If
			Next
		End With

		strList = strBuffer

		Do While Len(strList)

			strBuffer = GetNextStr(strList, ",")
			strTemp = GetNextStr(strList, ",")
			mcolCompanysInSection.Remove(strTemp)
		Loop

		Call PopulateCompanyList(mcolSectionlessCompanys, lstSectionlessCompanies)

		Call PopulateCompanyList(mcolCompanysInSection, lstCompaniesInSection)

		Cursor.Current = currentCursor

ExitProc:
		Exit Sub

ErrLabel:
		' If we have any error raise it to the calling procedure.
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmCompSection.RemoveCompanies"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub

	''' <summary>
	''' Replaces robjTargetCompany with a new clsCompany and copies the Company table values from
	''' the source into it.
	''' </summary>
	Function CopySourceToTargetCompany(ByVal vobjSourceCompany As clsCompany, ByRef robjTargetCompany As clsCompany) As Boolean

		Dim i As Integer

		On Error GoTo ErrLabel

		' Create new target company
		robjTargetCompany = New clsCompany

		' Copy source object data to target object
		Call gobjVELRERIX.CopyTableObjectValues("Company", vobjSourceCompany, robjTargetCompany)

FuncExit:
		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "frmCompSection.CopySourceToTargetCompany"
			End If
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	Private Sub cmdDeselectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		On Error GoTo ErrLabel
		Dim i As Integer

		For i = 0 To lstSectionlessCompanies.Items.Count - 1
			lstSectionlessCompanies.SetSelected(i, False)
		Next

ExitProc:
		Exit Sub

ErrLabel:

		With Err

			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "frmCompSection.cmdDeselectAll_Click"
			End If
			.Raise(.Number, .Source, .Description)
		End With

	End Sub

	''' <summary>
	''' Flips the selected state of each left-hand entry.
	''' </summary>
	Private Sub cmdInverseSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		On Error GoTo ErrLabel

		Dim i As Integer

		For i = 0 To lstSectionlessCompanies.Items.Count - 1

			If lstSectionlessCompanies.GetSelected(i) = False Then
				lstSectionlessCompanies.SetSelected(i, True)
			Else
				lstSectionlessCompanies.SetSelected(i, False)
			End If
		Next

ExitProc:
		Exit Sub

ErrLabel:

		With Err

			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "frmCompSection.cmdInverseSelection_Click"
			End If
			.Raise(.Number, .Source, .Description)
		End With

	End Sub

	''' <summary>
	''' Writes all of both lists, not just the moved entries. The left list's PKs go to the "(None)"
	''' section, looked up again by name, and the right list's PKs go to the selected combo section.
	''' An empty list skips its update. The two updates are separate calls, so if the second fails
	''' the first has already been applied, and Dirty is cleared only after both pass.
	''' </summary>
	Public Function ModificationSave()

		Dim objSection As VELRERIX.clsSection
		Dim objSections As VELRERIX.clsSections
		Dim blnOK As Boolean
		Dim blnSaved As Boolean
		Dim oItem As DataItem
		Dim lngSelectedIndex As Integer
		Dim lngError As Integer
		Dim strCompanies As String
		Dim idxLst As Integer
		Dim strListBoxToSave As String
		Dim lngNoneSection As Integer

		strCompanies = ""
		objSections = New clsSections
		blnOK = gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.[Select], objSections)

		If blnOK Then
			' The (None) section is the one unassigned companies are written to.
			For Each objSection In objSections.CollectionObj
				If objSection.Section = "(None)" Then
					lngNoneSection = objSection.PKSection
				End If
			Next

			With lstSectionlessCompanies
				For idxLst = 0 To .Items.Count - 1
					.SelectedIndex = idxLst
					oItem = CType(lstSectionlessCompanies.Items(idxLst), DataItem)
					strCompanies = strCompanies & oItem.ID & ","
				Next
			End With

			' For example, PKs 7 and 9 build "7,9,", and cutting the trailing comma gives "7,9".
			If Len(strCompanies) > 0 Then
				' Remove comma off end
				strCompanies = LeftString(strCompanies, Len(strCompanies) - 1)
				blnSaved = gobjVELRERIX.TorteTecUpdateCompanySection(strCompanies, lngNoneSection, lngError)
				If Not blnSaved Then
					DisplayWarningMessage("The companies could not be saved")
					ModificationSave = False
					Exit Function
				End If
			End If
		Else
			DisplayWarningMessage("Sections have not been set up correctly")
			ModificationSave = False
			Exit Function
		End If

		' Put the others in.
		With lstCompaniesInSection

			strCompanies = ""

			' Make up string list
			For idxLst = 0 To .Items.Count - 1
				.SelectedIndex = idxLst
				oItem = CType(lstCompaniesInSection.Items(idxLst), DataItem)
				strCompanies = strCompanies & oItem.ID & ","
			Next
		End With

		If Len(strCompanies) > 0 Then
			' Remove comma off end
			strCompanies = LeftString(strCompanies, Len(strCompanies) - 1)
			oItem = CType(cboSection.Items(cboSection.SelectedIndex), DataItem)
			blnSaved = gobjVELRERIX.TorteTecUpdateCompanySection(strCompanies, oItem.ID, lngError)
			If Not blnSaved Then
				DisplayWarningMessage("The companies could not be saved")
				ModificationSave = False
				Exit Function
			End If
		End If

		Me.Dirty = False

		ModificationSave = blnSaved

	End Function

	''' <summary>
	''' Loads the section whose PK is the selected combo item's ID and shows the description of the
	''' first entry returned. If the lookup fails, the text box keeps its previous text.
	''' </summary>
	Public Function SetDescription()
		On Error GoTo ErrLabel

		Dim objSection As VELRERIX.clsSection
		Dim objSections As VELRERIX.clsSections
		Dim blnOK As Boolean
		Dim oItem As DataItem
		Dim KeySelection As String

		objSections = New clsSections
		oItem = CType(cboSection.Items(cboSection.SelectedIndex), DataItem)
		blnOK = gobjVELRERIX.TorteTecSelectEntity("Section", CInt(oItem.ID), objSections)

		If blnOK Then
			txtDescription.Text = objSections.Item(1).Description
		End If

		' Everything OK so return TRUE.
		SetDescription = True

ExitProc:
		Exit Function

ErrLabel:
		' If we have any error raise it to the calling procedure.
		With Err
			If (UCase(.Source) = "NORSAVEL") Then
				.Source = "frmCompSection.SetDescription"
			End If

			.Raise(.Number, .Source, .Description)
		End With

	End Function
End Class
