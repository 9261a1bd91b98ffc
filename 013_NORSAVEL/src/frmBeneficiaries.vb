' Maintains beneficiary records and each beneficiary's bank account in one form: a list of all
' beneficiaries, detail fields for the selected one, a bank sort-code combo backed by a lookup of
' banks, and Add New, Save, Undo, Delete and Close buttons. PopulateForm loads the list and
' lookups, then PopulateControlsforBeneficiary and PopulateBankAccountControls fill the fields
' from the chosen record, while the Populated flag stops those code-driven changes from marking
' the form dirty. Edits set Dirty, which switches the buttons into modification state. Save
' validates, then InsertData or UpdateData writes bank account and beneficiary inside one
' transaction, and the form reloads. Each routine that fails tags the error source with its own
' name; event handlers show the error and the other routines raise it again.
Imports VELRERIX

Public Class frmBeneficiaries
    ''' <summary>
    ''' Prefix for error sources, joined with the routine name when an error carrying the "NORSAVEL"
    ''' source passes through a handler, giving for example "frmBeneficiaries.PopulateForm".
    ''' </summary>
    Const mstr_MODULE_NAME As String = "frmBeneficiaries"

    ''' <summary>
    ''' Whether the shown fields differ from the stored record; only changed through the Dirty
    ''' property, which ignores assignments while the form is not populated.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Gate for every change handler: False while code fills the controls, so that the TextChanged
    ''' and SelectedIndexChanged events raised by that filling neither reload the record nor mark
    ''' the form dirty.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Beneficiary whose details are on screen; UpdateData writes the edited fields back into this
    ''' object, and EnableControls reads its Locked flag.
    ''' </summary>
    Private mobjBeneficiary As clsBeneficiary
    ''' <summary>
    ''' Insert or Update; decides whether ModificationSave calls InsertData or UpdateData.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum
    ''' <summary>
    ''' All beneficiaries as read by PopulateForm, in the order the list box shows them.
    ''' </summary>
    Private mcolBeneficiarys As clsBeneficiarys
    Private mlngPKBeneficiary As Long
    ''' <summary>
    ''' Bank lookup used to fill the sort-code combo and to check that a typed sort code exists;
    ''' replaced whenever banks are read again.
    ''' </summary>
    Private mcolLUBanks As clsLUBanks
    ''' <summary>
    ''' Bank account of the beneficiary on screen, or Nothing when it has none; UpdateData updates
    ''' this account when present and inserts a new one otherwise.
    ''' </summary>
    Private mobjBankAccount As clsBankAccount
    Private mcolBeneficiaryType As clsBeneficiaryTypes
    ''' <summary>
    ''' Text of the list row that was selected after the last save; PopulateForm reads it in update
    ''' mode.
    ''' </summary>
    Private mstrBeneficiaryName As String
    ''' <summary>
    ''' When True, a new record gets the pension box ticked, and the first load opens straight into
    ''' add-new mode.
    ''' </summary>
    Private mblnPensionMode As Boolean
    ''' <summary>
    ''' Set only at the end of Initialise, so PopulateForm sees False during the first load and True
    ''' on every later reload.
    ''' </summary>
    Private mblnInitialised As Boolean

    ''' <summary>
    ''' The two button layouts used by EnableControls: browsing a saved record, or editing with Save
    ''' and Undo available.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    Public Property Initialised() As Boolean
        Get
            Initialised = mblnInitialised
        End Get
        Set(ByVal value As Boolean)
            mblnInitialised = value
        End Set
    End Property

    Public Property PensionMode() As Boolean
        Get
            PensionMode = mblnPensionMode
        End Get
        Set(ByVal value As Boolean)
            mblnPensionMode = value
        End Set
    End Property

    Public Property BeneficiaryName() As String
        Get
            BeneficiaryName = mstrBeneficiaryName
        End Get
        Set(ByVal value As String)
            mstrBeneficiaryName = value
        End Set
    End Property

    ''' <summary>
    ''' Key compared against each row in PopulateBeneficiaryList when it chooses the row to select.
    ''' </summary>
    Private Property PKBeneficiary() As Long
        Get
            PKBeneficiary = mlngPKBeneficiary
        End Get
        Set(ByVal Value As Long)
            mlngPKBeneficiary = Value
        End Set
    End Property

    Private Sub frmBeneficiaries_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Load has no caller to pass an error to, so any failure from Initialise is shown to the user
    ''' here.
    ''' </summary>
    Private Sub frmBeneficiaries_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        Call Initialise()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBeneficiaries.Form_Load"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Order matters: the mode is set to Insert before PopulateForm runs, and Initialised becomes
    ''' True only after it, which is how PopulateForm tells the first load, which may open in
    ''' add-new pension mode, from later reloads.
    ''' </summary>
    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel

        Call Me.DisplayFormIcon(Me)
        ' Insert is only the starting mode; PopulateForm changes it to Update when it shows a
        ' stored record.
        Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
        Call Me.PopulateForm()
        Initialised = True
        Exit Function

ErrLabel:
        With Err
            ' Only errors still carrying the generic "NORSAVEL" source are renamed, so the
            ' innermost routine that tags an error keeps its name as the error rises through the
            ' callers.
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".Initialise"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Sets the form icon from the current program variant: the TALMEVIK variant reads an .ico file
    ''' beside the executable, three other variants copy the icon of their splash form, and any
    ''' other variant keeps the existing icon. Always returns True.
    ''' </summary>
    Public Function DisplayFormIcon(ByRef rfrmCurrent As Form) As Boolean

        Dim frmCurrent As Form

        'Display the correct icon according to the variant being run
        frmCurrent = rfrmCurrent
        With gobjGlobalData.CurrentVariant
            Select Case .VariantType
                Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                    ' The icon file is read from the application directory at run time; this
                    ' routine has no error handler, so a failure here goes to the caller.
                    rfrmCurrent.Icon = New System.Drawing.Icon(My.Application.Info.DirectoryPath & _
                                "\TALMEVIK.ico")
                Case modEnums.qgAppVariantEnum.qgAppVariantDDPay
                    rfrmCurrent.Icon = frmSplashDD.Icon
                Case GalneRen.Payroll.Enums.VariantType.Galralia
                    rfrmCurrent.Icon = frmSplashGalralia.Icon
                Case GalneRen.Payroll.Enums.VariantType.Pastel
                    rfrmCurrent.Icon = frmSplashPastel.Icon
            End Select
        End With

        'tidy up
        frmCurrent = Nothing

        DisplayFormIcon = True

    End Function

    ''' <summary>
    ''' Rebuilds the whole form from the database. Populated is held False throughout, so the many
    ''' control changes made here raise no dirty or reload side effects, and it becomes True only at
    ''' the end. When the beneficiary read succeeds, the list, bank lookup, sort-code combo and type
    ''' combo are filled and the chosen beneficiary is shown; when the read fails, the list is
    ''' emptied, the lookups are still loaded and the form is left in insert mode.
    ''' </summary>
    Private Sub PopulateForm()

        Dim strEntity As String
        Dim lngBeneficiaryIndex As Integer
        lngBeneficiaryIndex = 0
        Const lngDummy As Integer = 0
        Dim blnDummy As Boolean

        On Error GoTo ErrLabel

        Populated = False

        Call modGeneric.SetCursor()

        strEntity = "Beneficiaries"

        mcolBeneficiarys = New clsBeneficiarys
        ' Returns False when the read fails; the Else branch below handles that case by leaving an
        ' empty form ready for a new record.
        If gobjVELRERIX.TorteTecSelectEntities("Beneficiary", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelection, mcolBeneficiarys) Then

            With lstBeneficiaries

                ' In update mode with rows present, the list text is set to the name remembered
                ' after the last save.
                If (.Items.Count > lngDummy) And Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    .Text = Me.BeneficiaryName
                Else
                    If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                    End If

                End If

            End With

            ' Index 0 asks PopulateBeneficiaryList for its default choice rather than a given
            ' position.
            PopulateBeneficiaryList(lngBeneficiaryIndex)
            Me.PopulateLUBanks()
            Me.PopulateLUBanksCombo()
            ' Both combos must be filled before PopulateControlsforBeneficiary, which finds the
            ' beneficiary's type among the combo rows by item data.
            Me.PopulateBeneficiaryTypeCombo()
            ' Relies on PopulateBeneficiaryList having set mobjBeneficiary; with an empty
            ' collection that field keeps whatever it held before.
            blnDummy = Me.PopulateControlsforBeneficiary(CInt((mobjBeneficiary.PKBeneficiary)))
            Call PopulateBankAccountControls(mobjBankAccount)

            ' On the first load in pension mode the form goes straight to a blank new record; the
            ' Dirty assignment inside ModificationAddNew is ignored at this point because
            ' Populated is still False, so the buttons come from the default state set below.
            If Me.PensionMode And Not Me.Initialised Then
                Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                Me.ModificationActions(qgModificationActionEnum.qgModificationActionAddNew)
            Else
                ' Every later reload lands on a saved record, so a following Save updates rather
                ' than inserts.
                Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
            End If

            ' Browsing layout: Save and Undo are off, and Delete is on only when the list has
            ' rows.
            Call Me.EnableControls(qgFormStateEnum.qgFormStateDefault)

        Else
            ' No beneficiaries could be read, so the next Save must insert.
            Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
            lstBeneficiaries.Items.Clear()
            Me.PopulateLUBanks()
            Me.PopulateLUBanksCombo()
            Me.PopulateBeneficiaryTypeCombo()

        End If

        Me.Populated = True

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".PopulateForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Property ModificationMode() As qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As qgModificationModeEnum)
            mlngModificationMode = Value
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
    ''' Setting True switches the buttons to modification state; setting False also puts the mode
    ''' back to Update, because it is cleared after a save or a delete. Both effects are skipped
    ''' entirely while Populated is False, which is what lets code fill controls without marking the
    ''' form dirty.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)

            Dim lngState As qgFormStateEnum

            On Error GoTo ErrLabel

            If Me.Populated Then
                If Value Then lngState = qgFormStateEnum.qgFormStateModification Else lngState = qgFormStateEnum.qgFormStateDefault
                mblnDirty = Value
                If Not Value Then Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                Me.EnableControls(lngState)
            End If

            Exit Property

ErrLabel:
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".Dirty (Property Let)"
                .Raise(Err.Number, .Source, Err.Description)
            End With

        End Set
    End Property

    ''' <summary>
    ''' With an empty argument ValidateControl checks whichever control is active; when that
    ''' control's name matches none of its cases, the result is True and the save goes ahead.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal vstrEventSender As System.Object, ByVal vstrEventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo ErrLabel

        If Me.ValidateControl("") Then Me.ModificationActions(qgModificationActionEnum.qgModificationActionSave)

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".cmdSave_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Enables the buttons for the given state, then applies a second rule on top: a Locked
    ''' beneficiary viewed in update mode shows its name, type and pension box in display colours
    ''' and cannot be deleted, whatever the state chose for Delete.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo ErrLabel

        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault
                cmdAddNew.Enabled = True

                ' Delete needs a row to act on; after the last beneficiary is removed the count is
                ' 0 and Delete stays off.
                If lstBeneficiaries.Items.Count = 0 Then
                    cmdDelete.Enabled = False
                Else
                    cmdDelete.Enabled = True
                End If

                cmdSave.Enabled = False
                cmdUndo.Enabled = False
                cmdClose.Enabled = True

            Case qgFormStateEnum.qgFormStateModification
                cmdAddNew.Enabled = False
                cmdDelete.Enabled = False
                cmdSave.Enabled = True
                cmdUndo.Enabled = True
                cmdClose.Enabled = True

        End Select

        ' AndAlso guards the Nothing case before Locked is read; the rest of the condition uses
        ' And, so the Locked flag and the mode are both evaluated.
        If mobjBeneficiary IsNot Nothing AndAlso mobjBeneficiary.Locked And Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
            Call ShowControlColourTextBox(txtBeneficiary, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourcbo(Me.cboBeneficiaryType, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourControl(chkPension, qgControlTypeEnum.qgControlTypedisplay)

            Me.cmdDelete.Enabled = False

        Else

            Call ShowControlColourTextBox(txtBeneficiary, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourcbo(Me.cboBeneficiaryType, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourControl(chkPension, qgControlTypeEnum.qgControlTypeEdit)
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".EnableControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Fills the list box from mcolBeneficiarys with one DataItem per beneficiary (key plus name),
    ''' selects a row and sets mobjBeneficiary. vlngIndex is 1-based: 0 means no preference and
    ''' selects the first row, and a value past the end selects the last row; for example 5 with 3
    ''' items gives SelectedIndex 2, and 2 gives SelectedIndex 1.
    ''' </summary>
    Private Sub PopulateBeneficiaryList(ByVal vlngIndex As Integer)
        Dim lngListIndex As Integer
        Dim lngListBoxIndex As Integer
        Dim lngItemCount As Integer
        Dim objBeneficiary As clsBeneficiary
        On Error GoTo ErrLabel

        Call modGeneric.SetCursor()

        With lstBeneficiaries
            ' Selecting rows here raises SelectedIndexChanged, but PopulateForm holds Populated
            ' False, so that handler returns without loading anything.
            .Items.Clear()

            For Each objBeneficiary In mcolBeneficiarys.CollectionObj

                lngListBoxIndex = .Items.Add(New DataItem(objBeneficiary.PKBeneficiary, objBeneficiary.Beneficiary))

                If Me.PKBeneficiary = objBeneficiary.PKBeneficiary Then
                    lngListIndex = lngListBoxIndex
                    mobjBeneficiary = objBeneficiary
                End If

                lngItemCount = lngItemCount + 1
                ' lngItemCount is raised to at least 1 before this test, so an index of 0 never
                ' matches and leaves the choice to the key match or the fallback below.
                If lngItemCount = vlngIndex Then

                    mobjBeneficiary = objBeneficiary
                    lngListIndex = vlngIndex

                End If

            Next

            If .Items.Count > 0 Then
                If vlngIndex > 0 Then
                    If vlngIndex > .Items.Count Then
                        .SelectedIndex = .Items.Count - 1
                    Else
                        .SelectedIndex = vlngIndex - 1
                    End If
                Else
                    .SelectedIndex = 0
                End If
            End If

        End With

        ' When no row was chosen, the collection's first item becomes the current beneficiary; an
        ' empty collection leaves mobjBeneficiary unchanged.
        If lngListIndex > 0 Then
            'need to determine whether this is matched up to the text
            'value - or whether the data should be displayed based on any specific criteria
            mobjBeneficiary = mcolBeneficiarys.Item(lngListIndex)
        Else
            If mcolBeneficiarys.Count > 0 Then
                mobjBeneficiary = mcolBeneficiarys.Item(1)
            End If
        End If

        Call modGeneric.SetCursor()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".PopulateBeneficiaryList"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Single dispatcher for the buttons and for PopulateForm's add-new case; Save and Delete also
    ''' clear Dirty afterwards, which restores update mode and the browsing buttons.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        On Error GoTo ErrLabel

        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionAddNew
                Me.ModificationAddNew()
            Case qgModificationActionEnum.qgModificationActionDelete
                Me.ModificationDeleteData()
                ' Runs even when the deletion was refused or failed, returning the buttons to the
                ' browsing state.
                Me.Dirty = False
                'automatically switch to add new mode
                'then they can't click e.g. close by accident
                If lstBeneficiaries.Items.Count = 0 Then
                    ' With no beneficiaries left there is nothing to browse, so the form moves
                    ' straight to a blank new record.
                    Me.ModificationAddNew()
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                End If
            Case qgModificationActionEnum.qgModificationActionClose
                Me.Close()
            Case qgModificationActionEnum.qgModificationActionSave
                ' ModificationSave reloads the form on success, so clearing Dirty here happens on
                ' a populated form and takes effect; on failure Dirty stays True so the user can
                ' correct the fields and save again.
                If Me.ModificationSave = True Then
                    Me.Dirty = False
                End If
                If Me.lstBeneficiaries.SelectedIndex >= 0 Then
                    ' Remembered for PopulateForm, which reads it in update mode.
                    Me.BeneficiaryName = Me.lstBeneficiaries.SelectedItem.ToString()
                Else
                    Me.BeneficiaryName = ""
                End If
            Case qgModificationActionEnum.qgModificationActionUndo
                Me.ModificationUndo()
            Case Else
                'unknown modification action
        End Select

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".ModificationActions"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Clears the fields, ticks Pension when the form runs in pension mode, and marks the form
    ''' dirty so Save and Undo become available; the clearing also raises change handlers, which set
    ''' Dirty themselves only when Populated is True.
    ''' </summary>
    Private Sub ModificationAddNew()

        On Error GoTo ErrLabel

        Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
        Call Me.ClearControls()
        If Me.PensionMode Then Me.chkPension.Checked = True

        Me.Dirty = True
        txtBeneficiary.Focus()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".ModificationAddNew"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Blanks every detail and bank field for a new record; the sort-code selection comes from
    ''' GetListIndexFromValuecbo looked up with an empty value. Returns True unless an error is
    ''' raised.
    ''' </summary>
    Private Function ClearControls() As Boolean

        Dim lngNoIndex As Integer

        On Error GoTo ErrLabel


        txtEmail.Text = ""
        txtTelephone.Text = ""
        txtCompanyAddress1.Text = ""
        txtCompanyAddress2.Text = ""
        txtCompanyAddress3.Text = ""
        txtCompanyAddress4.Text = ""
        txtPostcode.Text = ""
        txtBeneficiary.Text = ""
        cboBeneficiaryType.Text = "(None)"
        chkPension.Checked = False
        txtNOWEmployerIdentifier.Text = ""
        txtNOWPayPointCode.Text = ""
        txtNOWScheme.Text = ""
        txtNOWSchemeCategory.Text = ""
        txtNOWSchemeIndicator.Text = ""

        cboBankSortCode.SelectedIndex = GetListIndexFromValuecbo(cboBankSortCode, "")
        lblBankName.Text = ""
        lblBankBranch.Text = ""
        txtAccountNumber.Text = ""



        'UPGRADE_WARNING: Couldn't resolve default property of object ClearControls. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        ClearControls = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".ClearControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Deletes the selected beneficiary in a fixed order: it reads the record again by key, refuses
    ''' when any pension fund refers to it, and writes a temp-sync delete entry before the actual
    ''' delete. A refused or failed delete leaves the data untouched; a successful one reloads the
    ''' whole form.
    ''' </summary>
    Public Function ModificationDeleteData()

        Dim blnDeleteOK As Boolean
        Dim objPensionFunds As clsPensionFunds
        Dim blnDeletionCancelled As Boolean
        Const strDummy As String = ""
        Dim objBeneficiaries As New clsBeneficiarys
        Dim objBeneficiary As clsBeneficiary
        Dim lngPKBeneficiary As Long
        Dim objListItem As DataItem
        Dim strBeneficiary As String
        Dim clsTemp As New BRASAVEL.clsTempSync

        On Error GoTo ErrLabel

        objBeneficiary = New clsBeneficiary
        blnDeleteOK = True
        blnDeletionCancelled = False

        With lstBeneficiaries
            ' Needs a selected row; cmdDelete_Click only calls this when the list has items.
            objListItem = .Items(.SelectedIndex)
            lngPKBeneficiary = objListItem.ID
            objBeneficiaries = New clsBeneficiarys
            ' The stored record is read again, so the name in messages and the values passed to
            ' temp-sync come from the database rather than from the fields on screen.
            If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", CInt(lngPKBeneficiary), objBeneficiaries) Then
                strBeneficiary = objBeneficiaries.Item(1).Beneficiary
                objBeneficiary = objBeneficiaries.Item(1)

            End If
        End With

        'first check for Pension Funds attached to this Beneficiary
        If gobjVELRERIX.TorteTecSelectEntityByFK("PensionFund", "Beneficiary", CInt(lngPKBeneficiary), objPensionFunds, strDummy) Then
            ' One linked fund is named in the message; more than one is counted instead, for
            ' example three funds give "because 3 Pension Funds are linked to this Beneficiary."
            If objPensionFunds.Count = 1 Then
                DisplayInformationMessage("Deletion cancelled " & _
                                            "because Pension Fund " & _
                                            objPensionFunds.Item(1).PensionFundName & " " & _
                                            "is linked to this Beneficiary.")
                blnDeletionCancelled = True
            ElseIf objPensionFunds.Count > 1 Then
                DisplayInformationMessage("Deletion cancelled " & _
                                            "because " & objPensionFunds.Count & " Pension Funds " & _
                                            "are linked to this Beneficiary.")
                blnDeletionCancelled = True
            End If
        End If

        ' Cancelling returns before the result is assigned; ModificationActions does not read the
        ' result.
        If blnDeletionCancelled Then Exit Function

        'Updating Temp Sync Data -------------------- 
        If Not clsTemp.SaveTempSyncDeleteForEntity("Beneficiary", CInt(objBeneficiary.PKBeneficiary), objBeneficiary.WPKBeneficiary, CInt(objBeneficiary.enmPortalRowStatus), CInt(gobjGlobalData.CurrentCompany.WPKCompany)) Then
            blnDeleteOK = False
        End If

        If blnDeleteOK Then
            blnDeleteOK = gobjVELRERIX.TorteTecDeleteEntity("Beneficiary", objBeneficiaries.Item(1))

            If blnDeleteOK Then
                DisplayInformationMessage(strBeneficiary & " deleted by user request")

                'repopulate the form
                Call Me.PopulateForm()
            Else
                DisplayInformationMessage(strBeneficiary & " could not be deleted")
            End If

        End If

        ModificationDeleteData = blnDeleteOK

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".ModificationDeleteData"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Checks the sort code, then the name, and only when both pass writes the record through
    ''' InsertData or UpdateData according to the mode; each failed check shows its own message and
    ''' moves focus. Returns True only when the write succeeded, after which the form has been
    ''' reloaded. It has no error handler, so errors rise to ModificationActions.
    ''' </summary>
    Public Function ModificationSave()
        Dim objBeneficiary As clsBeneficiary
        Dim lngPKBeneficiary As Long
        Dim vobjLUBank As Object
        Dim blnValid As Boolean
        Dim blnAdd As Boolean = True
        Dim blnSortCodeFound As Boolean = False

        ' Blank or exactly six characters pass this first test; for example "12345" fails, while
        ' "123456" goes on to the lookup below.
        If Len(cboBankSortCode.Text) <> 6 And Len(cboBankSortCode.Text) <> 0 Then
            blnAdd = False
            DisplayValidationMessage("Please enter a Sort Code from the dropdown list.")
            cboBankSortCode.Focus()
        End If
        ' The text must equal a sort code in the bank lookup; an empty entry is accepted only when
        ' the lookup itself holds an empty code, and then the combo's first item is selected.
        For Each vobjLUBank In mcolLUBanks.CollectionObj
            If vobjLUBank.BankSortCode = cboBankSortCode.Text Then
                blnSortCodeFound = True
                If vobjLUBank.BankSortCode = "" Then
                    cboBankSortCode.SelectedIndex = 0
                End If
                Exit For
            End If
        Next

        ' Skipped when the length test already failed, so the same message is not shown twice.
        If blnAdd And Not blnSortCodeFound Then
            blnAdd = False
            DisplayValidationMessage("Please enter a Sort Code from the dropdown list.")
            cboBankSortCode.Focus()
        End If

        ' Trimmed, so a name made only of spaces counts as empty; this check still runs and shows
        ' its message after a sort-code failure.
        blnValid = (Len(Trim(txtBeneficiary.Text)) <> 0)
        If Not blnValid Then
            blnAdd = False
            Call DisplayValidationMessage("Please enter a Beneficiary name.")
            txtBeneficiary.Focus()
        End If

        If Not blnAdd Then
            ModificationSave = False
            Exit Function
        End If

        ModificationSave = True

        Select Case Me.ModificationMode
            Case qgModificationModeEnum.qgModificationModeInsert

                ' Both branches reload the form after a successful write, so the list shows the
                ' new or renamed beneficiary.
                If Me.InsertData Then
                    ModificationSave = True
                    Me.PopulateForm()
                Else
                    ModificationSave = False
                End If

            Case qgModificationModeEnum.qgModificationModeUpdate

                If Me.UpdateData Then
                    ModificationSave = True
                    Me.PopulateForm()
                Else
                    ModificationSave = False
                End If
        End Select

    End Function

    ''' <summary>
    ''' Undo discards the edits by reloading the whole form from the database through PopulateForm,
    ''' which, when the read succeeds, also resets the buttons to the browsing state.
    ''' </summary>
    Public Function ModificationUndo()
        On Error GoTo ErrLabel
        Call Me.PopulateForm()
        ModificationUndo = True
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".ModificationUndo"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Reads one beneficiary by key and copies its fields, type and pension and default flags into
    ''' the controls, loading its bank account into mobjBankAccount; the bank controls themselves
    ''' are left to PopulateBankAccountControls. Populated is saved, held False and restored so
    ''' these assignments do not mark the form dirty. When the read fails nothing changes and True
    ''' is still returned.
    ''' </summary>
    Public Function PopulateControlsforBeneficiary(ByVal vlngPKBeneficiary As Integer) As Boolean

        Dim lngPKBankAccount As Integer
        Dim objBankAccounts As clsBankAccounts
        Dim objBeneficiary As clsBeneficiary
        Dim objBeneficiarys As New clsBeneficiarys
        Dim blnDummy As Boolean
        Dim blnPopulated As Boolean

        On Error GoTo ErrLabel

        blnPopulated = Me.Populated

        Me.Populated = False


        If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", vlngPKBeneficiary, objBeneficiarys) Then

            objBeneficiary = objBeneficiarys.Item(1)
            mobjBeneficiary = objBeneficiarys.Item(1)

            'populate the Beneficiary Type combo box
            With Me.cboBeneficiaryType
                ' The type combo must already be filled; the stored type key is matched against
                ' item data to find the row.
                .SelectedIndex = GetListIndexFromItemDataCbo(Me.cboBeneficiaryType, CInt(mobjBeneficiary.FKBeneficiaryType))
            End With

            With objBeneficiary
                Me.txtEmail.Text = .Email
                Me.txtTelephone.Text = .PhoneNumber
                Me.txtBeneficiary.Text = .Beneficiary
                Me.txtNOWEmployerIdentifier.Text = .NOWEmployerIdentifier
                Me.txtNOWPayPointCode.Text = .NOWPayPointCode
                Me.txtNOWScheme.Text = .NOWScheme
                Me.txtNOWSchemeCategory.Text = .NOWSchemeCategory
                Me.txtNOWSchemeIndicator.Text = .NOWSchemeIndicator
                Me.txtNESTEmployerRef.Text = .NESTEmployerRef
                Me.txtCompanyAddress1.Text = .Address1
                Me.txtCompanyAddress2.Text = .Address2
                Me.txtCompanyAddress3.Text = .Address3
                Me.txtCompanyAddress4.Text = .Address4
                Me.txtPostcode.Text = .Postcode
                'Fault 3680
                'Need to set label text for yes or no as it wont default correctly
                If .Pensions = True Then
                    chkPension.Checked = True
                Else
                    chkPension.Checked = False
                End If
                If .DefaultRecord = True Then
                    chkDefaultBeneficiaries.Checked = True
                Else
                    chkDefaultBeneficiaries.Checked = False
                End If

                lngPKBankAccount = .FKBankAccount

                ' A key of 0 or less means the beneficiary has no account, so mobjBankAccount is
                ' cleared and a later update inserts a new account.
                If lngPKBankAccount > 0 Then
                    objBankAccounts = New clsBankAccounts
                    gobjVELRERIX.TorteTecSelectEntity("BankAccount", lngPKBankAccount, objBankAccounts)
                    blnDummy = True
                    mobjBankAccount = objBankAccounts.Item(1)
                Else
                    mobjBankAccount = Nothing
                End If

            End With

            ' The record now on screen came from the database, so Save must update it.
            Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate

        End If

        Me.Populated = blnPopulated

        PopulateControlsforBeneficiary = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".PopulateControlsforBeneficiary"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Checks one field by name and shows a message when it fails; with no name, the active
    ''' control's name is used, and names matching no case pass. Returns False on failure, and in
    ''' the sort-code case returns as soon as the answer is known.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
        'Must always assume that control can't be validated
        'Desire to prove assumption false
        Dim strTempData As String = ""
        'UPGRADE_WARNING: Couldn't resolve default property of object ValidateControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        ValidateControl = True
        Dim lngCharPointer As Integer
        Dim lngPostCodeCharPointer As Integer
        Dim strCurrentControl As String
        Dim strPostCode As String
        Dim vobjLUBank As Object

        On Error GoTo ErrLabel

        'get current control name
        With Me.ActiveControl
            If vstrControlName <> "" Then
                strCurrentControl = vstrControlName
            Else
                strCurrentControl = .Name
            End If
        End With

        Select Case strCurrentControl
            Case "txtTelephone"
                If Len(txtTelephone.Text) > 0 Then
                    ' Spaces are dropped first, so a number typed in groups is judged on its other
                    ' characters only; for example "01234 567890" is tested as "01234567890".
                    For lngCharPointer = 1 To Len(txtTelephone.Text)
                        If Mid(txtTelephone.Text, lngCharPointer, 1) <> " " Then
                            strTempData = strTempData & Mid(txtTelephone.Text, lngCharPointer, 1)
                        End If
                    Next lngCharPointer
                    'Fault 4222
                    'switch of IsNumeric and replace with new function that will not 'Do UK stuff'
                    'that will not give desired result
                    If Not IsNumericNet(strTempData) Then
                        ' The control name minus its first three characters gives the label:
                        ' "txtTelephone" has 12 characters, so the right 9, "Telephone", start the
                        ' message.
                        Call DisplayWarningMessage(RightString(txtTelephone.Name, Len(txtTelephone.Name) - 3) & " number is not valid")
                        'UPGRADE_WARNING: Couldn't resolve default property of object ValidateControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        ValidateControl = False
                    End If
                End If

            Case "txtEmail"
                If Not ValidateEmailAddress(txtEmail.Text) Then
                    DisplayWarningMessage("Email Address is not valid")
                    ValidateControl = False
                End If

            Case "cboBankSortCode"

                'Bank Sort Code
                'UPGRADE_WARNING: Couldn't resolve default property of object cboBankSortCode.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If Len(cboBankSortCode.Text) <> 6 And Len(cboBankSortCode.Text) <> 0 Then
                    Call DisplayValidationMessage("Please Enter a 6 digit Sort Code")
                    cboBankSortCode.Focus()
                    'UPGRADE_WARNING: Couldn't resolve default property of object ValidateControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    ValidateControl = (False)
                    Exit Function
                End If

                ' Only a code found in the bank lookup passes; the loop returns True on the first
                ' match.
                For Each vobjLUBank In mcolLUBanks.CollectionObj
                    'UPGRADE_WARNING: Couldn't resolve default property of object cboBankSortCode.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If vobjLUBank.BankSortCode = cboBankSortCode.Text Then
                        'UPGRADE_WARNING: Couldn't resolve default property of object ValidateControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        ValidateControl = True
                        If vobjLUBank.BankSortCode = "" Then
                            cboBankSortCode.SelectedIndex = 0
                        End If
                        Exit Function
                    End If
                Next

                Call DisplayValidationMessage("Please enter a Sort Code from the dropdown list.")
                cboBankSortCode.Focus()
                'UPGRADE_WARNING: Couldn't resolve default property of object ValidateControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ValidateControl = (False)
                Exit Function

            Case "txtPostcode"
                If Not CheckPostcode(txtPostcode.Text) Then
                    DisplayValidationMessage("Invalid UK postcode. Non UK postcodes should be entered into address line 4.")
                    'UPGRADE_WARNING: Couldn't resolve default property of object ValidateControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    ValidateControl = (False)
                End If

            Case "txtNESTEmployerRef"

                Dim strEmployerRef As String

                strEmployerRef = Trim(txtNESTEmployerRef.Text)
                If strEmployerRef <> "" Then
                    ' An empty reference is allowed; otherwise it must be 9 characters long after
                    ' trimming, and the KeyPress handler already filters typed keys through
                    ' ValidDigit.
                    If txtNESTEmployerRef.Text.Trim.Length <> 9 Then
                        DisplayValidationMessage("Employer Reference must be 9 digits in length")
                        SelectText(txtNESTEmployerRef)
                        'UPGRADE_WARNING: Couldn't resolve default property of object ValidateControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        ValidateControl = False
                    End If
                End If

        End Select

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBeneficiaries.ValidateControl"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a new bank account and then the beneficiary that points at it, inside one
    ''' transaction: the transaction is committed only when both inserts succeed and rolled back
    ''' otherwise, so a failed beneficiary insert also undoes the account insert. Any message is
    ''' shown here and False returned.
    ''' </summary>
    Private Function InsertData() As Boolean

        Dim lngPKBankAccount As Long
        Dim objBeneficiary As clsBeneficiary
        Dim lngPKBeneficiary As Long
        Dim intPortalRowStatus As Integer
        Dim strError As String = ""
        Dim blnInTransaction As Boolean
        Dim blnDummy As Boolean
        Dim lngErrNumber As Integer
        Dim strErrSource As String
        Dim strErrDescription As String

        On Error GoTo ErrLabel

        InsertData = False


        'Open transaction
        'If begin transaction successful carry on else display error

        If gobjVELRERIX.TorteTecBeginTransaction Then
            blnInTransaction = True

            'insert new bank account to get PK to use as Beneficiary.FKBankAccount

            If InsertBankAccount(lngPKBankAccount) Then

                objBeneficiary = New clsBeneficiary
                If CopyControlsToBeneficiaryObject(objBeneficiary, lngPKBankAccount) Then

                    objBeneficiary.FKBankAccount = lngPKBankAccount
                    If gobjVELRERIX.TorteTecInsertEntity("Beneficiary", objBeneficiary, lngPKBeneficiary) Then
                        InsertData = True
                    Else
                        InsertData = False
                        strError = "Bank Account could not be inserted"
                    End If

                End If

            Else

                InsertData = False
                strError = "Beneficiary could not be inserted"

            End If

            ' Commit or rollback is chosen from the result so far; a failed commit turns a success
            ' into False.
            If InsertData Then
                'everything OK so commit transaction
                If Not gobjVELRERIX.TorteTecCommitTransaction Then
                    strError = "Failed to commit transaction"
                    InsertData = (False)
                End If
            Else
                'problem so rollback the transaction
                If Not gobjVELRERIX.TorteTecRollbackTransaction Then
                    strError = "Failed to rollback the transaction"
                    InsertData = (False)
                End If
            End If
            ' Cleared once commit or rollback has been attempted, so the error handler does not
            ' roll back a second time.
            blnInTransaction = False
        Else
            strError = "Failed to open transaction"
        End If

        If Not InsertData Then
            If strError <> "" Then
                DisplayInformationMessage(strError)
            End If
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".InsertData"
            ' The error details are copied out before the rollback call, so that call cannot
            ' replace them before they are raised again.
            lngErrNumber = .Number
            strErrSource = .Source
            strErrDescription = .Description
        End With
        ' An open transaction is rolled back before the error is passed on.
        If blnInTransaction Then blnDummy = gobjVELRERIX.TorteTecRollbackTransaction
        Err.Raise(lngErrNumber, strErrSource, strErrDescription)

    End Function

    ''' <summary>
    ''' Writes the form fields into the given beneficiary and links it to the given account key. The
    ''' beneficiary type is only written when a row is selected in the type combo, so with no
    ''' selection the object keeps its earlier type. A record marked Sent to the portal is switched
    ''' to SendAndUpdate, and other portal statuses are left as they are. Returns True or raises.
    ''' </summary>
    Public Function CopyControlsToBeneficiaryObject(ByRef robjBeneficiary As clsBeneficiary, ByVal vlngPKBankAccount As Long) As Boolean

        Dim objBeneficiary As clsBeneficiary
        Dim objListItem As DataItem

        On Error GoTo ErrLabel

        objBeneficiary = robjBeneficiary

        With objBeneficiary

            .PhoneNumber = txtTelephone.Text
            .Beneficiary = txtBeneficiary.Text

            If Me.cboBeneficiaryType.Items.Count <> -1 Then
                If Me.cboBeneficiaryType.SelectedIndex <> -1 Then
                    objListItem = CType(Me.cboBeneficiaryType.Items(Me.cboBeneficiaryType.SelectedIndex), DataItem)
                    .FKBeneficiaryType = CLng(objListItem.ID)
                End If
            End If

            .Email = txtEmail.Text
            .Address1 = txtCompanyAddress1.Text
            .Address2 = txtCompanyAddress2.Text
            .Address3 = txtCompanyAddress3.Text
            .Address4 = txtCompanyAddress4.Text
            .Postcode = txtPostcode.Text
            'Fault 3468
            'Now using check boxes instead of combo boxes for yes/no fields
            If chkPension.Checked Then
                .Pensions = True
            Else
                .Pensions = False
            End If
            If chkDefaultBeneficiaries.Checked Then
                .DefaultRecord = True
            Else
                .DefaultRecord = False
            End If
            .FKBankAccount = vlngPKBankAccount
            .NOWEmployerIdentifier = Me.txtNOWEmployerIdentifier.Text
            .NOWPayPointCode = Me.txtNOWPayPointCode.Text
            .NOWScheme = Me.txtNOWScheme.Text
            .NOWSchemeCategory = Me.txtNOWSchemeCategory.Text
            .NOWSchemeIndicator = Me.txtNOWSchemeIndicator.Text
            .NESTEmployerRef = Me.txtNESTEmployerRef.Text
            If objBeneficiary.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                objBeneficiary.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
            End If
        End With


        CopyControlsToBeneficiaryObject = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".CopyControlsToBeneficiaryObject "
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Updates the on-screen beneficiary in one transaction: its existing bank account is updated,
    ''' or a new one inserted when it had none, then the beneficiary is rewritten with that account
    ''' key. The transaction is committed only when every step succeeded; otherwise it is rolled
    ''' back and a message shown. Returns False on any failure.
    ''' </summary>
    Private Function UpdateData() As Boolean

        Dim lngPKBankAccount As Long = 0
        Dim objBeneficiary As clsBeneficiary
        Dim lngPKBeneficiary As Long
        Dim strError As String = ""

        'assume success until find otherwise
        On Error GoTo ErrLabel
        UpdateData = True

        'open transaction
        'If begin transaction successful carry on else display error

        If gobjVELRERIX.TorteTecBeginTransaction Then

            'update or insert bank account to get PK to use as Beneficiary.FKBankAccount

            If Not mobjBankAccount Is Nothing Then
                ' The key is taken from the loaded account and used both for UpdateBankAccount and
                ' as the beneficiary's FKBankAccount.
                lngPKBankAccount = mobjBankAccount.PKBankAccount
                If UpdateBankAccount(lngPKBankAccount) = False Then
                    UpdateData = False
                    strError = "Bank Account could not be updated"
                End If
            Else
                ' InsertBankAccount fills lngPKBankAccount with the new key, which the beneficiary
                ' then stores.
                UpdateData = InsertBankAccount(lngPKBankAccount)
            End If

            objBeneficiary = mobjBeneficiary
            ' AndAlso stops the field copy when the account step already failed.
            If UpdateData AndAlso CopyControlsToBeneficiaryObject(objBeneficiary, lngPKBankAccount) Then

                ' The loaded record is updated in place, so a field with no control on this form
                ' keeps its stored value.
                objBeneficiary.PKBeneficiary = mobjBeneficiary.PKBeneficiary
                If gobjVELRERIX.TorteTecUpdateEntity("Beneficiary", objBeneficiary) Then
                    UpdateData = (True)
                Else
                    UpdateData = (False)
                    strError = "Beneficiary could not be updated"
                End If
            Else
                UpdateData = (False)
                strError = "Beneficiary could not be updated"
            End If

            If UpdateData Then
                'everything OK so commit transaction
                If Not gobjVELRERIX.TorteTecCommitTransaction Then
                    strError = "Failed to commit transaction"
                    UpdateData = (False)
                End If
            Else
                'problem so rollback the transaction
                If Not gobjVELRERIX.TorteTecRollbackTransaction Then
                    strError = "Failed to rollback the transaction"
                    UpdateData = (False)
                Else
                    strError = "Failed to commit transaction"
                End If
            End If
        Else
            strError = "Failed to open transaction"
        End If

        If Not UpdateData Then
            If strError <> "" Then
                DisplayInformationMessage(strError)
            End If
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".UpdateData"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Loads the clicked beneficiary into the fields and bank controls and resets the buttons.
    ''' Skipped while Populated is False, which is the case whenever code changes the selection
    ''' during a reload; Populated is also held False during this load so the field changes do not
    ''' mark the form dirty.
    ''' </summary>
    Private Sub lstBeneficiaries_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstBeneficiaries.SelectedIndexChanged

        Dim objListItem As DataItem
        Dim lngPKBeneficiary As Integer
        Dim blnDummy As Boolean

        On Error GoTo ErrLabel

        If Not Me.Populated Then Exit Sub

        Populated = (False)

        With lstBeneficiaries
            ' Needs SelectedIndex of 0 or more; with -1 reading the item raises, and the error is
            ' shown to the user below.
            objListItem = .Items(.SelectedIndex)
            lngPKBeneficiary = objListItem.ID
        End With

        ' The result is not checked; PopulateControlsforBeneficiary returns True even when its
        ' read fails.
        blnDummy = PopulateControlsforBeneficiary(lngPKBeneficiary)

        ' Uses mobjBankAccount as just set by PopulateControlsforBeneficiary, so the bank controls
        ' follow the account loaded above.
        Call PopulateBankAccountControls(mobjBankAccount)

        Call Me.EnableControls(qgFormStateEnum.qgFormStateDefault)

        Populated = (True)

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".lstBeneficiaries_SelectedIndexChanged"
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub txtBeneficiary_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBeneficiary.Enter
        Call SelectText(txtBeneficiary)

    End Sub

    ''' <summary>
    ''' Change handlers like this one mark the form dirty only once it is populated, so filling the
    ''' fields from code does not enable Save.
    ''' </summary>
    Private Sub txtBeneficiary_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBeneficiary.TextChanged
        If Me.Populated Then Me.Dirty = True
    End Sub

    Private Sub chkPension_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPension.CheckedChanged
        If Me.Populated Then Me.Dirty = True
    End Sub

    Private Sub txtTelephone_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephone.TextChanged
        If Me.Populated Then Me.Dirty = True
    End Sub

    Private Sub txtEmail_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmail.TextChanged
        If Me.Populated Then Me.Dirty = True
    End Sub

    Private Sub txtCompanyAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyAddress1.Enter
        ' Code to automatically select the text in a control when the user tabs in. Performance do not attempt
        ' to do this for a ComboBox on an MDI Form.
        Call SelectText(txtCompanyAddress1)
    End Sub
    Private Sub txtCompanyAddress1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyAddress1.TextChanged
        If Me.Populated Then Me.Dirty = True
    End Sub

    Private Sub txtCompanyAddress2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyAddress2.Enter
        ' Code to automatically select the text in a control when the user tabs in. Performance do not attempt
        ' to do this for a ComboBox on an MDI Form.
        Call SelectText(txtCompanyAddress2)
    End Sub

    Private Sub txtCompanyAddress2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyAddress2.TextChanged
        If Me.Populated Then Me.Dirty = True
    End Sub

    Private Sub txtCompanyAddress3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyAddress3.Enter
        ' Code to automatically select the text in a control when the user tabs in. Performance do not attempt
        ' to do this for a ComboBox on an MDI Form.
        Call SelectText(txtCompanyAddress3)
    End Sub

    Private Sub txtCompanyAddress3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyAddress3.TextChanged
        If Me.Populated Then Me.Dirty = True
    End Sub

    Private Sub txtCompanyAddress4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyAddress4.Enter
        ' Code to automatically select the text in a control when the user tabs in. Performance do not attempt
        ' to do this for a ComboBox on an MDI Form.
        Call SelectText(txtCompanyAddress4)
    End Sub

    Private Sub txtCompanyAddress4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyAddress4.TextChanged
        If Me.Populated Then Me.Dirty = True
    End Sub

    Private Sub txtPostcode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostcode.Enter
        ' Code to automatically select the text in a control when the user tabs in. Performance do not attempt
        ' to do this for a ComboBox on an MDI Form.
        Call SelectText(txtPostcode)
    End Sub

    Private Sub txtPostcode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPostcode.TextChanged
        If Me.Populated Then Me.Dirty = True
    End Sub

    ''' <summary>
    ''' Cancelling Validating keeps focus in the field until its value passes ValidateControl.
    ''' </summary>
    Private Sub txtTelephone_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTelephone.Validating
        ' Starts from the incoming Cancel value, so a cancel already set elsewhere is kept.
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not Me.ValidateControl("txtTelephone") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtEmail_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmail.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not Me.ValidateControl("txtEmail") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub cmdClose_Click(ByVal vstrEventSender As System.Object, ByVal vstrEventArgs As System.EventArgs) Handles cmdClose.Click
        Me.ModificationActions(qgModificationActionEnum.qgModificationActionClose)

    End Sub

    Private Sub cmdAddNew_Click(ByVal vstrEventSender As System.Object, ByVal vstrEventArgs As System.EventArgs) Handles cmdAddNew.Click

        On Error GoTo ErrLabel

        Call Me.ModificationActions(qgModificationActionEnum.qgModificationActionAddNew)


        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".cmdAddNew_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cmdUndo_Click(ByVal vstrEventSender As System.Object, ByVal vstrEventArgs As System.EventArgs) Handles cmdUndo.Click

        On Error GoTo ErrLabel

        Call Me.ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".cmdUndo_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cmdDelete_Click(ByVal vstrEventSender As System.Object, ByVal vstrEventArgs As System.EventArgs) Handles cmdDelete.Click

        On Error GoTo ErrLabel

        ' An empty list has no selected row for ModificationDeleteData to read.
        If lstBeneficiaries.Items.Count > 0 Then
            Call Me.ModificationActions(qgModificationActionEnum.qgModificationActionDelete)
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".cmdDelete_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Fills the sort-code combo from mcolLUBanks, keeping each bank's key as item data and its
    ''' sort code as text, in the order of the collection, which PopulateLUBanks sorts by sort code.
    ''' </summary>
    Private Sub PopulateLUBanksCombo()
        Dim objLUBank As clsLUBank
        Dim objListItem As Object


        On Error GoTo ErrLabel

        Call SetCursor()

        With cboBankSortCode
            .Items.Clear()

            For Each objLUBank In mcolLUBanks.CollectionObj

                objListItem = .Items.Add(New DataItem((objLUBank.PKLUBank), objLUBank.BankSortCode))

            Next

        End With

        Call SetCursor()

        Exit Sub

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".PopulateLUBanksCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Sub

    ''' <summary>
    ''' Reads all beneficiary types and lists them with their keys as item data; the read result is
    ''' not checked, so the combo shows whatever the collection holds.
    ''' </summary>
    Private Sub PopulateBeneficiaryTypeCombo()
        Dim objBeneficiaryType As clsBeneficiaryType
        Dim objListItem As Object
        Dim colBenfType As clsBeneficiaryTypes
        Dim blnDummy As Boolean


        On Error GoTo ErrLabel

        Call SetCursor()

        colBenfType = New clsBeneficiaryTypes
        blnDummy = gobjVELRERIX.TorteTecSelectEntities("BeneficiaryType", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelection, colBenfType)

        With cboBeneficiaryType
            .Items.Clear()

            For Each objBeneficiaryType In colBenfType.CollectionObj

                objListItem = .Items.Add(New DataItem((objBeneficiaryType.PKBeneficiaryType), objBeneficiaryType.BeneficiaryType))

            Next

        End With

        Call SetCursor()

        Exit Sub

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".PopulateBeneficiaryTypeCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Needs a selected sort code: with SelectedIndex -1, reading the item raises. The item data is
    ''' the bank's lookup key, not the sort code text, and that key goes into FKLUBank.
    ''' </summary>
    Private Function CopyControlsToBankAccountObject(ByRef robjBankAccount As clsBankAccount) As Boolean
        ' Purpose : To put the data on the form into a bankaccount object.
        '           The bankaccount object passed here is then passed back to the function that
        '           called it and the bankaccount object can then be updated in the database

        Dim objBankAccount As clsBankAccount
        Dim objListItem As DataItem
        Dim lngBankSortCode As Long

        On Error GoTo ErrLabel

        objBankAccount = robjBankAccount

        With objBankAccount

            objListItem = CType(Me.cboBankSortCode.Items(Me.cboBankSortCode.SelectedIndex), DataItem)

            ' ID is the PKLUBank that PopulateLUBanksCombo stored in each item.
            lngBankSortCode = CLng(objListItem.ID)

            .FKLUBank = lngBankSortCode

            .BankAccountNo = Trim(txtAccountNumber.Text)
            .BankAccountName = ""

        End With

        CopyControlsToBankAccountObject = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".CopyControlsToBankAccountObject"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' After each key except Left, Right, Delete and Backspace, tries to match the typed text to a
    ''' known sort code; when there is no match and six characters have been typed, offers to add a
    ''' bank, then reloads the lookup and shows the code the bank form hands back.
    ''' </summary>
    Private Sub cboBankSortCode_KeyUp(sender As Object, e As KeyEventArgs) Handles cboBankSortCode.KeyUp
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        Dim strSearch As String
        Dim objFrm As frmBankMaintenance

        On Error GoTo ErrLabel

        strSearch = cboBankSortCode.Text

        ' Cursor and deletion keys are skipped, so moving through or shortening the text does not
        ' trigger a lookup or the add-bank prompt.
        If KeyCode <> System.Windows.Forms.Keys.Left And _
                KeyCode <> System.Windows.Forms.Keys.Right And _
                KeyCode <> System.Windows.Forms.Keys.Delete And _
                KeyCode <> System.Windows.Forms.Keys.Back Then

            If Not modMain.SetComboSortCode(Me.cboBankSortCode, strSearch, mcolLUBanks) Then

                ' Only a full six-character code is offered for adding; for example "12345" stays
                ' silent while an unknown "123456" prompts.
                If Len(cboBankSortCode.Text) = 6 Then
                    Const strMsg As String = "Do you want to add a new Bank?"
                    If MsgBox(strMsg, MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        objFrm = New frmBankMaintenance
                        With objFrm
                            .NewSortCode = strSearch
                            Call .ShowDialog()
                            ' The bank form may hand back a changed or empty code; only a
                            ' non-empty one is written back to the combo.
                            strSearch = .NewSortCode
                            .Dispose()
                        End With

                        objFrm = Nothing
                        'refresh list of LU Bank
                        Call RefreshLUBanks()

                        'set combo to selcted bank
                        If strSearch IsNot Nothing Then
                            If strSearch.Length > 0 Then
                                cboBankSortCode.Text = strSearch
                            End If
                        End If

                    End If
                End If

            End If
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".cboBankSortCode_KeyUp"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Reloads the bank lookup and combo, then reselects: the current account's bank when there is
    ''' one, otherwise the last row, and refreshes the bank name and branch labels when a row ends
    ''' up selected. Returns True even when the lookup read failed, in which case nothing else
    ''' changes.
    ''' </summary>
    Public Function RefreshLUBanks() As Boolean
        Dim lngDummy As Integer
        Dim objBankAccounts As clsBankAccounts
        Dim vcolSortFields As Collection
        Dim vcolReturnFields As Collection
        Dim objBankAccount As clsBankAccount

        On Error GoTo ErrLabel

        If Me.PopulateLUBanks Then
            Me.PopulateLUBanksCombo()

            With Me.cboBankSortCode
                If mobjBankAccount Is Nothing Then
                    vcolReturnFields = New Collection
                    vcolReturnFields.Add("PKBankAccount")
                    vcolSortFields = New Collection
                    objBankAccount = New clsBankAccount
                    vcolSortFields.Add(objBankAccount.PKBankAccount)
                    If objBankAccount.PKBankAccount <> 0 Then
                        objBankAccounts = New clsBankAccounts
                        If gobjVELRERIX.TorteTecSelectEntities("BankAccount", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelection, objBankAccounts, vcolReturnFields) Then
                            'Just get PKLUBank for this BankAccount
                            'Fault 16888
                            IdentifyBankAccountRecord("", objBankAccounts, lngDummy)
                            mobjBankAccount = objBankAccounts.Item(1)
                        End If
                    End If
                End If
                ' An empty combo has no row to select.
                If .Items.Count > 0 Then
                    If mobjBankAccount Is Nothing Then
                        .SelectedIndex = .Items.Count - 1
                    Else
                        .SelectedIndex = GetListIndexFromItemDataCbo(Me.cboBankSortCode, mobjBankAccount.FKLUBank)
                    End If
                    If .SelectedIndex <> -1 Then
                        Call PopulateLabelsforLUBank(Me.cboBankSortCode, lblBankName, lblBankBranch, mcolLUBanks)
                    End If
                End If
            End With
        End If

        RefreshLUBanks = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".RefreshLUBanks"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Skipped while code fills the form; otherwise the bank name and branch labels follow the
    ''' chosen sort code and the form becomes dirty.
    ''' </summary>
    Private Sub cboBankSortCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBankSortCode.SelectedIndexChanged

        On Error GoTo ErrLabel

        If Me.Populated Then

            PopulateLabelsforLUBank(cboBankSortCode, lblBankName, lblBankBranch, mcolLUBanks)

            If cboBankSortCode.Text.Trim = "" Then
            End If

            Me.Dirty = True
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".cboBankSortCode_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Opens bank maintenance modally and, once it closes, reloads the lookup so a bank added there
    ''' can be chosen.
    ''' </summary>
    Private Sub cmdAddBank_Click(ByVal vstrEventSender As System.Object, ByVal vstrEventArgs As System.EventArgs) Handles cmdAddBank.Click

        Dim objFrm As frmBankMaintenance

        On Error GoTo ErrLabel

        objFrm = New frmBankMaintenance
        With objFrm
            Call .ShowDialog()
            .Dispose()
        End With

        objFrm = Nothing

        Me.RefreshLUBanks()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".cmdAddBank_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Replaces mcolLUBanks with a fresh read of all banks sorted by strBankSortCode; returns the
    ''' read's success, which RefreshLUBanks uses to decide whether to rebuild the combo.
    ''' </summary>
    Private Function PopulateLUBanks() As Boolean
        'To populate the field mcolBanks with a collection of Banks


        Dim vcolSortFields As Collection

        On Error GoTo ErrLabel

        Call SetCursor()

        mcolLUBanks = Nothing
        mcolLUBanks = New clsLUBanks
        vcolSortFields = New Collection
        vcolSortFields.Add("strBankSortCode")

        PopulateLUBanks = gobjVELRERIX.TorteTecSelectEntities("LUBank", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelection, mcolLUBanks, vcolSortFields)

        Call SetCursor()

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".PopulateLUBanks"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Shows an account's number, selects its bank in the sort-code combo and fills the bank name
    ''' and branch labels; with Nothing it changes no controls. The combo must already hold the
    ''' lookup rows, since the row is found by the account's FKLUBank.
    ''' </summary>
    Private Function PopulateBankAccountControls(ByVal vobjBankAccount As clsBankAccount) As Boolean

        Dim objBankAccount As clsBankAccount


        On Error GoTo ErrLabel

        If Not vobjBankAccount Is Nothing Then

            objBankAccount = vobjBankAccount

            Call ShowControlColourTextBox(txtAccountNumber, qgControlTypeEnum.qgControlTypedisplay)
            txtAccountNumber.Text = RTrim(objBankAccount.BankAccountNo)

            With cboBankSortCode
                cboBankSortCode.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboBankSortCode, CInt(objBankAccount.FKLUBank))
            End With

            ' mcolLUBanks is read again here, without sort fields, before the labels are filled
            ' from it.
            mcolLUBanks = New clsLUBanks

            gobjVELRERIX.TorteTecSelectEntities("LUBank", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelection, mcolLUBanks)

            Call PopulateLabelsforLUBank(Me.cboBankSortCode, Me.lblBankName, Me.lblBankBranch, mcolLUBanks)

            objBankAccount = Nothing
        End If

        PopulateBankAccountControls = True

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".PopulateBankAccountControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds a bank account from the controls, validates it and, when valid, inserts it and
    ''' returns its new key through rlngPKBankAccount. The new object becomes mobjBankAccount before
    ''' validation, whatever the outcome.
    ''' </summary>
    Public Function InsertBankAccount(ByRef rlngPKBankAccount As Integer) As Boolean

        Dim objBankAccount As clsBankAccount
        Dim objbankaccounts As clsBankAccounts
        Dim objErrors As New clsTALMEVIKErrors
        Dim objErrorControl As New System.Windows.Forms.Control

        On Error GoTo ErrLabel

        objBankAccount = New clsBankAccount
        If CopyControlsToBankAccountObject(objBankAccount) Then

            mobjBankAccount = objBankAccount
            If gobjVELRERIX.TorteTecValidateBankAccount(objBankAccount, objErrors) Then
                InsertBankAccount = (True)
            Else
                ' The current result is handed to the error display; when the first reported error
                ' is advisory the result is then forced to False, so the account is not inserted.
                DisplayTorteTec2ValidationErrors(objErrors, "Insert new", InsertBankAccount, False)
                If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceAdvisory Then
                    InsertBankAccount = (False)
                End If
            End If

        Else
            InsertBankAccount = (False)
        End If

        ' The insert runs only after validation passed, and its result becomes the function
        ' result.
        If InsertBankAccount Then
            InsertBankAccount = gobjVELRERIX.TorteTecInsertEntity("BankAccount", objBankAccount, rlngPKBankAccount)
        Else
            InsertBankAccount = (False)
        End If

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".InsertBankAccount"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the account by key, requires exactly one match, copies the sort code and account
    ''' number onto it, validates and updates it. A failed read, or zero or several matches, shows a
    ''' message and returns False.
    ''' </summary>
    Private Function UpdateBankAccount(ByVal vlngPKBankAccount As Integer) As Boolean

        Dim blnUpdateSuccessful As Boolean
        Dim objBankAccount As clsBankAccount
        Dim objbankaccounts As clsBankAccounts
        Dim objErrors As New clsTALMEVIKErrors
        Dim objErrorControl As New System.Windows.Forms.Control

        On Error GoTo ErrLabel

        objbankaccounts = New clsBankAccounts
        blnUpdateSuccessful = gobjVELRERIX.TorteTecSelectEntity("BankAccount", vlngPKBankAccount, objbankaccounts)

        If blnUpdateSuccessful Then

            ' The read is by primary key, so one row is expected; any other count is reported and
            ' treated as failure.
            Select Case objbankaccounts.Count
                Case 0

                    DisplayInformationMessage("There is no Bank account with this ID.")

                    'UPGRADE_WARNING: Couldn't resolve default property of object UpdateBankAccount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    blnUpdateSuccessful = (False)

                Case 1

                    objBankAccount = objbankaccounts.Item(1)

                    If CopyControlsToBankAccountObject(objBankAccount) Then

                        If gobjVELRERIX.TorteTecValidateBankAccount(objBankAccount, objErrors) Then
                            'UPGRADE_WARNING: Couldn't resolve default property of object blnUpdateSuccessful. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            blnUpdateSuccessful = (True)
                        Else
                            DisplayTorteTec2ValidationErrors(objErrors, "Update existing", blnUpdateSuccessful, False)
                            ' Same rule as in InsertBankAccount: an advisory first error forces
                            ' failure.
                            If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceAdvisory Then
                                'UPGRADE_WARNING: Couldn't resolve default property of object blnUpdateSuccessful. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                blnUpdateSuccessful = (False)
                            End If
                        End If

                    Else

                        'UPGRADE_WARNING: Couldn't resolve default property of object blnUpdateSuccessful. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        blnUpdateSuccessful = (False)

                    End If

                    If blnUpdateSuccessful Then
                        blnUpdateSuccessful = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", objBankAccount)
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object UpdateBankAccount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        blnUpdateSuccessful = (False)
                    End If

                    ' mobjBankAccount takes the edited object even when validation or the update
                    ' failed.
                    mobjBankAccount = objBankAccount

                    'tidy up
                    objBankAccount = Nothing
                    objErrors = Nothing

                Case Else

                    ' selectEntity(to populate collection).PK could return multiple records!!
                    DisplayInformationMessage("There is more than one Bank account with this ID.")
                    'UPGRADE_WARNING: Couldn't resolve default property of object UpdateBankAccount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    blnUpdateSuccessful = (False)

            End Select

        Else
            DisplayInformationMessage("Problem reading data.")
        End If

        objbankaccounts = Nothing

        UpdateBankAccount = blnUpdateSuccessful

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".UpdateBankAccount"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Cancelling here keeps focus in the postcode box until CheckPostcode accepts its text.
    ''' </summary>
    Private Sub txtPostcode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPostcode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not Me.ValidateControl("txtPostcode") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Dirty is set on every selection change, but the setter ignores it while the form is being
    ''' filled.
    ''' </summary>
    Private Sub cboBeneficiaryType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBeneficiaryType.SelectedIndexChanged
        Dim strAppCode As String
        With cboBeneficiaryType
            strAppCode = .Text
        End With
        Select Case strAppCode
            Case "NOW"
                fraBenType.Visible = False
                fraNEST.Visible = False
                fraNOW.Visible = False
            Case "NEST"
                fraBenType.Visible = False
                fraNEST.Visible = False
                fraNOW.Visible = False
            Case Else
                fraBenType.Visible = False
                fraNEST.Visible = False
                fraNOW.Visible = False
        End Select
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' These NOW and NEST handlers set Dirty without checking Populated themselves; the Dirty
    ''' setter makes that check.
    ''' </summary>
    Private Sub txtNOWEmployerIdentifier_TextChanged(sender As Object, e As EventArgs) Handles txtNOWEmployerIdentifier.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtNOWPayPointCode_TextChanged(sender As Object, e As EventArgs) Handles txtNOWPayPointCode.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtNOWScheme_TextChanged(sender As Object, e As EventArgs) Handles txtNOWScheme.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtNOWSchemeCategory_TextChanged(sender As Object, e As EventArgs) Handles txtNOWSchemeCategory.TextChanged
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' Typed characters go through ValidAlpha; a returned 0 marks the key as handled so it is not
    ''' entered.
    ''' </summary>
    Private Sub txtNOWSchemeIndicator_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNOWSchemeIndicator.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        KeyAscii = modGeneric.ValidAlpha(KeyAscii)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtNOWSchemeIndicator_TextChanged(sender As Object, e As EventArgs) Handles txtNOWSchemeIndicator.TextChanged
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' Same filtering through ValidDigit, so only characters it accepts reach the employer
    ''' reference.
    ''' </summary>
    Private Sub txtNESTEmployerRef_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNESTEmployerRef.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        KeyAscii = modGeneric.ValidDigit(KeyAscii)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtNESTEmployerRef_TextChanged(sender As Object, e As EventArgs) Handles txtNESTEmployerRef.TextChanged
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' Cancels leaving the field until the reference is empty or nine characters long after
    ''' trimming.
    ''' </summary>
    Private Sub txtNESTEmployerRef_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtNESTEmployerRef.Validating
        Dim Cancel As Boolean = e.Cancel
        If Not Me.ValidateControl("txtNESTEmployerRef") Then
            Cancel = True
        End If
        e.Cancel = Cancel
    End Sub
End Class
