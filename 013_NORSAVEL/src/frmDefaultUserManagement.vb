' Loads one DefaultUserManagement record and shows each of its boolean flags as a checkbox, then
' writes the checkboxes back to that record inside a transaction when Save is clicked. Load calls
' Initialise, which fills the checkboxes through PopulateForm while Populated is False and then
' clears Dirty. After that, a checkbox change sets Dirty, which enables Save through
' EnableControls, and several handlers also tick or clear related checkboxes. Save runs
' ModificationActions, ModificationSave, UpdateData, UpdateDefaultUserManagement and
' CopyControlsToDefaultUserManagementObject in turn, then reloads the form and clears Dirty.
' Closing with unsaved changes asks the user to confirm.
Imports VELRERIX

Friend Class frmDefaultUserManagement
    Private Const mstr_MODULE_NAME As String = "frmDefaultUserManagement"
    Private Const mbln_DEBUG_MODE As Boolean = False

    ''' <summary>
    ''' Button states passed to EnableControls: Default after loading or saving, Modification while
    ''' there are unsaved changes.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum
    ''' <summary>
    ''' True when checkboxes differ from what was last loaded or saved. It only changes through the
    ''' Dirty setter, and only while Populated is True.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Kept False while Initialise fills the checkboxes, so the CheckStateChanged events raised by
    ''' that filling cannot mark the form dirty.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mlngStartPKCompany As Integer
    Private mlngModificationMode As qgModificationModeEnum
    ''' <summary>
    ''' The record being edited: the first row selected by PopulateForm, or a new empty object when
    ''' nothing is found. TidyForm sets it to Nothing.
    ''' </summary>
    Private mobjDefaultUserManagement As clsDefaultUserManagement
    Private mobjUser As clsUser
    Private mstrDatabaseFileSpec As String
    '-----------------------------------------------------------------------------
    'Populated as used during refresh to differentiate first time is missing
    '-----------------------------------------------------------------------------
    Public Property Populated() As Boolean
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object Populated. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property
    ''' <summary>
    ''' Set to Update each time Dirty is cleared. ModificationSave and FormClosing act only when it
    ''' is Update.
    ''' </summary>
    Public Property ModificationMode() As qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting this is how the form switches between its clean and modified button states.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            On Error GoTo ErrHandler
            Dim lngState As qgFormStateEnum

            ' All writes are ignored while Populated is False, so neither the flag nor the buttons
            ' change during the initial load, even from handlers that do not test Populated
            ' themselves.
            If Populated Then
                If Not mblnDirty Then
                    If Value Then
                        'Nothing required
                    End If
                End If
                ' For example, Dirty = True picks the Modification state and enables Save, while
                ' Dirty = False picks Default, disables Save and resets the mode to Update.
                If Value Then
                    lngState = qgFormStateEnum.qgFormStateModification
                Else
                    lngState = qgFormStateEnum.qgFormStateDefault
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If
                mblnDirty = Value
                EnableControls(lngState)
            End If

            Exit Property
' Shared error pattern: an error whose Source is "NORSAVEL" (compared without regard to case) is
' relabelled with this member's name, then raised again with the same number and description for
' the caller to handle.
ErrHandler:
            With Err
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmDefaultUserManagement.Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
    End Property
    Private Function Initialise() As Boolean

        On Error GoTo ErrHandler

        ' Must come before PopulateForm, because assigning CheckState in PopulateForm fires the
        ' checkbox handlers.
        Populated = False
        DisplayFormIcon(Me)
        PopulateForm()
        ' Populated must already be True here, or the setter would skip the Dirty = False below
        ' and the buttons would never get their initial state.
        Populated = True

        Dirty = False

        Exit Function
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Close stays enabled in both states; only Save differs between them.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
        On Error GoTo ErrHandler
        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                Me.cmdSave.Enabled = False
                Me.cmdClose.Enabled = True
            Case qgFormStateEnum.qgFormStateModification
                Me.cmdSave.Enabled = True
                Me.cmdClose.Enabled = True
        End Select

        ' Hiding first on every call means visibility depends only on the configuration checked
        ' below, whatever the earlier state was.
        Me.lblProcessRecordsFromPortal.Visible = False
        Me.chkProcessPortalUpdates.Visible = False

        ' The portal option is shown only for the Portal feature set on a variant other than
        ' TALMEVIK. Its stored value is still loaded and saved when it is hidden.
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Portal And gobjGlobalData.CurrentVariant.VariantType <> GalneRen.Payroll.Enums.VariantType.TALMEVIK Then
            Me.lblProcessRecordsFromPortal.Visible = True
            Me.chkProcessPortalUpdates.Visible = True
        End If

        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    ''' <summary>
    ''' Called from FormClosing to release the record this form loaded.
    ''' </summary>
    Private Sub TidyForm()

        On Error GoTo ErrHandler

        mobjDefaultUserManagement = Nothing

        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.TidyForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    ''' <summary>
    ''' Returns whatever the VELRERIX lock call returns for the given key and action.
    ''' </summary>
    Private Function LockUnlockUser(ByVal vlngPKUser As Object, ByVal vlngAction As clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean

        On Error GoTo ErrHandler

        LockUnlockUser = gobjVELRERIX.TorteTecLockUnlockUser(vlngPKUser, vlngAction)

        Exit Function
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.LockUnlockUser"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Private Sub PopulateForm()

        On Error GoTo LocalErr

        Dim objDefaultUserManagements As clsDefaultUserManagements
        Dim bln As Boolean

        'UPGRADE_NOTE: Object mobjDefaultUserManagement may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mobjDefaultUserManagement = New clsDefaultUserManagement


        objDefaultUserManagements = New clsDefaultUserManagements
        ' Selects every field of every DefaultUserManagement row, with no filter and no sort, into
        ' the collection; bln reports whether the select succeeded.
        bln = gobjVELRERIX.TorteTecSelectEntities("DefaultUserManagement", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, objDefaultUserManagements, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgNoSortOrder)
        If bln Then
            If objDefaultUserManagements.Count > 0 Then
                ' The collection is indexed from 1, and only the first row is used even if more
                ' exist.
                mobjDefaultUserManagement = objDefaultUserManagements.Item(1)

                With mobjDefaultUserManagement
                    If .ChangeEmployee Then Me.chkChgEmp.CheckState = CheckState.Checked Else Me.chkChgEmp.CheckState = CheckState.Unchecked
                    If .DeleteEmployee Then Me.chkDelEmp.CheckState = CheckState.Checked Else Me.chkDelEmp.CheckState = CheckState.Unchecked
                    If .ViewEmployee Then Me.chkViewEmp.CheckState = CheckState.Checked Else Me.chkViewEmp.CheckState = CheckState.Unchecked
                    If .BackProcessEmployee Then Me.chkBackProEmp.CheckState = CheckState.Checked Else Me.chkBackProEmp.CheckState = CheckState.Unchecked
                    If .ViewCompany Then Me.chkViewComp.CheckState = CheckState.Checked Else Me.chkViewComp.CheckState = CheckState.Unchecked
                    If .ChangeCompany Then Me.chkChgComp.CheckState = CheckState.Checked Else Me.chkChgComp.CheckState = CheckState.Unchecked
                    If .FBI Then Me.chkFBI.CheckState = CheckState.Checked Else Me.chkFBI.CheckState = CheckState.Unchecked
                    ' A stored Supervisor of True ticks every other checkbox through its handler,
                    ' whatever their own stored flags were.
                    If .Supervisor Then Me.chkSupervisor.CheckState = CheckState.Checked Else Me.chkSupervisor.CheckState = CheckState.Unchecked
                    If .AllowPayrollMode Then Me.chkQPayAllowed.CheckState = CheckState.Checked Else Me.chkQPayAllowed.CheckState = CheckState.Unchecked
                    If .ShowReportSelection Then Me.chkShowReportSelection.CheckState = CheckState.Checked Else Me.chkShowReportSelection.CheckState = CheckState.Unchecked
                    If .CreateCompanies Then Me.chkCreateCompanies.CheckState = CheckState.Checked Else Me.chkCreateCompanies.CheckState = CheckState.Unchecked
                    If .BackupAllowed Then Me.chkBackupAllowed.CheckState = CheckState.Checked Else Me.chkBackupAllowed.CheckState = CheckState.Unchecked
                    If .HideBulletinMsg Then Me.chkHideBulletins.CheckState = CheckState.Checked Else Me.chkHideBulletins.CheckState = CheckState.Unchecked
                    If .ProcessPortalUpdates Then Me.chkProcessPortalUpdates.CheckState = CheckState.Checked Else Me.chkProcessPortalUpdates.CheckState = CheckState.Unchecked
                End With

            End If
        End If
        Exit Sub

LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
    ''' <summary>
    ''' Dirty is cleared only when the save reports success, so after a failed save the Save button
    ''' stays enabled.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
        On Error GoTo ErrHandler

        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionSave
                'UPGRADE_WARNING: Couldn't resolve default property of object ModificationSave(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If ModificationSave() = True Then
                    Dirty = False
                End If
            Case qgModificationActionEnum.qgModificationActionClose
                ' Closing goes through FormClosing, which prompts if there are unsaved changes.
                Me.Close()
        End Select

        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.ModificationActions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    'UPGRADE_WARNING: Couldn't resolve default property of object ModificationSave(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
    Public Function ModificationSave()
        Select Case Me.ModificationMode
            Case qgModificationModeEnum.qgModificationModeInsert

            Case qgModificationModeEnum.qgModificationModeUpdate
                ' On success the form reloads from the database so the checkboxes and the held
                ' record match what was stored.
                If UpdateData = True Then
                    ' The reload can fire handlers that set Dirty back to True while Populated is
                    ' True; ModificationActions clears Dirty after this returns True.
                    PopulateForm()
                    ModificationSave = True
                Else
                    ModificationSave = False
                End If
        End Select
    End Function
    Private Function UpdateData() As Boolean

        On Error GoTo ErrHandler

        Dim strCheck As String
        Dim blnOK As Boolean

        strCheck = ""
        blnOK = True

        blnOK = gobjVELRERIX.TorteTecBeginTransaction()
        If blnOK Then
            If UpdateDefaultUserManagement() Then
                blnOK = True
            Else
                blnOK = False
                strCheck = "Default User Management details could not be updated"
            End If
            ' Commit only after a successful update; otherwise roll back. When the rollback
            ' succeeds, blnOK stays False and the update message is kept. For example, a failed
            ' update followed by a good rollback returns False and shows "Default User Management
            ' details could not be updated".
            If blnOK Then
                If Not gobjVELRERIX.TorteTecCommitTransaction() Then
                    strCheck = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                If Not gobjVELRERIX.TorteTecRollbackTransaction() Then
                    strCheck = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If
        Else
            strCheck = "Failed to open transaction"
        End If

        ' Shows a single message naming the last step that failed.
        If Not blnOK Then
            DisplayInformationMessage(strCheck)
        End If

        UpdateData = blnOK

        Exit Function
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.UpdateData"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Private Function UpdateDefaultUserManagement() As Boolean

        On Error GoTo ErrHandler

        ' Copies the checkboxes into the held record, then writes that same record. The function
        ' returns False only if the copy reports failure.
        If CopyControlsToDefaultUserManagementObject(mobjDefaultUserManagement) Then
            UpdateDefaultUserManagement = gobjVELRERIX.TorteTecUpdateEntity("DefaultUserManagement", mobjDefaultUserManagement)
        End If

        Exit Function
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.UpdateDefaultUserManagement"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Private Sub chkBackupAllowed_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBackupAllowed.CheckStateChanged
        If Populated Then Dirty = True
    End Sub

    ''' <summary>
    ''' Returns True once every flag is copied. Any error is raised again rather than turned into
    ''' False.
    ''' </summary>
    Private Function CopyControlsToDefaultUserManagementObject(ByRef rObjDefaultUserManagement As clsDefaultUserManagement) As Boolean

        On Error GoTo ErrHandler

        With rObjDefaultUserManagement
            ' In Update mode the key comes from the loaded record, so the update targets the row
            ' that was read.
            If Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                If Not (mobjDefaultUserManagement Is Nothing) Then
                    .PKDefaultUserManagement = mobjDefaultUserManagement.PKDefaultUserManagement
                End If
            End If
            ' Only Checked becomes True; Unchecked and Indeterminate both become False.
            If Me.chkChgEmp.CheckState = CheckState.Checked Then .ChangeEmployee = True Else .ChangeEmployee = False
            If Me.chkDelEmp.CheckState = CheckState.Checked Then .DeleteEmployee = True Else .DeleteEmployee = False
            If Me.chkViewEmp.CheckState = CheckState.Checked Then .ViewEmployee = True Else .ViewEmployee = False
            If Me.chkBackProEmp.CheckState = CheckState.Checked Then .BackProcessEmployee = True Else .BackProcessEmployee = False
            If Me.chkViewComp.CheckState = CheckState.Checked Then .ViewCompany = True Else .ViewCompany = False
            If Me.chkChgComp.CheckState = CheckState.Checked Then .ChangeCompany = True Else .ChangeCompany = False
            If Me.chkFBI.CheckState = CheckState.Checked Then .FBI = True Else .FBI = False
            If Me.chkSupervisor.CheckState = CheckState.Checked Then .Supervisor = True Else .Supervisor = False
            If Me.chkQPayAllowed.CheckState = CheckState.Checked Then .AllowPayrollMode = True Else .AllowPayrollMode = False
            If Me.chkShowReportSelection.CheckState = CheckState.Checked Then .ShowReportSelection = True Else .ShowReportSelection = False
            If Me.chkCreateCompanies.CheckState = CheckState.Checked Then .CreateCompanies = True Else .CreateCompanies = False
            If Me.chkBackupAllowed.CheckState = CheckState.Checked Then .BackupAllowed = True Else .BackupAllowed = False
            If Me.chkHideBulletins.CheckState = CheckState.Checked Then .HideBulletinMsg = True Else .HideBulletinMsg = False
            ' The portal flag is copied even when its checkbox is hidden by EnableControls.
            If Me.chkProcessPortalUpdates.CheckState = CheckState.Checked Then .ProcessPortalUpdates = True Else .ProcessPortalUpdates = False
        End With

        CopyControlsToDefaultUserManagementObject = True

        Exit Function
ErrHandler:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.CopyControlsToDefaultUserManagementObject"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Private Sub chkShowReportMaximized_Click()
        'UPGRADE_WARNING: Couldn't resolve default property of object Dirty. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dirty = True
    End Sub

    ''' <summary>
    ''' Ticking back-processing also ticks change-employee, whose own handler then ticks
    ''' view-employee.
    ''' </summary>
    Private Sub chkBackProEmp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBackProEmp.CheckStateChanged

        If Populated Then Dirty = True

        If chkBackProEmp.CheckState = CheckState.Checked Then chkChgEmp.CheckState = CheckState.Checked

    End Sub

    ''' <summary>
    ''' Change-company implies view-company.
    ''' </summary>
    Private Sub chkChgComp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkChgComp.CheckStateChanged

        If Populated Then Dirty = True

        If chkChgComp.CheckState = CheckState.Checked Then chkViewComp.CheckState = CheckState.Checked
    End Sub
    ''' <summary>
    ''' Ticking change-employee ticks view-employee. Clearing it clears delete-employee and
    ''' back-processing, so none of those can stay ticked without change-employee.
    ''' </summary>
    Private Sub chkChgEmp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkChgEmp.CheckStateChanged
        If Populated Then Dirty = True
        If chkChgEmp.CheckState = CheckState.Checked Then chkViewEmp.CheckState = CheckState.Checked
        If chkChgEmp.CheckState = CheckState.Unchecked Then
            chkDelEmp.CheckState = CheckState.Unchecked
            chkBackProEmp.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' No Populated test is needed here, because the Dirty setter ignores writes while loading.
    ''' </summary>
    Private Sub chkCreateCompanies_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCreateCompanies.CheckStateChanged
        'UPGRADE_WARNING: Couldn't resolve default property of object Dirty. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dirty = True
    End Sub
    ''' <summary>
    ''' Ticking delete-employee ticks change-employee, and through it view-employee.
    ''' </summary>
    Private Sub chkDelEmp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDelEmp.CheckStateChanged
        If Populated Then Dirty = True
        If chkDelEmp.CheckState = CheckState.Checked Then chkChgEmp.CheckState = CheckState.Checked
    End Sub
    Private Sub chkFBI_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFBI.CheckStateChanged
        'UPGRADE_WARNING: Couldn't resolve default property of object Dirty. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dirty = True
    End Sub
    Private Sub chkHideBulletins_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHideBulletins.CheckStateChanged
        If Populated Then Dirty = True
    End Sub
    Private Sub chkQPayAllowed_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkQPayAllowed.CheckStateChanged
        Dirty = True
    End Sub
    Private Sub chkShowReportSelection_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowReportSelection.CheckStateChanged
        Dirty = True
    End Sub
    ''' <summary>
    ''' Ticking Supervisor ticks every other checkbox, and each of those fires its own handler.
    ''' Clearing Supervisor leaves the others as they are.
    ''' </summary>
    Private Sub chkSupervisor_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSupervisor.CheckStateChanged
        If Populated Then Dirty = True
        If chkSupervisor.CheckState = CheckState.Checked Then
            chkChgComp.CheckState = CheckState.Checked
            chkViewComp.CheckState = CheckState.Checked
            chkChgEmp.CheckState = CheckState.Checked
            chkDelEmp.CheckState = CheckState.Checked
            chkViewEmp.CheckState = CheckState.Checked
            chkBackProEmp.CheckState = CheckState.Checked
            chkFBI.CheckState = CheckState.Checked
            chkQPayAllowed.CheckState = CheckState.Checked
            chkShowReportSelection.CheckState = CheckState.Checked
            chkCreateCompanies.CheckState = CheckState.Checked
            chkBackupAllowed.CheckState = CheckState.Checked
            chkHideBulletins.CheckState = CheckState.Checked
            Me.chkProcessPortalUpdates.CheckState = CheckState.Checked

        End If
    End Sub

    ''' <summary>
    ''' Clearing view-company clears change-company, which keeps the rule set in chkChgComp.
    ''' </summary>
    Private Sub chkViewComp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkViewComp.CheckStateChanged
        If Populated Then Dirty = True
        If chkViewComp.CheckState = CheckState.Unchecked Then chkChgComp.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Clearing view-employee clears all three employee rights that depend on it. Clearing
    ''' chkChgEmp here re-enters its handler, which clears the same two boxes again.
    ''' </summary>
    Private Sub chkViewEmp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkViewEmp.CheckStateChanged
        If Populated Then Dirty = True
        If chkViewEmp.CheckState = CheckState.Unchecked Then
            chkChgEmp.CheckState = CheckState.Unchecked
            chkDelEmp.CheckState = CheckState.Unchecked
            chkBackProEmp.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Errors are shown to the user rather than raised again, because this is a top-level event
    ''' handler.
    ''' </summary>
    Private Sub frmDefaultUserManagement_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        On Error GoTo ErrHandler

        Dim nAns As Integer
        Dim strCheck As String
        Dim strUserName As String

        ' With unsaved changes, Yes in Update mode reloads from the database to discard the edits,
        ' releases the record and lets the close go ahead. No cancels the close. Without changes,
        ' the form just releases the record.
        If Dirty Then
            strCheck = "Are you sure you want to lose the changes you have made to Default User Management ?"
            nAns = MsgBox(strCheck, vbQuestion + vbYesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
            If nAns = vbYes Then
                If Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    strUserName = gobjGlobalData.CurrentUser.UserName
                    PopulateForm()
                    TidyForm()
                    e.Cancel = False
                End If
            Else
                e.Cancel = True
            End If
        Else
            TidyForm()
        End If

        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.Form_Unload"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub
    ''' <summary>
    ''' Errors from Initialise reach this handler already relabelled and are shown to the user here.
    ''' </summary>
    Private Sub frmDefaultUserManagement_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrHandler

        Initialise()

        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.Form_Load"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub
    Private Sub frmDefaultUserManagement_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    ''' <summary>
    ''' Routes through ModificationActions, so the close passes through the FormClosing prompt.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo ErrHandler

        ModificationActions(qgModificationActionEnum.qgModificationActionClose)

        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.cmdClose_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub
    ''' <summary>
    ''' Save and its follow-up reload and Dirty reset all run in ModificationActions.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo ErrHandler

        ModificationActions(qgModificationActionEnum.qgModificationActionSave)

        Exit Sub
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultUserManagement.cmdSave_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' F1 opens help for this form.
    ''' </summary>
    Private Sub frmDefaultUserManagement_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub


    ''' <summary>
    ''' Uses CheckedChanged rather than CheckStateChanged. The Dirty setter still ignores the change
    ''' while the form is loading.
    ''' </summary>
    Private Sub chkProcessPortalUpdates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProcessPortalUpdates.CheckedChanged
        Me.Dirty = True
    End Sub
End Class
