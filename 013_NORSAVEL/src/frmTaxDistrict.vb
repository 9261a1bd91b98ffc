' Maintains tax district records, each a three-digit code with a description, through a form that
' lists the rows loaded from the "taxDistrict" entity and edits one row at a time in two text
' boxes. Loading runs Load, Initialise, PopulateForm, PopulatetaxDistrictsListView and then
' PopulateControls, with the Populated flag held False so that text changes made by code do not
' mark the form dirty. Typing sets Dirty, whose setter switches the buttons and the list into the
' modification state. Save runs ValidateControl and then ValidateForm, inserts or updates inside a
' database transaction according to ModificationMode, and reloads the list. List rows and the
' one-based mcolTaxDistricts collection share positions, with row n-1 matching item n, and
' PopulateControls and the text box handlers both rely on that mapping. Helper methods tag an
' error's Source and raise it again, while event handlers display it.
Option Strict Off
Option Explicit On

Imports VELRERIX

Friend Class frmTaxDistrict
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmTaxDistrict"
    Private Const mbln_DEBUG_MODE As Boolean = False

    ''' <summary>
    ''' Record currently shown in the text boxes. PopulatetaxDistrictsListView sets it to the first
    ''' item and PopulateControls to the item for the focused row. Its PKTaxDistrict picks the row
    ''' that UpdateData writes and the row that ValidateForm skips in its duplicate check.
    ''' </summary>
    Private mobjtaxDistrict As clsTaxDistrict
    ''' <summary>
    ''' One-based cache of the rows shown in lvwTaxDistrict, replaced on each reload; the
    ''' TextChanged handlers write edits straight into the item that matches the focused row.
    ''' </summary>
    Private mcolTaxDistricts As clsTaxDistricts
    ''' <summary>
    ''' Backing field for Dirty; it changes only through the Dirty setter, which ignores writes
    ''' while Populated is False.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' False while code fills the controls, so the TextChanged events fired by that filling leave
    ''' Dirty alone.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Insert or Update; chooses between InsertData and UpdateData on save and decides which
    ''' duplicate check ValidateForm runs.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum
    Dim mlngStartPKCompany As Integer

    ''' <summary>
    ''' Set by cmdSave_Click to the typed code just before an insert is saved.
    ''' </summary>
    Private mstrTaxRef As String
    ''' <summary>
    ''' Code to prefill as a new record when the form loads; after a successful save it holds the
    ''' saved code instead.
    ''' </summary>
    Private mstrNewTaxDistrict As String

    ''' <summary>
    ''' The two button layouts that EnableControls switches between.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum

    Public Property NewTaxDistrict() As String
        Get
            NewTaxDistrict = mstrNewTaxDistrict
        End Get
        Set(ByVal Value As String)
            mstrNewTaxDistrict = Value
        End Set
    End Property

    Public Property TaxRef() As String
        Get
            TaxRef = mstrTaxRef
        End Get
        Set(ByVal Value As String)
            mstrTaxRef = Value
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
    ''' Setting this while Populated is True stores the value, picks the control layout and
    ''' re-checks whether the record's fields may be edited. While Populated is False the write is
    ''' dropped and the stored flag keeps its old value.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            Dim vlngFormState As qgFormStateEnum

            On Error GoTo PropertyLetErr

            If (Me.Populated) Then

                ' Becoming dirty with an empty list can only mean a new record, so the mode turns
                ' to Insert. For example, going from False to True with zero rows gives Insert,
                ' while with three rows the mode is left as it was.
                If mblnDirty = False Then
                    If Value = True Then
                        If (lvwTaxDistrict.Items.Count = 0) Then
                            Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                        End If
                    End If
                End If
                If (Value = True) Then
                    vlngFormState = qgFormStateEnum.qgFormStateModification
                Else
                    vlngFormState = qgFormStateEnum.qgFormStateDefault
                    ' While Populated is True, clearing Dirty returns to Update mode, so after a
                    ' load, an undo or a save the next edit of an existing row is treated as an
                    ' update.
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

                mblnDirty = Value
                Call EnableControls(vlngFormState)

                ' Disable the fields of a record without a description
                Call EnableRecord()
            End If

            On Error GoTo 0
            Exit Property

' An error whose Source is NORSAVEL, compared in upper case, is relabelled with this member's name
' and then raised again to the caller; any other Source is kept, so the innermost location
' survives. The non-event members below that trap errors repeat this pattern, while event handlers
' display the error instead.
PropertyLetErr:
            With (Err)
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.Dirty (Property Let)"
                .Raise(Err.Number, .Source, Err.Description)
            End With

        End Set
    End Property

    ''' <summary>
    ''' Builds the form for first display: it fills the columns, the list and the text boxes with
    ''' Populated off, then turns Populated on and clears Dirty, which enables the default buttons
    ''' and sets Update mode. If NewTaxDistrict was set before loading, the form then opens straight
    ''' into a new record with that code typed in.
    ''' </summary>
    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel

        ' Set form to loading state
        Me.Populated = False

        ' Display current variant icon on form
        DisplayFormIcon(Me)

        ' Placeholder collection; PopulatetaxDistrictsListView replaces it with the loaded rows.
        mcolTaxDistricts = New clsTaxDistricts

        Call PopulateForm()

        ' Set form to loaded state
        Me.Populated = True
        ' Dirty is honoured only once Populated is True, so this line must follow the previous one
        ' to take effect.
        Me.Dirty = False

        If NewTaxDistrict <> "" Then
            ModificationAddNew()
            ' The text is set after ModificationAddNew because AddNew clears both boxes; setting
            ' it earlier would lose the prefilled code.
            txtTaxDistrict.Text = NewTaxDistrict
            ' Cleared so the prefill happens only once per load.
            NewTaxDistrict = ""
            txtTaxDistrict.TabStop = False
            txtTaxDistrict.SelectAll()
        End If

        On Error GoTo 0
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.Initialise"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' While editing, Add New and the list are disabled, so the user cannot switch to another row
    ''' before saving or undoing. Close stays enabled in both states, and FormClosing asks before
    ''' discarding changes.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        ' Purpose : Enable / disable controls according
        '           to the state of the form.

        On Error GoTo ErrLabel

        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault

                ' Enable following controls
                cmdAddNew.Enabled = True

                lvwTaxDistrict.Enabled = True

                ' Disable following controls
                cmdSave.Enabled = False
                cmdUndo.Enabled = False
                cmdClose.Enabled = True
                lvwTaxDistrict.Enabled = True

            Case qgFormStateEnum.qgFormStateModification

                ' Disable following controls
                cmdAddNew.Enabled = False

                ' Enable following controls
                cmdSave.Enabled = True
                cmdUndo.Enabled = True
                cmdClose.Enabled = True

                lvwTaxDistrict.Enabled = False

        End Select

        On Error GoTo 0
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.EnableControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Rows whose description reads "(None)" lock both text boxes; any other description unlocks
    ''' them.
    ''' </summary>
    Private Function EnableRecord() As Boolean

        ' Purpose : Disable all fields if the record
        '           has no description.

        On Error GoTo ErrLabel

        If (txtDescription.Text = "(None)") Then
            txtTaxDistrict.Enabled = False
            txtDescription.Enabled = False
        Else
            txtTaxDistrict.Enabled = True
            txtDescription.Enabled = True
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.EnableRecord"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Drops the form's references to the current record and to the cached collection when the form
    ''' closes.
    ''' </summary>
    Private Sub TidyForm()

        ' Purpose : Tidy up and memory hungry objects here.

        On Error GoTo ErrLabel

        mobjtaxDistrict = Nothing
        mcolTaxDistricts = Nothing
        On Error GoTo 0
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.TidyForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Checks one text box, named by the argument or else by the active control's Name, and returns
    ''' False after showing a message when the entry is rejected; a name matching neither case
    ''' passes. For the tax district box it also left-pads one or two digits with zeros, so the text
    ''' is changed in place before ValidateForm sees it.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As String = "") As Boolean

        ' Purpose : Validate control passed into function.

        Dim vstrText As String
        Dim vblnIsValid As Boolean
        Dim intIndex As Integer
        Dim strInvalidChars As String
        Dim strControlName As String

        On Error GoTo ErrLabel

        vblnIsValid = True

        With Me.ActiveControl

            If vstrControlName <> "" Then
                strControlName = vstrControlName
            Else
                strControlName = .Name
            End If

            Select Case strControlName

                Case "txtDescription"

                    vstrText = Trim(txtDescription.Text)


                    ' "(None)" is the text shown for a record without a description, so it counts
                    ' as missing.
                    If vstrText = "(None)" Then
                        DisplayValidationMessage("Tax District description must be entered ")
                        SelectText(txtDescription, 0)
                        vblnIsValid = False
                        'Validation for Invalid Characters (Start)
                    End If
                    ' Each listed character that is found produces its own warning and the loop
                    ' does not stop at the first one, so "a|b@" shows two warnings and returns
                    ' False.
                    strInvalidChars = "|`@#';€"
                    For intIndex = 0 To strInvalidChars.Length - 1
                        'To check validation of the text. If the result of InStr > 0 then, invalid characters have been ' entered.
                        If InStr(txtDescription.Text, strInvalidChars.Substring(intIndex, 1)) > 0 Then
                            DisplayWarningMessage(strInvalidChars.Substring(intIndex, 1) & " is an invalid character for Tax District description.")
                            vblnIsValid = False
                        End If
                    Next

                Case "txtTaxDistrict"

                    Dim vblnErr As Boolean
                    vstrText = Trim(txtTaxDistrict.Text)
                    ' An empty code is an error only when inserting.
                    If vstrText = "" And Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                        DisplayValidationMessage("Tax District must be entered ")
                        SelectText(txtTaxDistrict, 0)
                        vblnIsValid = False
                    End If
                    ' Empty text skips both the padding and the zero check. Numeric text is padded
                    ' to three characters, so "7" becomes "007" and "42" becomes "042", and a
                    ' result of "000" is rejected. Assigning the padded text fires
                    ' txtTaxDistrict_TextChanged.
                    If IsNumericNet(txtTaxDistrict.Text) Or Len(txtTaxDistrict.Text) = 0 Then
                        If Len(txtTaxDistrict.Text) = 1 Then
                            txtTaxDistrict.Text = "00" & txtTaxDistrict.Text
                        ElseIf Len(txtTaxDistrict.Text) = 2 Then
                            txtTaxDistrict.Text = "0" & txtTaxDistrict.Text
                        End If
                        If txtTaxDistrict.Text = "000" Then
                            vblnErr = True
                        End If
                    Else
                        vblnErr = True
                    End If

                    If vblnErr Then
                        DisplayWarningMessage("Tax District Number is not valid")
                        vblnIsValid = False
                    End If

                    ' Numeric text of one or two characters has already been padded, so entries
                    ' such as "1234" or a non-numeric "ab" land here. It returns False at once,
                    ' after any warnings shown above.
                    If Len(txtTaxDistrict.Text) <> 3 And Len(txtTaxDistrict.Text) <> 0 Then
                        DisplayValidationMessage("Please Enter a 3 digit Tax District.")
                        txtTaxDistrict.Focus()
                        Return False
                    End If

            End Select

        End With

        Return vblnIsValid

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.ValidateControl"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Whole-record check before saving: the code must be present and not used by another row, and
    ''' the description must not be "(None)". A failing check focuses and selects the offending box.
    ''' An empty code or a missing description returns at once, while a duplicate code falls through
    ''' to the description check.
    ''' </summary>
    Private Function ValidateForm() As Boolean

        ' Purpose : Validate screen data.

        Dim vstrText As String
        Dim vblnIsValid As Boolean
        Dim vcolTaxDistrict As New clsTaxDistricts
        Dim Objcoltaxdistrict As clsTaxDistrict

        On Error GoTo ErrLabel

        vblnIsValid = True

        ' Name validation
        With txtTaxDistrict

            vstrText = Trim(txtTaxDistrict.Text)

            If vstrText = "" Then
                DisplayValidationMessage("Tax District must be entered ")
                txtTaxDistrict.Focus()
                SelectText(txtTaxDistrict, 0)
                vblnIsValid = False
                Return vblnIsValid
            Else
                If Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                    ' In Insert mode every stored tax district is loaded, and the trimmed code is
                    ' rejected if any row has the same string. The comparison is exact text, so
                    ' "7" would not match a stored "007" unless ValidateControl has padded it
                    ' first. If the select call returns False, no duplicate check is made.
                    If gobjVELRERIX.TorteTecSelectEntities("taxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, vcolTaxDistrict, Nothing, clsQTACBL.TorteTecSortOrderEnum.TorteTecSortOrderAscending) Then
                        For Each Objcoltaxdistrict In vcolTaxDistrict.CollectionObj
                            If Objcoltaxdistrict.TaxDistrict = vstrText Then
                                DisplayValidationMessage("Tax District already exists.")
                                txtTaxDistrict.Focus()
                                SelectText(txtTaxDistrict, 0)
                                vblnIsValid = False
                                Exit For
                            End If
                        Next
                    End If
                Else
                    If gobjVELRERIX.TorteTecSelectEntities("taxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, vcolTaxDistrict, Nothing, clsQTACBL.TorteTecSortOrderEnum.TorteTecSortOrderAscending) Then
                        ' In Update mode the same scan runs but skips the row that has the current
                        ' record's key, so re-saving a row with its own unchanged code passes.
                        For Each Objcoltaxdistrict In vcolTaxDistrict.CollectionObj
                            ' In update mode the row being edited is skipped by comparing its key
                            ' with the key of the current record.
                            If Objcoltaxdistrict.TaxDistrict = vstrText And Objcoltaxdistrict.PKTaxDistrict <> mobjtaxDistrict.PKTaxDistrict Then
                                DisplayValidationMessage("Tax District already exists.")
                                txtTaxDistrict.Focus()
                                SelectText(txtTaxDistrict, 0)
                                vblnIsValid = False
                                Exit For
                            End If
                        Next
                    End If
                End If

            End If

        End With

        ' Description validation
        With txtDescription

            vstrText = Trim(txtDescription.Text)

            ' Only the "(None)" placeholder counts as missing here; an empty description passes.
            If vstrText = "(None)" Then
                DisplayValidationMessage("Tax District Description must be entered ")
                txtDescription.Focus()
                SelectText(txtDescription, 0)
                vblnIsValid = False
                Return vblnIsValid
            End If

        End With

        Return vblnIsValid

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.ValidateForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds the two list columns, then loads the rows and shows the focused one. Columns are added
    ''' on every call, and Initialise is its only caller here.
    ''' </summary>
    Private Sub PopulateForm()

        On Error GoTo ErrLabel

        Dim objColumn As ColumnHeader

        ' Sets up the listview columns and populates the listviews
        With lvwTaxDistrict
            .View = View.Details
            objColumn = .Columns.Add("", 100)
            objColumn.Text = "Tax District"
            objColumn = .Columns.Add("", 240)
            objColumn.Text = "Tax District Description"
            .FullRowSelect = True
        End With

        Call PopulatetaxDistrictsListView()

        Call PopulateControls()

        On Error GoTo 0
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.PopulateForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Reloads mcolTaxDistricts from the taxDistrict entity, ordered ascending by strTaxDistrict,
    ''' rebuilds the list from it and makes the first record current, with a wait cursor shown while
    ''' this runs.
    ''' </summary>
    Private Function PopulatetaxDistrictsListView() As Boolean

        ' Purpose : Populate taxDistricts list view.

        Dim vblnSuccess As Boolean
        Dim vcolSelectionFields As Collection
        Dim vcolOrderFields As Collection
        Dim vobjtaxDistrict As clsTaxDistrict
        Dim vintOrder As Integer
        Dim vlngOriginalCursor As Cursor
        Dim objColumn As ColumnHeader
        Dim newitem As ListViewItem
        Dim newsubitem As ListViewItem.ListViewSubItem


        On Error GoTo ErrLabel

        vblnSuccess = False
        vlngOriginalCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The collection is replaced rather than refilled, so no rows from the previous load
        ' remain.
        mcolTaxDistricts = Nothing
        mcolTaxDistricts = New clsTaxDistricts

        ' Set up sort order
        vcolOrderFields = New Collection
        vcolOrderFields.Add("strTaxDistrict")

        ' Set up fields
        vcolSelectionFields = New Collection
        vobjtaxDistrict = New clsTaxDistrict
        vcolSelectionFields.Add(vobjtaxDistrict.TaxDistrict)
        ' Get required data
        vblnSuccess = gobjVELRERIX.TorteTecSelectEntities("taxDistrict", _
                                                         clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsMain, _
                                                         mcolTaxDistricts, vcolOrderFields, _
                                                         clsQTACBL.TorteTecSortOrderEnum.TorteTecSortOrderAscending)
        With lvwTaxDistrict

            ' The list is hidden while rows are added and shown again afterwards, so it is not
            ' redrawn for each insert.
            .Visible = False

            ' Set sort order flags
            .Sorting = SortOrder.Ascending

            'Sort listview contents
            .Sort()

            'Remove all items from listview
            .Items.Clear()

            'Populate listview with tax districts
            For vintOrder = 1 To mcolTaxDistricts.Count()
                ' Row n-1 is created for collection item n, a mapping that PopulateControls and
                ' the TextChanged handlers reverse by adding one. An empty code is shown as
                ' "(None)", which the KeyPress handlers treat as the cue to start a new record.
                If mcolTaxDistricts.Item(vintOrder).TaxDistrict = "" Then
                    newitem = .Items.Insert(vintOrder - 1, "(None)")
                Else
                    newitem = .Items.Insert(vintOrder - 1, mcolTaxDistricts.Item(vintOrder).TaxDistrict)
                End If
                ' A description of "(None)" is shown as a single space in the second column.
                If mcolTaxDistricts.Item(vintOrder).Description = "(None)" Then
                    newsubitem = newitem.SubItems.Add("")
                    newsubitem.Text = " "
                Else
                    newsubitem = newitem.SubItems.Add("")
                    newsubitem.Text = mcolTaxDistricts.Item(vintOrder).Description
                End If
                ' The row's key is kept in Tag next to its text.
                newitem.Tag = mcolTaxDistricts.Item(vintOrder).PKTaxDistrict

            Next vintOrder

            .Visible = True

            ' Set focus to first item in the list view
            If .Items.Count > 0 Then
                .FocusedItem = .Items.Item(0)
            End If
        End With

        ' With at least one row, the first item becomes the current record and the text boxes are
        ' filled from the focused row.
        If mcolTaxDistricts.Count > 0 Then
            mobjtaxDistrict = mcolTaxDistricts.Item(1)
            Call PopulateControls()
        End If

        System.Windows.Forms.Cursor.Current = vlngOriginalCursor

        newitem = Nothing
        objColumn = Nothing

        vblnSuccess = True


        Return vblnSuccess

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.PopulatetaxDistrictsListView"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Copies the focused row, or row 0 when no row has focus, into the two text boxes and makes
    ''' the matching collection item current; for example, focused row 2 selects
    ''' mcolTaxDistricts.Item(3). With an empty list both boxes are cleared. Populated is turned off
    ''' for the duration and then put back, so the TextChanged events this causes do not mark the
    ''' form dirty.
    ''' </summary>
    Private Function PopulateControls() As Boolean

        ' Purpose : Populate the controls from the focused list view item.

        Dim vintRecordIndex As Integer

        Dim objitem As ListViewItem
        Dim itmX As ListViewItem.ListViewSubItem

        On Error GoTo ErrLabel

        Dim blnPrevPopulated As Boolean

        blnPrevPopulated = Me.Populated

        ' Set to loading flag
        Me.Populated = False

        ' this form is not populated by DB field but by one of the listview boxes.

        With lvwTaxDistrict
            If .Items.Count > 0 Then

                If .FocusedItem Is Nothing Then
                    vintRecordIndex = 0
                Else
                    vintRecordIndex = .FocusedItem.Index
                End If

                objitem = lvwTaxDistrict.Items(vintRecordIndex)

                If objitem.Text = "" Then
                    txtTaxDistrict.Text = ""
                Else
                    txtTaxDistrict.Text = objitem.Text
                End If

                itmX = objitem.SubItems(1)
                If itmX.Text = "(None)" Then
                    txtDescription.Text = "(None)"
                Else
                    txtDescription.Text = itmX.Text
                End If

                ' Disable the fields of a record without a description
                EnableRecord()

                If mcolTaxDistricts.Count > 0 Then
                    mobjtaxDistrict = mcolTaxDistricts.Item(vintRecordIndex + 1)
                End If

            Else
                txtTaxDistrict.Text = ""
                txtDescription.Text = ""

            End If

        End With
        ' Restores the flag as it was found, so a call made during loading keeps it False and a
        ' call made afterwards returns it to True.
        If blnPrevPopulated = False Then
            Me.Populated = False
        Else
            Me.Populated = True
        End If

        itmX = Nothing
        objitem = Nothing

        Return True

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.PopulateDivisionControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Central dispatcher for the four buttons. Undo and a successful save both end with Dirty set
    ''' to False, which brings back the default buttons and Update mode. After a save the list is
    ''' reloaded from the database so that it shows the stored values, and then the boxes are
    ''' refilled.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        On Error GoTo ErrLabel

        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionAddNew
                Call ModificationAddNew()

            Case qgModificationActionEnum.qgModificationActionUndo
                Call ModificationUndo()
                Me.Dirty = False

            Case qgModificationActionEnum.qgModificationActionClose
                ' Closing goes through FormClosing, which asks before discarding unsaved changes.
                Me.Close()

            Case qgModificationActionEnum.qgModificationActionSave
                If ModificationSave() Then
                    Me.Dirty = False
                    Call PopulatetaxDistrictsListView()
                    Call PopulateControls()
                End If
        End Select

        On Error GoTo 0
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.ModificationActions"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Switches to Insert mode, empties both boxes with Populated held off, then sets Dirty, which
    ''' disables the list and Add New and enables Save and Undo. The mode is set first because, when
    ''' rows exist, setting Dirty to True leaves the mode unchanged.
    ''' </summary>
    Public Sub ModificationAddNew()

        On Error GoTo ErrLabel
        Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
        Call ClearCurrentControls()
        Me.Dirty = True
        On Error GoTo 0
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.ModificationAddNew"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Saves according to the mode and reports whether it worked. It has no error handler of its
    ''' own, so errors pass to the caller's handler. A successful insert leaves the new code in
    ''' NewTaxDistrict and moves to Update mode; a successful update also stores the code there.
    ''' </summary>
    Public Function ModificationSave() As Boolean

        ' Purpose : Save record.

        ModificationSave = True
        Select Case ModificationMode

            Case qgModificationModeEnum.qgModificationModeInsert

                If (InsertData() = True) Then
                    ' Record has successfully been inserted
                    Me.NewTaxDistrict = txtTaxDistrict.Text
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                Else
                    ModificationSave = False
                End If

            Case qgModificationModeEnum.qgModificationModeUpdate

                If UpdateData() = True Then
                    Me.NewTaxDistrict = txtTaxDistrict.Text
                Else
                    ModificationSave = False
                End If

        End Select

    End Function

    ''' <summary>
    ''' Discards the entry by clearing NewTaxDistrict and both boxes. It does not reload the row, so
    ''' the boxes stay empty until PopulateControls runs again, for example when a row is clicked.
    ''' </summary>
    Public Function ModificationUndo() As Boolean

        On Error GoTo ErrLabel
        Dim mode As Integer
        mode = Me.ModificationMode
        Me.NewTaxDistrict = ""

        Call ClearCurrentControls()

        Return True
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.ModificationUndo"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Runs the insert inside a transaction, committing on success and rolling back on failure, and
    ''' returns True only when both the insert and the commit succeed. A message is shown only for
    ''' transaction failures, so a failed insert whose rollback succeeds returns False without a
    ''' message here.
    ''' </summary>
    Private Function InsertData() As Boolean

        ' Purpose : Insert record.

        Dim vblnInTransaction As Boolean
        Dim vblnSuccess As Boolean
        Dim vstrMessage As String

        On Error GoTo ErrLabel

        vblnSuccess = False
        vstrMessage = ""

        ' Begin database transaction. Database changes must be rolled back if an error occurs
        vblnInTransaction = gobjVELRERIX.TorteTecBeginTransaction()

        If vblnInTransaction = True Then

            ' Insert new taxDistrict
            If InserttaxDistrict() Then
                vblnSuccess = True
            Else
                vblnSuccess = False
                vstrMessage = ""
            End If

            If vblnSuccess = True Then

                ' A commit is attempted only after a successful insert, and a failed commit turns
                ' the result to False.
                If (gobjVELRERIX.TorteTecCommitTransaction() = False) Then

                    ' Error: failed to commit transaction
                    vstrMessage = "Failed to commit transaction"
                    vblnSuccess = False
                End If

            Else

                If (gobjVELRERIX.TorteTecRollbackTransaction() = False) Then

                    ' Error: failed to rollback transaction
                    vstrMessage = "Failed to rollback the transaction"
                    vblnSuccess = False
                End If
            End If
        Else
            ' Error: failed to open transaction
            vstrMessage = "Failed to open transaction"
        End If

        If vblnSuccess = False And vstrMessage <> "" Then
            DisplayInformationMessage(vstrMessage)
        End If

        Return vblnSuccess

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.InsertData"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds a new record from the text boxes and inserts it; if the copy reports False, the
    ''' function returns its default value, False.
    ''' </summary>
    Private Function InserttaxDistrict() As Boolean

        ' Purpose : Insert taxDistrict record.

        Dim vobjtaxDistrict As clsTaxDistrict

        On Error GoTo ErrLabel

        vobjtaxDistrict = New clsTaxDistrict

        If (CopyControlsTotaxDistrictObject(vobjtaxDistrict) = True) Then
            InserttaxDistrict = gobjVELRERIX.TorteTecInsertEntity("taxDistrict", vobjtaxDistrict, -1)
        End If

        vobjtaxDistrict = Nothing

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.InserttaxDistrict"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Uses the same transaction pattern as InsertData and updates the row whose key belongs to
    ''' mobjtaxDistrict, so the current record must be set before saving in Update mode.
    ''' </summary>
    Private Function UpdateData() As Boolean

        ' Purpose : Update record.

        Dim vblnInTransaction As Boolean
        Dim vblnSuccess As Boolean
        Dim vstrMessage As String

        On Error GoTo ErrLabel

        vblnSuccess = True
        vstrMessage = ""

        ' Begin database transaction. Database changes must be rolled back if an error occurs
        vblnInTransaction = gobjVELRERIX.TorteTecBeginTransaction()

        If (vblnInTransaction = True) Then

            ' Update taxDistrict
            If (UpdatetaxDistricts(mobjtaxDistrict.PKTaxDistrict) = True) Then
                vblnSuccess = True
            Else
                vblnSuccess = False
                vstrMessage = ""
            End If

            If (vblnSuccess = True) Then

                ' Commit transaction
                If (gobjVELRERIX.TorteTecCommitTransaction() = False) Then
                    ' Error: failed to commit transaction
                    vstrMessage = "Failed to commit transaction"
                    vblnSuccess = False
                End If
            Else
                ' Rollback transaction
                If (gobjVELRERIX.TorteTecRollbackTransaction() = False) Then
                    ' Error: failed to rollback transaction
                    vstrMessage = "Failed to rollback the transaction"
                    vblnSuccess = False
                End If
            End If

        Else
            ' Error: failed to open transaction
            vstrMessage = "Failed to open transaction"
            vblnSuccess = False
        End If

        If vblnSuccess = False And vstrMessage <> "" Then
            DisplayInformationMessage(vstrMessage)
        End If

        Return vblnSuccess

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.UpdateData"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the stored row by its key, overwrites its code and description from the text boxes and
    ''' writes it back, so any other fields keep their stored values. It returns False with a
    ''' message when the read fails or finds no row.
    ''' </summary>
    Private Function UpdatetaxDistricts(ByVal vlngPKtaxDistrict As Integer) As Boolean

        ' Purpose : Update taxDistrict record.

        On Error GoTo ErrLabel

        Dim vblnSuccess As Boolean
        Dim volltaxDistricts As New clsTaxDistricts
        Dim vobjtaxDistrict As clsTaxDistrict
        Dim vlngCount As Integer

        ' Read the current record

        vblnSuccess = gobjVELRERIX.TorteTecSelectEntity("taxDistrict", vlngPKtaxDistrict, volltaxDistricts)

        If (vblnSuccess = True) Then

            vlngCount = volltaxDistricts.Count()

            If (vlngCount = 0) Then
                DisplayInformationMessage("There are no tax Districts entered.")
                vblnSuccess = False

            Else

                vobjtaxDistrict = volltaxDistricts.Item(1)

                If (CopyControlsTotaxDistrictObject(vobjtaxDistrict) = True) Then
                    vblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("taxDistrict", vobjtaxDistrict)
                End If

                vobjtaxDistrict = Nothing
            End If
        Else
            ' Failed to read current record
            DisplayInformationMessage("Problem reading data.")
        End If

        volltaxDistricts = Nothing

        Return vblnSuccess

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.UpdatetaxDistricts"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Writes the trimmed code and description into the given record through a local reference to
    ''' it, and returns True unless a property assignment raises an error.
    ''' </summary>
    Private Function CopyControlsTotaxDistrictObject(ByRef robjtaxDistrict As clsTaxDistrict) As Boolean

        On Error GoTo ErrLabel
        Dim objtaxDistrict As clsTaxDistrict
        objtaxDistrict = robjtaxDistrict
        With objtaxDistrict

            ' Set tax district
            .TaxDistrict = Trim(txtTaxDistrict.Text)
            ' Set description
            .Description = Trim(txtDescription.Text)

        End With

        Return True

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.CopyControlsTotaxDistrictObject"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Empties both boxes with Populated off, so the resulting TextChanged events leave Dirty
    ''' alone, then restores the previous Populated value. The TextChanged handlers still copy the
    ''' empty text into the collection item for the focused row.
    ''' </summary>
    Public Sub ClearCurrentControls()

        ' Purpose : Clear all relevant controls.
        On Error GoTo ErrLabel
        Dim currentval As Boolean

        currentval = Me.Populated
        Me.Populated = False
        Me.txtTaxDistrict.Text = ""
        Me.txtDescription.Text = ""
        Me.Populated = currentval

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.ClearCurrentControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Unsaved changes prompt for confirmation: Yes clears and releases the data and lets the form
    ''' close, while No cancels the close. As in the other event handlers that trap errors, errors
    ''' are shown to the user rather than raised.
    ''' </summary>
    Private Sub frmTaxDistrict_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrLabel

        Dim vstrPrompt As String ' Message to user
        Dim vintResponse As Integer ' Users response to prompt
        If Me.Dirty Then

            vstrPrompt = "Are you sure you want to lose changes you have made. "
            vintResponse = MsgBox(vstrPrompt, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

            If vintResponse = MsgBoxResult.Yes Then
                ' User chose Yes
                Call ClearCurrentControls()
                Call TidyForm()
                e.Cancel = False
            Else ' User chose No
                e.Cancel = True
            End If

        Else
            Call TidyForm()
        End If

        On Error GoTo 0
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.Form_Unload"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Errors from Initialise arrive here already tagged with their source and are displayed.
    ''' </summary>
    Private Sub frmTaxDistrict_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        Call Initialise()
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.Form_Load"
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub frmTaxDistrict_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' After the dispatcher starts the new record, the boxes are cleared again and the cursor moves
    ''' to the code box for typing.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click
        On Error GoTo ErrLabel

        Call ModificationActions(qgModificationActionEnum.qgModificationActionAddNew)
        Call ClearCurrentControls()
        txtTaxDistrict.Focus()
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.cmdAddNew_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Saving needs ValidateControl, called with no name so it checks whichever control is active,
    ''' and then ValidateForm to pass. In Insert mode the typed code is copied into TaxRef before
    ''' the save runs.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrLabel
        ' Purpose: Actions to be taken when cmdSave is pressed.

        If ValidateControl() Then
            If ValidateForm() Then
                ' Hold Reference to taxdistrict before it is entered into the database.
                If mlngModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                    Me.TaxRef = txtTaxDistrict.Text
                End If

                Call ModificationActions(qgModificationActionEnum.qgModificationActionSave)
            End If
        End If

        Exit Sub

ErrLabel:
        ' Any error raised by validation or saving is reported as it was raised.
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.cmdSave_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click
        On Error GoTo ErrLabel
        ' Purpose: Actions to be taken when cmdUndo is pressed.
        Call ModificationActions(qgModificationActionEnum.qgModificationActionUndo)
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.cmdUndo_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error GoTo ErrLabel
        Call ModificationActions(qgModificationActionEnum.qgModificationActionClose)
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxDistrict.cmdClose_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Clicking a row refills the boxes from the focused item; nothing happens when the list is
    ''' empty.
    ''' </summary>
    Private Sub lvwTaxDistrict_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lvwTaxDistrict.Click

        If lvwTaxDistrict.Items.Count >= 1 Then
            Call PopulateControls()
        End If

    End Sub

    Private Sub lvwTaxDistrict_ItemClick(ByVal item As ListViewItem)

    End Sub


    Private Sub mecBankSortCode_Validate(ByRef Cancel As Boolean)
        If Not ValidateControl("mecBankSortCode") Then
            Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Typing in the description while the code box shows the "(None)" placeholder starts a new
    ''' record instead of editing that row.
    ''' </summary>
    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        If txtTaxDistrict.Text = "(None)" Then
            Call ModificationAddNew()
        End If
    End Sub

    ''' <summary>
    ''' Copies every change into the cached item for the focused row, turning the zero-based row
    ''' index into the one-based collection index (row 0 becomes item 1). It then sets Dirty, which
    ''' takes effect only while Populated is True.
    ''' </summary>
    Private Sub txtDescription_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription.TextChanged
        Dim selection As Integer

        If Me.lvwTaxDistrict.Items.Count >= 1 Then
            selection = Me.lvwTaxDistrict.FocusedItem.Index + 1
            If selection = 0 Then selection = 1
            mcolTaxDistricts.Item(selection).Description = txtDescription.Text
        End If
        Me.Dirty = True

    End Sub

    Private Sub txtDescription_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription.Enter
        Call SelectText(txtDescription, 0)
    End Sub

    ''' <summary>
    ''' A rejected description cancels validation, which keeps the focus in the box until the entry
    ''' is accepted.
    ''' </summary>
    Private Sub txtDescription_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDescription.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("txtDescription") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Uses the same row-to-item mapping as the description handler; the padding done in
    ''' ValidateControl also passes through here.
    ''' </summary>
    Private Sub txtTaxDistrict_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxDistrict.TextChanged

        Dim selection As Integer

        If Me.lvwTaxDistrict.Items.Count >= 1 Then
            selection = Me.lvwTaxDistrict.FocusedItem.Index + 1
            If selection = 0 Then selection = 1
            mcolTaxDistricts.Item(selection).TaxDistrict = txtTaxDistrict.Text
        End If
        Me.Dirty = True

    End Sub

    Private Sub txtTaxDistrict_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxDistrict.Enter
        Call SelectText(txtTaxDistrict, 0)
    End Sub

    ''' <summary>
    ''' ValidDigit filters the key, and a result of 0 marks the key as handled so it never reaches
    ''' the box. KeyPress fires before the character is inserted, so when the box shows "(None)" the
    ''' record is cleared to a new one and an accepted digit lands in the empty box.
    ''' </summary>
    Private Sub txtTaxDistrict_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxDistrict.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        If txtTaxDistrict.Text = "(None)" Then
            Call ModificationAddNew()
        End If
    End Sub

    ''' <summary>
    ''' Both this handler and the Click handler refill the boxes, so a selection made with the
    ''' keyboard or with the mouse updates them.
    ''' </summary>
    Private Sub lvwTaxDistrict_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwTaxDistrict.SelectedIndexChanged

        If Me.lvwTaxDistrict.Items.Count >= 1 Then
            Call PopulateControls()
        End If

    End Sub

    ''' <summary>
    ''' Cancelling keeps the focus in the code box until ValidateControl accepts its text.
    ''' </summary>
    Private Sub txtTaxDistrict_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTaxDistrict.Validating
        If Not ValidateControl("txtTaxDistrict") Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Pressing F1 anywhere the form receives the key opens help for this form through ShowHelp.
    ''' </summary>
    Private Sub frmTaxDistrict_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            'HELP
            ShowHelp(Me)
        End If
    End Sub
End Class
