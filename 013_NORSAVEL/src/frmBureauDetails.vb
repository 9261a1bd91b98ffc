' Maintains the bureau contacts stored as Contact entities. A list box shows the bureau contacts,
' and the chosen one is loaded into the text boxes, title combo and logo pictures for editing.
' While the form fills controls, Populated is False, so change events leave Dirty alone; after
' that, any edit sets Dirty, which enables Save and Undo through EnableControls. Save validates
' the fields, then inserts or updates according to ModificationMode inside a gobjVELRERIX
' transaction, stores the logo files as binary columns of tblContact, and reloads the whole form
' with PopulateForm. Inner routines re-raise errors to the button and load handlers, which display
' them.
Imports System.IO
Imports System.Windows.Forms
Imports ADODB
Imports VELRERIX
Partial Friend Class frmBureauDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used to find this form's open instance in Application.OpenForms; that lookup only succeeds
    ''' while the open form's Name equals this text.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmBureauDetails"

    ''' <summary>
    ''' Backing field for Dirty; True once the user has changed a loaded record, which keeps Save
    ''' and Undo enabled until a save, delete or reload clears it.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Backing field for Populated; False while code is filling controls, so the change events
    ''' raised by that filling are not taken as user edits.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Contact currently shown on the form, set by PopulateBureauList and
    ''' PopulateControlsforBureauContact; its PKContact is the row that UpdateData writes to.
    ''' </summary>
    Private mobjContact As clsContact
    ''' <summary>
    ''' Decides whether ModificationSave inserts a new contact or updates mobjContact; Insert is set
    ''' by ModificationAddNew and PopulateForm, and Update by PopulateForm and by clearing Dirty.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum
    ''' <summary>
    ''' Every contact returned by the bureau selection, rebuilt on each PopulateForm;
    ''' PopulateBureauList and PopulateForm index it from 1.
    ''' </summary>
    Private mcolBureauContacts As clsContacts

    ''' <summary>
    ''' The four email templates have no controls on this form: they are read from the loaded
    ''' contact, held here, written back unchanged on save, and emptied for a new contact.
    ''' </summary>
    Dim mstrEmailSubject As String = ""
    Dim mstrEmailBody As String = ""
    Dim mstrEmailCompanySubject As String = ""
    Dim mstrEmailCompanyBody As String = ""

    ''' <summary>
    ''' Button states passed to EnableControls: Default disables Save and Undo, Modification enables
    ''' them; Close is enabled in both.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    ''' <summary>
    ''' A plain accessor with no side effects; the Dirty setter, PopulateForm and ModificationAddNew
    ''' are the places that change the mode.
    ''' </summary>
    Public Property ModificationMode() As qgModificationModeEnum
        Get
            '---------------------------------------------------------------------------------------
            ' Procedure : ModificationMode
            ' DateTime  : 02/03/2010 17:53
            ' Purpose   : Returns whether the form is in insert or update mode based upon
            '---------------------------------------------------------------------------------------

            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal vlngModificationMode As qgModificationModeEnum)
            mlngModificationMode = vlngModificationMode
        End Set
    End Property

    ''' <summary>
    ''' Read by the TextChanged handlers and by the Dirty setter; PopulateForm and
    ''' PopulateControlsforBureauContact lower it while they fill controls and raise it again
    ''' afterwards.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            '---------------------------------------------------------------------------------------
            ' Procedure : Populated
            ' DateTime  : 02/03/2010 17:53
            ' Purpose   : Property to indicate whether the form has been populated.
            '---------------------------------------------------------------------------------------

            Populated = mblnPopulated

        End Get
        Set(ByVal value As Boolean)
            mblnPopulated = value
        End Set
    End Property

    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal vblnDirty As Boolean)
            '---------------------------------------------------------------------------------------
            ' Procedure : Dirty
            ' DateTime  : 02/03/2010 17:54
            ' Purpose   : Handles the dirty flag for the form.
            '             The Dirty property is set to True when data has been entered onto the form
            '             that requires validation.
            '---------------------------------------------------------------------------------------
            On Error GoTo Err_Handler

            ' Assignments are ignored until the form is populated, so filling by code never
            ' enables Save; even the handlers that set Dirty without their own Populated test are
            ' filtered here.
            If (Populated) Then
                Dim lngFormState As Integer

                If (vblnDirty = True) Then
                    lngFormState = qgFormStateEnum.qgFormStateModification
                Else
                    lngFormState = qgFormStateEnum.qgFormStateDefault
                    ' Clearing the flag after a save, delete or reload also ends any pending
                    ' insert, so the next save updates the contact on screen rather than adding
                    ' another.
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

                mblnDirty = vblnDirty


                ' The buttons are redrawn on every accepted assignment, including setting True
                ' when the flag is already True.
                EnableControls(lngFormState)
            End If

Exit_Handler:
            Exit Property

Err_Handler:
            ' The source is replaced only while it is still NORSAVEL, so the innermost procedure
            ' that failed keeps its name as the error is re-raised through the outer handlers.
            If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.Dirty (Property Let)"
            Err.Raise(Err.Number, Err.Source, Err.Description)

            Resume Exit_Handler

        End Set

    End Property

#Region "Form Events"

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        '---------------------------------------------------------------------------------------
        ' Procedure : cmdClose_Click
        ' DateTime  : 02/03/2010 17:54
        ' Purpose   : Close the form.
        '---------------------------------------------------------------------------------------

        Me.Close()

    End Sub

    Private Sub cboTitle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : cboTitle_TextChanged
        ' DateTime  : 02/03/2010 17:54
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            ' Typing a title and picking one from the list both mark the record changed, once the
            ' form is populated.
            Dirty = True
        End If

    End Sub
    ''' <summary>
    ''' Selecting an item from code, as PopulateControlsforBureauContact does, also fires this
    ''' event, which is why it depends on Populated.
    ''' </summary>
    Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : cboTitle_SelectedIndexChanged
        ' DateTime  : 02/03/2010 17:54
        ' Purpose   : Fires when an item is selected from the dropdown list.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        '---------------------------------------------------------------------------------------
        ' Procedure : cmdSave_Click
        ' DateTime  : 02/03/2010 17:54
        ' Purpose   : Validates and saves a record.
        '---------------------------------------------------------------------------------------
        On Error GoTo Err_Handler


        ' An empty name makes ValidateControl check whichever control has focus; a control name
        ' that matches none of its cases passes, and the two name fields are then checked together
        ' by NameValidation.
        If ValidateControl("") Then
            If NameValidation() Then
                ' Saving runs only when both checks pass; ModificationActions clears Dirty only
                ' when the save succeeds, so a failed save leaves the edits and buttons as they
                ' were.
                ModificationActions(qgModificationActionEnum.qgModificationActionSave)
            End If
        End If

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.cmdSave_Click"
        DisplayErrorMessage(Err)

    End Sub
    ''' <summary>
    ''' Requires both names to be non-blank after trimming and shows one message naming whichever is
    ''' missing, or both when both are missing. For example, a forename of three spaces with a
    ''' surname of Smith fails with the forename message only. An error is displayed here rather
    ''' than raised, and the function then returns False because Exit_Handler is skipped.
    ''' </summary>
    Private Function NameValidation() As Boolean
        Dim blnOK As Boolean = True


        On Error GoTo Err_Handler


        If Trim(txtForename.Text).Length = 0 And Trim(txtSurname.Text).Length = 0 Then
            DisplayValidationMessage("You must enter a Forename and Surname")
            blnOK = False
        Else
            If Trim(txtForename.Text).Length = 0 Then
                DisplayValidationMessage("You must enter a Forename ")
                blnOK = False
            Else
                If Trim(txtSurname.Text).Length = 0 Then
                    DisplayValidationMessage("You must enter a Surname ")
                    blnOK = False
                End If
            End If
        End If

Exit_Handler:
        NameValidation = blnOK
        Exit Function

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.NameValidation"
        DisplayErrorMessage(Err)

    End Function

    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        '---------------------------------------------------------------------------------------
        ' Procedure : cmdUndo_Click
        ' DateTime  : 02/03/2010 17:54
        ' Purpose   : Restores the controls to the populated state.
        '---------------------------------------------------------------------------------------
        On Error GoTo Err_Handler


        ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.cmdUndo_Click"
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' F1 opens help for this form; while a child control has focus, the form receives the key only
    ''' if KeyPreview is set.
    ''' </summary>
    Private Sub frmBureauDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If

    End Sub

    Private Sub frmBureauDetails_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '---------------------------------------------------------------------------------------
        ' Procedure : frmBureauDetails_Load
        ' DateTime  : 02/03/2010 17:54
        ' Purpose   : Initialise the form when it is loaded.
        '---------------------------------------------------------------------------------------

        On Error GoTo Err_Handler
        ' Errors from the whole load chain (icon, title lookup, contact list, controls) arrive
        ' here and are displayed rather than re-raised.
        Initialise()

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.Form_Load"
        DisplayErrorMessage(Err)

    End Sub


    Private Sub txtBacsNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBacsNo.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtBacsNo_TextChanged
        ' DateTime  : 02/03/2010 17:54
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub
    Private Sub txtBacsNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBacsNo.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtBacsNo_Enter
        ' DateTime  : 02/03/2010 17:54
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtBacsNo, 0)

    End Sub

    Private Sub txtBacsNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBacsNo.KeyPress
        '---------------------------------------------------------------------------------------
        ' Procedure : txtBacsNo_KeyPress
        ' DateTime  : 02/03/2010 17:54
        ' Purpose   : Force upper case and validates the entered data.
        '---------------------------------------------------------------------------------------
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' ValidAlphaNumeric returns the key code to use, possibly altered, or 0 to reject the key;
        ' the returned code replaces the typed character.
        KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Handled stops a rejected key from reaching the text box.
        If (KeyAscii = 0) Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtBacsNo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBacsNo.Validating
        '---------------------------------------------------------------------------------------
        ' Procedure : txtBacsNo_Validating
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Ensures data enterred is valid.  If not the cancel value is set to true
        '             which prevents the user from moving off the control
        '---------------------------------------------------------------------------------------
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Cancelling the Validating event keeps focus in the BACS box until its value passes
        ' ValidateControl.
        If Not ValidateControl("txtBacsNo") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel

    End Sub
    Private Sub txtCompanyName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyName.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtCompanyName_TextChanged
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub
    Private Sub txtCompanyName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyName.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtCompanyName_Enter
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtCompanyName, 0)

    End Sub
    Private Sub txtForename_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForename.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtForename_TextChanged
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub
    Private Sub txtForename_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForename.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtForename_Enter
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtForename, 0)

    End Sub
    Private Sub txtSurname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtSurname_TextChanged
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub
    Private Sub txtSurname_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtSurname_Enter
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtSurname, 0)

    End Sub
    Private Sub txtTelephone_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephone.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtTelephone_TextChanged
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub
    Private Sub txtTelephone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephone.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtTelephone_Enter
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtTelephone, 0)

    End Sub

    Private Sub txtTelephone_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTelephone.Validating
        '---------------------------------------------------------------------------------------
        ' Procedure : txtTelephone_Validating
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Ensures data enterred is valid.  If not the cancel value is set to true
        '             which prevents the user from moving off the control
        '---------------------------------------------------------------------------------------
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Focus stays in the telephone box until it is empty or every non-space character forms a
        ' numeric value.
        If Not ValidateControl("txtTelephone") Then
            Cancel = True
        End If

        eventArgs.Cancel = Cancel

    End Sub
    Private Sub txtFax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFax.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtFax_TextChanged
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub
    Private Sub txtFax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFax.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtFax_Enter
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtFax, 0)

    End Sub

    Private Sub txtFax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFax.Validating
        '---------------------------------------------------------------------------------------
        ' Procedure : txtFax_Validating
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Ensures data enterred is valid.  If not the cancel value is set to true
        '             which prevents the user from moving off the control
        '---------------------------------------------------------------------------------------
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Same rule as telephone: the fax box must be empty or numeric once spaces are removed, or
        ' focus stays here.
        If Not ValidateControl("txtFax") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel

    End Sub

#End Region

#Region "Initialisation"

    ''' <summary>
    ''' Checks one field by name and returns False after showing a message when the field fails; an
    ''' empty name means the focused control. Surname, forename, fax, telephone and BACS number can
    ''' fail. The two logo paths and the email address only warn and still return True, so their
    ''' Validating handlers never cancel because of this function. Names outside the list pass
    ''' without any check.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : ValidateControl
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Ensures data enterred is valid.
        '---------------------------------------------------------------------------------------
        On Error GoTo Err_Handler
        Dim strNumeric As String = ""
        Dim rctlControl As Control
        Dim intCounter As Integer
        Dim strControlName As String

        ValidateControl = True
        ' The focused control is read even when a name is given; with an empty name and no focused
        ' control, reading Name fails and the error is raised to the caller.
        rctlControl = Me.ActiveControl

        If (vstrControlName <> "") Then
            strControlName = vstrControlName
        Else
            strControlName = rctlControl.Name
        End If

        Select Case strControlName

            Case "txtSurname"
                If Trim(txtSurname.Text).Length = 0 Then
                    DisplayValidationMessage("You must enter a Surname.")
                    ValidateControl = False
                End If
            Case "txtForename"
                If Trim(txtForename.Text).Length = 0 Then
                    DisplayValidationMessage("You must enter a Forename.")
                    ValidateControl = False
                End If
            Case "txtFax"
                ' An empty fax is allowed. Spaces are stripped before the numeric test, so 01234
                ' 567890 is tested as 01234567890, while 0123-456 keeps its dash and the result
                ' then rests on IsNumericNet.
                If Len(txtFax.Text()) > 0 Then
                    For intCounter = 1 To Len(txtFax.Text())
                        If Mid(txtFax.Text(), intCounter, 1) <> " " Then
                            'Only take it into account within the number if it isnt a space
                            strNumeric = strNumeric & Mid(txtFax.Text(), intCounter, 1)
                        End If
                    Next intCounter
                    If Not IsNumericNet(strNumeric) Then
                        ' The message drops the first three characters of the control name: txtFax
                        ' has length 6, so RightString of 3 gives Fax and the text reads Fax
                        ' number is not valid.
                        DisplayWarningMessage(RightString(txtFax.Name, Len(txtFax.Name) - 3) & " number is not valid")
                        ValidateControl = False
                    End If
                End If

            Case "txtTelephone"
                If Len(txtTelephone.Text()) > 0 Then
                    For intCounter = 1 To Len(txtTelephone.Text())
                        If Mid(txtTelephone.Text(), intCounter, 1) <> " " Then
                            'Only take it into account within the number if it isnt a space
                            strNumeric = strNumeric & Mid(txtTelephone.Text(), intCounter, 1)
                        End If
                    Next intCounter
                    If Not IsNumericNet(strNumeric) Then
                        ' txtTelephone has length 12, so RightString of 9 gives Telephone and the
                        ' warning reads Telephone number is not valid.
                        DisplayWarningMessage(RightString(txtTelephone.Name, Len(txtTelephone.Name) - 3) & " number is not valid")
                        ValidateControl = False
                    End If
                End If

            Case "txtBacsNo"
                If Len(txtBacsNo.Text()) > 0 Then

                    ' Length is counted on the raw text, so a blank box passes, while a
                    ' 5-character value such as ABC12 or any 7-character value fails; spaces count
                    ' as characters.
                    If Len(txtBacsNo.Text) <> 6 Then
                        DisplayValidationMessage("You must enter 6 Characters.")
                        ValidateControl = False
                    End If

                End If

            Case "txtLogo"
                If txtLogo.Text <> "" Then
                    ' A missing file only warns here; the path is kept, and on save
                    ' UpdateContactLogo returns False for a non-empty path with no file, which
                    ' fails the save.
                    If Not File.Exists(txtLogo.Text) Then
                        DisplayWarningMessage("File " & txtLogo.Text & " does not exist.")
                    End If
                End If

            Case "txtInvoiceLogo"
                If txtInvoiceLogo.Text <> "" Then
                    ' The invoice logo follows the same rule: a warning now, and a failed save
                    ' later if the file is still missing.
                    If Not File.Exists(txtInvoiceLogo.Text) Then
                        DisplayWarningMessage("File " & txtInvoiceLogo.Text & " does not exist.")
                    End If
                End If

            Case "txtEmail"
                ' Runs on every validation of the email box, including when it is empty; whether a
                ' warning appears depends entirely on ValidateEmailAddress.
                If Not ValidateEmailAddress(txtEmail.Text) Then
                    DisplayWarningMessage("Email Address is not valid")
                End If


        End Select

Exit_Handler:
        Exit Function

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.ValidateControl"
        ' Errors are re-raised so the calling event handler decides whether and how to display
        ' them.
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function

    ''' <summary>
    ''' Runs from the Load handler; any failure in the icon or in PopulateForm is re-raised to
    ''' frmBureauDetails_Load, which displays it.
    ''' </summary>
    Private Function Initialise() As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : Initialise
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Various initialisation tasks
        '---------------------------------------------------------------------------------------
        On Error GoTo Err_Handler

        Call DisplayFormIcon(Me)
        PopulateForm()

Exit_Handler:
        Exit Function

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.Initialise"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function

    ''' <summary>
    ''' Rebuilds the whole editor from the data layer: the title list, the bureau contact list and
    ''' the controls for one contact, leaving the form populated with default buttons and normally
    ''' in Update mode. Load, save, delete and undo all end here, so the list selection to restore
    ''' is worked out from the previous selection and the current mode.
    ''' </summary>
    Private Sub PopulateForm()
        '---------------------------------------------------------------------------------------
        ' Procedure : PopulateForm
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Initialisation for when a normal update occurs
        '---------------------------------------------------------------------------------------

        Dim lngIndex As Integer = 0
        On Error GoTo Err_Handler

        ' Lowered first so that refilling the combo and text boxes below, including the fill fired
        ' by selecting a list entry, does not set Dirty.
        Populated = False


        ' The title combo is refilled before any contact is shown, because a contact's FKLUTitle
        ' is matched against these items to select its title.
        PopulateLookupCombos(qgLookupsEnum.qgLookupTitle, cboTitle, False, False)

        mcolBureauContacts = New clsContacts

        ' The entity names, -1 and the fresh collection are passed as they stand; a False result
        ' leaves the form in Insert mode with the title defaulted, as set below.
        If gobjVELRERIX.TorteTecSelectEntityBybln("Contact", "Bureau", -1, mcolBureauContacts) Then

            'Have any items been created in the list

            If lstBureau.Items.Count > 0 And ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                'Select the  last item that was selected
                lngIndex = lstBureau.SelectedIndex + 1
            Else
                ' The list still holds the entries from before this reload. In Update mode the
                ' previous selection is kept as a 1-based position, so SelectedIndex 2 gives 3. In
                ' Insert mode after a successful insert the list had n entries and the collection
                ' now has n+1, so Min(n+1, n+1) gives position n+1; after undoing an unsaved new
                ' entry both are n, giving position n.
                If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                    lngIndex = Math.Min(lstBureau.Items.Count + 1, mcolBureauContacts.Count)
                End If
            End If

            ' Chooses mobjContact and the list selection; setting the list selection fires
            ' lstBureau_SelectedIndexChanged, which also fills the controls.
            PopulateBureauList(lngIndex)

            ModificationMode = qgModificationModeEnum.qgModificationModeInsert

            ' Fills the controls from mobjContact, so the contact that PopulateBureauList chose is
            ' the one shown and the one UpdateData will write to.
            PopulateControlsforBureauContact(mobjContact.PKContact, Me)

            ' Update is the resting mode after a successful load, so the next save edits this
            ' contact.
            ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
        Else
            ' With no contacts returned, a save would insert; the title is defaulted to the first
            ' lookup entry when the lookup has any items.
            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
            If cboTitle.Items.Count > 0 Then
                cboTitle.SelectedIndex = 0
            End If
        End If


        ' Raised only once all filling is done, so from here on user edits mark the form dirty;
        ' the buttons are then put back to the default state.
        Populated = True
        EnableControls(qgFormStateEnum.qgFormStateDefault)

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.PopulateForm"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Sub

    ''' <summary>
    ''' Fills the given combo from a lookup entity; only the title lookup is handled. For any other
    ''' value blnOK stays False, so the combo is left untouched and a message with an empty list
    ''' name is shown. Each title becomes a DataItem holding its primary key as text and its title
    ''' as the caption, and the function returns whether the lookup succeeded.
    ''' </summary>
    Private Function PopulateLookupCombos(ByVal vlngLUEntity As qgLookupsEnum, ByRef rctlCombo As ComboBox, Optional ByVal vblnMainPension As Boolean = False, Optional ByVal vblnAdditionalPension As Boolean = False)
        '---------------------------------------------------------------------------------------
        ' Procedure : PopulateLookupCombos
        ' DateTime  : 02/03/2010 17:55
        ' Purpose   : Populates given combo box with distinct entries from the given lookup
        '             entity.
        '---------------------------------------------------------------------------------------
        On Error GoTo Err_Handler

        Dim cllLUTitleofficers As clsLUTitles
        Dim rcllLUTitleofficer As clsLUTitle
        Dim blnOK As Boolean
        Dim strTBName As String = ""
        Dim cursOld As Cursor

        cursOld = Cursor.Current
        ' Shows the wait cursor during the lookup query; the previous cursor is put back once the
        ' combo has been filled or the message shown.
        Cursor.Current = Cursors.WaitCursor

        cllLUTitleofficers = New clsLUTitles

        Select Case vlngLUEntity

            Case qgLookupsEnum.qgLookupTitle
                strTBName = "Titles"
                ' Reads the LUTitle entities selected by primary key into cllLUTitleofficers; the
                ' two False arguments are passed as they stand.
                blnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTitle", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectFieldPK, cllLUTitleofficers, False, False)
        End Select

        If blnOK Then
            With rctlCombo
                ' Cleared first so the repeated calls made by PopulateForm do not duplicate the
                ' titles.
                .Items.Clear()

                Select Case vlngLUEntity

                    Case qgLookupsEnum.qgLookupTitle
                        For Each rcllLUTitleofficer In cllLUTitleofficers.CollectionObj
                            ' The key is stored as a string; PopulateControlsforBureauContact
                            ' finds it again through GetListIndexFromItemDataCbo, and
                            ' CopyControlsToContactObject reads it back as a number with CLng.
                            .Items.Add(New DataItem(CStr(rcllLUTitleofficer.PKLUTitle), rcllLUTitleofficer.Title))
                        Next rcllLUTitleofficer
                End Select
            End With
        Else
            DisplayInformationMessage("Couldn't obtain a list of " & strTBName)
        End If


        cllLUTitleofficers = Nothing
        rcllLUTitleofficer = Nothing
        Cursor.Current = cursOld

Exit_Handler:
        PopulateLookupCombos = blnOK
        Exit Function

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.PopulateLookupCombos"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function

    ''' <summary>
    ''' Empties the contact fields ready for a new entry. Because Populated is normally True here,
    ''' each change fires the TextChanged handlers and sets Dirty. The invoice prefix, suffix, seed,
    ''' footer, payment message and VAT boxes and the invoice logo picture are not reset by this
    ''' function, so a new entry starts with whatever they held.
    ''' </summary>
    Private Function ClearControls() As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : ClearControls
        ' DateTime  : 02/03/2010 17:56
        ' Purpose   : Clears controls when add new used
        '---------------------------------------------------------------------------------------
        On Error GoTo Err_Handler


        txtEmail.Text = ""
        txtFax.Text = ""
        ' The title goes to the first lookup entry rather than to no selection, so when titles
        ' exist a new contact is saved with an FKLUTitle.
        If cboTitle.Items.Count > 0 Then
            cboTitle.SelectedIndex = 0
        End If
        txtForename.Text = ""
        txtSurname.Text = ""
        txtTelephone.Text = ""
        txtWebsiteAddress.Text = ""
        txtWorkTimes.Text = ""
        txtCompanyAddress1.Text = ""
        txtCompanyAddress2.Text = ""
        txtCompanyAddress3.Text = ""
        txtCompanyAddress4.Text = ""
        txtPostcode.Text = ""
        txtCountry.Text = ""
        txtSignature.Text = ""
        txtFooter.Text = ""
        txtLogo.Text = ""
        txtInvoiceLogo.Text = ""
        txtCompanyName.Text = ""
        txtBacsNo.Text = ""
        imgLogo.Image = Nothing

        ' The templates are emptied so a new contact does not inherit the previous contact's email
        ' text when it is saved.
        mstrEmailBody = ""
        mstrEmailSubject = ""
        mstrEmailCompanyBody = ""
        mstrEmailCompanySubject = ""

        ClearControls = True

Exit_Handler:
        Exit Function

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.ClearControls"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function

    ''' <summary>
    ''' Sets the Save, Undo and Close buttons for the given state. It also shows the logo controls
    ''' only when the global Bureau or Specialist flag is set, the same test UpdateContactLogo and
    ''' UpdateInvoiceLogo use before writing anything.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
        '---------------------------------------------------------------------------------------
        ' Procedure : EnableControls
        ' DateTime  : 02/03/2010 17:56
        ' Purpose   : Enables/Disables controls depending upon the state that the form is in.
        '---------------------------------------------------------------------------------------
        On Error GoTo Err_Handler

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

        If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
            lblLogo.Visible = True
            txtLogo.Visible = True
            txtInvoiceLogo.Visible = True
            cmdLogoBrowse.Visible = True
            imgLogo.Visible = True

        Else
            lblLogo.Visible = False
            txtLogo.Visible = False
            txtInvoiceLogo.Visible = False
            cmdLogoBrowse.Visible = False
            imgLogo.Visible = False
        End If

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.EnableControls"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Sub

#End Region

#Region "Modification"

    ''' <summary>
    ''' Central dispatcher for the editing actions; the button handlers call this rather than the
    ''' individual routines, and errors are re-raised to those handlers for display.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
        '---------------------------------------------------------------------------------------
        ' Procedure : ModificationActions
        ' DateTime  : 02/03/2010 17:56
        ' Purpose   : Handles the modification actions such as save, update, delete
        '---------------------------------------------------------------------------------------

        On Error GoTo Err_Handler

        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionAddNew
                ModificationAddNew()

            Case qgModificationActionEnum.qgModificationActionDelete
                ModificationDeleteData()
                ' Cleared even when the deletion was blocked or failed, which disables Save and
                ' Undo and returns the mode to Update.
                Dirty = False

            Case qgModificationActionEnum.qgModificationActionClose
                Me.Close()

            Case qgModificationActionEnum.qgModificationActionSave
                ' Dirty is cleared only on success, so after a failed save the edits stay on
                ' screen and Save and Undo remain enabled.
                If ModificationSave() = True Then
                    Dirty = False
                End If

            Case qgModificationActionEnum.qgModificationActionUndo
                ModificationUndo()
        End Select

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.ModificationActions"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Sub


    ''' <summary>
    ''' Deletes the contact selected in the list unless a company still refers to it through its
    ''' Contact foreign key. The contact is first re-read by primary key; if that read fails,
    ''' nothing is deleted and no message is shown. The return value is the delete result and stays
    ''' unset when the delete is blocked.
    ''' </summary>
    Public Function ModificationDeleteData()
        '---------------------------------------------------------------------------------------
        ' Procedure : ModificationDeleteData
        ' DateTime  : 02/03/2010 17:56
        ' Purpose   : Deletes the currently selected Bureau Contact.
        '---------------------------------------------------------------------------------------
        On Error GoTo Err_Handler

        Dim vstrMessage As String = ""
        Dim cllContacts As clsContacts = New clsContacts
        Dim cllCompanys As clsCompanys = New clsCompanys
        Dim rditCurrent As DataItem
        Dim lngPKValue As Integer
        Dim blnFound As Boolean = False
        Dim strName As String

        ' Requires a selected list entry; cmdDelete_Click checks only that the list is not empty,
        ' and a SelectedIndex of -1 makes this lookup raise an error.
        rditCurrent = lstBureau.Items(lstBureau.SelectedIndex)
        lngPKValue = rditCurrent.ID
        cllContacts = New clsContacts

        If gobjVELRERIX.TorteTecSelectEntity("Contact", lngPKValue, cllContacts) Then
            ' The contact's company name is kept to name it in the result messages.
            strName = cllContacts(1).CompanyName
            ' A failed company lookup is treated the same as finding no linked companies, so the
            ' delete goes ahead.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Company", "Contact", lngPKValue, cllCompanys, "") Then

                ' One linked company is named in the message; two or more give the count instead,
                ' for example 3 Companies are linked to this bureau contact.
                If cllCompanys.Count = 1 Then
                    DisplayInformationMessage("Deletion cancelled because Company " & cllCompanys(1).CompanyName & " is linked to this bureau contact.")
                    blnFound = True
                ElseIf cllCompanys.Count > 1 Then
                    DisplayInformationMessage("Deletion cancelled because " & cllCompanys.Count & " Companies are linked to this bureau contact.")
                    blnFound = True
                End If
            End If

            If Not blnFound Then
                ModificationDeleteData = gobjVELRERIX.TorteTecDeleteEntity("Contact", cllContacts(1))
                If ModificationDeleteData Then
                    DisplayInformationMessage(strName & " deleted by user request")
                    ' Reloads so the deleted contact leaves the list and the controls show a
                    ' remaining contact.
                    PopulateForm()
                Else
                    DisplayInformationMessage(strName & " could not be deleted")
                End If
            End If
        End If

Exit_Handler:
        Exit Function

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.ModificationDeleteData"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function

    ''' <summary>
    ''' Puts the form into Insert mode before clearing, so the Dirty assignments fired by
    ''' ClearControls keep Insert; only setting Dirty to False moves the mode back to Update.
    ''' </summary>
    Private Sub ModificationAddNew()
        '---------------------------------------------------------------------------------------
        ' Procedure : ModificationAddNew
        ' DateTime  : 02/03/2010 17:56
        ' Purpose   : Sets function ready for adding.
        '---------------------------------------------------------------------------------------
        On Error GoTo Err_Handler

        ModificationMode = qgModificationModeEnum.qgModificationModeInsert

        ClearControls()
        ' Set explicitly so Save and Undo are enabled even when clearing changed no text, for
        ' example when every box was already empty.
        Dirty = True

        txtCompanyName.Focus()

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.ModificationAddNew"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Sub

    ''' <summary>
    ''' Discards edits by reloading from the data layer. After an unsaved new entry, PopulateForm's
    ''' Insert branch selects position Min(n+1, n) = n, the last listed contact; otherwise the same
    ''' list entry is selected again. Returns True whenever no error is raised.
    ''' </summary>
    Public Function ModificationUndo()
        '---------------------------------------------------------------------------------------
        ' Procedure : ModificationUndo
        ' DateTime  : 02/03/2010 17:56
        ' Purpose   : Reverses any changes made since the last save.
        '---------------------------------------------------------------------------------------

        On Error GoTo Err_Handler

        PopulateForm()
        Return True

Exit_Handler:
        Exit Function

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.ModificationUndo"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function

    ''' <summary>
    ''' Chooses insert or update from ModificationMode and reloads the form after success so the
    ''' list and controls reflect what was stored. For a mode that is neither value nothing is saved
    ''' and True is returned.
    ''' </summary>
    Public Function ModificationSave()
        '---------------------------------------------------------------------------------------
        ' Procedure : ModificationSave
        ' DateTime  : 02/03/2010 17:56
        ' Purpose   : Saves the current entry.
        '---------------------------------------------------------------------------------------

        Dim blnOK As Boolean = True


        Select Case ModificationMode

            Case qgModificationModeEnum.qgModificationModeInsert
                blnOK = InsertData()

                If blnOK Then
                    ' Record successfully saved, put form back into update mode.
                    blnOK = True

                    ' The reload runs while the mode is still Insert, which makes PopulateForm
                    ' select the position of the newly added contact.
                    PopulateForm()
                Else
                    blnOK = False
                End If


            Case qgModificationModeEnum.qgModificationModeUpdate
                blnOK = UpdateData()

                If blnOK Then
                    ' Record successfully updated, put form back into update mode.
                    blnOK = True

                    PopulateForm()
                Else
                    blnOK = False

                End If
        End Select

        Return blnOK

    End Function

    ''' <summary>
    ''' Inserts a new bureau contact and its two logos inside one transaction, so the contact row,
    ''' the contact logo and the invoice logo are committed together or rolled back together. A
    ''' failing step stops the later steps and records a message, which is shown once at the end.
    ''' </summary>
    Private Function InsertData() As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : InsertData
        ' DateTime  : 02/03/2010 17:56
        ' Purpose   : Inserts Data into tblContact.
        '---------------------------------------------------------------------------------------

        On Error GoTo Err_Handler
        Dim blnOK As Boolean = False
        Dim rclsContact As clsContact
        Dim lngContactKey As Long
        Dim strMessage As String = ""

        ' Every database step below depends on this transaction opening; if it does not, nothing
        ' is written and the failure message is shown.
        blnOK = gobjVELRERIX.TorteTecBeginTransaction

        If blnOK Then

            rclsContact = New clsContact
            If CopyControlsToContactObject(rclsContact, Me) Then

                ' CopyControlsToContactObject already sets Bureau; it is set again here before the
                ' insert.
                rclsContact.Bureau = True
                ' lngContactKey receives the new primary key, which the logo updates need to find
                ' the row just inserted within the same transaction.
                If gobjVELRERIX.TorteTecInsertEntity("Contact", rclsContact, lngContactKey) Then
                    ' A non-empty path with no file returns False here and rolls back the contact
                    ' insert too; an empty path clears the column instead.
                    If UpdateContactLogo(CInt(lngContactKey), txtLogo.Text) Then
                        blnOK = True
                    Else
                        blnOK = False
                        strMessage = "Contact logo could not be inserted"
                    End If
                    If blnOK Then
                        If UpdateInvoiceLogo(CInt(lngContactKey), txtInvoiceLogo.Text) Then
                            blnOK = True
                        Else
                            blnOK = False
                            strMessage = "Invoice logo could not be inserted"
                        End If
                    End If
                Else
                    blnOK = False
                    strMessage = "Contact details could not be inserted"
                End If
            End If

            If blnOK Then
                If gobjVELRERIX.TorteTecCommitTransaction = False Then
                    strMessage = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                ' After a successful rollback the earlier step's message is kept and shown; only a
                ' failed rollback replaces it.
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then
                    strMessage = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If
        Else
            strMessage = "Failed to open transaction"
        End If

        If blnOK = False Then
            ' A failure to open the transaction also reaches here, with blnOK False and its own
            ' message.
            If strMessage <> "" Then DisplayInformationMessage(strMessage)
        End If


Exit_Handler:
        Return blnOK

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.InsertData"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function

    ''' <summary>
    ''' Copies the editor's values into robjContact. The text fields are read from this form's open
    ''' instance, looked up by name, not from rfrm; the invoice fields and email templates come from
    ''' this instance directly. Returns True unless an error is raised.
    ''' </summary>
    Public Function CopyControlsToContactObject(ByRef robjContact As clsContact, ByRef rfrm As System.Windows.Forms.Form) As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : CopyControlsToContactObject
        ' DateTime  : 02/03/2010 17:57
        ' Purpose   : Copies Controls Data to the given Contact Object.
        '---------------------------------------------------------------------------------------
        Dim rfrmO As New frmBureauDetails
        On Error GoTo Err_Handler

        Dim rditCurrent As DataItem
        Dim cols As FormCollection
        cols = Application.OpenForms
        ' Application.OpenForms is indexed by form Name; if mstr_MODULE_NAME does not match an
        ' open form, rfrmO is Nothing and the first control access raises an error.
        rfrmO = cols(mstr_MODULE_NAME)


        With robjContact

            'title
            If rfrmO.cboTitle.SelectedIndex <> -1 Then
                ' With no title selected, FKLUTitle is not assigned and keeps the value the
                ' contact object already holds.
                rditCurrent = CType(rfrmO.cboTitle.Items(rfrmO.cboTitle.SelectedIndex), DataItem)
                .FKLUTitle = CLng(rditCurrent.ID)
            End If
            ' Forename, surname, telephone, company, fax and email are trimmed; the website, work
            ' times, address, signature, footer and logo path fields are stored exactly as typed.
            .Forename = Trim(rfrmO.txtForename.Text)
            .Surname = Trim(rfrmO.txtSurname.Text)
            .TelephoneNumber = Trim(rfrmO.txtTelephone.Text)
            .CompanyName = Trim(rfrmO.txtCompanyName.Text)
            .FaxNumber = Trim(rfrmO.txtFax.Text)
            .Email = Trim(rfrmO.txtEmail.Text)
            ' The BACS number is stored upper-cased and trimmed, matching how
            ' PopulateControlsforBureauContact displays it.
            .BacsNo = UCase(Trim(rfrmO.txtBacsNo.Text))
            .Website = rfrmO.txtWebsiteAddress.Text
            .WorkTimes = rfrmO.txtWorkTimes.Text
            .Address1 = rfrmO.txtCompanyAddress1.Text
            .Address2 = rfrmO.txtCompanyAddress2.Text
            .Address3 = rfrmO.txtCompanyAddress3.Text
            .Address4 = rfrmO.txtCompanyAddress4.Text
            .Postcode = rfrmO.txtPostcode.Text
            .Country = rfrmO.txtCountry.Text
            .Signature = rfrmO.txtSignature.Text
            .Footer = rfrmO.txtFooter.Text
            .LogoLocation = rfrmO.txtLogo.Text
            .InvoiceLogoLocation = rfrmO.txtInvoiceLogo.Text
            .Bureau = True

            ' Templates are passed through from the fields loaded with the contact, so saving
            ' keeps them exactly as they were read.
            .EmailMessage = mstrEmailBody
            .EmailSubject = mstrEmailSubject
            .CompanyEmailMessage = mstrEmailCompanyBody
            .CompanyEmailSubject = mstrEmailCompanySubject

            .InvoicePrefix = txtInvoicePrefix.Text
            .InvoiceSuffix = txtInvoiceSuffix.Text
            ' Pasted text does not pass through the KeyPress digit filter, so the seed is checked
            ' again here: 1000 is stored as 1000, while an empty or non-numeric box stores 0.
            If IsNumeric(txtInvoiceSeed.Text) Then
                .InvoiceNumberSeed = CLng(txtInvoiceSeed.Text)
            Else
                .InvoiceNumberSeed = 0
            End If
            .InvoiceFooter = txtInvoiceFooter.Text
            .InvoicePaymentMessage = txtInvoicePaymentMessage.Text
            .VATNo = txtInvoiceVATRegNo.Text

        End With

        Return True

Exit_Handler:
        Exit Function

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.CopyControlsToContactObject"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function

    ''' <summary>
    ''' Writes the form back over the contact held in mobjContact and replaces its two logos, all in
    ''' one transaction. The steps and message handling follow InsertData, except that a failed copy
    ''' is reported as an update failure and a successful rollback with no message yet reports a
    ''' commit failure.
    ''' </summary>
    Private Function UpdateData() As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : UpdateData
        ' DateTime  : 02/03/2010 17:57
        ' Purpose   : Updates data in the contact table
        '---------------------------------------------------------------------------------------

        On Error GoTo Err_Handler
        Dim blnOK As Boolean = True
        Dim rclsContact As clsContact
        Dim strMessage As String = ""

        blnOK = gobjVELRERIX.TorteTecBeginTransaction

        If blnOK Then

            rclsContact = New clsContact
            If CopyControlsToContactObject(rclsContact, Me) Then

                rclsContact.Bureau = True
                ' The key comes from mobjContact, the contact last loaded, not from the current
                ' list selection.
                rclsContact.PKContact = mobjContact.PKContact

                If gobjVELRERIX.TorteTecUpdateEntity("Contact", rclsContact) Then
                    If UpdateContactLogo(CInt(rclsContact.PKContact), txtLogo.Text) Then
                        blnOK = True
                    Else
                        blnOK = False
                        strMessage = "Contact logo could not be inserted"
                    End If
                    If blnOK Then
                        If UpdateInvoiceLogo(CInt(rclsContact.PKContact), txtInvoiceLogo.Text) Then
                            blnOK = True
                        Else
                            blnOK = False
                            strMessage = "Invoice logo could not be inserted"
                        End If
                    End If
                Else
                    blnOK = False
                    strMessage = "Contact details could not be updated"
                End If
            Else
                blnOK = False
                strMessage = "Contact details could not be updated"
            End If

            If blnOK Then
                If gobjVELRERIX.TorteTecCommitTransaction = False Then
                    strMessage = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then
                    strMessage = "Failed to rollback the transaction"
                    blnOK = False
                Else
                    ' Fallback so the user always sees a reason after a rollback.
                    If strMessage = "" Then strMessage = "Failed to commit transaction"
                End If
            End If
        Else
            strMessage = "Failed to open transaction"
        End If

        If blnOK = False Then
            If strMessage <> "" Then DisplayInformationMessage(strMessage)
        End If

Exit_Handler:
        Return blnOK

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.UpdateData"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function

    ''' <summary>
    ''' Reads one contact by primary key and shows it: text fields and title on the open form found
    ''' by name, email templates in the module fields, and both logos, whose stored bytes are
    ''' written to their file paths when those files are missing. mobjContact becomes this contact.
    ''' If the contact is not found nothing changes, and True is still returned.
    ''' </summary>
    Public Function PopulateControlsforBureauContact(ByVal vlngContact As Integer, ByRef rfrm As System.Windows.Forms.Form) As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : PopulateControlsforBureauContact
        ' DateTime  : 02/03/2010 17:57
        ' Purpose   : Populates the controls for the given Bureau Contact.
        '---------------------------------------------------------------------------------------
        Dim rfrmO As New frmBureauDetails
        Dim blnPopulated As Boolean

        On Error GoTo Err_Handler

        Dim cols As FormCollection
        cols = Application.OpenForms
        ' The text boxes are filled on the form found by name, while the picture boxes and the
        ' template fields used below belong to this instance.
        rfrmO = cols(mstr_MODULE_NAME)

        ' Populated is saved and lowered so the TextChanged handlers fired by the assignments
        ' below do not mark the record dirty, then restored to the caller's value at the end.
        blnPopulated = Populated
        Populated = False

        Dim colContacts As clsContacts
        Dim rclsContact As clsContact


        colContacts = New clsContacts

        If gobjVELRERIX.TorteTecSelectEntity("Contact", vlngContact, colContacts) Then
            rclsContact = colContacts(1)
            mobjContact = colContacts(1)

            rfrmO.txtFax.Text = rclsContact.FaxNumber
            rfrmO.txtEmail.Text = rclsContact.Email


            ' The combo holds title keys as DataItem IDs, so the stored FKLUTitle is turned back
            ' into a list position.
            rfrmO.cboTitle.SelectedIndex = GetListIndexFromItemDataCbo(rfrmO.cboTitle, rclsContact.FKLUTitle)
            rfrmO.txtForename.Text = rclsContact.Forename
            rfrmO.txtSurname.Text = rclsContact.Surname
            rfrmO.txtTelephone.Text = rclsContact.TelephoneNumber
            rfrmO.txtCompanyName.Text = rclsContact.CompanyName
            rfrmO.txtBacsNo.Text = UCase(rclsContact.BacsNo)
            rfrmO.txtWebsiteAddress.Text = rclsContact.Website
            rfrmO.txtWorkTimes.Text = rclsContact.WorkTimes
            rfrmO.txtCompanyAddress1.Text = rclsContact.Address1
            rfrmO.txtCompanyAddress2.Text = rclsContact.Address2
            rfrmO.txtCompanyAddress3.Text = rclsContact.Address3
            rfrmO.txtCompanyAddress4.Text = rclsContact.Address4
            rfrmO.txtPostcode.Text = rclsContact.Postcode
            rfrmO.txtCountry.Text = rclsContact.Country
            rfrmO.txtSignature.Text = rclsContact.Signature
            rfrmO.txtFooter.Text = rclsContact.Footer

            mstrEmailBody = rclsContact.EmailMessage
            mstrEmailSubject = rclsContact.EmailSubject
            mstrEmailCompanyBody = rclsContact.CompanyEmailMessage
            mstrEmailCompanySubject = rclsContact.CompanyEmailSubject

            rfrmO.txtInvoicePrefix.Text = rclsContact.InvoicePrefix
            rfrmO.txtInvoiceSuffix.Text = rclsContact.InvoiceSuffix
            rfrmO.txtInvoiceSeed.Text = CStr(rclsContact.InvoiceNumberSeed)
            rfrmO.txtInvoiceFooter.Text = rclsContact.InvoiceFooter
            rfrmO.txtInvoicePaymentMessage.Text = rclsContact.InvoicePaymentMessage
            rfrmO.txtInvoiceVATRegNo.Text = rclsContact.VATNo

            ' Images loaded with Image.FromFile keep their file open; disposing them first
            ' releases those files before the logos are rewritten and reloaded from the same
            ' paths.
            If imgLogo.Image IsNot Nothing Then imgLogo.Image.Dispose()
            imgLogo.Image = Nothing
            If imgInvoiceLogo.Image IsNot Nothing Then imgInvoiceLogo.Image.Dispose()
            imgInvoiceLogo.Image = Nothing

            If rclsContact.LogoLocation = "" Then
                rfrmO.txtLogo.Text = ""
            Else
                rfrmO.txtLogo.Text = rclsContact.LogoLocation
            End If

            If rclsContact.InvoiceLogoLocation = "" Then
                rfrmO.txtInvoiceLogo.Text = ""
            Else
                rfrmO.txtInvoiceLogo.Text = rclsContact.InvoiceLogoLocation
            End If

            ' Both logos are looked up by the key passed in and, where needed, written to the
            ' stored path before being loaded.
            PopulateContactLogo(vlngContact, rclsContact.LogoLocation)
            PopulateInvoiceLogo(vlngContact, rclsContact.InvoiceLogoLocation)

            rclsContact = Nothing

        End If

        Populated = blnPopulated

        Return True
Exit_Handler:
        Exit Function

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.PopulateControlsforBureauContact"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function

    ''' <summary>
    ''' Shows the contact logo only for a positive key and a non-empty path; otherwise the picture
    ''' box is left as it is. ViewContactLogo first makes sure the file exists, writing the stored
    ''' bytes to it when needed, and the picture is then loaded from that file. When the database
    ''' holds no logo, the picture is cleared.
    ''' </summary>
    Private Sub PopulateContactLogo(ByVal vlngContact As Long, ByVal vstrLogoLocation As String)
        '---------------------------------------------------------------------------------------
        ' Procedure : PopulateContactLogo
        ' DateTime  : 02/03/2010 17:57
        ' Purpose   : Populates the logo for the given Contact.
        '---------------------------------------------------------------------------------------
        Dim strTempFile As String = ""
        Dim strFileName As String = ""
        Dim strFilePath As String = ""

        On Error GoTo Err_Handler

        If vlngContact > 0 And vstrLogoLocation <> "" Then
            If ViewContactLogo(vlngContact, vstrLogoLocation) Then
                imgLogo.Image = Image.FromFile(vstrLogoLocation)
                ' Lets the picture box repaint before the invoice logo is processed.
                Application.DoEvents()
            Else
                imgLogo.Image = Nothing
            End If
        End If

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.PopulateContactLogo"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Sub

    ''' <summary>
    ''' Applies the PopulateContactLogo steps to the invoice logo column and the invoice picture
    ''' box.
    ''' </summary>
    Private Sub PopulateInvoiceLogo(ByVal vlngContact As Long, ByVal vstrLogoLocation As String)
        '---------------------------------------------------------------------------------------
        ' Procedure : PopulateInvoiceLogo
        ' DateTime  : 02/03/2010 17:57
        ' Purpose   : Populates the invoice logo for the given Contact.
        '---------------------------------------------------------------------------------------
        Dim strTempFile As String = ""
        Dim strFileName As String = ""
        Dim strFilePath As String = ""

        On Error GoTo Err_Handler

        If vlngContact > 0 And vstrLogoLocation <> "" Then
            If ViewInvoiceLogo(vlngContact, vstrLogoLocation) Then
                imgInvoiceLogo.Image = Image.FromFile(vstrLogoLocation)
                Application.DoEvents()
            Else
                imgInvoiceLogo.Image = Nothing
            End If
        End If

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.PopulateContactLogo"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Sub

    ''' <summary>
    ''' Stores the logo file's bytes in the imgLogo column of the contact's row, or sets the column
    ''' to null when the path is empty. Does nothing and returns True unless the global Bureau or
    ''' Specialist flag is set. Returns False only when a non-empty path names no existing file; a
    ''' missing row writes nothing and still returns True.
    ''' </summary>
    Public Function UpdateContactLogo(ByVal vlngPKContact As Integer, ByVal vstrLogoFile As String) As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : UpdateContactLogo
        ' DateTime  : 02/03/2010 17:57
        ' Purpose   : Function which updates the logo for the given Contact.
        '---------------------------------------------------------------------------------------
        On Error GoTo Err_Handler
        Dim rstContacts As Recordset
        Dim strSQL As String
        Dim strStream As ADODB.Stream
        Dim blnOK As Boolean = True

        If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
            If vstrLogoFile = "" Then

                ' The key is an Integer, so joining it into the SQL text needs no quoting.
                strSQL = "Select * from tblContact where lngPKContact = " & vlngPKContact
                rstContacts = New Recordset
                ' Optimistic locking allows the fetched row to be edited and saved with Update.
                rstContacts.LockType = LockTypeEnum.adLockOptimistic

                If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rstContacts, LockTypeEnum.adLockOptimistic) Then
                    ' BOF and EOF both being True means no matching row was found.
                    If Not (rstContacts.BOF And rstContacts.EOF) Then
                        rstContacts.MoveFirst()
                        rstContacts.Fields("imgLogo").Value = System.DBNull.Value
                        rstContacts.Update()
                        rstContacts.Close()
                    End If
                End If
                ' The picture is cleared along with the column so the form matches what was
                ' stored.
                imgLogo.Image = Nothing
            Else

                If File.Exists(vstrLogoFile) Then

                    strStream = New ADODB.Stream
                    ' Binary type, so Read returns the file's raw bytes rather than text.
                    strStream.Type = StreamTypeEnum.adTypeBinary
                    strStream.Open()
                    strStream.LoadFromFile(vstrLogoFile)

                    strSQL = "Select * from tblContact where lngPKContact = " & vlngPKContact
                    rstContacts = New Recordset
                    rstContacts.LockType = LockTypeEnum.adLockOptimistic

                    If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rstContacts, LockTypeEnum.adLockOptimistic) Then
                        If Not (rstContacts.BOF And rstContacts.EOF) Then
                            rstContacts.MoveFirst()
                            ' Read with no length returns the whole stream, and those bytes become
                            ' the column value.
                            rstContacts.Fields("imgLogo").Value = strStream.Read
                            rstContacts.Update()
                            rstContacts.Close()
                        End If
                    End If
                    strStream.Close()
                    strStream = Nothing
                    rstContacts = Nothing

                Else
                    blnOK = False
                End If
            End If
        End If

Exit_Handler:
        Return blnOK

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.UpdateContactLogo"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function

    ''' <summary>
    ''' Applies the UpdateContactLogo rules to the imgInvoiceLogo column and the invoice picture
    ''' box.
    ''' </summary>
    Public Function UpdateInvoiceLogo(ByVal vlngPKContact As Integer, ByVal vstrLogoFile As String) As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : UpdateInvoiceLogo
        ' DateTime  : 02/03/2010 17:57
        ' Purpose   : Function which updates the invoice logo for the given Contact.
        '---------------------------------------------------------------------------------------
        On Error GoTo Err_Handler
        Dim rstContacts As Recordset
        Dim strSQL As String
        Dim strStream As ADODB.Stream
        Dim blnOK As Boolean = True

        If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
            If vstrLogoFile = "" Then

                strSQL = "Select * from tblContact where lngPKContact = " & vlngPKContact
                rstContacts = New Recordset
                rstContacts.LockType = LockTypeEnum.adLockOptimistic

                If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rstContacts, LockTypeEnum.adLockOptimistic) Then
                    If Not (rstContacts.BOF And rstContacts.EOF) Then
                        rstContacts.MoveFirst()
                        rstContacts.Fields("imgInvoiceLogo").Value = System.DBNull.Value
                        rstContacts.Update()
                        rstContacts.Close()
                    End If
                End If
                imgInvoiceLogo.Image = Nothing
            Else

                If File.Exists(vstrLogoFile) Then

                    strStream = New ADODB.Stream
                    strStream.Type = StreamTypeEnum.adTypeBinary
                    strStream.Open()
                    strStream.LoadFromFile(vstrLogoFile)

                    strSQL = "Select * from tblContact where lngPKContact = " & vlngPKContact
                    rstContacts = New Recordset
                    rstContacts.LockType = LockTypeEnum.adLockOptimistic

                    If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rstContacts, LockTypeEnum.adLockOptimistic) Then
                        If Not (rstContacts.BOF And rstContacts.EOF) Then
                            rstContacts.MoveFirst()
                            rstContacts.Fields("imgInvoiceLogo").Value = strStream.Read
                            rstContacts.Update()
                            rstContacts.Close()
                        End If
                    End If
                    strStream.Close()
                    strStream = Nothing
                    rstContacts = Nothing

                Else
                    blnOK = False
                End If
            End If
        End If

Exit_Handler:
        Return blnOK

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.UpdateInvoiceLogo"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function


    ''' <summary>
    ''' Makes sure the logo can be loaded from vstrTempFile. If the stored imgLogo is null it
    ''' returns False; otherwise it writes the stored bytes to that path only when no file exists
    ''' there yet, so an existing file on disk is shown instead of the database copy. It also
    ''' returns True when the query fails or no row is found.
    ''' </summary>
    Private Function ViewContactLogo(ByVal vlngPKContact As Integer, ByVal vstrTempFile As String) As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : ViewContactLogo
        ' DateTime  : 02/03/2010 17:57
        ' Purpose   : Function to view the logo for the given Contact.
        '---------------------------------------------------------------------------------------

        Dim rstContacts As Recordset
        Dim strSQL As String
        Dim strStream As ADODB.Stream = New ADODB.Stream
        On Error GoTo Err_Handler

        ViewContactLogo = True

        strSQL = "Select * from tblContact where lngPKContact = " & vlngPKContact
        rstContacts = New Recordset
        rstContacts.LockType = LockTypeEnum.adLockOptimistic

        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rstContacts, LockTypeEnum.adLockOptimistic) Then
            If Not (rstContacts.BOF And rstContacts.EOF) Then
                strStream = New ADODB.Stream
                strStream.Type = StreamTypeEnum.adTypeBinary
                strStream.Open()

                If Not IsDBNull(rstContacts.Fields("imgLogo").Value) Then
                    ' Example: if the file at the stored path has been deleted, the bytes are
                    ' saved back to that path; if it still exists, nothing is written and the
                    ' existing file is what the picture box loads.
                    If Not File.Exists(vstrTempFile) And vstrTempFile <> "" Then
                        strStream.Write(rstContacts.Fields("imgLogo"))
                        ' adSaveCreateOverWrite creates the file; the existence test above means
                        ' an existing file is never replaced here.
                        strStream.SaveToFile(vstrTempFile, SaveOptionsEnum.adSaveCreateOverWrite)
                    End If
                Else
                    ViewContactLogo = False
                End If
                rstContacts.Close()
            End If
        End If
        strStream.Close()
        strStream = Nothing
        rstContacts = Nothing

Exit_Handler:
        Exit Function

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.ViewContactLogo"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function
    ''' <summary>
    ''' Invoice logo counterpart of ViewContactLogo, reading imgInvoiceLogo; it returns False only
    ''' when that column is null.
    ''' </summary>
    Private Function ViewInvoiceLogo(ByVal vlngPKContact As Integer, ByVal vstrTempFile As String) As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : ViewInvoiceLogo
        ' DateTime  : 02/03/2010 17:57
        ' Purpose   : Function to view the invoice logo for the given Contact.
        '---------------------------------------------------------------------------------------

        Dim rstContacts As Recordset
        Dim strSQL As String
        Dim strStream As ADODB.Stream = New ADODB.Stream
        On Error GoTo Err_Handler

        ViewInvoiceLogo = True

        strSQL = "Select * from tblContact where lngPKContact = " & vlngPKContact
        rstContacts = New Recordset
        rstContacts.LockType = LockTypeEnum.adLockOptimistic

        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rstContacts, LockTypeEnum.adLockOptimistic) Then
            If Not (rstContacts.BOF And rstContacts.EOF) Then
                strStream = New ADODB.Stream
                strStream.Type = StreamTypeEnum.adTypeBinary
                strStream.Open()

                If Not IsDBNull(rstContacts.Fields("imgInvoiceLogo").Value) Then
                    If Not File.Exists(vstrTempFile) And vstrTempFile <> "" Then
                        strStream.Write(rstContacts.Fields("imgInvoiceLogo"))
                        strStream.SaveToFile(vstrTempFile, SaveOptionsEnum.adSaveCreateOverWrite)
                    End If
                Else
                    ViewInvoiceLogo = False
                End If
                rstContacts.Close()
            End If
        End If
        strStream.Close()
        strStream = Nothing
        rstContacts = Nothing

Exit_Handler:
        Exit Function

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.ViewInvoiceLogo"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Function
    ''' <summary>
    ''' Refills the list box from mcolBureauContacts and chooses mobjContact. vlngIndex is a 1-based
    ''' position, and 0 means no position was requested. A contact matching the current company's
    ''' FKContactBureau is chosen, unless the requested position is reached later in the loop and
    ''' overrides it; with neither, the first contact in the collection is used.
    ''' </summary>
    Private Sub PopulateBureauList(ByVal vlngIndex As Integer)
        '---------------------------------------------------------------------------------------
        ' Procedure : PopulateBureauList
        ' DateTime  : 02/03/2010 17:58
        ' Purpose   : Populates the list of Bureau Contacts.
        '---------------------------------------------------------------------------------------

        On Error GoTo Err_Handler
        Dim cursOld As Cursor
        Dim rclsContact As clsContact
        Dim idxSame As Integer
        Dim idx As Integer
        Dim idxCount As Integer

        cursOld = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        'Remove all exisiting items
        With lstBureau
            .Items.Clear()
            For Each rclsContact In mcolBureauContacts.CollectionObj
                ' Only contacts flagged Bureau are listed, but idx counts every contact, so list
                ' positions match collection positions only while each contact in the collection
                ' is a bureau contact.
                If rclsContact.Bureau = True Then
                    idxCount = .Items.Add(New DataItem(CStr(rclsContact.PKContact), rclsContact.CompanyName))
                End If
                If gobjGlobalData.CurrentCompany.FKContactBureau = rclsContact.PKContact Then
                    ' idx still holds the count of contacts before this one, so adding 1 gives
                    ' this contact's 1-based position in the collection.
                    idxSame = idx + 1
                    mobjContact = rclsContact
                End If
                idx = idx + 1

                ' Example: vlngIndex 3 matches on the third contact, which becomes mobjContact
                ' with idxSame 3.
                If idx = vlngIndex Then
                    mobjContact = rclsContact
                    idxSame = vlngIndex
                End If
            Next rclsContact
            If .Items.Count > 0 Then

                If vlngIndex > 0 Then
                    ' Converts the 1-based position to the list's 0-based index, so 3 selects
                    ' index 2; setting it fires lstBureau_SelectedIndexChanged, which fills the
                    ' controls.
                    .SelectedIndex = vlngIndex - 1

                Else
                    .SelectedIndex = 0
                End If
            End If
        End With


        If idxSame > 0 Then
            ' Resolves the chosen position through the collection's 1-based indexer.
            mobjContact = mcolBureauContacts(idxSame)
        Else
            If mcolBureauContacts.Count > 0 Then
                mobjContact = mcolBureauContacts(1)
            End If
        End If

        Cursor.Current = cursOld


Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.PopulateBureauList"
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo Exit_Handler

    End Sub

    Private Sub cmdAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click
        '---------------------------------------------------------------------------------------
        ' Procedure : cmdAddNew_Click
        ' DateTime  : 02/03/2010 17:58
        ' Purpose   : Adds a new Bureau Contact.
        '---------------------------------------------------------------------------------------

        On Error GoTo Err_Handler

        ' Clears the controls for a new contact in Insert mode; nothing is written until Save.
        ModificationActions(qgModificationActionEnum.qgModificationActionAddNew)

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.cmdAddNew_Click"
        DisplayErrorMessage(Err)

    End Sub

    Private Sub lstBureau_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstBureau.SelectedIndexChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : lstBureau_SelectedIndexChanged
        ' DateTime  : 02/03/2010 17:58
        ' Purpose   : Shows the Bureau Contact selected in the list.
        '---------------------------------------------------------------------------------------

        On Error GoTo Err_Handler
        Dim rditCurrent As DataItem

        ' Runs for selections made by code as well as by the user; the controls follow the contact
        ' ID stored in the chosen list entry.
        rditCurrent = lstBureau.Items(lstBureau.SelectedIndex)

        ' Dirty is left unchanged, because PopulateControlsforBureauContact lowers Populated while
        ' it writes the controls.
        PopulateControlsforBureauContact(CInt(rditCurrent.ID), Me)

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.lstBureau_SelectedIndexChanged"
        DisplayErrorMessage(Err)

    End Sub

    Private Sub txtWebsiteAddress_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWebsiteAddress.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtWebsiteAddress_Enter
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtWebsiteAddress, 0)
    End Sub

    Private Sub txtWebsiteAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWebsiteAddress.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtWebsiteAddress_TextChanged
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub txtWorkTimes_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWorkTimes.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtWorkTimes_Enter
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtWorkTimes, 0)
    End Sub

    Private Sub txtWorkTimes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWorkTimes.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtWorkTimes_TextChanged
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub txtCompanyAddress1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyAddress1.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtCompanyAddress1_Enter
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtCompanyAddress1, 0)
    End Sub

    Private Sub txtCompanyAddress1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyAddress1.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtCompanyAddress1_TextChanged
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub txtCompanyAddress2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyAddress2.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtCompanyAddress2_Enter
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtCompanyAddress2, 0)
    End Sub

    Private Sub txtCompanyAddress2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyAddress2.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtCompanyAddress2_TextChanged
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub txtCompanyAddress3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyAddress3.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtCompanyAddress3_Enter
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtCompanyAddress3, 0)
    End Sub

    Private Sub txtCompanyAddress3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyAddress3.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtCompanyAddress3_TextChanged
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub txtCompanyAddress4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyAddress4.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtCompanyAddress4_Enter
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtCompanyAddress4, 0)
    End Sub

    Private Sub txtCompanyAddress4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyAddress4.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtCompanyAddress4_TextChanged
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub txtPostcode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostcode.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtPostcode_Enter
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtPostcode, 0)
    End Sub

    Private Sub txtPostcode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostcode.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtPostcode_TextChanged
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub txtCountry_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCountry.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtCountry_Enter
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtCountry, 0)
    End Sub

    Private Sub txtCountry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCountry.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtCountry_TextChanged
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub txtSignature_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSignature.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtSignature_Enter
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtSignature, 0)

    End Sub
    ''' <summary>
    ''' Sets Dirty without the Populated test the other fields use; the Dirty setter ignores the
    ''' assignment until the form is populated, so the effect is the same.
    ''' </summary>
    Private Sub txtSignature_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSignature.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtSignature_TextChanged
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------

        Dirty = True

    End Sub

    Private Sub txtFooter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFooter.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtFooter_Enter
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------
        SelectText(txtFooter, 0)

    End Sub

    ''' <summary>
    ''' Same unconditional assignment as the signature handler, filtered in the same way by the
    ''' Dirty setter.
    ''' </summary>
    Private Sub txtFooter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFooter.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtFooter_TextChanged
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------

        Dirty = True

    End Sub
    Private Sub txtLogo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogo.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtLogo_TextChanged
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------
        Dirty = True

    End Sub

    Private Sub txtLogo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogo.Validating
        '---------------------------------------------------------------------------------------
        ' Procedure : txtLogo_Validating
        ' DateTime  : 02/03/2010 17:59
        ' Purpose   : Ensures data enterred is valid.  If not the cancel value is set to true
        '             which prevents the user from moving off the control
        '---------------------------------------------------------------------------------------
        Dim Cancel As Boolean = eventArgs.Cancel

        ' The file check runs only after an edit, so leaving the box on an untouched record shows
        ' no warning; ValidateControl only warns for this box and never sets Cancel through it.
        If (Dirty = True) Then
            If Not ValidateControl("txtLogo") Then
                Cancel = True
            End If
        End If
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub cmdUndo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUndo.Click

        On Error GoTo Err_Handler

        ' Wired to the Undo button: reloads the form from the data layer, discarding unsaved
        ' edits.
        ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.cmdUndo_Click"
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        On Error GoTo Err_Handler


        ' Guard so a delete is only attempted when the list has entries.
        If lstBureau.Items.Count > 0 Then
            ModificationActions(qgModificationActionEnum.qgModificationActionDelete)
        End If

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.cmdDelete_Click"
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdLogoBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogoBrowse.Click

        On Error GoTo Err_Handler
        Dim strPatternChar As String
        Dim strInitDir As String
        Dim strFileName As String
        Dim strFilter As String

        ' Dialog filter: the text before the bar is the caption, and the text after it lists the
        ' GIF, BMP and JPEG patterns.
        strFilter = "Image Files (*.gif; *.bmp; *.jpg| *.gif;*.bmp;*.jpg"

        strPatternChar = ".bmp"
        With dlgBrowseOpen
            strInitDir = My.Application.Info.DirectoryPath

            ' Opens in the folder of the current logo path, or in the application folder when the
            ' path is empty.
            If txtLogo.Text = "" Then
                strInitDir = My.Application.Info.DirectoryPath
                strFileName = ""
            Else
                strInitDir = GetPathFromFileSpec(txtLogo.Text)
                strFileName = GetFileNameFromFileSpec(txtLogo.Text)
            End If

            .InitialDirectory = strInitDir
            .Title = "Select Image"
            .ShowReadOnly = False
            .FileName = strFileName
            .Filter = strFilter
            ' Cancelling empties FileName, so the check below leaves the path and picture
            ' unchanged.
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then .FileName = ""
        End With
        If dlgBrowseOpen.FileName <> "" Then
            ' Setting the path fires txtLogo_TextChanged, which marks the record dirty; the file's
            ' bytes are stored only when the record is saved.
            txtLogo.Text = dlgBrowseOpen.FileName
            Dim objOldImage As Image = imgLogo.Image
            imgLogo.Image = Image.FromFile(dlgBrowseOpen.FileName)
            ' The old picture is disposed only after the new one is assigned, so the box never
            ' shows a disposed image and the old file is released.
            If objOldImage IsNot Nothing Then objOldImage.Dispose()
        End If

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.cmdLogoBrowse_Click"
        DisplayErrorMessage(Err)

    End Sub

    Private Sub txtEmail_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Enter
        '---------------------------------------------------------------------------------------
        ' Procedure : txtEmail_Enter
        ' DateTime  : 12/06/2019
        ' Purpose   : Select the text in the field.
        '---------------------------------------------------------------------------------------

        SelectText(txtEmail, 0)

    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
        '---------------------------------------------------------------------------------------
        ' Procedure : txtEmail_TextChanged
        ' DateTime  : 12/06/2019
        ' Purpose   : Check for changes to the text so the undelying value stored against the
        '             text field can be updated.
        '---------------------------------------------------------------------------------------

        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub txtEmail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEmail.Validating
        '---------------------------------------------------------------------------------------
        ' Procedure : txtEmail_Validating
        ' DateTime  : 12/06/2019
        ' Purpose   : Ensures data enterred is valid.  If not the cancel value is set to true
        '             which prevents the user from moving off the control
        '---------------------------------------------------------------------------------------

        Dim Cancel As Boolean = e.Cancel

        ' ValidateControl never returns False for the email box, so focus is not held here; an
        ' invalid address only produces a warning.
        If Not ValidateControl("txtEmail") Then
            Cancel = True
        End If

        e.Cancel = Cancel

    End Sub

    Private Sub btnEmailConfigureMessage_Click(sender As Object, e As EventArgs) Handles btnEmailConfigureMessage.Click

        ' Opens the email message help page in the default browser; this handler has no error
        ' handling of its own.
        System.Diagnostics.Process.Start("https://www.payroll-vendor.example/knowledgebase/email-message-maintenance/")

    End Sub

    Private Sub btnEmailConfigureCompanyMessage_Click(sender As Object, e As EventArgs) Handles btnEmailConfigureCompanyMessage.Click

        Try

            ' Opens the same help page for the company email template; a failure to start the
            ' browser is reported through gobjMessage.
            System.Diagnostics.Process.Start("https://www.payroll-vendor.example/knowledgebase/email-message-maintenance/")

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' The invoice field handlers rely on the Dirty setter's Populated test instead of their own.
    ''' </summary>
    Private Sub txtInvoicePrefix_TextChanged(sender As Object, e As EventArgs) Handles txtInvoicePrefix.TextChanged

        Dirty = True

    End Sub

    Private Sub txtInvoiceSeed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvoiceSeed.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' ValidDigit returns 0 for keys it rejects, and Handled then keeps those keys out of the
        ' box; the returned code replaces the typed character.
        KeyAscii = ValidDigit(KeyAscii, False, False)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtInvoiceSeed_TextChanged(sender As Object, e As EventArgs) Handles txtInvoiceSeed.TextChanged

        Dirty = True

    End Sub

    Private Sub txtInvoiceSuffix_TextChanged(sender As Object, e As EventArgs) Handles txtInvoiceSuffix.TextChanged

        Dirty = True

    End Sub

    Private Sub txtInvoiceFooter_TextChanged(sender As Object, e As EventArgs) Handles txtInvoiceFooter.TextChanged

        Dirty = True

    End Sub

    Private Sub txtInvoicePaymentMessage_TextChanged(sender As Object, e As EventArgs) Handles txtInvoicePaymentMessage.TextChanged

        Dirty = True

    End Sub

    Private Sub txtInvoiceVATRegNo_TextChanged(sender As Object, e As EventArgs) Handles txtInvoiceVATRegNo.TextChanged

        Dirty = True

    End Sub

    Private Sub txtForename_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtForename.Validating
        ' Focus stays in the forename box until it holds a non-blank value.
        If Not ValidateControl("txtForename") Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSurname_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSurname.Validating
        ' Focus stays in the surname box until it holds a non-blank value.
        If Not ValidateControl("txtSurname") Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Follows the cmdLogoBrowse_Click dialog flow, but fills the invoice logo path and picture.
    ''' </summary>
    Private Sub cmdInvoiceLogoBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInvoiceLogoBrowse.Click

        On Error GoTo Err_Handler
        Dim strPatternChar As String
        Dim strInitDir As String
        Dim strFileName As String
        Dim strFilter As String

        strFilter = "Image Files (*.gif; *.bmp; *.jpg| *.gif;*.bmp;*.jpg"

        strPatternChar = ".bmp"
        With dlgBrowseOpen
            strInitDir = My.Application.Info.DirectoryPath

            If txtInvoiceLogo.Text = "" Then
                strInitDir = My.Application.Info.DirectoryPath
                strFileName = ""
            Else
                strInitDir = GetPathFromFileSpec(txtInvoiceLogo.Text)
                strFileName = GetFileNameFromFileSpec(txtInvoiceLogo.Text)
            End If

            .InitialDirectory = strInitDir
            .Title = "Select Image"
            .ShowReadOnly = False
            .FileName = strFileName
            .Filter = strFilter
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then .FileName = ""
        End With
        If dlgBrowseOpen.FileName <> "" Then
            ' Fires txtInvoiceLogo_TextChanged, which marks the record dirty; the bytes are
            ' written to imgInvoiceLogo on save.
            txtInvoiceLogo.Text = dlgBrowseOpen.FileName
            Dim objOldImage As Image = imgInvoiceLogo.Image
            imgInvoiceLogo.Image = Image.FromFile(dlgBrowseOpen.FileName)
            If objOldImage IsNot Nothing Then objOldImage.Dispose()
        End If

Exit_Handler:
        Exit Sub

Err_Handler:
        If UCase$(Err.Source) = "NORSAVEL" Then Err.Source = "frmBureauDetails.cmdInvoiceLogoBrowse_Click"
        DisplayErrorMessage(Err)

    End Sub

    Private Sub txtInvoiceLogo_TextChanged(sender As Object, e As EventArgs) Handles txtInvoiceLogo.TextChanged

        Dirty = True

    End Sub

#End Region

End Class
