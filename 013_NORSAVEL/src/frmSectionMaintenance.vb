' Lets the user browse, add, edit and delete Section records. A list view shows every section read
' through gobjVELRERIX, and two text boxes show and edit the focused row. Two flags drive the
' screen: Populated is switched off while code fills or clears the boxes, so the TextChanged
' events do not count as user edits; Dirty, once Populated is on, flips the buttons between
' browsing and editing and resets the save mode. Button clicks go through ModificationActions,
' which dispatches to add, undo, delete, close or save; a save runs InsertData or UpdateData by
' ModificationMode inside a transaction, then reloads the list. Each row's Tag holds the section's
' primary key, which every later read, update, delete and company check uses.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports NORSAVEL.modEnums

Friend Class frmSectionMaintenance
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Screen states passed to EnableControls. Default is browsing, with the list and Add New live
    ''' and Save and Undo off. Modification is editing, with the list and Add New locked and Save
    ''' and Undo on.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1

    End Enum
    Private Const mstr_MODULE_NAME As String = "frmSectionMaintenance"
    Private Const mbln_DEBUG_MODE As Boolean = False

    ''' <summary>
    ''' Sections last read by PopulateSectionsListView, replaced on each refill. The TextChanged
    ''' handlers write the boxes into it at the focused row index plus one, so it is addressed
    ''' 1-based while the list is 0-based.
    ''' </summary>
    Private mcolSections As clsSections

    ''' <summary>
    ''' Backing value for Dirty. Only the Dirty setter changes it, and only while Populated is True.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Gate for Dirty: while False, Dirty assignments are dropped entirely, neither stored nor
    ''' applied to the controls.
    ''' </summary>
    Private mblnPopulated As Boolean

    ''' <summary>
    ''' Chooses the save path in ModificationSave: Insert runs InsertData and Update runs
    ''' UpdateData. PopulateControls also casts it to a form state.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum
    Private mlngStartPKCompany As Integer
    Private mstrNewSortCode As String

    ''' <summary>
    ''' Set False around code that writes to the text boxes and then restored, so the resulting
    ''' TextChanged events cannot mark the form dirty.
    ''' </summary>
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

    Public Property NewSortCode() As String
        Get
            NewSortCode = mstrNewSortCode
        End Get
        Set(ByVal Value As String)
            mstrNewSortCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Dirty is what moves the screen between browsing and editing. With Populated off the
    ''' assignment is ignored. Otherwise True locks the list and enables Save and Undo, and False
    ''' returns to browsing and always resets the mode to Update. So after a save, an undo or the
    ''' first load, the next save edits an existing row unless Add New is used.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            Const mlngFORM_STATE_DEFAULT As qgFormStateEnum = qgFormStateEnum.qgFormStateDefault
            Const mlngFORM_STATE_MODIFICATION As qgFormStateEnum = qgFormStateEnum.qgFormStateModification

            Dim lngNewFormState As qgFormStateEnum

            On Error GoTo PropertyLetError_Renamed

            ' Skipped during load and while boxes are being filled, so programmatic text changes
            ' do not start an edit.
            If Populated Then

                'Make as little changes to the data as possible
                If Not mblnDirty Then
                    If Value Then
                        If lvwSections.Items.Count = 0 Then

                            'We have started editing without any sections
                            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                        End If
                    End If
                End If

                If Value Then
                    lngNewFormState = mlngFORM_STATE_MODIFICATION
                Else
                    'The value is false
                    lngNewFormState = mlngFORM_STATE_DEFAULT

                    'Change the modification mode
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

                'Store the change detail
                mblnDirty = Value

                ' Buttons are set first, then the text boxes' locked state, which depends on the
                ' mode just set.
                EnableControls(lngNewFormState)
                EnableRecord()
            End If
            Exit Property

' Errors whose source is NORSAVEL are relabelled with the member name and raised again for the
' calling event handler to display. Errors with another source keep theirs.
PropertyLetError_Renamed:
            With Err
                If UCase(Err.Source) = "NORSAVEL" Then
                    Err.Source = "frmSectionMaintenance.Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
    End Property

    ''' <summary>
    ''' Runs once from Load. Populated stays False while PopulateForm fills the boxes, so the final
    ''' Dirty = False is the first Dirty assignment that takes effect. It leaves the form in
    ''' browsing state with Update mode.
    ''' </summary>
    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel

        'Set populated to False
        Populated = False


        'Display the form icon
        DisplayFormIcon(Me)


        'create class level instances
        mcolSections = New clsSections

        PopulateForm()

        'Set populated to true
        Populated = True

        'Set dirty to false
        Dirty = False

        Exit Function

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Sets the buttons and list for one screen state. A value other than the two states matches no
    ''' case and leaves every control as it is. This matters because PopulateControls passes the
    ''' modification mode cast to this type.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        Const mlngFORM_STATE_DEFAULT As qgFormStateEnum = qgFormStateEnum.qgFormStateDefault
        Const mlngFORM_STATE_MODIFICATION As qgFormStateEnum = qgFormStateEnum.qgFormStateModification

        On Error GoTo ErrLabel


        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault

                cmdAddNew.Enabled = True
                lvwSections.Enabled = True
                cmdSave.Enabled = False
                cmdUndo.Enabled = False
                cmdClose.Enabled = True
                lvwSections.Enabled = True

            Case qgFormStateEnum.qgFormStateModification

                cmdAddNew.Enabled = False
                cmdSave.Enabled = True
                cmdUndo.Enabled = True
                cmdClose.Enabled = True
                lvwSections.Enabled = False
        End Select

        Exit Sub

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Locks the two text boxes when the focused section is marked not modifiable and the mode is
    ''' Update. In Insert mode, or for a modifiable row, both are enabled. When the list is empty or
    ''' the read returns False, the boxes keep their current enabled state.
    ''' </summary>
    Private Function EnableRecord() As Boolean

        ' Receives the entity read for the focused key; Item(1) is taken as that section.
        Dim cSection As New clsSections
        Dim lngFocussedIndex As Integer

        On Error GoTo ErrLabel

        If lvwSections.FocusedItem Is Nothing Then
            lngFocussedIndex = 0
        Else
            lngFocussedIndex = lvwSections.FocusedItem.Index
        End If

        ' Reads the focused section by the primary key in the row's Tag. With no rows nothing is
        ' read; index 0 is used when nothing has focus.
        If lvwSections.Items.Count > 0 AndAlso gobjVELRERIX.TorteTecSelectEntity("Section", CInt(lvwSections.Items(lngFocussedIndex).Tag), cSection) Then
            If cSection.Item(1).Modifiable = False And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then

                txtSection.Enabled = False
                txtDescription.Enabled = False
            Else
                txtSection.Enabled = True
                txtDescription.Enabled = True
            End If
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.EnableRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Drops the section collection. FormClosing calls it whenever the form is allowed to close.
    ''' </summary>
    Private Sub TidyForm()

        On Error GoTo ErrLabel

        mcolSections = Nothing
        Exit Sub

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.TidyForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Checks one text box against the pair rule: a box may be blank only if the other is blank
    ''' too. Both empty passes and only a half-filled pair fails. With no name given, the name of
    ''' the form's active control is used, and any name other than the two boxes passes. On failure
    ''' it shows a message and selects the offending box.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean

        On Error GoTo ErrLabel

        Dim strValue As String
        Dim strControl As String
        Dim strInvalidCharacters As String
        Dim blnOK As Boolean
        Dim objTextBox As System.Windows.Forms.TextBox
        Dim objForm As System.Windows.Forms.Form
        Dim objControl As System.Windows.Forms.Control

        'Set pass value to true
        blnOK = True

        'Set the form object
        objForm = Me

        'Set control objects
        objControl = objForm.ActiveControl

        'Param checking
        If vstrControlName <> "" Then
            strControl = vstrControlName
        Else
            strControl = objControl.Name
        End If

        'Select control to validate
        Select Case strControl
            Case "txtDescription"
                ' Check the data
                strValue = Trim(txtDescription.Text)
                ' Description is trimmed but Section is compared as typed, so a Section holding
                ' only spaces still counts as filled. Example: Section "A" with Description "  "
                ' gives strValue "" and fails.
                If strValue = "" And Not (txtSection.Text = "") Then
                    DisplayValidationMessage("Description must be entered ")
                    SelectText(txtDescription, 0)
                    blnOK = False
                End If

            Case "txtSection"
                strValue = Trim(txtSection.Text)
                If strValue = "" And Not (txtDescription.Text = "") Then
                    DisplayValidationMessage("Section must be entered ")
                    SelectText(txtSection, 0)
                    blnOK = False
                End If
        End Select

        'Return value
        ValidateControl = blnOK
        Exit Function

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.ValidateControl"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    ''' <summary>
    ''' Full check before saving: both boxes must hold something other than spaces, Section first.
    ''' It stops at the first failure and moves focus to that box, so only one message shows per
    ''' attempt. The early exit returns False because the function result was never set.
    ''' </summary>
    Private Function ValidateForm() As Boolean

        On Error GoTo ErrLabel

        Dim strValue As String
        Dim blnOK As Boolean

        'Set pass value to true to start
        blnOK = True

        'Check All Titles
        strValue = Trim(txtSection.Text)
        If strValue = "" Then
            DisplayValidationMessage("Section must be entered ")
            txtSection.Focus()
            SelectText(txtSection, 0)
            blnOK = False
            Exit Function
        Else
            strValue = Trim(txtDescription.Text)
            If strValue = "" Then
                DisplayValidationMessage("Description must be entered ")
                txtDescription.Focus()
                SelectText(txtDescription, 0)
                blnOK = False
                Exit Function
            End If
        End If

        'Return value
        ValidateForm = blnOK
        Exit Function

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.ValidateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Builds the two list columns, then loads the rows and the boxes. Columns are added rather
    ''' than replaced, so this belongs to the single load path through Initialise.
    ''' </summary>
    Private Sub PopulateForm()

        Dim objColumnHeader As System.Windows.Forms.ColumnHeader

        On Error GoTo ErrLabel

        ' Set up listview control:
        With lvwSections
            .View = System.Windows.Forms.View.Details

            ' Set up columns for control:
            objColumnHeader = .Columns.Add("")
            objColumnHeader.Text = "Section"
            objColumnHeader.Width = 140
            objColumnHeader = .Columns.Add("")
            objColumnHeader.Text = "Description"
            objColumnHeader.Width = 270
            .FullRowSelect = True
        End With

        PopulateSectionsListView()

        PopulateControls()

        Exit Sub

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Re-reads every section into a new mcolSections and rebuilds the list from it, one row per
    ''' entity, with a wait cursor while it runs. Each row shows the section and its description,
    ''' with (None) for either when empty, and keeps the primary key in its Tag. Afterwards the
    ''' first row has focus and, when there are sections, the boxes are filled from it.
    ''' </summary>
    Private Function PopulateSectionsListView() As Boolean

        Dim strFieldNames As Collection
        Dim lngLoop As Integer
        Dim strFieldValues As Collection
        Dim lngCursor As System.Windows.Forms.Cursor
        Dim objListItem As New System.Windows.Forms.ListViewItem
        Dim objSection As clsSection
        Dim objColumnHeader As System.Windows.Forms.ColumnHeader
        Dim objSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem

        On Error GoTo ErrLabel

        Dim objItem As System.Windows.Forms.ListViewItem

        PopulateSectionsListView = False

        ' change the cursor to an hourglass and store the old value
        lngCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Set up the classes and collections needed
        mcolSections = Nothing
        ' A fresh collection each time, so sections deleted or renamed since the last read do not
        ' linger.
        mcolSections = New clsSections
        strFieldNames = New Collection
        strFieldNames.Add("strSection")
        strFieldValues = New Collection
        objSection = New clsSection
        strFieldValues.Add(objSection.Description)

        ' Loads full Section objects into mcolSections. The field-name collection passed holds
        ' only strSection.
        PopulateSectionsListView = gobjVELRERIX.TorteTecSelectEntities("Section", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.TorteTecFullObject, mcolSections, strFieldNames)

        With lvwSections
            ' Hide the control and set sort order:
            .Visible = False
            ' With Sorting set, the list places each new row by its text, so display order follows
            ' the section text rather than the insert index. The row's Tag, not its position,
            ' identifies the entity.
            .Sorting = System.Windows.Forms.SortOrder.Ascending
            .Sort()
            ' Clear listview control:
            .Items.Clear()
            ' Add items (rows) to control:
            For lngLoop = 1 To mcolSections.Count

                ' An empty section shows as (None). PopulateControls later treats a row with
                ' exactly that text as not deletable.
                If mcolSections.Item(lngLoop).Section = "" Then
                    objListItem = .Items.Insert(lngLoop - 1, "(None)")
                Else
                    objListItem = .Items.Insert(lngLoop - 1, mcolSections.Item(lngLoop).Section)
                End If

                ' Primary key of the entity. UpdateData, EnableRecord, ModificationDeleteData and
                ' the company check in PopulateControls all read it back with CInt.
                objListItem.Tag = mcolSections.Item(lngLoop).PKSection

                ' The description becomes the first sub-item after the row text, which
                ' PopulateControls reads as SubItems(1).
                If mcolSections.Item(lngLoop).Description = "" Then
                    objSubItem = objListItem.SubItems.Add("")
                    If objListItem.SubItems.Count > 1 Then
                        objSubItem.Text = "(None)"
                    Else
                        objSubItem.Text = "(None)"
                    End If
                Else
                    objSubItem = objListItem.SubItems.Add("")
                    If objListItem.SubItems.Count > 1 Then
                        objSubItem.Text = mcolSections.Item(lngLoop).Description
                    Else
                        objSubItem.Text = mcolSections.Item(lngLoop).Description
                    End If
                End If

            Next lngLoop
            ' Un-hide control:
            .Visible = True
            ' Select first item:
            If .Items.Count > 0 Then .FocusedItem = .Items.Item(0)
        End With

        'Must populate the fields
        If mcolSections.Count > 0 Then
            ' Fills the boxes from row 0, which has just been given focus.
            PopulateControls()
        End If

        ' reset the cursor to it's old value
        System.Windows.Forms.Cursor.Current = lngCursor

        ' Release resources:
        objListItem = Nothing
        objColumnHeader = Nothing
        PopulateSectionsListView = True
        Exit Function

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.PopulateSectionsListView"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    ''' <summary>
    ''' Copies the focused row (row 0 when none has focus) into the two boxes with Populated off, so
    ''' the TextChanged events do not mark the form dirty, then restores Populated. Blank cells show
    ''' as (None). It then reapplies the button state for the current mode and decides whether
    ''' Delete is allowed for that row.
    ''' </summary>
    Private Function PopulateControls() As Boolean

        Dim blnPrevPopulated As Boolean
        Dim lngFocussedIndex As Integer
        Dim objItem As System.Windows.Forms.ListViewItem

        On Error GoTo ErrLabel

        blnPrevPopulated = Populated
        Populated = False

        If mcolSections.Count > 0 Then

            If lvwSections.FocusedItem Is Nothing Then
                lngFocussedIndex = 0
            Else
                lngFocussedIndex = lvwSections.FocusedItem.Index
            End If

            objItem = lvwSections.Items.Item(lngFocussedIndex)

            ' Selecting the row keeps the highlight on the row whose values are in the boxes.
            If Not objItem Is Nothing Then objItem.Selected = True

            If Trim(objItem.Text) = "" Then
                txtSection.Text = "(None)"
            Else
                txtSection.Text = objItem.Text
            End If

            If Trim(objItem.SubItems(1).Text) = "" Then
                txtDescription.Text = "(None)"
            Else
                txtDescription.Text = objItem.SubItems(1).Text
            End If

            ' Runs while Populated is still off and reads the entity again by the row's key to
            ' lock or unlock the boxes.
            EnableRecord()

        Else
            txtSection.Text = ""
            txtDescription.Text = ""
        End If

        If blnPrevPopulated = False Then
            Populated = False
        Else
            Populated = True
        End If

        ' The mode value is reinterpreted as a form state by number. EnableControls only acts on
        ' the two state values, so the result depends on how qgModificationModeEnum is numbered.
        EnableControls(CType(mlngModificationMode, qgFormStateEnum))

        Dim colCompanys As New clsCompanys

        'Do not allow deleting of section if companies exist with the particular section
        If lvwSections.Items.Count = 0 Then
            cmdDelete.Enabled = False
        ElseIf gobjVELRERIX.TorteTecSelectEntityByFK("Company", "Section", CInt(lvwSections.Items(lngFocussedIndex).Tag), colCompanys) Then
            If colCompanys.Count = 0 Then
                cmdDelete.Enabled = True
            Else
                cmdDelete.Enabled = False
            End If
        Else
            cmdDelete.Enabled = True
        End If

        ' A row shown as (None) can never be deleted, whatever the company check found.
        If lvwSections.Items.Count > 0 AndAlso lvwSections.Items(lngFocussedIndex).Text = "(None)" Then cmdDelete.Enabled = False

        Return True

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.PopulateDivisionControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Single dispatcher for the button actions. After a successful save, Dirty = False returns the
    ''' screen to browsing in Update mode, and the list is re-read so it shows the saved values and
    ''' keys. A failed save leaves the form dirty for the user to correct. Close goes through
    ''' Me.Close, so the FormClosing prompt still applies.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        On Error GoTo ErrLabel

        'Take action depending on which action was passed
        Select Case vlngAction


            Case qgModificationActionEnum.qgModificationActionAddNew

                ModificationAddNew()


            ' Undo blanks both boxes rather than reloading the row. The boxes show a row again
            ' only when the user clicks the list, which is enabled once Dirty is False.
            Case qgModificationActionEnum.qgModificationActionUndo

                ModificationUndo()

                ' Undoing makes the form no longer dirty
                Dirty = False


            Case qgModificationActionEnum.qgModificationActionDelete

                ModificationDeleteData()


            Case qgModificationActionEnum.qgModificationActionClose

                ' will not get here if the form cannot close
                Me.Close()


            Case qgModificationActionEnum.qgModificationActionSave

                If ModificationSave() = True Then
                    Dirty = False
                    PopulateSectionsListView()
                    PopulateControls()
                End If
        End Select

        Exit Sub

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.ModificationActions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Starts a new entry. Insert mode is set before the boxes are cleared, and Dirty = True then
    ''' locks the list so the focused row cannot change while the new section is typed.
    ''' </summary>
    Public Sub ModificationAddNew()

        On Error GoTo ErrLabel

        ' set the modifiction mode to insert
        ModificationMode = qgModificationModeEnum.qgModificationModeInsert


        ClearCurrentControls()

        ' Set the state to modified
        Dirty = True


        Exit Sub

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.ModificationAddNew"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Saves by the current mode and returns True when the chosen path succeeds. A successful
    ''' insert switches the mode to Update, so a later save of the same screen updates instead of
    ''' inserting again. A mode other than Insert or Update does nothing and returns True.
    ''' </summary>
    Public Function ModificationSave()

        Dim lngModificationMode As qgModificationModeEnum
        Dim lngCashBookCash As Integer
        Dim blnOK As Boolean

        'Assume OK by default

        blnOK = True

        Select Case ModificationMode
            Case qgModificationModeEnum.qgModificationModeInsert
                ' this is an insertion of a section
                If InsertData() Then
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                Else
                    'Failure to insert the data
                    blnOK = False
                End If

            Case qgModificationModeEnum.qgModificationModeUpdate
                ' this is not an insertion, so we only have to edit the current item
                If UpdateData() Then
                    'Succesful transaction
                Else
                    'Failure to update data
                    blnOK = False
                End If
        End Select

        ModificationSave = blnOK
        Exit Function

    End Function

    ''' <summary>
    ''' Clears both boxes under the Populated guard and puts the cursor in Section;
    ''' ModificationActions sets Dirty = False afterwards. Returns True unless an error is raised.
    ''' </summary>
    Public Function ModificationUndo()

        Dim lngModificationMode As qgModificationModeEnum

        On Error GoTo ErrLabel

        lngModificationMode = ModificationMode
        ClearCurrentControls()

        txtSection.Select()

        ModificationUndo = True
        Exit Function
ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.ModificationUndo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Wraps InsertSection in a transaction: commit on success, roll back on failure. A message is
    ''' shown only when there is text for it. A failed insert that rolls back cleanly shows nothing
    ''' here, while failure to begin, commit or roll back does. Returns True only when both the
    ''' insert and the commit succeed.
    ''' </summary>
    Private Function InsertData() As Boolean

        Dim blnOK As Boolean
        Dim strMsg As String
        Dim blnInTransaction As Boolean
        Dim lngErrNumber As Integer
        Dim strErrSource As String
        Dim strErrDescription As String

        On Error GoTo ErrLabel

        ' Set the OK flag to be OK
        blnOK = False

        ' Set the message to be vbNullString
        strMsg = ""

        blnOK = gobjVELRERIX.TorteTecBeginTransaction
        If blnOK Then

            blnInTransaction = True

            'Insert a new Section
            If InsertSection() Then

                'Success
                blnOK = True

            Else
                'Failure
                blnOK = False
                strMsg = ""

            End If

            ' Cleared before the commit or rollback, so an error raised by either call does not
            ' trigger a second rollback in the handler.
            blnInTransaction = False

            ' are we OK?
            If blnOK Then
                ' yes, commit and tidy up
                If Not gobjVELRERIX.TorteTecCommitTransaction Then
                    strMsg = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                ' no, rollback
                If Not gobjVELRERIX.TorteTecRollbackTransaction Then
                    strMsg = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If

        Else
            strMsg = "Failed to open transaction"
        End If

        If Not blnOK And strMsg <> "" Then
            DisplayInformationMessage(strMsg)
        End If

        InsertData = blnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.InsertData"
            End If
            ' The error details are copied before the rollback call, so the original error is the
            ' one raised whatever that call does to Err.
            lngErrNumber = .Number
            strErrSource = .Source
            strErrDescription = .Description
            If blnInTransaction Then blnOK = gobjVELRERIX.TorteTecRollbackTransaction
            .Raise(lngErrNumber, strErrSource, strErrDescription)
        End With
    End Function

    ''' <summary>
    ''' Builds a new section from the boxes and inserts it through gobjVELRERIX, returning the
    ''' insert call's result; lngPKSection is passed to receive the new key. If copying fails, the
    ''' function returns its default False.
    ''' </summary>
    Private Function InsertSection() As Boolean

        Dim blnInsert As Boolean
        Dim objSection As clsSection
        Dim lngPKSection As Long = -1

        On Error GoTo ErrLabel

        objSection = New clsSection

        ' get the data from the controls
        If CopyControlsToSectionObject(objSection) Then
            ' insert the entity and get its primary key
            InsertSection = gobjVELRERIX.TorteTecInsertEntity("Section", objSection, lngPKSection)
        Else
            blnInsert = False
        End If

        objSection = Nothing

        Exit Function

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.InsertSection"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Same transaction pattern as InsertData, updating the section whose key is in the focused
    ''' row's Tag. The list is disabled while the form is dirty, so the focused row is still the one
    ''' being edited when Save is clicked.
    ''' </summary>
    Private Function UpdateData() As Boolean

        Dim blnOK As Boolean
        Dim strMsg As String
        Dim lngFocussedIndex As Integer
        Dim blnInTransaction As Boolean
        Dim lngErrNumber As Integer
        Dim strErrSource As String
        Dim strErrDescription As String

        On Error GoTo ErrLabel

        ' Set OK flag to true
        blnOK = True

        ' Set the message to be vbNullString
        strMsg = ""

        blnOK = gobjVELRERIX.TorteTecBeginTransaction
        If blnOK Then


            If lvwSections.FocusedItem Is Nothing Then
                lngFocussedIndex = 0
            Else
                lngFocussedIndex = lvwSections.FocusedItem.Index
            End If

            blnInTransaction = True

            ' Row 0 is used when nothing has focus. Any error here is raised after
            ' blnInTransaction is set, so the handler rolls back.
            If UpdateSections(CInt(lvwSections.Items(lngFocussedIndex).Tag)) Then
                'Successful
                blnOK = True
            Else
                'Failure
                blnOK = False
                strMsg = ""
            End If

            blnInTransaction = False

            ' are we OK?
            If blnOK Then
                ' yes, commit the transaction
                If Not gobjVELRERIX.TorteTecCommitTransaction Then
                    strMsg = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                ' no, rollback
                If Not gobjVELRERIX.TorteTecRollbackTransaction Then
                    strMsg = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If

        Else
            strMsg = "Failed to open transaction"
        End If

        If Not blnOK And strMsg <> "" Then
            DisplayInformationMessage(strMsg)
        End If

        UpdateData = blnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.UpdateData"
            End If
            lngErrNumber = .Number
            strErrSource = .Source
            strErrDescription = .Description
            If blnInTransaction Then blnOK = gobjVELRERIX.TorteTecRollbackTransaction
            .Raise(lngErrNumber, strErrSource, strErrDescription)
        End With
    End Function

    ''' <summary>
    ''' Re-reads the section by key, copies the boxes onto the first entity returned and writes it
    ''' back. A read that succeeds with no rows shows a message and fails. A read that returns False
    ''' shows Problem reading data and returns False.
    ''' </summary>
    Private Function UpdateSections(ByVal vlngPKSection As Integer) As Boolean

        Dim blnOK As Boolean
        Dim lngCount As Integer
        Dim objSection As clsSection
        Dim colSections As New clsSections

        On Error GoTo ErrLabel
        'Retrieve the row for the current section
        'In this case we expect only 1 row to be returned
        blnOK = gobjVELRERIX.TorteTecSelectEntity("Section", CInt(vlngPKSection), colSections)
        'Did we obtain 1 Row?

        If blnOK Then
            lngCount = colSections.Count
            Select Case lngCount
                Case 0
                    DisplayInformationMessage("There are no Sections entered.")
                    blnOK = False
                Case Else

                    'Yes so
                    objSection = colSections.Item(1)

                    'Copy the controls to the section object
                    If CopyControlsToSectionObject(objSection) Then
                        blnOK = gobjVELRERIX.TorteTecUpdateEntity("Section", objSection)
                    Else
                        blnOK = False
                    End If

                    'Update the section
                    If blnOK Then blnOK = gobjVELRERIX.TorteTecUpdateEntity("Section", objSection)

                    objSection = Nothing
            End Select
        Else
            'No!, so failure to open the recordset
            DisplayInformationMessage("Problem reading data.")
        End If

        colSections = Nothing

        UpdateSections = blnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.UpdateSections"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Copies the trimmed box values onto the section and always sets Modifiable to True,
    ''' overwriting whatever value the object held. Returns True unless an assignment raises.
    ''' </summary>
    Private Function CopyControlsToSectionObject(ByRef robjSection As clsSection) As Boolean

        On Error GoTo ErrProc

        Dim blnOK As Boolean

        With robjSection
            .Modifiable = True
            .Description = Trim(txtDescription.Text)
            .Section = Trim(txtSection.Text)
        End With

        CopyControlsToSectionObject = True

        Exit Function

ErrProc:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.CopyControlsToSectionObject"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Blanks both boxes with Populated switched off and then restored, so clearing never starts an
    ''' edit. The TextChanged handlers still run and copy the empty text into mcolSections at the
    ''' focused position.
    ''' </summary>
    Public Sub ClearCurrentControls()

        Dim blnPrevPopulated As Boolean

        On Error GoTo ErrLabel

        blnPrevPopulated = Populated
        Populated = False

        txtSection.Text = ""
        txtDescription.Text = ""

        'restore the populated indicator
        Populated = blnPrevPopulated

        Exit Sub

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.ClearCurrentControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Delete goes through the shared dispatcher; any error is shown here rather than raised.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

        On Error GoTo ErrLabel

        ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionDelete)

        Exit Sub

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.cmdUndo_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Runs for the Close button and for any other close. With unsaved changes the user must
    ''' confirm: No cancels the close and keeps the edit, Yes discards it. A clean form closes
    ''' without asking.
    ''' </summary>
    Private Sub frmSectionMaintenance_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim lngResponse As Integer
        Dim strMessage As String

        On Error GoTo ErrLabel

        If Dirty Then

            strMessage = "Are you sure you want to lose changes you have made. "

            lngResponse = MsgBox(strMessage, CType(MsgBoxStyle.ApplicationModal + MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), gobjGlobalData.CurrentVariant.ApplicationTitle)

            If lngResponse = MsgBoxResult.Yes Then
                ClearCurrentControls()
                TidyForm()
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else
            TidyForm()
        End If


        Exit Sub

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.Form_Unload"
            End If
            DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Any error during Initialise ends here and is shown, and the load handler then returns.
    ''' </summary>
    Private Sub frmSectionMaintenance_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        Initialise()

        Exit Sub

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.Form_Load"
            End If
            DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub frmSectionMaintenance_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' AddNew sets Insert mode, clears the boxes and marks the form dirty. The second clear also
    ''' runs under the Populated guard, so Dirty stays True; focus then moves to Section, ready for
    ''' typing.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click

        On Error GoTo ErrLabel

        ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionAddNew)
        ClearCurrentControls()

        txtSection.Focus()

        Exit Sub

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.cmdAddNew_Click"
            End If
            DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Save needs both checks. ValidateControl with an empty name checks whichever control is
    ''' active, then ValidateForm requires both boxes to be filled. A failure in either leaves the
    ''' form dirty and unsaved.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo ErrLabel

        If ValidateControl("") Then
            If ValidateForm() Then
                ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)
            End If
        End If
        Exit Sub


' Every error raised on the save path lands here and is shown. That includes transaction and
' business-layer errors from ModificationSave, which has no handler of its own.
ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.cmdSave_Click"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click

        On Error GoTo ErrLabel

        ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionUndo)

        Exit Sub

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.cmdUndo_Click"
            End If

            DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo ErrLabel

        ModificationActions(qgModificationActionEnum.qgModificationActionClose)

        Exit Sub

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.cmdClose_Click"
            End If
            DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Clicking a row refreshes the boxes from the focused row. The list is disabled while editing,
    ''' so this only happens in browsing state.
    ''' </summary>
    Private Sub lvwSections_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwSections.Click
        If lvwSections.Items.Count >= 1 Then
            PopulateControls()
        End If
    End Sub

    ''' <summary>
    ''' Same refresh for an item event. The item argument is not read, since PopulateControls works
    ''' from the focused row.
    ''' </summary>
    Private Sub lvwSections_ItemClick(ByVal item As System.Windows.Forms.ListViewItem)
        If lvwSections.Items.Count >= 1 Then
            PopulateControls()
        End If
    End Sub

    Private Sub mecBankSortCode_Validate(ByRef Cancel As Boolean)
        If ValidateControl("mecBankSortCode") = False Then
            Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the in-memory section in step with the box and starts an edit. The 0-based row index
    ''' plus one gives the 1-based collection position, so row 0 writes Item(1). The collection
    ''' write happens even while Populated is off; only the Dirty assignment is ignored then.
    ''' </summary>
    Private Sub txtDescription_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription.TextChanged

        Dim lngFocussedIndex As Integer

        If lvwSections.Items.Count >= 1 AndAlso Not lvwSections.FocusedItem Is Nothing Then
            lngFocussedIndex = lvwSections.FocusedItem.Index + 1
            If lngFocussedIndex > 0 Then
                mcolSections.Item(lngFocussedIndex).Description = txtDescription.Text
            End If
        End If

        'control is dirty
        Dirty = True
    End Sub

    Private Sub txtDescription_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription.Enter
        SelectText(txtDescription, 0)
    End Sub

    ''' <summary>
    ''' Setting Cancel keeps focus in the box until the pair rule in ValidateControl is met.
    ''' </summary>
    Private Sub txtDescription_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDescription.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("txtDescription") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Same pattern as txtDescription_TextChanged, for the Section text.
    ''' </summary>
    Private Sub txtSection_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSection.TextChanged

        Dim lngFocussedIndex As Integer

        If lvwSections.Items.Count >= 1 AndAlso Not lvwSections.FocusedItem Is Nothing Then
            ' Get the current index within the collection
            lngFocussedIndex = lvwSections.FocusedItem.Index + 1
            If lngFocussedIndex > 0 Then
                mcolSections.Item(lngFocussedIndex).Section = txtSection.Text
            End If
        End If

        'control is dirty
        Dirty = True
    End Sub

    Private Sub txtSection_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSection.Enter
        SelectText(txtSection, 0)
    End Sub

    ''' <summary>
    ''' Same focus-holding check, for the Section box.
    ''' </summary>
    Private Sub txtSection_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSection.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("txtSection") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Deletes the focused section after two checks. If the company lookup succeeds and finds any
    ''' company using the key, it warns and returns False without asking. Otherwise the user
    ''' confirms, the section is re-read by key and deleted, and on success the list is rebuilt with
    ''' focus back on row 0. Answering No returns False and changes nothing.
    ''' </summary>
    Public Function ModificationDeleteData()

        Dim lngResponse As Integer
        Dim strMessage As String
        Dim blnOK As Boolean
        Dim strSectionName As String
        Dim lngFocussedIndex As Integer
        Dim objSections As New clsSections
        Dim colCompanys As New clsCompanys

        On Error GoTo ErrLabel

        If lvwSections.FocusedItem Is Nothing Then
            lngFocussedIndex = 0
        Else
            lngFocussedIndex = lvwSections.FocusedItem.Index
        End If

        'Select all companies who use this Section
        If gobjVELRERIX.TorteTecSelectEntityByFK("Company", "Section", CInt(lvwSections.Items(lngFocussedIndex).Tag), colCompanys) Then
            If colCompanys.Count > 0 Then
                DisplayWarningMessage("This section has companies attached to it.")
                Return False
            End If
        End If

        strMessage = "Are you sure you want to delete this Section record?"

        lngResponse = MsgBox(strMessage, CType(MsgBoxStyle.ApplicationModal + MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), gobjGlobalData.CurrentVariant.ApplicationTitle)

        If lngResponse = MsgBoxResult.Yes Then

            'Confirmed so proceed with deletion
            blnOK = gobjVELRERIX.TorteTecSelectEntity("Section", CInt(lvwSections.Items(lngFocussedIndex).Tag), objSections)

            ' The name is read before the delete so the result message can still show it.
            strSectionName = objSections.Item(1).Section

            'Delete the entity and show the result message
            blnOK = gobjVELRERIX.TorteTecDeleteEntity("Section", objSections.Item(1))

            If blnOK Then
                strMessage = "Section " & Trim(strSectionName) & " has been deleted"
                DisplayInformationMessage(strMessage)
                ' Rebuilding re-reads the keys, so the deleted row and its Tag leave the list
                ' before the boxes are refilled.
                PopulateSectionsListView()
                PopulateControls()
            Else
                strMessage = "Section:  " & Trim(strSectionName) & " could not be deleted"
                DisplayInformationMessage(strMessage)
            End If
        End If

        ModificationDeleteData = blnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmSectionMaintenance.ModificationDeleteData"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' F1 passes this form to ShowHelp. A form receives KeyDown for keys pressed in its controls
    ''' only when KeyPreview is on.
    ''' </summary>
    Private Sub frmSectionMaintenance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then ShowHelp(Me)
    End Sub
End Class
