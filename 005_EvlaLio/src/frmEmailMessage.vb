Public Class frmEmailMessage

    ''' <summary>
    ''' Also assigned to the form's Name in InitializeComponent.
    ''' </summary>
    Private Const mstr_MODULE_NAME = "frmEmailMessage"
    Private mblnPopulated As Boolean    'Has the form been populated ?
    Private mblnDirty As Boolean        'Has the form been modified ?

    Dim mlngModificationMode As qgModificationModeEnum
    Private mstrStartMessage As String


    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    Private Property ModificationMode() As qgModificationModeEnum
        Get
            Return mlngModificationMode
        End Get
        Set(ByVal value As qgModificationModeEnum)
            mlngModificationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Errors from Initialise and the routines it calls are re-raised up to here and displayed
    ''' instead of being thrown further.
    ''' </summary>
    Private Sub frmEmailMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'PURPOSE: Initialise form
        'RETURNS: Nothing
        On Error GoTo ErrorHandler

        Call Initialise()

        Exit Sub

ErrorHandler:
        With Err()
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME & ".Form_Load"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    Private Function Initialise() As Boolean
        'PURPOSE: Fully Initialise the form
        'RETURNS: True/False: succeed or fail

        On Error GoTo ErrorHandler

        'Form has not yet been populated
        Me.Populated = False

        'Sort out the form icon
        Call DisplayFormIcon(Me, Me.HelpProvider1)

        'Populate Controls on form
        Call PopulateForm()

        ' StartMessage must be set, to an empty string at least, before the form loads: a Nothing
        ' value makes Trim throw, and the error reaches the Load handler.
        If Me.StartMessage.Trim.Length > 0 Then
            ' Setting Text on the combo selects the item with matching text, which
            ' PopulateCurrentMessage then reads through SelectedIndex.
            cboMessage.Text = Me.StartMessage
            Call PopulateCurrentMessage()
        End If

        'make form in default state
        Call EnableControls(qgFormStateEnum.qgFormStateDefault)

        'Form is now in default state
        Me.Dirty = False

        'Form is now populated
        Me.Populated = True

        Initialise = True

        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME & ".Initialise"
            End If
            Call .Raise(Err.Number, .Source, .Description)
        End With

    End Function

    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            'PURPOSE:
            'called when form is dirtied/undirtied
            Dim vlngFormState As qgFormStateEnum

            On Error GoTo ErrorHandler

            ' While Populated is False every assignment is ignored, including mblnDirty itself, so
            ' the TextChanged events raised while Initialise fills the controls leave the form
            ' clean and the buttons untouched.
            If Me.Populated = True Then

                If Value = True Then
                    vlngFormState = qgFormStateEnum.qgFormStateModification
                Else
                    vlngFormState = qgFormStateEnum.qgFormStateDefault
                    ' Cleaning the form always returns it to update mode, so after an inserted
                    ' message is saved the next save updates it rather than inserting again.
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

                'IF the form is changing from a clean state to a dirty state OR the form is changing from a dirty state to
                'a clean state, then the buttons need changing

                'If trying to dirty a form that is already dirty, or clean an already clean form
                'then do not repeat actions
                If mblnDirty <> Value Then
                    ' EnableControls runs only on a real change of state; a repeated Dirty = True
                    ' after a failed save keeps Save and Undo enabled without resetting anything.
                    Call EnableControls(vlngFormState)
                End If

                ' record state dirty status
                mblnDirty = Value

            End If

            Exit Property

ErrorHandler:

            'Default Error Handling Code
            With Err()
                If UCase(.Source) = "EvlaLio" Then
                    .Source = mstr_MODULE_NAME & ".Dirty (Property Let)"
                End If
                Call .Raise(Err.Number, .Source, .Description)
            End With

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

    Public Property StartMessage() As String
        'PURPOSE: Allows the calling form to specify where the form should start from
        Get
            StartMessage = mstrStartMessage
        End Get
        Set(ByVal strMessage As String)
            mstrStartMessage = strMessage
        End Set
    End Property


    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
        'PURPOSE: enable or disable controls depending on what operation is being performed/has been performed on the form
        'ARGUMENTS:
        '   vlngState as integer:      tells the procedure what state the form is in

        Dim objPaySick As New clsPaySicks

        On Error GoTo ErrorHandler

        Select Case vlngState
            'The Save, Undo, Close, Add New and Delete buttons are enabled/disabled within this procedure

            Case qgFormStateEnum.qgFormStateDefault
                ' A message named exactly "(None)" is shown read-only: it cannot be deleted, and
                ' its name, text and placeholder list stay disabled until Add New is pressed.
                If txtMessageName.Text = "(None)" Then
                    cmdDelete.Enabled = False
                    txtMessageName.Enabled = False
                    txtEmailMessage.Enabled = False
                    cboPlaceHolders.Enabled = False
                Else
                    cmdDelete.Enabled = True
                    txtMessageName.Enabled = True
                    txtEmailMessage.Enabled = True
                    cboPlaceHolders.Enabled = True
                End If
                cmdAddNew.Enabled = True
                cmdSave.Enabled = False
                cmdUndo.Enabled = False
                cmdClose.Enabled = True
                ' With no saved messages the selector is disabled, leaving Add New as the only
                ' action.
                If cboMessage.Items.Count > 0 Then
                    cboMessage.Enabled = True
                Else
                    cboMessage.Enabled = False
                End If
            Case qgFormStateEnum.qgFormStateModification
                txtMessageName.Enabled = True
                txtEmailMessage.Enabled = True
                cmdAddNew.Enabled = False
                cmdDelete.Enabled = False
                cmdSave.Enabled = True
                cmdUndo.Enabled = True
                cmdClose.Enabled = False
                ' Close and the message selector stay disabled while editing, so unsaved text can
                ' only be left through Save or Undo.
                cboMessage.Enabled = False
                If txtMessageName.Text = "(None)" Then
                    cboPlaceHolders.Enabled = False
                Else
                    cboPlaceHolders.Enabled = True
                End If
        End Select

        Exit Sub

ErrorHandler:
        With Err()
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME & ".EnableControls"
            End If
            Call .Raise(Err.Number, .Source, .Description)
        End With

    End Sub

    Private Sub PopulateForm()
        'PURPOSE: Put values from the database into the form controls

        On Error GoTo ErrorHandler

        'populate the place holder and message combo boxes
        Call PopulatePlaceHolderCombo()
        Call PopulateMessageCombo()

        ' During Initialise Populated is still False, so the SelectedIndexChanged raised by
        ' PopulateMessageCombo does not load the message; this call does it instead.
        If cboMessage.SelectedIndex >= 0 Then
            Call PopulateCurrentMessage()
        End If

        Exit Sub

ErrorHandler:
        With Err()
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME & ".PopulateForm"
            End If
            Call .Raise(Err.Number, .Source, .Description)
        End With

    End Sub

    Private Sub PopulateCurrentMessage()
        'PURPOSE: To get current selected Email Message from combo box selection and populate the form controls

        Dim objMessages As clsReportMessages
        Dim lngMessageID As Long
        Dim objDataItem As DataItem

        On Error GoTo ErrorHandler

        If cboMessage.SelectedIndex >= 0 Then

            ' Items are DataItem objects built by PopulateMessageCombo, holding the primary key as
            ' ID and the message name as Value.
            objDataItem = CType(cboMessage.Items(cboMessage.SelectedIndex), DataItem)
            lngMessageID = CLng(objDataItem.ID)

            ' The select fills objMessages, which is read from index 1 as the first record; when
            ' it returns False the text boxes keep their previous content.
            objMessages = New clsReportMessages
            ' select message from database
            If gobjVELRERIX.TorteTecSelectEntity("ReportMessage", CInt(lngMessageID), objMessages) Then
                'if message returned the populate controls
                txtMessageName.Text = CType(objMessages(1), clsReportMessage).MessageName
                txtEmailMessage.Text = CType(objMessages(1), clsReportMessage).MessageWithPlaceHolders
            End If

        End If

        Exit Sub

ErrorHandler:
        With Err()
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME & ".PopulateForm"
            End If
            Call .Raise(Err.Number, .Source, .Description)
        End With

    End Sub

    Private Function PopulateMessageCombo() As Boolean
        'PURPOSE: populate the combobox with the details of available messages

        Dim objMessages As clsReportMessages
        Dim objMessage As clsReportMessage
        Dim colFields As Collection
        Dim objCursor As System.Windows.Forms.Cursor

        ' fill in the cboMessage combo
        On Error GoTo ErrorHandler

        objCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        objMessages = New clsReportMessages
        colFields = New Collection
        colFields.Add("strMessageName")


        ' Only the name field is requested, sorted ascending, so the list appears in name order.
        ' When this select returns False the combo keeps its old items.
        If gobjVELRERIX.TorteTecSelectEntities("ReportMessage", _
                                       clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsSelected, _
                                       objMessages, colFields, _
                                      clsQTACBL.TorteTecSortOrderEnum.qgSortOrderAscending) Then

            ' populate the combo

            If objMessages.Count > 0 Then
                With cboMessage
                    .Items.Clear()
                    For Each objMessage In objMessages.CollectionObj
                        .Items.Add(New DataItem( _
                            CStr(objMessage.PKReportMessage), objMessage.MessageName))
                    Next
                    ' Selecting index 0 raises SelectedIndexChanged, which, once Populated is
                    ' True, loads the first message and cleans the form.
                    .SelectedIndex = 0

                End With
            Else
                ' An empty result clears the list but leaves the text boxes as they were.
                cboMessage.Items.Clear()
                Call DisplayInformationMessage("Couldn't obtain list of Email messages")
            End If

        End If

        System.Windows.Forms.Cursor.Current = objCursor

        'return funtion result
        PopulateMessageCombo = True

        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME & ".PopulateMessageCombo"
            End If
            Call .Raise(Err.Number, .Source, .Description)
        End With

    End Function

    Private Function PopulatePlaceHolderCombo() As Boolean
        'PURPOSE: populate the Place holder combo box

        Dim colPlaceHolders As Collection
        Dim intPlaceHolder As Integer
        Dim objCursor As System.Windows.Forms.Cursor

        ' fill in the cboPlaceHolders combo
        On Error GoTo ErrorHandler

        objCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        ' Heading entries such as "---All---" are ordinary items and can be selected; the employee
        ' placeholders appear twice, under Payslips and under P45.
        colPlaceHolders = New Collection
        colPlaceHolders.Add("---All---")
        colPlaceHolders.Add("[PrincipalContactTitle]")
        colPlaceHolders.Add("[PrincipalContactInitial]")
        colPlaceHolders.Add("[PrincipalContactForename]")
        colPlaceHolders.Add("[PrincipalContactSurname]")
        colPlaceHolders.Add("[BureauLogo]")
        colPlaceHolders.Add("[BureauAddress1]")
        colPlaceHolders.Add("[BureauAddress2]")
        colPlaceHolders.Add("[BureauAddress3]")
        colPlaceHolders.Add("[BureauAddress4]")
        colPlaceHolders.Add("[BureauPostCode]")
        colPlaceHolders.Add("[BureauURL]")
        colPlaceHolders.Add("[BureauPhone]")
        colPlaceHolders.Add("[BureauHours]")
        colPlaceHolders.Add("[BureauEmail]")
        colPlaceHolders.Add("[BureauFooter]")
        colPlaceHolders.Add("---Payslips---")
        colPlaceHolders.Add("[EmployeeTitle]")
        colPlaceHolders.Add("[EmployeeInitial]")
        colPlaceHolders.Add("[EmployeeForename]")
        colPlaceHolders.Add("[EmployeeSurname]")
        colPlaceHolders.Add("[NetPay]")
        colPlaceHolders.Add("[PayslipDate]")
        colPlaceHolders.Add("---Quarterly tax Report---")
        colPlaceHolders.Add("[PeriodNo]")
        colPlaceHolders.Add("[TaxYear]")
        colPlaceHolders.Add("[TotalDue]")
        colPlaceHolders.Add("---P45---")
        colPlaceHolders.Add("[EmployeeTitle]")
        colPlaceHolders.Add("[EmployeeInitial]")
        colPlaceHolders.Add("[EmployeeForename]")
        colPlaceHolders.Add("[EmployeeSurname]")
        colPlaceHolders.Add("[LeaveDate]")


        ' populate the combo
        With cboPlaceHolders
            ' A VB Collection is indexed from 1 to Count.
            For intPlaceHolder = 1 To colPlaceHolders.Count
                .Items.Add(colPlaceHolders.Item(intPlaceHolder))
            Next
            ' Index 0 shows the "---All---" heading.
            .SelectedIndex = 0
        End With

        System.Windows.Forms.Cursor.Current = objCursor

        'return funtion result
        PopulatePlaceHolderCombo = True

        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME & ".PopulatePlaceHolderCombo"
            End If
            Call .Raise(Err.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' This also fires when PopulateMessageCombo sets SelectedIndex to 0 and when a save sets
    ''' cboMessage.Text. Loading the message raises TextChanged, which dirties the form, so Dirty =
    ''' False must come after PopulateCurrentMessage.
    ''' </summary>
    Private Sub cboMessage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMessage.SelectedIndexChanged
        'PURPOSE: Events required when the edit box is changed.
        'ARGUMENTS: None
        'RETURNS: Nothing

        'If the form contents have loaded
        If Me.Populated = True Then
            'Populate details for new period
            Call PopulateCurrentMessage()
            'form has not been changed
            Me.Dirty = False
        End If
    End Sub


    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
        'Purpose: Carry out the modification action requested by the user
        'Arguments: None
        'Returns: Nothing

        On Error GoTo ErrorHandler

        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionAddNew

                ModificationAddNew()
            Case qgModificationActionEnum.qgModificationActionDelete
                'delete record
                ModificationDelete()
            Case qgModificationActionEnum.qgModificationActionUndo
                'reset form back to original data
                ModificationUndo()
                ' Undo reloads the selected message; Dirty = False must follow it, because the
                ' reload raises TextChanged and dirties the form again.
                Me.Dirty = False
            Case qgModificationActionEnum.qgModificationActionClose
                'close email message maintenance form
                Me.Close()
            Case qgModificationActionEnum.qgModificationActionSave
                ' A failed save leaves the form dirty so the name can be corrected and saved
                ' again.
                If ModificationSave() = True Then
                    Me.Dirty = False
                End If
        End Select

        Exit Sub

ErrorHandler:
        'Default error handling code
        With Err()
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME & ".ModificationActions"
            End If
            Call .Raise(Err.Number, .Source, .Description)
        End With

    End Sub


    ''' <summary>
    ''' Insert mode is set before the boxes are cleared; their TextChanged sets Dirty = True, which
    ''' leaves the mode alone, whereas Dirty = False would reset it to update. The explicit Dirty =
    ''' True at the end covers boxes that were already empty and raise no TextChanged.
    ''' </summary>
    Public Sub ModificationAddNew()
        'Purpose: Prepare the form for a new record to be added
        'Arguments; None
        'Returns: Nothing

        On Error GoTo ErrorHandler

        'set the modification mode to insert
        Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert

        'erase the current data from the form
        Me.txtMessageName.Text = ""
        Me.txtEmailMessage.Text = ""

        'dirty the form
        Me.Dirty = True

        Exit Sub

ErrorHandler:
        'default error handling
        With Err()
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME & ".ModificationAddNew"
            End If
            Call .Raise(Err.Number, .Source, .Description)
        End With

    End Sub

    Public Sub ModificationDelete()
        'PURPOSE: Prepare form and select record currently being viewed on the form to delete
        'ARGUMENTS: none
        'RETURNS: Nothing

        Dim objEmailMessages As clsReportMessages
        Dim objEmailMessage As clsReportMessage
        Dim objDataItem As DataItem
        Dim intMessageToDelete As Integer

        On Error GoTo ErrorHandler

        ' get data for selected message then hand it to the delete routine

        If cboMessage.SelectedIndex >= 0 Then

            objDataItem = CType(cboMessage.Items(cboMessage.SelectedIndex), DataItem)
            intMessageToDelete = CType(objDataItem.ID, Integer)

            ' retrieve the message data
            objEmailMessages = New clsReportMessages
            If gobjVELRERIX.TorteTecSelectEntity("ReportMessage", CInt(intMessageToDelete), objEmailMessages) Then

                objEmailMessage = objEmailMessages(1)
                ' delete the message

                If gobjVELRERIX.TorteTecDeleteEntity("ReportMessage", objEmailMessage) Then

                    ' Reloading the list selects the first message and loads it in place of the
                    ' deleted one.
                    PopulateMessageCombo()

                End If
            End If
        End If

        Dirty = False

        Exit Sub

ErrorHandler:
        With Err()
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME & ".ModificationDelete"
            End If
            Call .Raise(Err.Number, .Source, .Description)
        End With

    End Sub

    Public Function ModificationSave()
        'PURPOSE: Save the date form the forms control to a record to the database
        'RETURNS: True/false: succeed or fail

        'VARIABLES
        Dim objMessages As clsReportMessages
        Dim objMessage As clsReportMessage
        Dim strMessageName As String = ""
        Dim lngMessageSelected As Integer
        Dim lngCounter As Integer
        Dim blnFound As Boolean = False
        Dim blnOK As Boolean = True
        Dim objDataItem As DataItem
        Dim intMessageID As Integer   ' primary key 

        ' The trimmed name is what is tested for emptiness and compared for duplicates.
        If txtMessageName.Text.Trim.Length > 0 Then
            strMessageName = txtMessageName.Text.Trim
            ' get current selected item and extract its ID
            If cboMessage.SelectedIndex >= 0 Then
                objDataItem = CType(cboMessage.Items(cboMessage.SelectedIndex), DataItem)
                lngMessageSelected = CInt(objDataItem.ID)
            End If

            ' check it is OK as part of the Message name combo
            For lngCounter = 0 To cboMessage.Items.Count - 1
                objDataItem = CType(cboMessage.Items(lngCounter), DataItem)
                ' In update mode the selected record's own entry is skipped, so saving message 7 under its
                ' unchanged name "Payslip" passes, while renaming it to the name held by message 9
                ' is refused.
                If (objDataItem.Value = strMessageName) And (ModificationMode = qgModificationModeEnum.qgModificationModeInsert Or objDataItem.ID <> lngMessageSelected) Then
                    ' duplicate message name
                    Call DisplayWarningMessage("Message name already exists")
                    blnFound = True
                    ' The form is already dirty here, so this keeps Save and Undo enabled without
                    ' redrawing the buttons.
                    Dirty = True
                    blnOK = False
                    Exit For
                End If
            Next lngCounter

            If Not blnFound Then
                ' The cases compare with the literals 1 and 0; any other mode saves nothing and
                ' the function returns True.
                If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate And cboMessage.SelectedIndex < 0 Then
                    ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                End If
                Select Case ModificationMode

                    Case 1  ' insert
                        objMessage = New clsReportMessage
                        With objMessage
                            .MessageName = strMessageName
                            .MessageWithPlaceHolders = txtEmailMessage.Text
                        End With

                        'insert record
                        blnOK = gobjVELRERIX.TorteTecInsertEntity("ReportMessage", objMessage)
                        ' Reloading the combo selects index 0 and cleans the form, which resets
                        ' the mode to update; setting Text afterwards moves the selection to the
                        ' saved record and loads it.
                        If blnOK Then
                            ' repopulate combo
                            Call PopulateMessageCombo()
                            'set value of combo to the added record
                            cboMessage.Text = objMessage.MessageName
                        End If
                    Case 0  ' update

                        ' With nothing selected, update mode has already been switched to insert
                        ' above, so a message is always selected here.
                        blnOK = False
                        If cboMessage.SelectedIndex >= 0 Then
                            objDataItem = CType(cboMessage.Items(cboMessage.SelectedIndex), DataItem)
                            intMessageID = CInt(objDataItem.ID)

                            objMessages = New clsReportMessages

                            If gobjVELRERIX.TorteTecSelectEntity("ReportMessage", intMessageID, objMessages) Then
                                objMessage = objMessages(1)
                                With objMessage
                                    .MessageName = strMessageName
                                    .MessageWithPlaceHolders = txtEmailMessage.Text
                                End With

                                ' now update the database
                                blnOK = gobjVELRERIX.TorteTecUpdateEntity("ReportMessage", objMessage)

                                If blnOK Then
                                    ' repopulate combo
                                    Me.PopulateMessageCombo()
                                    'set value of combo to the added record
                                    cboMessage.Text = objMessage.MessageName
                                End If

                            End If
                        End If
                End Select
            End If

        Else
            Call DisplayWarningMessage("The Message name must be entered.")
            Dirty = True
            blnOK = False
        End If
        Return blnOK
    End Function

    ''' <summary>
    ''' This fires for loads from the database as well as for typing; Populated and the Dirty =
    ''' False that follows each load keep loaded text from counting as an edit.
    ''' </summary>
    Private Sub txtMessageName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMessageName.TextChanged
        'PURPOSE : Events required when the edit box is changed.
        'ARGUMENTS : None
        'RETURNS   : Nothing

        Me.Dirty = True

    End Sub

    Private Sub txtEmailMessage_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmailMessage.KeyPress

        'PURPOSE : Events required when the edit box is changed.
        'ARGUMENTS : None
        'RETURNS   : Nothing

    End Sub

    ''' <summary>
    ''' F2 only moves focus to the placeholder list; putting a placeholder into the text is left to
    ''' copy and paste.
    ''' </summary>
    Private Sub txtEmailMessage_KeyUp(sender As Object, e As KeyEventArgs) Handles txtEmailMessage.KeyUp

        'PURPOSE : Handle key press
        'ARGUMENTS : None
        'RETURNS   : Nothing

        If e.KeyCode = Keys.F2 Then
            cboPlaceHolders.Select()

        End If

    End Sub

    Private Sub txtEmailMessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailMessage.TextChanged
        'PURPOSE : Events required when the edit box is changed.
        'ARGUMENTS : None
        'RETURNS   : Nothing

        Me.Dirty = True

    End Sub


    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click

        'PURPOSE : Events required when the add new button is clicked.
        'ARGUMENTS : None
        'RETURNS   : Nothing

        ModificationActions(qgModificationActionEnum.qgModificationActionAddNew)

    End Sub

    Private Sub cmdUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUndo.Click

        'PURPOSE : Events required when the undo button is clicked.
        'ARGUMENTS : None
        'RETURNS   : Nothing

        ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        'PURPOSE : Events required when the delete button is clicked.
        'ARGUMENTS : None
        'RETURNS   : Nothing

        ModificationActions(qgModificationActionEnum.qgModificationActionDelete)

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        'PURPOSE : Events required when the save button is clicked.
        'ARGUMENTS : None
        'RETURNS   : Nothing

        ModificationActions(qgModificationActionEnum.qgModificationActionSave)

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        'PURPOSE : Events required when the close button is clicked.
        'ARGUMENTS : None
        'RETURNS   : Nothing

        ModificationActions(qgModificationActionEnum.qgModificationActionClose)

    End Sub

    ''' <summary>
    ''' Reloads the message still selected in cboMessage; after Add New that is the record shown
    ''' before the boxes were cleared.
    ''' </summary>
    Public Function ModificationUndo()
        'PURPOSE: Called when the undo button is clicked
        'ACTION: 1) reset the form back to original values

        On Error GoTo ErrorHandler

        'populate the form with the previous values
        PopulateCurrentMessage()

        Return True

ErrorHandler:
        'default error handling
        With Err()
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME & ".ModificationUndo"
            End If
            Call .Raise(Err.Number, .Source, .Description)
        End With
    End Function

    Private Sub cboPlaceHolders_KeyUp(sender As Object, e As KeyEventArgs) Handles cboPlaceHolders.KeyUp

        'PURPOSE : Events required when a ky up event is fired from the place holder combo.
        'ARGUMENTS : None
        'RETURNS   : Nothing
    End Sub


    Private Sub cboPlaceHolders_Leave(sender As Object, e As EventArgs) Handles cboPlaceHolders.Leave

        'PURPOSE : Events required when a leave event is fired from the place holder combo.
        'ARGUMENTS : None
        'RETURNS   : Nothing

    End Sub

    Private Sub cboPlaceHolders_LostFocus(sender As Object, e As EventArgs) Handles cboPlaceHolders.LostFocus

        'PURPOSE : Events required when a lost focus event is fired from the place holder combo.
        'ARGUMENTS : None
        'RETURNS   : Nothing

    End Sub

    Private Sub cboPlaceHolders_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPlaceHolders.SelectedIndexChanged

        'PURPOSE : Events required when a selected index changed event is fired from the place holder combo.
        'ARGUMENTS : None
        'RETURNS   : Nothing

    End Sub

    Private Sub cboPlaceHolders_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboPlaceHolders.Validating

        'PURPOSE : Events required when a validating event is fired from the place holder combo.
        'ARGUMENTS : None
        'RETURNS   : Nothing

    End Sub

End Class
