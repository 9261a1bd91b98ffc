' Maintains pension fund settings per company: it holds the form's state flags, moves the form
' between a browsing state and an editing state, enables controls to match, and validates single
' fields. Initialise clears Populated, builds the company, pension fund and ledger collections,
' fills the form, sets Populated again, picks the starting company and then assigns Dirty = False.
' Every accepted Dirty assignment runs EnableControls, and EnableControls always ends by calling
' EnableQualEarnControls and then EnableSalarySacrifice. When Dirty first turns True in Update
' mode, the company row is locked, and the lock result is kept on mobjCompany. TidyForm releases
' the shared collections.
Option Explicit On

Imports ADODB
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modErrorHandler
Imports NORSAVEL.modEnums
Imports NORSAVEL.clsGlobalData
Imports NORSAVEL.modMain
Imports NORSAVEL.modDeclarations
Imports VELRERIX.clsQTACBL

Partial Friend Class frmPensionMaintenance
    Inherits System.Windows.Forms.Form

    Public WithEvents chkQualEarnAsPenPay As System.Windows.Forms.CheckBox
    Public WithEvents txtPensionSchemeRegistryNumber As System.Windows.Forms.TextBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents btnResubmitPensionSyncScope As System.Windows.Forms.Button

    ''' <summary>
    ''' These are the two states EnableControls understands; the Dirty setter picks Modification for
    ''' True and Default for False.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    ''' <summary>
    ''' Read once by Initialise: -1 selects the first company in lstCompany, and any other value is
    ''' looked up in the list's item data.
    ''' </summary>
    Public Property StartPKCompany() As Integer
        Get
            StartPKCompany = mlngStartPKCompany
        End Get
        Set(ByVal Value As Integer)
            mlngStartPKCompany = Value
        End Set
    End Property

    ''' <summary>
    ''' Gates the Dirty setter: while this is False, assigning Dirty stores nothing and runs no
    ''' EnableControls, so changes made while filling the form are ignored.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds Insert or Update. The Dirty setter forces Insert when the fund list is empty and
    ''' resets it to Update whenever Dirty is cleared; EnableSalarySacrifice reads it.
    ''' </summary>
    Public Property ModificationMode() As modEnums.qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property

    Public Property PensionSyncScopeSubmitted() As Boolean
        Get
            PensionSyncScopeSubmitted = mblnPensionSyncScopeSubmitted
        End Get
        Set(ByVal Value As Boolean)
            mblnPensionSyncScopeSubmitted = Value
        End Set
    End Property

    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            'Purpose : Set the dirty flag

            Dim lngFormState As frmPensionMaintenance.qgFormStateEnum

            Dim lblnSuccess As Boolean

            Dim lstrUserName As String
            Dim ldtmLockDate As Date

            Dim lintReturnValue As Integer

            On Error GoTo ErrLabel

            ' When Populated is False the whole setter is a no-op, and mblnDirty keeps its old
            ' value.
            If Populated = True Then
                ' The lock is only tried on the change from clean to dirty; setting True while
                ' already dirty skips it and only refreshes the controls.
                If mblnDirty = False Then
                    If Value Then
                        ' An empty fund list means the edit can only create a fund, so the mode
                        ' becomes Insert and the Update-only lock below is skipped.
                        If lstPensionFund.Items.Count = 0 Then
                            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                        End If

                        If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                            ' The user name and lock date are passed ByRef. On success they are
                            ' copied onto mobjCompany. On failure the warning shows whatever
                            ' values the lock call left in them.
                            lstrUserName = gobjGlobalData.CurrentUser.UserName

                            ' lintReturnValue carries the company key into the lock call here; it
                            ' is not a return value.
                            lintReturnValue = CType(mobjCompany.PKCompany, Integer)
                            lblnSuccess = LockUnlockCompany(lintReturnValue, TorteTecRecLockEnum.qgLockRecord, lstrUserName, ldtmLockDate)
                            If lblnSuccess = True Then
                                With mobjCompany
                                    .Locked = True
                                    .LockedBy = lstrUserName
                                    .LockedDate = ldtmLockDate
                                End With
                            Else
                                DisplayWarningMessage("Company record was locked by " & lstrUserName & " at " & ldtmLockDate & ".")
                                ' Populated is cleared while the company is reloaded, so any Dirty
                                ' assignment made during the reload does nothing. Value is then
                                ' forced False, so the form drops back to the default state below.
                                Populated = False
                                PopulateCurrentCompany(lstCompany.SelectedIndex)
                                Populated = True
                                Value = False
                            End If
                        End If
                    End If
                End If

                If Value Then
                    lngFormState = qgFormStateEnum.qgFormStateModification
                Else
                    lngFormState = qgFormStateEnum.qgFormStateDefault
                    ' Clearing Dirty always puts the mode back to Update; the next edit only
                    ' becomes an Insert again if the fund list is empty at that time.
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If
                ' Stored after the lock attempt, so a failed lock leaves the flag False even
                ' though True was asked for.
                mblnDirty = Value
                ' Runs on every accepted assignment, including assigning the value the flag
                ' already holds.
                Call EnableControls(lngFormState)
            End If

            Exit Property
ErrLabel:
            With Err
                ' Only errors whose source is "NORSAVEL" (any case) are relabelled with this
                ' member's name. Errors from other sources keep their source, and all are raised
                ' again to the caller.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmPensionMaintenance.Dirty (Property Let)"
                End If
                .Raise(.Number, .Source, .Description)
            End With

        End Set
    End Property

    Private Function Initialise() As Boolean
        'Purpose : initialises the form
        '           - setup icon
        '           - initialise ComboBoxs
        '           - populates form with relevant data

        Const mstrClassName As String = "frmPensionMaintenance"

        Dim objCurrentCompany As DataItem

        On Error GoTo ErrLabel

        ' Kept False throughout population so the Dirty setter ignores every change made while the
        ' controls are filled.
        Populated = False

        'Set Form Icon
        modMain.DisplayFormIcon(Me)

        ' The collections must exist before PopulateForm runs, and mcolPensionFunds is counted
        ' right after it.
        mcolCompanys = New VELRERIX.clsCompanys
        mcolPensionFunds = New VELRERIX.clsPensionFunds
        mcolGeneralLedgers = New VELRERIX.clsGeneralLedgers

        ' Both keys start from the global current company; mlngPKCompany is overwritten later from
        ' the list selection.
        mlngPKCompanySaved = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        mlngPKCompany = CInt(gobjGlobalData.CurrentCompany.PKCompany)
        mblnSalaryExchangeChanged = False

        Call PopulateForm()

        ' Defaults are applied only when no pension fund was loaded, which gives a blank form
        ' ready for a first insert.
        If mcolPensionFunds.Count = 0 Then
            Call SetDefaultValues()    'setup blank form
        End If

        ' Set back before the company selection and the final Dirty = False, so that assignment is
        ' actually applied and EnableControls runs.
        Populated = True

        ' For example, StartPKCompany -1 selects entry 0. A key that yields -1 from the lookup
        ' also ends at entry 0 through the check below. If lstCompany is empty, setting index 0
        ' fails and the error is raised to the caller.
        If StartPKCompany = -1 Then
            lstCompany.SelectedIndex = 0
        Else
            lstCompany.SelectedIndex = CInt(GetListIndexFromItemDataListBox(Me.lstCompany, StartPKCompany))
        End If

        If lstCompany.SelectedIndex = -1 Then
            lstCompany.SelectedIndex = 0
        End If

        ' Company list entries are DataItem objects whose ID is the company key.
        objCurrentCompany = CType(lstCompany.Items.Item(lstCompany.SelectedIndex), DataItem)
        mlngPKCompany = CType(objCurrentCompany.ID, Integer)

        ' With Populated now True, this puts the form in the default state, sets the mode to
        ' Update and enables the controls.
        Dirty = False

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstrClassName & ".Initialise"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Decides whether salary exchange can be chosen, using the PayPensionFund rows linked to the
    ''' selected fund. The fund collection is indexed from 1, so list index 0 maps to item 1.
    ''' </summary>
    Private Sub EnableSalarySacrifice()

        Const mstrClassName As String = "frmPensionMaintenance"

        Dim lobjPayPensionFunds As VELRERIX.clsPayPensionFunds
        Dim lblnSalaryExchangeAllowed As Boolean

        On Error GoTo ErrLabel


        If mcolPensionFunds.Count > 0 Then
            lobjPayPensionFunds = New VELRERIX.clsPayPensionFunds
            If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "PensionFund", CInt(mcolPensionFunds.Item(lstPensionFund.SelectedIndex + 1).PKPensionFund), lobjPayPensionFunds, "") Then
                ' Any linked row at all sets the allowed flag; with no funds, or a failed query,
                ' it stays False.
                If lobjPayPensionFunds.Count > 0 Then
                    lblnSalaryExchangeAllowed = True
                End If
            End If
        End If

        ' In Insert mode the option is always enabled. In Update mode with linked rows, the
        ' enabled state is left as it is.
        If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert Then
            radSalaryExchange.Enabled = True
        Else
            ' For example, in Update mode with no linked rows, a checked default AE scheme keeps
            ' the option enabled; otherwise it is disabled and cleared.
            If chkDefaultAEScheme.Checked = True And lblnSalaryExchangeAllowed = False Then
                radSalaryExchange.Enabled = True
            ElseIf lblnSalaryExchangeAllowed = False Then
                ' Another radio button is checked before salary exchange is cleared, so the tax
                ' relief and ECON/SCON groups still hold a selection. NIC reinvestment is then
                ' reset to 0.00.
                If radSalaryExchange.Checked = True Then
                    optReliefAtSource.Checked = True
                    _optECONSCONSelection_0.Checked = True
                End If
                radSalaryExchange.Enabled = False
                radSalaryExchange.Checked = False
                txtNICReinvestment.Text = "0.00"
            End If
        End If

        ' NIC reinvestment is styled for editing only while salary exchange is checked.
        If radSalaryExchange.Checked = True Then
            ShowControlColourTextBox(txtNICReinvestment, qgControlTypeEnum.qgControlTypeEdit)
        Else
            ShowControlColourTextBox(txtNICReinvestment, qgControlTypeEnum.qgControlTypedisplay)
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstrClassName & ".EnableSalarySacrifice"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

    ''' <summary>
    ''' Sets buttons for the given state first; later steps (the AE frame, the beneficiary lookup,
    ''' user rights and salary exchange) then adjust individual controls.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        Dim lrsBeneficiary As ADODB.Recordset
        Dim lobjDataItem As DataItem
        Dim lobjPensionSync As NorteTor.PensionSync.clsPensionSync = New NorteTor.PensionSync.clsPensionSync

        On Error GoTo ErrLabel

        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                cmdAddNew.Enabled = True
                If lstPensionFund.Items.Count > 0 Then
                    cmdDelete.Enabled = True
                Else
                    cmdDelete.Enabled = False
                End If
                cmdUndo.Enabled = False
                cmdClose.Enabled = True
                cmdSave.Enabled = False
                lstCompany.Enabled = True
            Case qgFormStateEnum.qgFormStateModification
                cmdAddNew.Enabled = False
                cmdDelete.Enabled = False
                cmdUndo.Enabled = True
                cmdClose.Enabled = True
                cmdSave.Enabled = True
                ' While editing, the company list stays enabled only if it is the active control
                ' itself. With no active control it is disabled.
                If ActiveControl Is Nothing Then
                    lstCompany.Enabled = False
                ElseIf ActiveControl.Name = "lstCompany" Then
                    lstCompany.Enabled = True
                Else
                    lstCompany.Enabled = False
                End If
        End Select

        If gobjGlobalData.AutoEnrolmentPIN = True Then
            fraAE.Enabled = True
        Else
            fraAE.Enabled = False
        End If

        ' Index 0 counts as no beneficiary, and SetDefaultValues selects it, so fraNOW is hidden.
        ' Val turns the item ID into a number for the query, and non-numeric text becomes 0.
        If cboBeneficiary.SelectedIndex > 0 Then
            lobjDataItem = CType(cboBeneficiary.Items(cboBeneficiary.SelectedIndex), DataItem)
            lrsBeneficiary = New ADODB.Recordset

            If gobjVELRERIX.TorteTecSelectRecordset("SELECT tblBeneficiaryType.strBeneficiaryType FROM tblBeneficiary INNER JOIN tblBeneficiaryType ON tblBeneficiary.lngFKBeneficiaryType = tblBeneficiaryType.lngPKBeneficiaryType WHERE tblBeneficiary.lngPKBeneficiary = " & CLng(Val(lobjDataItem.ID)), lrsBeneficiary, CommandTypeEnum.adCmdText) Then
                If lrsBeneficiary.RecordCount > 0 Then
                    lrsBeneficiary.MoveFirst()
                    ' NOW:Pensions shows the NOW frame. NEST and People's Pension enable the API
                    ' checkbox. Any other type enables PAPDIS format. This method only ever
                    ' enables chkUsePensionAPI and never disables it.
                    Select Case lrsBeneficiary.Fields("strBeneficiaryType").Value
                        Case "NOW:Pensions"
                            Me.chkPapdisFormat.Enabled = False
                            fraNOW.Visible = True
                        Case "NEST"
                            Me.chkPapdisFormat.Enabled = False
                            fraNOW.Visible = False
                            Me.chkUsePensionAPI.Enabled = True
                        Case "People's Pension"
                            Me.chkPapdisFormat.Enabled = False
                            fraNOW.Visible = False
                            Me.chkUsePensionAPI.Enabled = True
                        Case Else
                            Me.chkPapdisFormat.Enabled = True
                            fraNOW.Visible = False
                    End Select

                    ' Any type the PensionSync class accepts also enables the API checkbox, not
                    ' just the two types named above.
                    If lobjPensionSync.IsPensionSyncBeneficiary(CStr(lrsBeneficiary.Fields("strBeneficiaryType").Value)) Then
                        Me.chkUsePensionAPI.Enabled = True
                    End If

                Else
                    fraNOW.Visible = False
                End If
            Else
                fraNOW.Visible = False
            End If
        Else
            fraNOW.Visible = False
        End If

        Call EnableQualEarnControls()

        ' Comes after the state-based button settings, so a user without CompanyEdit rights loses
        ' Add, Delete and Save whatever the state. With no user company set, the state-based
        ' values remain.
        If Not gobjGlobalData.CurrentUserCompany Is Nothing Then
            If gobjGlobalData.CurrentUserCompany.CompanyEdit = False Then
                cmdAddNew.Enabled = False
                cmdDelete.Enabled = False
                cmdSave.Enabled = False
            End If
        End If

        ' The maximum contribution box is styled editable only while its checkbox is ticked.
        If Me.chkMaxContrib.Checked Then
            ShowControlColourTextBox(Me.txtMaxContribution, qgControlTypeEnum.qgControlTypeEdit)
        Else
            ShowControlColourTextBox(Me.txtMaxContribution, qgControlTypeEnum.qgControlTypedisplay)
        End If

        ' Runs last, after the Dirty setter has already fixed ModificationMode, because its rules
        ' depend on that mode.
        Call EnableSalarySacrifice()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPensionMaintenance.EnableControls"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Sub

    Private Sub TidyForm()

        'Purpose : Tidy the form up on closure.

        Const mstrClassName As String = "frmPensionMaintenance"

        On Error GoTo ErrLabel

        ' Releases the company and fund objects. After this, members that read mcolPensionFunds,
        ' such as EnableSalarySacrifice, can no longer run.
        mobjCompany = Nothing
        mcolCompanys = Nothing

        mobjPensionFund = Nothing
        mcolPensionFunds = Nothing

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstrClassName & ".TidyForm"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

    ''' <summary>
    ''' Passes the key, converted to Integer, and the lock action to TorteTecLockUnlockCompany, and
    ''' returns its result. The user name and date pass through ByRef to the caller.
    ''' </summary>
    Private Function LockUnlockCompany(ByVal vlngPKCompany As Object, _
                                       ByVal vlngAction As TorteTecRecLockEnum, _
                                       ByRef rstrUserName As String, _
                                       ByRef rdtmLockDate As Date) As Boolean

        'Purpose : Locks the current row
        '   Lock company
        '       Passed pk of the company to lock
        '       get current user and timestamp
        '       store user and timestamp on current company row
        '
        '   Unlock company
        '       Passed pk of the company to unlock

        Const mstrClassName As String = "frmPensionMaintenance"

        Dim lcolCompanys As VELRERIX.clsCompanys

        On Error GoTo ErrLabel

        lcolCompanys = New VELRERIX.clsCompanys

        LockUnlockCompany = gobjVELRERIX.TorteTecLockUnlockCompany(CType(vlngPKCompany, Integer), vlngAction, rstrUserName, rdtmLockDate)

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstrClassName & ".LockUnlockCompany"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Each list is moved to its first entry only if it has items, so an empty list is skipped
    ''' rather than causing an error.
    ''' </summary>
    Private Function SetDefaultValues() As Boolean

        'Purpose    : Set the initial values in controls on the form
        '               i.e. Reset to their original state

        Const mstrClassName As String = "frmPensionMaintenance"

        On Error GoTo ErrLabel

        If cboGLCode.Items.Count > 0 Then
            cboGLCode.SelectedIndex = 0
        End If

        optECONSCONSelection(0).Checked = True
        optOccupationalPension.Checked = True

        txtMaxContribution.Text = "0.00"
        txtNICReinvestment.Text = "0.00"

        If cboBeneficiary.Items.Count > 0 Then
            cboBeneficiary.SelectedIndex = 0
        End If

        If cboAEGroup.Items.Count > 0 Then
            cboAEGroup.SelectedIndex = 0
        End If

        If cboPaymentSource.Items.Count > 0 Then
            cboPaymentSource.SelectedIndex = 0

        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstrClassName & ".SetDefaultValues"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Checks one field by name. If no name is given, the active control's name is used. The result
    ''' starts True and only a failed check clears it, so names not listed here always pass.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
        'Purpose : Runs validation on a specific control

        Const mstrClassName As String = "frmPensionMaintenance"
        Dim lstrMessage As String
        Dim ldblMaxContrib As Double

        Dim lintNumber9 As Integer
        Dim lintNumber3 As Integer
        Dim lstrNumber As String
        Dim lstrNumber3 As String
        Dim lstrNumber9 As String

        Dim lstrControlName As String
        Dim lctlControl As Control

        On Error GoTo ErrLabel

        ValidateControl = True

        If vstrControlName <> "" Then
            lstrControlName = CStr(vstrControlName)
        Else
            lctlControl = Me.ActiveControl
            lstrControlName = lctlControl.Name
        End If

        Select Case lstrControlName
            Case "txtSCONCOMPNumber"
                ' For example, "3000000" is in range but starts with 3, so it fails the
                ' first-digit check. "9abc" fails the parse, so it gets both the range message and
                ' the first-digit message.
                lstrNumber9 = Trim(Me.txtSCONCOMPNumber.Text)
                If lstrNumber9 <> "" Then
                    ' Text that is not a whole number in range is treated as 0, so the range
                    ' message below is shown for it.
                    If Not Integer.TryParse(lstrNumber9, lintNumber9) Then lintNumber9 = 0
                    If lintNumber9 < 1 Or lintNumber9 > 9999999 Then
                        Call DisplayValidationMessage("SCON (COMP) Number must be between 0000001 and 9999999")
                        SelectText(Me.txtSCONCOMPNumber, 0)
                        ValidateControl = False
                    End If
                    ' InStr is above 0 when the first character is 3, 5, 7 or 9. This test reads
                    ' the raw text, so it runs even after the range check has failed.
                    If InStr("3579", LeftString(lstrNumber9, 1)) > 0 Then
                        ValidateControl = False
                        DisplayValidationMessage("SCON (COMP) Number First character can only be 0,1,2,4,6 or 8.")
                    End If
                End If
            Case "txtSCONCOSRNumber"
                lstrNumber3 = Trim(Me.txtSCONCOSRNumber.Text)
                If lstrNumber3 <> "" Then
                    ' Same rules as the COMP number: unparsable text counts as 0, and the
                    ' first-digit test uses the raw text.
                    If Not Integer.TryParse(lstrNumber3, lintNumber3) Then lintNumber3 = 0
                    If lintNumber3 < 1 Or lintNumber3 > 9999999 Then
                        Call DisplayValidationMessage("SCON (COSR) Number must be between 0000001 and 9999999")
                        SelectText(Me.txtSCONCOSRNumber, 0)
                        ValidateControl = False
                    End If
                    If InStr("3579", LeftString(lstrNumber3, 1)) > 0 Then
                        ValidateControl = False
                        DisplayValidationMessage("SCON (COSR) Number First character can only be 0,1,2,4,6 or 8.")
                    End If
                End If
            Case "txtNOWEmployerCode"
                lstrNumber = Trim(Me.txtNOWEmployerCode.Text)
                If lstrNumber <> "" Then
                    ' Any four characters are accepted after trimming; the content is not checked,
                    ' and blank text passes.
                    If (Me.txtNOWEmployerCode.Text.Trim.Length <> 4) Then
                        Call DisplayValidationMessage("NOW Employer Code must be 4 characters in length")
                        SelectText(Me.txtNOWEmployerCode, 0)
                        ValidateControl = False
                    End If
                End If
            Case "txtNOWSchemeCode"
                lstrNumber = Trim(Me.txtNOWSchemeCode.Text)
                If lstrNumber <> "" Then
                    ' For example, "12" fails on length. "012" has the right length but parses to
                    ' 12, which is outside 101–105. "103" passes.
                    If (Me.txtNOWSchemeCode.Text.Trim.Length <> 3) Then
                        DisplayValidationMessage("Scheme code must be 3 digits in length")
                        SelectText(Me.txtNOWSchemeCode, 0)
                        ValidateControl = False
                    Else
                        ' Only reached when the trimmed text is exactly 3 characters. Non-numeric
                        ' text such as "abc" fails the parse and gets the message below.
                        If Not Integer.TryParse(lstrNumber, lintNumber3) Or lintNumber3 < 101 Or lintNumber3 > 105 Then
                            lstrMessage = "Scheme code must be 101,102,103,104 or 105" & vbNewLine & vbNewLine
                            lstrMessage = lstrMessage & "101 = AE Minimum Scheme" & vbNewLine
                            lstrMessage = lstrMessage & "102 = 5:4 Scheme" & vbNewLine
                            lstrMessage = lstrMessage & "103 = 3:6 Scheme" & vbNewLine
                            lstrMessage = lstrMessage & "104 = PQM Scheme" & vbNewLine
                            lstrMessage = lstrMessage & "105 = Matching Scheme"
                            DisplayValidationMessage(lstrMessage)
                            SelectText(Me.txtNOWSchemeCode, 0)
                            ValidateControl = False
                        End If
                    End If
                End If
            Case "txtNICReinvestment"
                If Me.txtNICReinvestment.Text <> "" Then
                    ' The range 0 to 100 is inclusive, so "100.5" is rejected. Non-numeric text
                    ' makes CDbl fail, and that error is raised to the caller instead of showing a
                    ' message.
                    ldblMaxContrib = CDbl(Me.txtNICReinvestment.Text)
                    If (ldblMaxContrib < 0.0) Or (ldblMaxContrib > 100.0) Then
                        Call DisplayWarningMessage("Percentage must be between 0% and 100%")
                        ValidateControl = False
                    End If
                End If

        End Select

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstrClassName & ".ValidateControl"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

End Class
