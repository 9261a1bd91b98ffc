' Part of a Windows Forms dialog that maps a company's payroll balance-sheet and profit-and-loss
' items to general ledger codes. Initialise sets Populated to False, fills the company combo and
' every GL-code combo, loads the current company's details, selects a starting company, and
' finally clears Dirty. The Dirty setter is the gate into editing: on a clean-to-dirty change in
' update mode it asks the VELRERIX object to lock the company record, and if that fails it reloads
' the details and stays clean. Either way it calls EnableControls to set the buttons.
' PopulateStandardGLCodeCombos loads the selected company's codes into the shared
' mcolGeneralLedgers collection and fills each combo from it, or reduces each combo to a single
' "(None)" entry.
Imports VELRERIX

Partial Friend Class frmStandardGLCodes
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Getter returns mblnDirty as is. The setter does nothing at all while Populated is False, so
    ''' mblnDirty keeps its old value and EnableControls is not called.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal vblnNewValue As Boolean)
            '  
            ' Purpose : Control the setting of the Dirty (Modified) flag.
            '           Invokes routine to Lock/Unlock company record.
            '   
            On Error GoTo Dirty_Error
            Dim objDataItem As DataItem
            Dim lngPKCompany As Integer
            Dim enumFormState As qgFormStateEnum
            Dim strUserName As String
            Dim dtmLockDate As Date

            ' Populated is False while the form is being filled, so changes made by code during
            ' loading neither flag the form nor lock the company.
            If Me.Populated Then
                ' A lock is only tried on the change from clean to dirty; setting True when
                ' already dirty skips straight to the state update.
                If Not mblnDirty Then
                    If vblnNewValue = True Then

                        ' An empty mcolCompanyStandardGLs is treated as a company with no saved
                        ' codes, so the edit becomes an insert and the update-only lock below is
                        ' skipped.
                        If mcolCompanyStandardGLs.Count = 0 Then
                            Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                        End If

                        If Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                            strUserName = gobjGlobalData.CurrentUser.UserName
                            ' With no company selected the lock is requested for key 0.
                            If cboCompany.SelectedIndex >= 0 Then
                                objDataItem = CType(cboCompany.Items.Item(cboCompany.SelectedIndex), DataItem)
                                lngPKCompany = CInt(objDataItem.ID)
                            Else
                                lngPKCompany = 0
                            End If
                            ' strUserName starts as the current user's name and is passed ByRef
                            ' with dtmLockDate, so the warning shows whatever values the lock call
                            ' leaves in them.
                            If Not LockUnlockCompany(lngPKCompany, clsQTACBL.TorteTecRecLockEnum.TorteTecRecLockLock, strUserName, dtmLockDate) Then
                                DisplayWarningMessage("Company record was locked by " & strUserName & " at " & CStr(dtmLockDate) & ".")
                                ' Populated is switched off around the reload so that control
                                ' changes made by PopulateCurrentCompanyDetails are ignored by
                                ' this setter, then vblnNewValue is forced False so the form falls
                                ' back to the default state.
                                Me.Populated = False
                                PopulateCurrentCompanyDetails()
                                Me.Populated = True
                                vblnNewValue = False
                            End If
                        End If

                    End If 'vblnNewValue = True
                End If

                ' Setting False always resets ModificationMode to Update, even after an insert.
                ' The next clean-to-dirty change re-checks the collection count to decide on
                ' insert again.
                If vblnNewValue Then
                    enumFormState = qgFormStateEnum.qgFormStateModification
                Else
                    enumFormState = qgFormStateEnum.qgFormStateDefault
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If
                mblnDirty = vblnNewValue

                ' Runs on every accepted assignment, including setting the value it already had,
                ' so buttons are refreshed each time.
                EnableControls(enumFormState)
            End If
            Exit Property
Dirty_Error:
            With Err
                ' The source is rewritten only when it is the project name (compared in upper
                ' case). A more specific source set deeper in the call chain is passed on
                ' unchanged.
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmStandardGLCodes.Dirty (Property Let)"
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
    End Property
    Private Function Initialise() As Boolean
        '   
        ' Purpose : Set up the environment. Invoke routines to Populate the form
        '           and display details of the current Company.
        '   
        On Error GoTo PROC_ERR

        ' Must come first so the combo filling and detail loading below cannot trigger the Dirty
        ' setter's locking logic.
        Me.Populated = False

        DisplayFormIcon(Me)

        ' The collection must exist before PopulateForm, because PopulateStandardGLCodeCombos
        ' calls Clear on it.
        mcolGeneralLedgers = New clsGeneralLedgers

        ' Fills the company combo before the GL-code combos, which read the selected company.
        PopulateForm()

        PopulateCurrentCompanyDetails()

        ' Turned on before the final Dirty = False, which the setter would otherwise ignore.
        Me.Populated = True

        ' -1 means no requested company, so the first entry is used. Otherwise the index is looked
        ' up by item data. For example, a StartPKCompany of 42 that is not in the list yields -1,
        ' and the check below then falls back to index 0.
        If StartPKCompany = -1 Then
            cboCompany.SelectedIndex = 0
        Else
            cboCompany.SelectedIndex = CInt(GetListIndexFromItemDataCbo(cboCompany, StartPKCompany))
        End If

        ' If the company list is empty, setting index 0 raises and control goes to PROC_ERR.
        If cboCompany.SelectedIndex = -1 Then
            cboCompany.SelectedIndex = 0
        End If

        ' Clearing Dirty here runs the full setter: default form state, update mode, and a call to
        ' EnableControls.
        Me.Dirty = False

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmStandardGLCodes.Initialise"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Expects a company to be selected; with SelectedIndex -1 the item lookup raises and the error
    ''' is re-raised from PROC_ERR.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
        '   
        ' Purpose : Sets the enabled/disabled status of all active controls
        '           depending on whether viewing/modifying a record and on
        '           the current logged in User's permissions.
        '           Sets the visibility status of controls.
        '   
        On Error GoTo PROC_ERR

        Dim objDataItem As DataItem
        Dim objCompanys As clsCompanys
        Dim lngPKCompany As Long
        Dim blnOK As Boolean

        objDataItem = CType(cboCompany.Items.Item(cboCompany.SelectedIndex), DataItem)
        lngPKCompany = CLng(objDataItem.ID)

        objCompanys = New clsCompanys
        ' Loads the selected company as an entity into objCompanys. Item(1) below is its first
        ' entry.
        blnOK = gobjVELRERIX.TorteTecSelectEntity("Company", CInt(lngPKCompany), objCompanys)

        If blnOK Then
            ' cmdSet is shown only when the company's GALRALIACompanyDatabaseID is zero or more. If
            ' the company lookup fails, visibility is left as it was.
            If objCompanys.Item(1).GALRALIACompanyDatabaseID >= 0 Then
                Me.cmdSet.Visible = True
                Me.fraBalancingJournals.Visible = True
                Me.txtBalancingJournals.Visible = True
            Else
                Me.cmdSet.Visible = False
                Me.fraBalancingJournals.Visible = True
                Me.txtBalancingJournals.Visible = True
            End If
        End If

        ' In the default state the company combo is usable and Save is off. While modifying, the
        ' combo is locked so the user cannot switch company in the middle of an edit.
        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                cmdSave.Enabled = False
                cmdClose.Enabled = True
                cboCompany.Enabled = True
            Case qgFormStateEnum.qgFormStateModification
                cmdSave.Enabled = True
                cmdClose.Enabled = True
                cboCompany.Enabled = False
        End Select

        ' Applied after the state switch so it overrides it. When the user has no company record,
        ' no restriction is applied here.
        If Not gobjGlobalData.CurrentUserCompany Is Nothing Then
            If Not gobjGlobalData.CurrentUserCompany.CompanyEdit Then
                Me.cmdSave.Enabled = False
            End If
        End If
        ' The PIN group value is turned into text and then into a Double, so a non-numeric value
        ' raises. When it equals 8005 or the demo flag is set, cmdSet is disabled, and nothing in
        ' this routine enables it again.
        If CDbl(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3.ToString) = 8005 Or gobjGlobalData.CurrentConfiguration.PayrollLiteDemo = True Then
            cmdSet.Enabled = False
        End If
PROC_EXIT:
        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmStandardGLCodes.EnableControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    ''' <summary>
    ''' Releases both collections. After this, PopulateStandardGLCodeCombos would fail on
    ''' mcolGeneralLedgers.Clear, so it belongs only at teardown.
    ''' </summary>
    Private Sub TidyForm()
        '   
        ' Purpose : IDisposable
        '   
        On Error GoTo PROC_ERR

        mcolGeneralLedgers = Nothing
        mcolCompanyStandardGLs = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmStandardGLCodes.TidyForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    ''' <summary>
    ''' Thin wrapper over the VELRERIX lock call. The company key arrives as Object and is converted
    ''' with CInt. The result is True when the lock or unlock succeeded, and the user name and date
    ''' come back through the ByRef arguments.
    ''' </summary>
    Private Function LockUnlockCompany(ByVal vlngPKCompany As Object, ByVal vlngAction As clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean
        '   
        ' Purpose : Executes function in VELRERIX. A lock is applied to 
        '           prevent a record from being modified and saved by another
        '           User if the record is already being modified. An unlock
        '           is performed when Creating a new record or Modifying and
        '           saving a record.
        '   
        On Error GoTo PROC_ERR

        Dim objCompanys As clsCompanys
        Dim blnOK As Boolean

        objCompanys = New clsCompanys
        blnOK = gobjVELRERIX.TorteTecLockUnlockCompany(CInt(vlngPKCompany), vlngAction, rstrUserName, rdtmLockDate)
        LockUnlockCompany = blnOK

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmStandardGLCodes.LockUnlockCompany"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' The order matters: the company combo must be filled first, because the GL-code combos take
    ''' their company key from cboCompany's selection.
    ''' </summary>
    Private Sub PopulateForm()
        '   
        ' Purpose : Populate the various combo boxes.
        '   
        On Error GoTo Populate_Error
        Dim rst As ADODB.Recordset
        rst = New ADODB.Recordset
        ' A new, empty recordset is handed to the helper that fills cboCompany.
        PopulateCompanyComboFaster(cboCompany, rst)

        Call PopulateStandardGLCodeCombos()

Populate_Exit:
        Exit Sub

Populate_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmStandardGLCodes.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    ''' <summary>
    ''' Lists every company from VELRERIX but adds only those the current user may view. It sets the
    ''' wait cursor for the duration and selects the first entry when at least one company remains.
    ''' </summary>
    Private Sub xPopulateCompanyCombo()
        '   
        ' Purpose : Populate the Company combo with the list of Companies that the 
        '           currently logged in User has permission to use.
        '           No Triggered events occur when populating, only when User changes
        '           the current selection.
        '   
        On Error GoTo PROC_ERR

        Dim objCompanies As clsCompanys
        Dim objCompany As clsCompany
        Dim enumCursor As System.Windows.Forms.Cursor

        enumCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        objCompanies = New clsCompanys

        If gobjVELRERIX.TorteTecSelectCompanies(objCompanies) Then

            With cboCompany
                .Items.Clear()
                ' Each entry stores PKCompany as its DataItem ID, which the other routines read
                ' back as the company key.
                For Each objCompany In objCompanies.CollectionObj
                    If UserHasCompanyViewPermissions(CInt(gobjGlobalData.CurrentUser.PKUser), objCompany.PKCompany) Then
                        .Items.Add(New DataItem(objCompany.PKCompany, objCompany.CompanyName))
                    End If
                Next     ' objCompany

                ' If the user can view no companies, the combo stays empty with SelectedIndex -1.
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With     ' cboCompany

        Else
            ' When the company list cannot be fetched, the combo keeps its previous contents.
            DisplayInformationMessage("Couldn't obtain list of Companies")
        End If


        System.Windows.Forms.Cursor.Current = enumCursor

PROC_EXIT:
        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmStandardGLCodes.PopulateCompanyCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    ''' <summary>
    ''' Chooses the company key in this order: the selected combo item's ID; otherwise the current
    ''' company's key if CompanyClientCode is set; otherwise 0. The function never assigns its
    ''' return value.
    ''' </summary>
    Private Function PopulateStandardGLCodeCombos() As Boolean
        '   
        ' Purpose : Populate the Combo with the list of Standard GL codes.
        '   
        On Error GoTo PROC_ERR

        Dim blnOK As Boolean
        Dim objDataItem As DataItem
        Dim lngPKCompany As Integer
        Dim objGeneralLedger As clsGeneralLedger
        Dim enumCursor As System.Windows.Forms.Cursor

        enumCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If cboCompany.SelectedIndex >= 0 Then
            objDataItem = CType(cboCompany.Items.Item(cboCompany.SelectedIndex), DataItem)
            lngPKCompany = CInt(objDataItem.ID)
        Else
            ' CompanyClientCode is used directly as a Boolean condition.
            If gobjGlobalData.CompanyClientCode Then
                lngPKCompany = CInt(gobjGlobalData.CurrentCompany.PKCompany)
            Else
                lngPKCompany = 0
            End If
        End If

        ' Cleared before the fetch so that codes from a previously selected company cannot remain
        ' in the list.
        mcolGeneralLedgers.Clear()
        ' blnOK is not checked. The branch below depends only on the count, so a failed fetch and
        ' a company with no codes both end in the "(None)" branch.
        blnOK = gobjVELRERIX.TorteTecSelectGLCodesForCompany(lngPKCompany, mcolGeneralLedgers)

        If mcolGeneralLedgers.Count > 0 Then

            ' Each combo is filled from the shared mcolGeneralLedgers. A new GL field needs a call
            ' here and a matching reset in the else branch.
            Call PopulateCurrentStandardGLCodeCombo(cboBS_TaxPaid)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_NetEmployeeNI)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_NetEmployerNI)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_EmployeePension)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_EmployerPension)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_StudentLoan)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_NetPay)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_SSPRecovery)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_SMPRecovery)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_SMPCompensation)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_SAPRecovery)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_SAPCompensation)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_SPPRecovery)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_SPPCompensation)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_ShPPRecovery)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_ShPPCompensation)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_AEODeductions)
            Call PopulateCurrentStandardGLCodeCombo(cboBS_LoanDeductions)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_BasicPay)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_TotalGrossPay)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_EmployerPension)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_NetEmployerNI)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_AEOAdminCharges)

            Call PopulateCurrentStandardGLCodeCombo(cboPL_SSPPaid)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_SMPPaid)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_SAPPaid)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_SPPPaid)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_ShPPaid)

            Call PopulateCurrentStandardGLCodeCombo(cboPL_SSPRecovery)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_SMPRecovery)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_SMPCompensation)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_SAPRecovery)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_SAPCompensation)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_SPPRecovery)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_SPPCompensation)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_ShPPRecovery)
            Call PopulateCurrentStandardGLCodeCombo(cboPL_ShPPCompensation)
            Call PopulateCurrentStandardGLCodeCombo(cboPLSalaryExchange)
        Else

            ' Each combo gets one DataItem with ID 0 and text "(None)", and that entry is
            ' selected, so every combo has a valid selection and ID 0 stands for no code.
            cboBS_TaxPaid.Items.Clear()
            cboBS_TaxPaid.Items.Add(New DataItem(0, "(None)"))
            cboBS_TaxPaid.SelectedIndex = 0

            cboBS_NetEmployeeNI.Items.Clear()
            cboBS_NetEmployeeNI.Items.Add(New DataItem(0, "(None)"))
            cboBS_NetEmployeeNI.SelectedIndex = 0

            cboBS_NetEmployerNI.Items.Clear()
            cboBS_NetEmployerNI.Items.Add(New DataItem(0, "(None)"))
            cboBS_NetEmployerNI.SelectedIndex = 0

            cboBS_EmployeePension.Items.Clear()
            cboBS_EmployeePension.Items.Add(New DataItem(0, "(None)"))
            cboBS_EmployeePension.SelectedIndex = 0

            cboBS_EmployerPension.Items.Clear()
            cboBS_EmployerPension.Items.Add(New DataItem(0, "(None)"))
            cboBS_EmployerPension.SelectedIndex = 0

            cboBS_StudentLoan.Items.Clear()
            cboBS_StudentLoan.Items.Add(New DataItem(0, "(None)"))
            cboBS_StudentLoan.SelectedIndex = 0

            cboBS_NetPay.Items.Clear()
            cboBS_NetPay.Items.Add(New DataItem(0, "(None)"))
            cboBS_NetPay.SelectedIndex = 0

            cboBS_SSPRecovery.Items.Clear()
            cboBS_SSPRecovery.Items.Add(New DataItem(0, "(None)"))
            cboBS_SSPRecovery.SelectedIndex = 0

            cboBS_SMPRecovery.Items.Clear()
            cboBS_SMPRecovery.Items.Add(New DataItem(0, "(None)"))
            cboBS_SMPRecovery.SelectedIndex = 0

            cboBS_SMPCompensation.Items.Clear()
            cboBS_SMPCompensation.Items.Add(New DataItem(0, "(None)"))
            cboBS_SMPCompensation.SelectedIndex = 0

            cboBS_SAPRecovery.Items.Clear()
            cboBS_SAPRecovery.Items.Add(New DataItem(0, "(None)"))
            cboBS_SAPRecovery.SelectedIndex = 0

            cboBS_SAPCompensation.Items.Clear()
            cboBS_SAPCompensation.Items.Add(New DataItem(0, "(None)"))
            cboBS_SAPCompensation.SelectedIndex = 0

            cboBS_SPPRecovery.Items.Clear()
            cboBS_SPPRecovery.Items.Add(New DataItem(0, "(None)"))
            cboBS_SPPRecovery.SelectedIndex = 0

            cboBS_SPPCompensation.Items.Clear()
            cboBS_SPPCompensation.Items.Add(New DataItem(0, "(None)"))
            cboBS_SPPCompensation.SelectedIndex = 0

            cboBS_ShPPRecovery.Items.Clear()
            cboBS_ShPPRecovery.Items.Add(New DataItem(0, "(None)"))
            cboBS_ShPPRecovery.SelectedIndex = 0

            cboBS_ShPPCompensation.Items.Clear()
            cboBS_ShPPCompensation.Items.Add(New DataItem(0, "(None)"))
            cboBS_ShPPCompensation.SelectedIndex = 0

            cboBS_AEODeductions.Items.Clear()
            cboBS_AEODeductions.Items.Add(New DataItem(0, "(None)"))
            cboBS_AEODeductions.SelectedIndex = 0

            cboBS_LoanDeductions.Items.Clear()
            cboBS_LoanDeductions.Items.Add(New DataItem(0, "(None)"))
            cboBS_LoanDeductions.SelectedIndex = 0

            cboPL_BasicPay.Items.Clear()
            cboPL_BasicPay.Items.Add(New DataItem(0, "(None)"))
            cboPL_BasicPay.SelectedIndex = 0

            cboPL_TotalGrossPay.Items.Clear()
            cboPL_TotalGrossPay.Items.Add(New DataItem(0, "(None)"))
            cboPL_TotalGrossPay.SelectedIndex = 0

            cboPL_EmployerPension.Items.Clear()
            cboPL_EmployerPension.Items.Add(New DataItem(0, "(None)"))
            cboPL_EmployerPension.SelectedIndex = 0

            cboPL_NetEmployerNI.Items.Clear()
            cboPL_NetEmployerNI.Items.Add(New DataItem(0, "(None)"))
            cboPL_NetEmployerNI.SelectedIndex = 0

            cboPL_AEOAdminCharges.Items.Clear()
            cboPL_AEOAdminCharges.Items.Add(New DataItem(0, "(None)"))
            cboPL_AEOAdminCharges.SelectedIndex = 0

            cboPL_SSPPaid.Items.Clear()
            cboPL_SSPPaid.Items.Add(New DataItem(0, "(None)"))
            cboPL_SSPPaid.SelectedIndex = 0

            cboPL_SMPPaid.Items.Clear()
            cboPL_SMPPaid.Items.Add(New DataItem(0, "(None)"))
            cboPL_SMPPaid.SelectedIndex = 0

            cboPL_SAPPaid.Items.Clear()
            cboPL_SAPPaid.Items.Add(New DataItem(0, "(None)"))
            cboPL_SAPPaid.SelectedIndex = 0

            cboPL_SPPPaid.Items.Clear()
            cboPL_SPPPaid.Items.Add(New DataItem(0, "(None)"))
            cboPL_SPPPaid.SelectedIndex = 0

            cboPL_ShPPaid.Items.Clear()
            cboPL_ShPPaid.Items.Add(New DataItem(0, "(None)"))
            cboPL_ShPPaid.SelectedIndex = 0

            cboPL_SSPRecovery.Items.Clear()
            cboPL_SSPRecovery.Items.Add(New DataItem(0, "(None)"))
            cboPL_SSPRecovery.SelectedIndex = 0

            cboPL_SMPRecovery.Items.Clear()
            cboPL_SMPRecovery.Items.Add(New DataItem(0, "(None)"))
            cboPL_SMPRecovery.SelectedIndex = 0

            cboPL_SMPCompensation.Items.Clear()
            cboPL_SMPCompensation.Items.Add(New DataItem(0, "(None)"))
            cboPL_SMPCompensation.SelectedIndex = 0

            cboPL_SAPRecovery.Items.Clear()
            cboPL_SAPRecovery.Items.Add(New DataItem(0, "(None)"))
            cboPL_SAPRecovery.SelectedIndex = 0

            cboPL_SAPCompensation.Items.Clear()
            cboPL_SAPCompensation.Items.Add(New DataItem(0, "(None)"))
            cboPL_SAPCompensation.SelectedIndex = 0

            cboPL_SPPRecovery.Items.Clear()
            cboPL_SPPRecovery.Items.Add(New DataItem(0, "(None)"))
            cboPL_SPPRecovery.SelectedIndex = 0

            cboPL_SPPCompensation.Items.Clear()
            cboPL_SPPCompensation.Items.Add(New DataItem(0, "(None)"))
            cboPL_SPPCompensation.SelectedIndex = 0

            cboPL_ShPPRecovery.Items.Clear()
            cboPL_ShPPRecovery.Items.Add(New DataItem(0, "(None)"))
            cboPL_ShPPRecovery.SelectedIndex = 0

            cboPL_ShPPCompensation.Items.Clear()
            cboPL_ShPPCompensation.Items.Add(New DataItem(0, "(None)"))
            cboPL_ShPPCompensation.SelectedIndex = 0

            cboPLSalaryExchange.Items.Clear()
            cboPLSalaryExchange.Items.Add(New DataItem(0, "(None)"))
            cboPLSalaryExchange.SelectedIndex = 0

        End If

        ' Puts back the cursor saved at entry, replacing the wait cursor set for the fetch.
        System.Windows.Forms.Cursor.Current = enumCursor

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmStandardGLCodes.PopulateStandardGLCodeCombos"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
