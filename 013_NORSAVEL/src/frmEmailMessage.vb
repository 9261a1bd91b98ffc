''' <summary>
''' Lets the user browse, create, edit and delete named email message texts stored as
''' "ReportMessage" entities, and offers a fixed list of placeholder tokens beside the editor.
''' Loading the form runs Initialise, which fills the placeholder and message combos, optionally
''' selects StartMessage, and shows the default button layout. The Populated flag stays False during
''' that setup so the Dirty setter and the selection handler ignore events fired while controls are
''' filled. After setup, any edit sets Dirty, which switches EnableControls into the modification
''' layout until Save or Undo clears it. Each button goes through ModificationActions, and
''' ModificationMode tells ModificationSave whether to insert a new record or update the selected
''' one.
''' </summary>
Public Class frmEmailMessage
    ''' <summary>
    ''' Prefixed to the routine name when an error's Source is rewritten in each handler, so a
    ''' reported error names this form and the routine where it happened.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmEmailMessage"
    ''' <summary>
    ''' False while Initialise fills the controls; the Dirty setter does nothing and the selection
    ''' handler skips its reload until this becomes True.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Set to Insert only by ModificationAddNew, put back to Update whenever Dirty is cleared, and
    ''' read by ModificationSave to choose between insert and update.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum
    Private mstrStartMessage As String
    ''' <summary>
    ''' Selects one of the two control layouts in EnableControls: browsing (default) or editing with
    ''' Save and Undo available (modification).
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    Private Property ModificationMode() As qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal lngValue As qgModificationModeEnum)
            mlngModificationMode = lngValue
        End Set
    End Property

    ''' <summary>
    ''' Top of the error chain for start-up: errors re-raised from Initialise and below are shown to
    ''' the user here rather than raised again.
    ''' </summary>
    Private Sub frmEmailMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo Form_Load_VErr

        Call Me.Initialise()

        Exit Sub

Form_Load_VErr:
        With Err
            ' Source is replaced only when it still equals "NORSAVEL" in any letter case, so a
            ' more specific source already set by a deeper routine is kept.
            If UCase$(.Source) = "NORSAVEL" Then .Source = "frmEmailMessage.Form_Load"
            DisplayErrorMessage(Err)
        End With

    End Sub
    Private Function Initialise() As Boolean

        On Error GoTo Initialise_VErr

        ' Cleared first so TextChanged and SelectedIndexChanged events raised while the combos and
        ' text boxes are filled do not mark the form dirty or reload the message twice.
        Populated = False
        DisplayFormIcon(Me)

        Call PopulateForm()
        ' Assigning the name to cboMessage.Text selects the item with that text if one exists; the
        ' selection handler is still inactive, so the message is loaded explicitly on the next
        ' line.
        If StartMessage.Trim.Length > 0 Then
            cboMessage.Text = StartMessage
            PopulateCurrentMessage()
        End If
        Me.EnableControls(qgFormStateEnum.qgFormStateDefault)

        ' Runs while Populated is still False, so the setter ignores it and mblnDirty keeps its
        ' starting False; Populated is set to True only after this.
        Dirty = False
        Populated = True

        Initialise = True

        Exit Function

Initialise_VErr:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".Initialise"
            ' Raised again with the same number and description so the Load handler can show it
            ' with this routine's name as Source.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' The setter acts only after Populated is True. True selects the modification layout; False
    ''' selects the default layout and resets ModificationMode to Update. EnableControls runs only
    ''' when the value really changes. For example, the first keystroke in the body changes False to
    ''' True and locks navigation, while later keystrokes pass True again and skip the layout call.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal blnValue As Boolean)

            On Error GoTo Dirty_VErr

            Dim lngState As qgFormStateEnum

            If Me.Populated = True Then

                If mblnDirty = False Then
                    If blnValue = True Then

                    End If

                End If

                If blnValue = True Then
                    lngState = qgFormStateEnum.qgFormStateModification
                Else
                    lngState = qgFormStateEnum.qgFormStateDefault
                    ' Because of this reset, after any Save, Undo, Delete or reselection the next
                    ' Save updates the selected combo item, even if AddNew had set Insert earlier.
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

                If blnValue = True Then

                Else

                End If

                If mblnDirty <> blnValue Then
                    Me.EnableControls(lngState)
                End If

                mblnDirty = blnValue
            End If


            Exit Property

Dirty_VErr:
            With Err
                If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".Dirty (Property Let)"
                .Raise(Err.Number, .Source, Err.Description)
            End With

        End Set
    End Property

    ''' <summary>
    ''' Kept False by Initialise until the controls are filled; Dirty and
    ''' cboMessage_SelectedIndexChanged check it before doing anything.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal blnValue As Boolean)
            mblnPopulated = blnValue
        End Set
    End Property

    ''' <summary>
    ''' Read only once, in Initialise, so it must be assigned before the form loads for the named
    ''' message to be preselected.
    ''' </summary>
    Public Property StartMessage() As String
        Get
            StartMessage = mstrStartMessage
        End Get
        Set(ByVal strValue As String)
            mstrStartMessage = strValue
        End Set
    End Property

    ''' <summary>
    ''' Applies one of two layouts. In the default layout, AddNew and Close are on, Save and Undo
    ''' are off, the message combo is on only when it has items, and Delete and the edit fields are
    ''' on unless the name box reads "(None)". The modification layout turns off the combo, AddNew,
    ''' Delete and Close, so the user must Save or Undo before leaving the record.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        Dim objClass As New VELRERIX.clsPaySicks

        On Error GoTo EnableControls_VErr

        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault

                If txtMessageName.Text = "(None)" Then
                    Me.cmdDelete.Enabled = False
                    Me.txtMessageName.Enabled = False
                    Me.txtEmailMessage.Enabled = False
                    Me.cboPlaceHolders.Enabled = False
                Else
                    Me.cmdDelete.Enabled = True
                    Me.txtMessageName.Enabled = True
                    Me.txtEmailMessage.Enabled = True
                    Me.cboPlaceHolders.Enabled = True
                End If

                Me.cmdAddNew.Enabled = True
                Me.cmdSave.Enabled = False
                Me.cmdUndo.Enabled = False
                Me.cmdClose.Enabled = True
                If Me.cboMessage.Items.Count > 0 Then
                    Me.cboMessage.Enabled = True
                Else
                    Me.cboMessage.Enabled = False
                End If

            Case qgFormStateEnum.qgFormStateModification

                Me.txtMessageName.Enabled = True
                Me.txtEmailMessage.Enabled = True
                Me.cmdAddNew.Enabled = False
                Me.cmdDelete.Enabled = False
                Me.cmdSave.Enabled = True
                Me.cmdUndo.Enabled = True
                Me.cmdClose.Enabled = False
                Me.cboMessage.Enabled = False
                ' The placeholder list stays off for a "(None)" name even while editing.
                If txtMessageName.Text = "(None)" Then
                    Me.cboPlaceHolders.Enabled = False
                Else
                    Me.cboPlaceHolders.Enabled = True
                End If

        End Select

        Exit Sub

EnableControls_VErr:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".EnableControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
    ''' <summary>
    ''' Placeholders are loaded first, then messages. PopulateMessageCombo selects index 0 when rows
    ''' exist, so the first message by name is loaded here; its SelectedIndexChanged is ignored
    ''' because Populated is still False.
    ''' </summary>
    Private Sub PopulateForm()

        On Error GoTo PopulateForm_VErr

        PopulatePlaceHolderCombo()
        PopulateMessageCombo()
        If cboMessage.SelectedIndex >= 0 Then PopulateCurrentMessage()


        Exit Sub

PopulateForm_VErr:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".PopulateForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Uses the ID of the selected DataItem to fetch that ReportMessage and copies its name and
    ''' body into the text boxes. If nothing is selected or the fetch returns False, the boxes keep
    ''' their current text. Setting the boxes raises TextChanged, so callers clear Dirty afterwards.
    ''' </summary>
    Private Sub PopulateCurrentMessage()

        On Error GoTo PopulateForm_VErr


        Dim objCurrentMessage As VELRERIX.clsReportMessage

        If cboMessage.SelectedIndex >= 0 Then
            Dim oDataItem As DataItem = CType(cboMessage.Items.Item(cboMessage.SelectedIndex), DataItem)
            Dim lngMessageID As Long = oDataItem.ID
            Dim objCurrentMessages As New VELRERIX.clsReportMessages
            If gobjVELRERIX.TorteTecSelectEntity("ReportMessage", lngMessageID, objCurrentMessages) Then
                ' Takes item 1 of the collection the ID lookup returned.
                txtMessageName.Text = objCurrentMessages(1).MessageName
                txtEmailMessage.Text = objCurrentMessages(1).MessageWithPlaceHolders
            End If
        End If
    
        Exit Sub

PopulateForm_VErr:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".PopulateForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Fetches every ReportMessage sorted ascending by strMessageName and rebuilds the combo as
    ''' DataItems pairing each primary key with its name, then selects the first. When the fetch
    ''' yields no rows, the combo is emptied and the user is told. The wait cursor is shown during
    ''' the fetch and the previous cursor is restored.
    ''' </summary>
    Private Function PopulateMessageCombo() As Boolean

        On Error GoTo PopulateMessageCombo_VErr

        ' objects
        Dim objReportMessages As VELRERIX.clsReportMessages
        Dim objSortOrders As Collection
        Dim objReportMessage As VELRERIX.clsReportMessage
        ' End Objects

        Dim objOldCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        objReportMessages = New VELRERIX.clsReportMessages
        objSortOrders = New Collection

        ' The sort key is passed as a field name string, which the select call receives together
        ' with the ascending sort flag.
        objSortOrders.Add("strMessageName")

        PopulateMessageCombo = gobjVELRERIX.TorteTecSelectEntities("ReportMessage", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgEntitySelectAllFields, objReportMessages, objSortOrders, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortAscending)


        If objReportMessages.Count > 0 Then
            With Me.cboMessage
                .Items.Clear()
                For Each objReportMessage In objReportMessages.CollectionObj
                    ' ID holds the primary key used for fetch, update and delete, and Value holds
                    ' the name that ModificationSave checks for duplicates.
                    .Items.Add(New NORSAVEL.DataItem(objReportMessage.PKReportMessage, objReportMessage.MessageName))
                Next
                ' Raises SelectedIndexChanged; once Populated is True (after a save or delete),
                ' the handler loads the first message and clears Dirty.
                .SelectedIndex = 0
            End With
        Else
            Me.cboMessage.Items.Clear()
            DisplayInformationMessage("Couldn't obtain list of Email messages")
        End If

        System.Windows.Forms.Cursor.Current = objOldCursor

        objReportMessage = Nothing
        objReportMessages = Nothing

        PopulateMessageCombo = True

        Exit Function

PopulateMessageCombo_VErr:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".PopulateMessageCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Builds a fixed list of placeholder tokens in groups, each opened by a "---...---" header
    ''' row; the same token can appear under more than one header, such as [EmployeeTitle] under
    ''' both Payslips and P45. Index 0, the "---All---" header, is selected at the end.
    ''' </summary>
    Private Function PopulatePlaceHolderCombo() As Boolean

        On Error GoTo PopulateLetterCombo_VErr

        Dim col As Collection
        Dim inti As Integer

        Dim objOldCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        col = New Collection
        col.Add("---All---")
        col.Add("[PrincipalContactTitle]")
        col.Add("[PrincipalContactInitial]")
        col.Add("[PrincipalContactForename]")
        col.Add("[PrincipalContactSurname]")
        col.Add("[BureauLogo]")
        col.Add("[BureauAddress1]")
        col.Add("[BureauAddress2]")
        col.Add("[BureauAddress3]")
        col.Add("[BureauAddress4]")
        col.Add("[BureauPostCode]")
        col.Add("[BureauURL]")
        col.Add("[BureauPhone]")
        col.Add("[BureauHours]")
        col.Add("[BureauEmail]")
        col.Add("[BureauFooter]")

        col.Add("---Payslips---")
        col.Add("[EmployeeTitle]")
        col.Add("[EmployeeInitial]")
        col.Add("[EmployeeForename]")
        col.Add("[EmployeeSurname]")
        col.Add("[NetPay]")
        col.Add("[PayslipDate]")

        col.Add("---Quarterly tax Report---")
        col.Add("[PeriodNo]")
        col.Add("[TaxYear]")
        col.Add("[TotalDue]")

        col.Add("---P45---")
        col.Add("[EmployeeTitle]")
        col.Add("[EmployeeInitial]")
        col.Add("[EmployeeForename]")
        col.Add("[EmployeeSurname]")
        col.Add("[LeaveDate]")

        With Me.cboPlaceHolders
            ' A VB Collection is indexed from 1, so the loop runs from 1 to Count.
            For inti = 1 To col.Count
                .Items.Add(col.Item(inti))
            Next
            .SelectedIndex = 0
        End With

        System.Windows.Forms.Cursor.Current = objOldCursor

        PopulatePlaceHolderCombo = True

        Exit Function

PopulateLetterCombo_VErr:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".PopulatePlaceHolderCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Does nothing during Initialise. Afterwards it loads the newly selected message, then clears
    ''' Dirty because loading the text boxes raised TextChanged and set it True; clearing also
    ''' resets the mode to Update.
    ''' </summary>
    Private Sub cboMessage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMessage.SelectedIndexChanged
        If Me.Populated = True Then
            PopulateCurrentMessage()
            Me.Dirty = False
        End If
    End Sub


    ''' <summary>
    ''' Single entry point for the five buttons. Undo always clears Dirty after reloading. Save
    ''' clears it only when ModificationSave reports success, so a failed save leaves the editing
    ''' layout in place.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        On Error GoTo ModificationActions_VErr

        Select Case vlngAction

            Case qgModificationActionEnum.qgModificationActionAddNew
                'add new record
                Call Me.ModificationAddNew()

            Case qgModificationActionEnum.qgModificationActionDelete
                'delete record

                Call Me.ModificationDelete()

            Case qgModificationActionEnum.qgModificationActionUndo
                'undo changes
                Call Me.ModificationUndo()
                Me.Dirty = False

            Case qgModificationActionEnum.qgModificationActionClose
                'close
                Me.Close()

            Case qgModificationActionEnum.qgModificationActionSave
                'save record
                If Me.ModificationSave = True Then
                    Me.Dirty = False

                End If

        End Select

        Exit Sub

ModificationActions_VErr:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".ModificationActions"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Insert mode is set before the fields are cleared, and the Dirty setter does not change it.
    ''' Clearing normally raises TextChanged, which sets Dirty; the explicit assignment also covers
    ''' fields that were already empty, where setting the same text raises no event.
    ''' </summary>
    Public Sub ModificationAddNew()

        On Error GoTo ModificationAddNew_VErr

        Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
        txtMessageName.Text = ""
        txtEmailMessage.Text = ""
        Me.Dirty = True
        Exit Sub

ModificationAddNew_VErr:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".ModificationAddNew"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Fetches the selected record again by its combo ID and deletes it. On success the combo is
    ''' rebuilt, and the first remaining message is selected and loaded through the selection
    ''' handler. Dirty is cleared whether or not anything was deleted.
    ''' </summary>
    Public Sub ModificationDelete()

        On Error GoTo ModificationDelete_VErr

        Dim objReportMessages As VELRERIX.clsReportMessages
        Dim Message As VELRERIX.clsReportMessage
        Dim lngTaskID As Integer

        If cboMessage.SelectedIndex >= 0 Then

            Dim oDataItem As DataItem = CType(cboMessage.Items.Item(cboMessage.SelectedIndex), DataItem)
            lngTaskID = oDataItem.ID
            objReportMessages = New VELRERIX.clsReportMessages
            If gobjVELRERIX.TorteTecSelectEntity("ReportMessage", lngTaskID, objReportMessages) Then
                Message = objReportMessages.Item(1)
                If gobjVELRERIX.TorteTecDeleteEntity("ReportMessage", Message) Then
                    Call PopulateMessageCombo()
                End If
            End If
        End If

        Me.Dirty = False

        Exit Sub

ModificationDelete_VErr:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".ModificationDelete"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Validates and stores the edited message, returning True on success or False after a warning.
    ''' The trimmed name must be non-empty and must not match another combo entry. lngID is the
    ''' selected record's ID in Update mode and -1 otherwise, so only the record being edited is
    ''' excluded. Example: renaming record 7 to its own name finds ID 7, which equals lngID, so the
    ''' save goes ahead; inserting that same name compares ID 7 with -1 and warns.
    ''' </summary>
    Public Function ModificationSave() As Object

        Dim strMessageName As String
        Dim blnExists As Boolean
        Dim blnSuccessful As Boolean
        Dim objReportMessage As VELRERIX.clsReportMessage
        Dim objReportMessages As VELRERIX.clsReportMessages
        Dim oDataItem As NORSAVEL.DataItem
        Dim i As Integer

        strMessageName = ""

        Dim lngID As Integer
        blnExists = False
        blnSuccessful = True

        If txtMessageName.Text.Trim.Length > 0 Then
            strMessageName = txtMessageName.Text.Trim
            lngID = -1
            If Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate AndAlso cboMessage.SelectedIndex >= 0 Then
                oDataItem = CType(cboMessage.Items.Item(cboMessage.SelectedIndex), NORSAVEL.DataItem)
                lngID = oDataItem.ID
            End If
            'check if name already exists - we don't want duplicates
            For i = 0 To cboMessage.Items.Count - 1
                oDataItem = CType(cboMessage.Items(i), NORSAVEL.DataItem)
                If oDataItem.Value = strMessageName And oDataItem.ID <> lngID Then
                    DisplayWarningMessage("Message name already exists")
                    blnExists = True
                    ' Keeps the editing layout so the user can change the name and save again.
                    Me.Dirty = True
                    blnSuccessful = False
                    Exit For
                End If
            Next

            If Not blnExists Then
                ' Update mode with no selected message, such as an empty combo, falls back to
                ' inserting a new record.
                If Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate AndAlso cboMessage.SelectedIndex < 0 Then
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                End If
                Select Case Me.ModificationMode

                    Case qgModificationModeEnum.qgModificationModeInsert
                        'add new record

                        Dim ob As New VELRERIX.clsReportMessage
                        With ob
                            .MessageName = strMessageName
                            .MessageWithPlaceHolders = txtEmailMessage.Text

                        End With

                        ' The -1 argument is passed straight to the insert call. After success the
                        ' combo is rebuilt so the new record appears in sorted order.
                        blnSuccessful = gobjVELRERIX.TorteTecInsertEntity("ReportMessage", ob, -1)

                        If blnSuccessful Then
                            Call PopulateMessageCombo()
                            ' Selecting by text picks the rebuilt item with this name, and the
                            ' selection handler reloads it and clears Dirty.
                            cboMessage.Text = ob.MessageName
                        End If
                    Case qgModificationModeEnum.qgModificationModeUpdate
                        'Update existing record

                        blnSuccessful = False
                        If Me.cboMessage.SelectedIndex >= 0 Then

                            oDataItem = CType(cboMessage.Items.Item(cboMessage.SelectedIndex), DataItem)
                            lngID = oDataItem.ID

                            objReportMessages = New VELRERIX.clsReportMessages
                            ' The stored entity is fetched again, given the new name and body, and
                            ' written back; a failed fetch leaves blnSuccessful False.
                            If gobjVELRERIX.TorteTecSelectEntity("ReportMessage", lngID, objReportMessages) Then
                                objReportMessage = objReportMessages.Item(1)
                                objReportMessage.MessageName = strMessageName
                                objReportMessage.MessageWithPlaceHolders = Me.txtEmailMessage.Text
                                blnSuccessful = gobjVELRERIX.TorteTecUpdateEntity("ReportMessage", objReportMessage)

                                If blnSuccessful Then
                                    Call PopulateMessageCombo()
                                    cboMessage.Text = objReportMessage.MessageName

                                End If

                            End If
                        End If
                End Select
            End If
        Else
            DisplayWarningMessage("The Message name must be entered.")
            Me.Dirty = True
            blnSuccessful = False
        End If

        ' The Boolean is returned as Object; ModificationActions compares it with True.
        ModificationSave = blnSuccessful

    End Function



    ''' <summary>
    ''' Also raised by changes made from code, which is why loaders and Undo clear Dirty after they
    ''' set text.
    ''' </summary>
    Private Sub txtMessageName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMessageName.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtEmailMessage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmailMessage.KeyPress

    End Sub

    ''' <summary>
    ''' F2 in the message body moves focus to the placeholder list.
    ''' </summary>
    Private Sub txtEmailMessage_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmailMessage.KeyUp
        If e.KeyCode = Keys.F2 Then
            Me.cboPlaceHolders.Select()
        End If
    End Sub

    ''' <summary>
    ''' Any change to the body, whether typed or set from code, enters the modification layout once
    ''' the form is populated.
    ''' </summary>
    Private Sub txtEmailMessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailMessage.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click
        Call Me.ModificationActions(qgModificationActionEnum.qgModificationActionAddNew)
    End Sub

    Private Sub cmdUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUndo.Click
        Call Me.ModificationActions(qgModificationActionEnum.qgModificationActionUndo)
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Call Me.ModificationActions(qgModificationActionEnum.qgModificationActionDelete)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Call Me.ModificationActions(qgModificationActionEnum.qgModificationActionSave)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Call Me.ModificationActions(qgModificationActionEnum.qgModificationActionClose)
    End Sub


    ''' <summary>
    ''' Restores the stored text of the message still selected in the combo. After AddNew, that is
    ''' the message shown before the fields were cleared. ModificationActions then clears Dirty,
    ''' which also returns the mode to Update.
    ''' </summary>
    Public Function ModificationUndo()

        On Error GoTo ModificationUndo_VErr

        'reset all data

        Call PopulateCurrentMessage()

        ModificationUndo = True

        Exit Function

ModificationUndo_VErr:

        With Err

            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".ModificationUndo"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub cboPlaceHolders_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPlaceHolders.KeyUp

    End Sub

    Private Sub cboPlaceHolders_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPlaceHolders.Leave

    End Sub

    Private Sub cboPlaceHolders_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPlaceHolders.LostFocus

    End Sub

    Private Sub cboPlaceHolders_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPlaceHolders.SelectedIndexChanged

    End Sub

    Private Sub cboPlaceHolders_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboPlaceHolders.Validating

    End Sub

End Class
