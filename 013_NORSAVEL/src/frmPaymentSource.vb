' Maintains the payment sources that belong to the current company: loading reads every matching
' row into the list box, and one text box is used both to add a new entry and to rename the
' selected one. The Dirty property is the hub, since typing sets it, and setting it chooses Add or
' Update mode, switches the buttons between their two layouts and enables or disables the text
' box. Save routes by that mode to an insert or an update, each wrapped in its own transaction on
' the shared data object, then reloads the list and clears Dirty. Populated must be False during
' loads and clears done by code, because the Dirty setter and the list handler do nothing while it
' is off, which keeps those changes from counting as user edits.
Imports VELRERIX

#Region " frmPaymentSource "
Public Class frmPaymentSource
#Region " Header "
    '---------------------------------------------------------------------------------------
    ' Procedure : frmPaymentSource
    ' Created   : 11/06/2008
    '---------------------------------------------------------------------------------------
#End Region

#Region " Private Enums "
    ''' <summary>
    ''' Two button layouts applied by EnableControls: Default lets the user pick from the list or
    ''' start a new entry, while Modification locks the list and offers Save and Undo.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum
#End Region

#Region " Private Constants "
    'Error Responses
    'Module specific constants - Generic

    Private Const mstr_MODULE_NAME As String = "frmPaymentSource"
    Private Const mbln_DEBUG_MODE As Boolean = False
    ''09DEC2008
    'Module specific constants
#End Region

#Region " Private Variables "

    '//PaymentSources Collection object
    Private mcolPaymentSources As Object = New VELRERIX.clsPaymentSources

    '//PaymentSource Data object
    Private mobjPaymentSource As VELRERIX.clsPaymentSource

    ''' <summary>
    ''' True while the text box holds an unsaved change; FormClosing reads it to decide whether to
    ''' ask before discarding.
    ''' </summary>
    Private mblnDirty As Boolean

    ''' <summary>
    ''' Guard flag: while False, the Dirty setter and the list's selection handler return without
    ''' acting, so text set by code during loading or clearing is not treated as an edit.
    ''' </summary>
    Private mblnPopulated As Boolean

    '//Components
    Private mlngModificationMode As qgModificationModeEnum
    'Generic (Will be None mostly)
    ' Parameters
    Private mlngStartPKCompany As Integer

    ''' <summary>
    ''' Holds the name of the last payment source built for insert, copied from the object after the
    ''' insert call whether or not that call succeeded.
    ''' </summary>
    Private mstrPaymentSource As String
#End Region

#Region " Properties "
    Public Property PaymentSource() As String
        Get
            PaymentSource = mstrPaymentSource
        End Get
        Set(ByVal Value As String)
            mstrPaymentSource = Value
        End Set
    End Property

    Public Property Populated() As Boolean
        Get
            '---------------------------------------------------------------------------------------
            ' Procedure     : Populated Get
            ' Purpose       : This Get procedure returns
            '                 the value of the internal mblnPopulated variable
            ' Return Value  : Boolean
            ' Created       : 9/10/2006
            '---------------------------------------------------------------------------------------


            Populated = mblnPopulated

        End Get
        Set(ByVal Value As Boolean)
            '---------------------------------------------------------------------------------------
            ' Procedure     : Populated Let
            ' Purpose       : This Let procedure sets
            '                 the value of the internal mblnPopulated variable
            ' Created       : 9/10/2006
            '---------------------------------------------------------------------------------------


            mblnPopulated = Value

        End Set
    End Property

    ''' <summary>
    ''' Typed as Integer but holds qgModificationModeEnum values; ModificationSave branches on it,
    ''' so it must be Add or Update when Save runs for any write to happen.
    ''' </summary>
    Public Property ModificationMode() As Integer
        Get
            '---------------------------------------------------------------------------------------
            ' Procedure     : ModificationMode Get
            ' Purpose       : This Get procedure returns
            '                 the value of the internal mlngModificationMode variable
            ' Return Value  : qgModificationModeEnum
            ' Created       : 9/10/2006
            '---------------------------------------------------------------------------------------


            ModificationMode = mlngModificationMode

        End Get
        Set(ByVal Value As Integer)
            '---------------------------------------------------------------------------------------
            ' Procedure     : ModificationMode Let
            ' Purpose       : This Let procedure sets
            '                 the value of the internal mlngModificationMode variable
            ' Created       : 9/10/2006
            '---------------------------------------------------------------------------------------


            mlngModificationMode = Value

        End Set
    End Property

    Public Property Dirty() As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure     : Dirty Let
        ' Purpose       : This Let procedure sets
        '                 the value of the internal mblnDirty variable
        ' Created       : 6/10/2006
        '---------------------------------------------------------------------------------------
        Get
            Dirty = mblnDirty

        End Get
        Set(ByVal Value As Boolean)

            On Error GoTo ErrLabel

            Dim vstrNewCaption As String
            Dim vlngState As qgFormStateEnum


            ' While Populated is False the whole setter is skipped, including the stored flag, so
            ' ClearCurrentControls and Initialise can set the text without entering modification
            ' state.
            If Me.Populated Then

                ' Add mode is forced only on the first change from clean to dirty, and only when
                ' the list is empty, since there is no existing row to update. Otherwise, with no
                ' mode yet chosen, the edit is to the selected row and Update mode is set.
                If Not mblnDirty Then

                    If Value Then
                        If lst.Items.Count = 0 Then
                            Me.ModificationMode = qgModificationModeEnum.qgModificationModeAdd
                        ElseIf Me.ModificationMode = qgModificationModeEnum.qgModificationModeNone Then
                            Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                        End If
                    End If
                End If

                ' Example: after a save the mode is None and the list holds three rows; typing one
                ' character sets Dirty True, the check above picks Update, and this branch
                ' switches to the Modification layout. A second keystroke finds mblnDirty already
                ' True and leaves the mode alone.
                If Value Then
                    vlngState = qgFormStateEnum.qgFormStateModification
                Else
                    vlngState = qgFormStateEnum.qgFormStateDefault
                    ' Clearing Dirty always ends the current mode, so the next edit starts mode
                    ' selection afresh.
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeNone
                End If

                ' Stored only after the mode checks, because the check above must see the previous
                ' value to detect the change from clean to dirty.
                mblnDirty = Value
                Call EnableControls(vlngState)
                Call EnableRecord()
            End If

            Exit Property

' An error whose source is the bare NORSAVEL tag, compared case-insensitively, is relabelled with
' this procedure's name and raised again to the caller; the other private routines here follow the
' same pattern.
ErrLabel:
            With Err
                If UCase$(.Source) = "NORSAVEL" Then
                    .Source = "frmPaymentSource.Dirty (Property Let)"
                End If
                Call .Raise(.Number, .Source, .Description)
            End With
        End Set

    End Property

#End Region

#Region " Private Methods "


    ''' <summary>
    ''' Order matters: Populated stays False while the list loads so the selection and text events
    ''' it causes are ignored, then Dirty is cleared to set the default layout, and
    ''' ModificationAddNew leaves the form in Add mode with an empty text box and Dirty True.
    ''' </summary>
    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel

        Dim vstrMode As String

        Dim vblnCreatingTemplate As Boolean

        Dim vblnCreateEmployee As Boolean
        Dim vblnCreateOccupation As Boolean
        Dim vblnCreateBusiness As Boolean

        Dim vcolForms As Collection
        Dim vobjForm As Form

        Me.Populated = False

        DisplayFormIcon(Me)

        ' PopulateList creates its own collection again before reading, so this instance is
        ' replaced straight away.
        mcolPaymentSources = New clsPaymentSources


        Call PopulateForm()

        Me.Populated = True
        Me.Dirty = False
        Call ModificationAddNew()

        txtPaymentSource.Select()


        Exit Function

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.Initialise"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' A value other than the two enum members leaves every control as it was.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo ErrLabel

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

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.EnableControls"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Sub

    Private Function EnableRecord() As Boolean

        On Error GoTo ErrLabel

        ' The literal text (None) locks the box so that entry cannot be edited; any other text
        ' leaves it editable.
        If txtPaymentSource.Text = "(None)" Then
            txtPaymentSource.Enabled = False
        Else
            txtPaymentSource.Enabled = True
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.EnableRecord"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

    Private Sub TidyForm()

        On Error GoTo ErrLabel

        ' Releases the form's references to the data objects; called only from FormClosing when
        ' the close is allowed to go ahead.
        mobjPaymentSource = Nothing
        mcolPaymentSources = Nothing

        Exit Sub

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.TidyForm"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Sub


    Private Function ValidateControl(Optional ByVal vstrControlName As String = "") As Boolean

        Dim vstrMessage As String


        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.ValidateControl"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With

    End Function

    Private Function ValidateForm() As Boolean
        Dim vcolTaxDistricts As clsTaxDistricts

        vcolTaxDistricts = New clsTaxDistricts
        On Error GoTo ErrLabel

        ValidateForm = True

        Exit Function

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.ValidateForm"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' The text box is filled only when PopulateList selected a row, so an empty list leaves the
    ''' box's text as it was.
    ''' </summary>
    Private Sub PopulateForm()

        On Error GoTo ErrLabel


        Call PopulateList()
        If Not lst.SelectedIndex < 0 Then
            txtPaymentSource.Text = lst.SelectedItem.ToString
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.PopulateForm"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Sub
    Private Function PopulateList() As Boolean


        On Error GoTo ErrLabel

        Dim vcolControls As Collection
        Dim vintRecordCount As Integer
        Dim vintDescription As Integer
        Dim vcurCurrentCursor As Cursor
        Dim voppPaymentSources As clsPaymentSource


        ' The current cursor is kept so it can be put back once the read finishes.
        vcurCurrentCursor = System.Windows.Forms.Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' Clearing the items resets the selection to -1; the selection handler skips negative
        ' indexes, so the text box is not touched.
        lst.Items.Clear()

        mcolPaymentSources = New clsPaymentSources

        With gobjVELRERIX
            ' Reads every PaymentSource row whose Company key matches the current company into the
            ' fresh collection; when this returns False the list simply stays empty.
            If .TorteTecSelectEntityByFK("PaymentSource", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), _
                                      mcolPaymentSources) Then
                With lst
                    ' Items are added in the collection's iteration order, which UpdateData relies
                    ' on when it maps the list position back to a collection item.
                    For Each voppPaymentSources In mcolPaymentSources.CollectionObj
                        .Items.Add(voppPaymentSources.PaymentSource)
                    Next voppPaymentSources
                    If .Items.Count > 0 Then
                        ' Selecting the first row raises SelectedIndexChanged; when Populated is
                        ' already True, as after a save, that copies the row's name into the text
                        ' box.
                        .SelectedIndex = 0
                    End If
                End With

            Else

            End If
        End With


        Cursor.Current = vcurCurrentCursor

        Exit Function

ErrLabel:

        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.PopulateList"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function


    ''' <summary>
    ''' Central dispatcher for the buttons. Delete has no action, and a Save that reports failure
    ''' leaves Dirty and the mode unchanged so the user can correct the entry and try again.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)


        On Error GoTo ErrLabel
        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionAddNew
                Call ModificationAddNew()
            Case qgModificationActionEnum.qgModificationActionClose
                Me.Close()
            Case qgModificationActionEnum.qgModificationActionDelete

            Case qgModificationActionEnum.qgModificationActionSave
                If ModificationSave() Then
                    ' Reloaded before Dirty is cleared so the list shows the new or renamed entry;
                    ' the reload's selection of row 0 also replaces the text box contents.
                    Call Me.PopulateList()
                    Me.Dirty = False
                End If

            Case qgModificationActionEnum.qgModificationActionUndo
                Call ModificationUndo()
                ' Undo empties the text box rather than restoring the selected row's stored name,
                ' then returns the form to the default layout with no mode.
                Me.Dirty = False
        End Select
        Exit Sub

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.ModificationActions"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Sub

    ''' <summary>
    ''' The mode is set to Add before Dirty is raised, so the Dirty setter, finding a mode other
    ''' than None, keeps Add even when the list has rows.
    ''' </summary>
    Public Sub ModificationAddNew()


        On Error GoTo ErrLabel

        Me.ModificationMode = qgModificationModeEnum.qgModificationModeAdd

        ' Runs with Populated turned off, so emptying the box does not itself count as the edit;
        ' Dirty is raised explicitly below.
        Call ClearCurrentControls()


        Me.Dirty = True

        Exit Sub

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.ModificationAddNew"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Sub

    ''' <summary>
    ''' Has no error handler, so failures in the insert or update propagate to ModificationActions.
    ''' With mode None neither branch runs and the result is True, so nothing is written but the
    ''' caller still reloads the list and clears Dirty.
    ''' </summary>
    Public Function ModificationSave() As Boolean

        Dim vblnSuccess As Boolean

        vblnSuccess = True

        Select Case Me.ModificationMode

            Case qgModificationModeEnum.qgModificationModeAdd
                If InsertData() Then
                    ' After a successful insert the mode becomes Update, though the caller then
                    ' clears Dirty, which resets it to None.
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                Else
                    vblnSuccess = False
                End If

            Case qgModificationModeEnum.qgModificationModeUpdate
                If UpdateData() Then
                Else
                    vblnSuccess = False
                End If
        End Select

        ModificationSave = vblnSuccess

    End Function

    Public Function ModificationUndo() As Boolean

        On Error GoTo ErrLabel

        Dim vintCurrentModificationMode As Integer

        vintCurrentModificationMode = Me.ModificationMode


        Call ClearCurrentControls()


        ModificationUndo = True

        Exit Function

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.ModificationUndo"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Wraps the single insert in a transaction: commit on success, rollback on failure. A message
    ''' appears only when the transaction cannot be opened, committed or rolled back; an insert that
    ''' fails but rolls back cleanly returns False without a message.
    ''' </summary>
    Private Function InsertData() As Boolean
        Dim vblnSuccess As Boolean
        Dim vstrMessage As String
        Dim vlngErrNumber As Integer
        Dim vstrErrSource As String
        Dim vstrErrDescription As String

        vstrMessage = ""
        On Error GoTo ErrLabel

        vblnSuccess = False

        vblnSuccess = gobjVELRERIX.TorteTecBeginTransaction

        If vblnSuccess Then


            ' Single-line If: both statements after Else belong to the failure branch.
            If InsertPaymentSource() Then vblnSuccess = True Else vblnSuccess = False : vstrMessage = ""

            If vblnSuccess Then
                If Not gobjVELRERIX.TorteTecCommitTransaction Then
                    vstrMessage = "Failed to commit transaction"
                    vblnSuccess = False
                End If
            Else
                If Not gobjVELRERIX.TorteTecRollbackTransaction Then
                    vstrMessage = "Failed to rollback the transaction"
                    vblnSuccess = False
                End If
            End If

        Else
            vstrMessage = "Failed to open transaction"
        End If
        If vblnSuccess = False And vstrMessage <> "" Then Call DisplayInformationMessage(vstrMessage)

        InsertData = vblnSuccess

        Exit Function

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.InsertData"
            End If
            ' Error details are copied to locals so the re-raise below carries the original
            ' failure even after the rollback call has run.
            vlngErrNumber = .Number
            vstrErrSource = .Source
            vstrErrDescription = .Description
        End With
        ' vblnSuccess is True here only while the transaction begun above is still open.
        If vblnSuccess Then
            Call gobjVELRERIX.TorteTecRollbackTransaction()
        End If
        Call Err.Raise(vlngErrNumber, vstrErrSource, vstrErrDescription)
    End Function

    ''' <summary>
    ''' Builds a new object from the text box and inserts it, returning False if either step reports
    ''' failure.
    ''' </summary>
    Private Function InsertPaymentSource() As Boolean


        On Error GoTo ErrLabel

        Dim vblnOK As Boolean
        Dim vobjPaymentSource As clsPaymentSource
        Dim vlngNewKey As Long

        vobjPaymentSource = New clsPaymentSource

        vblnOK = CopyControlsToPaymentSourceObject(vobjPaymentSource)
        If vblnOK Then

            vblnOK = gobjVELRERIX.TorteTecInsertEntity("PaymentSource", vobjPaymentSource, -1)
            Me.PaymentSource = vobjPaymentSource.PaymentSource
        End If

        vobjPaymentSource = Nothing

        InsertPaymentSource = vblnOK

        Exit Function

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.InsertPaymentSource"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Same transaction handling as InsertData, but the row written is the collection item behind
    ''' the list's current selection.
    ''' </summary>
    Private Function UpdateData() As Boolean
        Dim vblnSuccess As Boolean
        Dim vstrMessage As String
        Dim vlngErrNumber As Integer
        Dim vstrErrSource As String
        Dim vstrErrDescription As String

        vstrMessage = ""
        On Error GoTo ErrLabel

        vblnSuccess = False

        vblnSuccess = gobjVELRERIX.TorteTecBeginTransaction

        If vblnSuccess Then
            ' With an empty list nothing is written, vblnSuccess stays True from the begin call
            ' and the empty transaction is committed, so the save reports success.
            If lst.Items.Count > 0 Then
                ' The zero-based list index is shifted by one for the item lookup: list position 0
                ' reads item 1 and position 2 reads item 3. The collection field is declared As
                ' Object, so item is resolved at run time.
                mobjPaymentSource = mcolPaymentSources.item(lst.SelectedIndex + 1)
                ' The text is stored as typed, without the Trim that the insert path applies.
                mobjPaymentSource.PaymentSource = txtPaymentSource.Text
                ' Rows with Sent status are marked SendAndUpdate when changed; other statuses
                ' are left as they are.
                If mobjPaymentSource.enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                    mobjPaymentSource.enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                End If
                vblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("PaymentSource", mobjPaymentSource)
            Else

            End If

            If vblnSuccess Then
                If Not gobjVELRERIX.TorteTecCommitTransaction Then
                    vstrMessage = "Failed to commit transaction"
                    vblnSuccess = False
                End If
            Else
                If Not gobjVELRERIX.TorteTecRollbackTransaction Then
                    vstrMessage = "Failed to rollback the transaction"
                    vblnSuccess = False
                End If
            End If

        Else
            vstrMessage = "Failed to open transaction"
        End If
        If vblnSuccess = False And vstrMessage <> "" Then Call DisplayInformationMessage(vstrMessage)

        UpdateData = vblnSuccess

        Exit Function

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.UpdateData"
            End If
            vlngErrNumber = .Number
            vstrErrSource = .Source
            vstrErrDescription = .Description
        End With
        ' vblnSuccess is True here only while the transaction begun above is still open.
        If vblnSuccess Then
            Call gobjVELRERIX.TorteTecRollbackTransaction()
        End If
        Call Err.Raise(vlngErrNumber, vstrErrSource, vstrErrDescription)
    End Function

    ''' <summary>
    ''' Fills the object from the form: the trimmed name, the current company's key, and a Sent
    ''' status moved to SendAndUpdate. It returns True whenever no error is raised; the name is
    ''' checked for emptiness only in cmdSave_Click.
    ''' </summary>
    Private Function CopyControlsToPaymentSourceObject(ByRef robjPaymentSource As clsPaymentSource) As Boolean


        On Error GoTo ErrLabel

        With robjPaymentSource

            .PaymentSource = Trim$(txtPaymentSource.Text)

            'added 15-06-08
            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany

            If .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                .enmPortalStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
            End If
        End With

        CopyControlsToPaymentSourceObject = True

        Exit Function

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.CopyControlsToPaymentSourceObject"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function


    ''' <summary>
    ''' Saves and restores Populated around the reset so the TextChanged event it raises leaves
    ''' Dirty and the mode untouched; callers keep whatever Populated state they had.
    ''' </summary>
    Public Sub ClearCurrentControls()


        On Error GoTo ErrLabel

        Dim vblnPopulated As Boolean
        'Need to reset populated as as new record is being added
        vblnPopulated = Me.Populated
        Me.Populated = False
        txtPaymentSource.Text = ""

        Me.Populated = vblnPopulated

        Exit Sub

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.ClearCurrentControls"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Sub
#End Region

#Region " Event Handlers "


    Private Sub frmPaymentSource_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '---------------------------------------------------------------------------------------
        ' Procedure	: Sub Form_Unload
        ' DateTime	: 25/11/2005
        ' Purpose	: Implicit
        '---------------------------------------------------------------------------------------


        On Error GoTo ErrLabel

        Dim vintResponse As Integer
        Dim strMessage As String
        Dim vblnCancel As Boolean


        ' The form opens with Dirty already True from ModificationAddNew, so closing it straight
        ' after opening still asks for confirmation.
        If Me.Dirty Then

            strMessage = "Are you sure you want to lose changes you have made. "

            vintResponse = MsgBox(strMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

            ' Yes discards the entry and releases the data objects; No cancels the close and keeps
            ' the form open.
            If vintResponse = vbYes Then
                Call ClearCurrentControls()
                Call TidyForm()
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else
            Call TidyForm()
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                ' The event handlers end the error chain by displaying the error instead of
                ' raising it again.
                .Source = "frmPaymentSource.Form_Unload"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub frmPaymentSource_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '---------------------------------------------------------------------------------------
        ' Procedure	: Sub Form_Load
        ' DateTime	: 17/01/2006
        ' Purpose	: Implicit
        '---------------------------------------------------------------------------------------


        On Error GoTo ErrLabel

        Call Initialise()

        Exit Sub

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.Form_Load"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click
        '---------------------------------------------------------------------------------------
        ' Procedure	: cmdAddNew_Click
        ' DateTime	: 17/01/2006
        ' Purpose	: Implicit
        '---------------------------------------------------------------------------------------

        On Error GoTo ErrLabel

        ' ModificationAddNew has already emptied the box; the second clear runs with Populated
        ' off, so it does not change Dirty.
        Call Me.ModificationActions(qgModificationActionEnum.qgModificationActionAddNew)

        Call ClearCurrentControls()

        Call txtPaymentSource.Focus()


        Exit Sub

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.cmdAddNew_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        '---------------------------------------------------------------------------------------
        ' Procedure	    : CmdSave_Click
        ' Description   : Saves the Payment Source record.
        ' DateTime	    : 26/11/2005
        ' Parameters    : N/A
        ' Returns       : N/A
        ' Purpose	    : Is called when the Save button is clicked.
        '---------------------------------------------------------------------------------------


        On Error GoTo ErrLabel

        ' Whitespace-only input counts as empty, so a name of three spaces shows the validation
        ' message and nothing is saved.
        If txtPaymentSource.Text.Trim.Length > 0 Then
            Call ModificationActions(qgModificationActionEnum.qgModificationActionSave)

        Else
            DisplayValidationMessage("You must enter a Payment Source name.")
        End If
        Exit Sub

ErrLabel:
        With Err

            ' Any error raised during the save is reported as it was raised.
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.cmdSave_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub


    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click
        '---------------------------------------------------------------------------------------
        ' Procedure	: CmdUndo_Click
        ' DateTime	: 26/11/2005
        ' Parameters: N/A
        ' Returns   : N/A
        ' Purpose	: Is called when the Undo button is clicked.
        '---------------------------------------------------------------------------------------


        On Error GoTo ErrLabel

        Call ModificationActions(qgModificationActionEnum.qgModificationActionUndo)


        Exit Sub

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.cmdUndo_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        '---------------------------------------------------------------------------------------
        ' Procedure	: CmdClose_Click
        ' DateTime	: 26/11/2005
        ' Parameters: N/A
        ' Returns   : N/A
        ' Purpose	: Is called when the Close button is clicked.
        '---------------------------------------------------------------------------------------


        On Error GoTo ErrLabel

        ' Closing goes through FormClosing, which may cancel it when Dirty is set.
        Call ModificationActions(qgModificationActionEnum.qgModificationActionClose)


        Exit Sub

ErrLabel:
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmPaymentSource.cmdClose_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

#End Region

    ''' <summary>
    ''' Fires both for user picks and for code that changes the selection; ignored until Initialise
    ''' sets Populated, and for a cleared selection.
    ''' </summary>
    Private Sub lst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst.SelectedIndexChanged
        If Me.Populated Then '* 0234

            If Not lst.SelectedIndex < 0 Then
                ' Setting the text raises TextChanged, which marks the form dirty; the
                ' EnableControls call that follows then puts the buttons back in the default
                ' layout.
                txtPaymentSource.Text = lst.SelectedItem.ToString

                Call EnableControls(qgFormStateEnum.qgFormStateDefault)

                Call EnableRecord()

            End If

        End If
    End Sub

    Private Sub txtPaymentSource_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaymentSource.TextChanged
        ' Every change to the text, typed or set by code, goes through the Dirty setter, which
        ' ignores it while Populated is False.
        Me.Dirty = True
    End Sub

End Class
#End Region
