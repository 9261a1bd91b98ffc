' Maintains the list of AE groups for the current company on a Windows form, and lets the user add
' a new group or rename the selected one. The list box is filled from a collection fetched by
' company key, and each list row maps to a 1-based collection item, so an update works on the
' selected row's object. Text edits set the Dirty property, which drives the button layout and the
' add or update mode that ModificationSave uses to choose between an insert and an update, each
' run in its own transaction. The Populated flag gates Dirty, so text changes made by code during
' loading and clearing are not counted as edits.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Imports System

Public Class frmAEGroup
    Inherits System.Windows.Forms.Form

    ' Constants for this class

    Private Const mstr_MODULE_NAME As String = "frmAEGroup"
    Private Const mbln_DEBUG_MODE As Boolean = False
    ''' <summary>
    ''' Two button layouts used by EnableControls: default browsing, where the list and Add New are
    ''' usable, and modification, where Save and Undo are usable and the list is locked.
    ''' </summary>
    Private Enum qgFormStateEnum

        qgFormStateDefault = 0
        qgFormStateModification = 1

    End Enum



    ''' <summary>
    ''' Late-bound collection of AE group objects for the current company; PopulateList replaces it
    ''' on each refresh and adds list rows in the collection's enumeration order.
    ''' </summary>
    Private mcolAEGroups As Object = New VELRERIX.clsAEGroups
    ''' <summary>
    ''' Holds the group being renamed by UpdateData; TidyForm releases it when the form closes.
    ''' </summary>
    Private mobjAEGroup As VELRERIX.clsAEGroup
    ''' <summary>
    ''' Backing field for Dirty; the Dirty setter changes it only while Populated is True.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' While False, the Dirty setter ignores assignments, so text and selection changes made by
    ''' code are not treated as user edits.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' 1 means add new and 0 means update the selected group, as ModificationSave reads it.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum
    Private mlngStartPKCompany As Integer
    ''' <summary>
    ''' Set to the name just inserted by InsertAEGroup and exposed through the AEGroup property.
    ''' </summary>
    Private mstrAEGroup As String

    Public Property AEGroup() As String
        Get
            AEGroup = mstrAEGroup
        End Get
        Set(ByVal value As String)
            mstrAEGroup = value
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
    ''' Integer-typed, so callers assign 0 or 1 directly; ModificationSave treats any other value as
    ''' nothing to save and returns True.
    ''' </summary>
    Public Property ModificationMode() As Integer

        Get

            ModificationMode = mlngModificationMode

        End Get

        Set(ByVal lngModificationMode As Integer)
            mlngModificationMode = lngModificationMode
        End Set
    End Property

    ''' <summary>
    ''' Setting Dirty reapplies the button layout and the text box state, and clearing it resets
    ''' ModificationMode to update (0), so the next edit after a clear targets the selected group.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            ' Description: Get Dirty state
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)

            On Error GoTo ErrorTrap

            Dim lngFormState As qgFormStateEnum

            ' If not yet populated don't allow dirty flag to be set
            ' (Occasionally when opening happens too quickly, objects are not yet
            ' populated before changes are made). Another check should be done
            ' before data is saved/deleted
            If Populated Then

                ' If the dirty flag was previously not set but now will be
                ' and the list is empty, switch to add new mode
                If Not mblnDirty Then
                    If Value Then
                        ' Example: with no groups loaded, the first keystroke after an undo sets
                        ' Dirty and switches to add mode, because there is no row to update; with
                        ' rows present the mode is left as it was.
                        If lst.Items.Count = 0 Then
                            Me.ModificationMode = 1
                        End If
                    End If
                End If
                ' Set command buttons appropriately
                If Value Then
                    lngFormState = qgFormStateEnum.qgFormStateModification
                Else
                    lngFormState = qgFormStateEnum.qgFormStateDefault
                    ModificationMode = 0
                End If
                mblnDirty = Value
                EnableControls(lngFormState)

                ' Runs on every change, so a text box showing "(None)" stays read-only whichever
                ' layout is entered.
                EnableRecord()

            End If

            Exit Property

ErrorTrap:
            ' Errors whose source is NORSAVEL (in any case) are relabelled with this procedure's
            ' name, other sources pass through unchanged, and the error is then re-raised to the
            ' caller.
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.Dirty (Property Let)"
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End Set
    End Property


    ''' <summary>
    ''' Order matters: Populated stays False while the list and text box are filled, so those
    ''' changes do not mark the form dirty. Dirty is then cleared to set the default layout, and
    ''' ModificationAddNew switches to add mode with an empty text box, so the form opens ready for
    ''' a new entry.
    ''' </summary>
    Private Function Initialise() As Boolean

        ' Purpose : Initialise form
        '
        ' Inputs  : None
        ' Outputs : None

        On Error GoTo ErrorTrap

        Populated = False

        DisplayFormIcon(Me)

        mcolAEGroups = New VELRERIX.clsAEGroups

        PopulateForm()

        Populated = True
        Dirty = False
        ModificationAddNew()

        txtAEGroup.Select()

        Exit Function

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.Initialise"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Close stays enabled in both layouts; any state value other than the two enum members leaves
    ''' every control as it is.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)


        On Error GoTo ErrorTrap


        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault
                cmdAddNew.Enabled = True
                lst.Enabled = True
                cmdSave.Enabled = False
                cmdUndo.Enabled = False
                cmdClose.Enabled = True

            Case qgFormStateEnum.qgFormStateModification
                cmdAddNew.Enabled = False
                cmdSave.Enabled = True
                cmdUndo.Enabled = True
                cmdClose.Enabled = True
                lst.Enabled = False

        End Select

        Exit Sub

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.EnableControls"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Locks the name box when it shows the literal text "(None)", and unlocks it for any other
    ''' value, including an empty one.
    ''' </summary>
    Private Function EnableRecord() As Boolean

        On Error GoTo ErrorTrap
        If txtAEGroup.Text = "(None)" Then
            txtAEGroup.Enabled = False
        Else
            txtAEGroup.Enabled = True
        End If

        Exit Function

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.EnableRecord"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Called from FormClosing on both paths that let the form close; afterwards the collection is
    ''' Nothing, so no list refresh or update may follow.
    ''' </summary>
    Private Sub TidyForm()

        ' Purpose : Sets all object variable to Nothing to ensure memory leaks don't occur

        On Error GoTo ErrorTrap

        ' Reset objects
        mobjAEGroup = Nothing
        mcolAEGroups = Nothing

        Exit Sub

        ' Local error handler
ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.TidyForm"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Private Function ValidateControl(Optional ByVal vstrControlName As String = "") As Boolean

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.ValidateControl"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    Private Function ValidateForm() As Boolean

        Dim objTaxDistricts As New VELRERIX.clsTaxDistricts

        On Error GoTo ErrorTrap

        ' For now just return true
        ValidateForm = True

        Exit Function

        ' Local error handler
ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.ValidateForm"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' After filling the list, shows the first group's name in the text box; with an empty list the
    ''' text box keeps its current value.
    ''' </summary>
    Private Sub PopulateForm()

        ' Purpose : Populate list box

        On Error GoTo ErrorTrap

        PopulateList()
        If lst.SelectedIndex >= 0 Then
            txtAEGroup.Text = lst.SelectedItem.ToString
        End If
        Exit Sub

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.PopulateForm"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Rebuilds the list and the collection together, so list row n matches collection item n+1,
    ''' which UpdateData relies on.
    ''' </summary>
    Private Function PopulateList() As Boolean

        On Error GoTo ErrorTrap

        Dim objAEGroup As VELRERIX.clsAEGroup

        Dim objCursor As System.Windows.Forms.Cursor
        objCursor = System.Windows.Forms.Cursor.Current
        ' The previous cursor is kept so it can be restored after the fetch.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        lst.Items.Clear()
        mcolAEGroups = New VELRERIX.clsAEGroups

        ' Loads the AE groups whose company key matches the current company into the collection;
        ' if the fetch returns False, the list stays empty and nothing is selected.
        If gobjVELRERIX.TorteTecSelectEntityByFK("AEGroup", "Company", gobjGlobalData.CurrentCompany.PKCompany, mcolAEGroups, "") Then
            With lst
                For Each objAEGroup In mcolAEGroups.CollectionObj
                    .Items.Add(objAEGroup.AEGroup)
                Next objAEGroup

                ' Set the first item as selected
                If .Items.Count > 0 Then
                    ' Selecting row 0 raises SelectedIndexChanged, which copies the name to the
                    ' text box and clears Dirty only when Populated is True, as it is after a
                    ' save.
                    .SelectedIndex = 0
                End If
            End With


        End If

        System.Windows.Forms.Cursor.Current = objCursor

        Exit Function

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.PopulateList"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Dispatcher for the command buttons; each branch also leaves Dirty in the state the next edit
    ''' needs.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        ' Do the specified modification mode action on the AE group that is
        ' currently being entered.
        '
        ' Inputs:       vlngAction      The action to be carried out
        ' Outputs:      None

        On Error GoTo ErrorTrap

        Select Case vlngAction

            Case qgModificationActionEnum.qgModificationActionAddNew
                ModificationAddNew()

            Case qgModificationActionEnum.qgModificationActionUndo
                ModificationUndo()
                ' Dirty is cleared after the undo because restoring the text raises TextChanged,
                ' which would otherwise leave the form dirty; clearing it also resets the mode to
                ' update.
                Dirty = False


            Case qgModificationActionEnum.qgModificationActionClose
                ' Closing runs FormClosing, which asks for confirmation when there are unsaved
                ' edits.
                Me.Close()

            Case qgModificationActionEnum.qgModificationActionSave
                ' On a failed save the list is not reloaded and Dirty stays True, so the typed
                ' text remains for another attempt. On success the list is reloaded, which selects
                ' the first group when there is one, and Dirty is cleared.
                If ModificationSave() Then
                    PopulateList()
                    Dirty = False
                End If

        End Select

        Exit Sub

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.ModificationActions"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' The mode is set to add before Dirty is raised, because the Dirty setter switches to add mode
    ''' by itself only when the list is empty.
    ''' </summary>
    Public Sub ModificationAddNew()

        ' Do the actions necessary to add a new AE group to the form
        '
        ' Inputs:       None
        ' Outputs:      None

        On Error GoTo ErrorTrap


        ModificationMode = 1

        ClearCurrentControls()
        Dirty = True

        Exit Sub

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.ModificationAddNew"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' After a successful insert the mode becomes 0, so a later save updates the record instead of
    ''' inserting it again. There is no local handler, so errors from InsertData or UpdateData go to
    ''' the caller's handler.
    ''' </summary>
    Public Function ModificationSave() As Boolean

        ' Save changes either by inserting a record or updating
        '
        ' Inputs:       None
        ' Outputs:      Returns         True if record(s) saved

        ModificationSave = True

        ' Example: after Add New the mode is 1, so the text is inserted; after picking a row and
        ' editing it, the mode is 0, so that row's object is updated.
        Select Case ModificationMode

            Case 1

                If InsertData() Then
                    ModificationMode = 0
                Else
                    ModificationSave = False
                End If

            Case 0

                If UpdateData() Then
                Else
                    ModificationSave = False
                End If

        End Select

    End Function

    Public Function ModificationUndo() As Boolean

        ' Undo changes by discarding updates (if in update mode) or
        ' deleting new entry (if in add mode)
        '
        ' Inputs:       None
        ' Outputs:      Returns         True

        Dim lngPrevModificationMode As Integer

        On Error GoTo ErrorTrap

        lngPrevModificationMode = ModificationMode

        ClearCurrentControls()
        ' Only an update is reverted to the stored name; in add mode, or with no selected row, the
        ' text box stays empty.
        If lngPrevModificationMode = 0 And lst.SelectedIndex >= 0 Then
            txtAEGroup.Text = lst.SelectedItem.ToString
        End If

        ModificationUndo = True

        Exit Function

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.ModificationUndo"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Wraps InsertAEGroup in a transaction, committing on success and rolling back on failure. A
    ''' message is shown only for transaction problems; a plain insert failure returns False with no
    ''' message.
    ''' </summary>
    Private Function InsertData() As Boolean

        ' Insert data into database
        '
        ' Inputs:           None
        ' Outputs:          Returns         True if insert successful

        Dim blnOK As Boolean
        Dim strMessage = ""

        On Error GoTo ErrorTrap

        InsertData = False

        ' Begin new database transaction
        blnOK = gobjVELRERIX.TorteTecBeginTransaction

        If blnOK Then
            If InsertAEGroup() Then
                blnOK = True
            Else
                blnOK = False
                strMessage = ""
            End If

            If blnOK Then
                If gobjVELRERIX.TorteTecCommitTransaction = False Then
                    strMessage = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                ' blnOK is already False on this path, so a failed rollback only changes the
                ' message shown.
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then
                    strMessage = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If
        Else
            strMessage = "Failed to open transaction"
        End If

        If Not blnOK And Not strMessage = "" Then
            DisplayInformationMessage(strMessage)
        End If

        InsertData = blnOK

        Exit Function

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.InsertData"
        ' The error details are copied before the rollback call so that call cannot change the
        ' error that is re-raised.
        Dim lngInsErrNumber As Integer = Err.Number
        Dim strInsErrSource As String = Err.Source
        Dim strInsErrDescription As String = Err.Description
        ' blnOK is True here only if the transaction was opened and the insert had not reported
        ' failure, so an error raised while rolling back does not start a second rollback.
        If blnOK Then gobjVELRERIX.TorteTecRollbackTransaction()
        Err.Raise(lngInsErrNumber, strInsErrSource, strInsErrDescription)

    End Function

    ''' <summary>
    ''' Returns False without inserting only if copying the controls fails; otherwise the result is
    ''' whatever the insert call reports.
    ''' </summary>
    Private Function InsertAEGroup() As Boolean

        ' Purpose : Calls the appropriate class methods to insert a record into
        '           AE Groups

        On Error GoTo ErrorTrap

        Dim objAEGroup As VELRERIX.clsAEGroup
        Dim lngNewID As Long

        objAEGroup = New VELRERIX.clsAEGroup

        If CopyControlsToAEGroupObject(objAEGroup) Then
            ' Starts at -1 and is passed to the insert call; its value is not read afterwards.
            lngNewID = -1
            InsertAEGroup = gobjVELRERIX.TorteTecInsertEntity("AEGroup", objAEGroup, lngNewID)
            ' The trimmed name is stored in the AEGroup property whether or not the insert
            ' succeeded.
            AEGroup = objAEGroup.AEGroup
        End If

        objAEGroup = Nothing

        Exit Function

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.InsertAEGroup"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Renames the group behind the selected list row inside a transaction, with the same commit,
    ''' rollback and message rules as InsertData.
    ''' </summary>
    Private Function UpdateData() As Boolean

        ' Purpose: Modify existing data in database
        '
        ' Input:   None
        ' Output:  Returns         True if update successful

        Dim blnOK As Boolean
        Dim strMessage As String
        strMessage = ""

        On Error GoTo ErrorTrap

        ' Begin new database transaction
        blnOK = False
        blnOK = gobjVELRERIX.TorteTecBeginTransaction

        If blnOK Then
            ' With an empty list nothing is updated, but blnOK keeps the True from opening the
            ' transaction, so an empty transaction is committed and the save reports success.
            If lst.Items.Count > 0 Then
                ' The list is 0-based and the collection 1-based: row 0 maps to item 1, and row 2
                ' to item 3.
                mobjAEGroup = mcolAEGroups.Item(lst.SelectedIndex + 1)

                ' The text is stored as typed; unlike the insert path, it is not trimmed here.
                mobjAEGroup.AEGroup = txtAEGroup.Text

                ' Only Sent is changed to SendAndUpdate. Any other status is saved as it was.
                If mobjAEGroup.enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                    mobjAEGroup.enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                End If
                ' The update's result decides between commit and rollback below.
                blnOK = gobjVELRERIX.TorteTecUpdateEntity("AEGroup", mobjAEGroup)
            Else
            End If
            ' Commit and rollback transactions
            If blnOK Then
                If gobjVELRERIX.TorteTecCommitTransaction = False Then
                    strMessage = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then
                    strMessage = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If

        Else
            strMessage = "Failed to open transaction"
        End If

        If Not blnOK And Not strMessage = "" Then
            DisplayInformationMessage(strMessage)
        End If

        UpdateData = blnOK

        Exit Function

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.UpdateData"
        Dim lngUpdErrNumber As Integer = Err.Number
        Dim strUpdErrSource As String = Err.Source
        Dim strUpdErrDescription As String = Err.Description
        If blnOK Then gobjVELRERIX.TorteTecRollbackTransaction()
        Err.Raise(lngUpdErrNumber, strUpdErrSource, strUpdErrDescription)

    End Function

    ''' <summary>
    ''' Fills in the name, trimmed of surrounding spaces so " North " becomes "North", and the
    ''' current company's key; an error is raised rather than returned as False.
    ''' </summary>
    Private Function CopyControlsToAEGroupObject(ByRef robjAEGroup As VELRERIX.clsAEGroup) As Boolean

        ' Purpose:  Copy current AEGroup data from the display controls to
        '           to the specified AEGroup object

        On Error GoTo ErrorTrap

        With robjAEGroup
            .AEGroup = Trim(txtAEGroup.Text)
            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
        End With

        CopyControlsToAEGroupObject = True
        Exit Function

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.CopyControlsToAEGroupObject"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Populated is switched off while the text is cleared, so the resulting TextChanged does not
    ''' set Dirty. It is then restored to its earlier value, so calls made during loading keep it
    ''' False.
    ''' </summary>
    Public Sub ClearCurrentControls()

        ' Purpose:  Clears current control values
        ' Inputs:   None
        ' Outputs:  None

        On Error GoTo ErrorTrap

        Dim blnOldPopulated As Boolean

        blnOldPopulated = Populated
        Populated = False

        txtAEGroup.Text = ""


        Populated = blnOldPopulated

        Exit Sub

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.ClearCurrentControls"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Asks only when Dirty is set; because the form opens in add mode with Dirty True, closing
    ''' straight after opening also asks. Answering No cancels the close and keeps the edit.
    ''' </summary>
    Private Sub frmAEGroup_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorTrap

        Dim intAnswer As Integer
        Dim strMessage As String

        If Dirty Then
            strMessage = "Are you sure you want to lose changes you have made. "
            intAnswer = MsgBox(strMessage, CInt(MsgBoxStyle.Question + MsgBoxStyle.YesNo), gobjGlobalData.CurrentVariant.ApplicationTitle)
            If intAnswer = CInt(MsgBoxResult.Yes) Then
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

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.Form_Unload"
        ' Errors are shown here rather than re-raised, because this handler is called by the
        ' framework and not by form code.
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' All setup happens in Initialise; any error from it is shown rather than re-raised.
    ''' </summary>
    Private Sub frmAEGroup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorTrap


        Initialise()

        Exit Sub

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.Form_Load"
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' The add-new action switches to add mode and the modification layout; focus then moves to the
    ''' empty name box for typing.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click
        On Error GoTo ErrorTrap

        ModificationActions(qgModificationActionEnum.qgModificationActionAddNew)
        ClearCurrentControls()
        txtAEGroup.Focus()

        Exit Sub

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.cmdAddNew_Click"
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrorTrap

        ' A name made only of spaces counts as empty, so "   " is rejected before any transaction
        ' is opened.
        If Len(txtAEGroup.Text.Trim()) > 0 Then
            ModificationActions(qgModificationActionEnum.qgModificationActionSave)

        Else
            DisplayValidationMessage("You must enter an AE Group name.")

        End If
        Exit Sub

ErrorTrap:
        ' Every error from the save path ends here and is displayed with its own details.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.cmdSave_Click"
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Undo leaves the form in the default layout, with the mode reset to update.
    ''' </summary>
    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click

        On Error GoTo ErrorTrap

        ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

        Exit Sub

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.cmdUndo_Click"
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo ErrorTrap

        ModificationActions(qgModificationActionEnum.qgModificationActionClose)

        Exit Sub

ErrorTrap:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmAEGroup.cmdClose_Click"
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Ignored while Populated is False, so selections made during loading do not touch the text
    ''' box or Dirty. Copying the name raises TextChanged, which sets Dirty, so Dirty is cleared
    ''' straight afterwards to show the row as unedited and to set update mode.
    ''' </summary>
    Private Sub lst_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst.SelectedIndexChanged
        If Populated Then
            ' Show the selected item and reset the command buttons
            If lst.SelectedIndex >= 0 Then
                txtAEGroup.Text = lst.SelectedItem.ToString
                Dirty = False
                EnableControls(qgFormStateEnum.qgFormStateDefault)

                EnableRecord()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every text change, whether typed or set by code, passes through here; the Dirty setter
    ''' discards it while Populated is False.
    ''' </summary>
    Private Sub txtAEGroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAEGroup.TextChanged
        Me.Dirty = True
    End Sub
End Class
