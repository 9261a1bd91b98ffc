' Edits the single bank account that gobjGlobalData.FKBankAccount points to. It loads the bank
' lookup into the sort-code combo, fills the controls from the stored record and writes changes
' back inside a VELRERIX transaction. Load runs Initialise, which finds the blank-account key and
' fills the form while Populated is False, so control change events cannot mark the form dirty
' during loading. After that, each edit sets Dirty, whose setter enables Save and Undo and picks
' insert or update mode. Save validates, then ModificationSave inserts a new account while the
' global key is still the blank one and otherwise updates the existing row; Undo reloads from the
' database.
Option Strict Off
Option Explicit On

Imports VELRERIX

''' <summary>
''' Dialog for one employee's bank account. It reads and writes gobjGlobalData.FKBankAccount and
''' gobjGlobalData.FKLUPaymentMethod. Helpers rename Err.Source when it is "NORSAVEL" and re-raise
''' the error. Event handlers show the error instead, so it stops at the UI.
''' </summary>
Friend Class frmBankDetails
    Inherits System.Windows.Forms.Form
	''' <summary>
	''' Prefixed to the procedure name when an error's Source is rewritten, so a raised error names
	''' the procedure of this form it passed through.
	''' </summary>
	Private Const mstr_MODULE_NAME As String = "frmBankDetails"
	Private Const mbln_DEBUG_MODE As Boolean = False
	
	''' <summary>
	''' Holds the account rows selected for the global key; the code here reads only Item(1), and
	''' RefreshLUBanks uses its FKLUBank to reselect the saved bank.
	''' </summary>
	Private mcolBankAccounts As clsBankAccounts
	''' <summary>
	''' Bank lookup records used to match typed sort codes and to fill the bank name and branch
	''' labels; PopulateLUBanks and PopulateBankAccountControls each replace it with a fresh
	''' collection.
	''' </summary>
	Private mcolLUBanks As clsLUBanks
	''' <summary>
	''' Backing field for Dirty; only the Dirty setter changes it, and only while Populated is True.
	''' </summary>
	Private mblnDirty As Boolean
    ''' <summary>
    ''' False while controls are being filled, so the Dirty setter ignores the change events those
    ''' fills raise.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Read by ModificationSave to choose between InsertData and UpdateData.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum
	Private mlngStartPKCompany As Integer
	Private mstrNewSortCode As String
	''' <summary>
	''' Key of the blank bank account; while gobjGlobalData.FKBankAccount equals it the employee has
	''' no real account yet, and saving inserts one.
	''' </summary>
	Private mlngFKBankAccountBlank As Integer
	
	''' <summary>
	''' Button state passed to EnableControls: Default disables Save and Undo, Modification enables
	''' them.
	''' </summary>
	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification
	End Enum
	
	
	Public Property FKBankAccountBlank() As Integer
		Get
			FKBankAccountBlank = mlngFKBankAccountBlank
		End Get
		Set(ByVal Value As Integer)
			mlngFKBankAccountBlank = Value
			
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
	
	Public Property NewSortCode() As String
		Get
			NewSortCode = mstrNewSortCode
		End Get
		Set(ByVal Value As String)
			mstrNewSortCode = Value
		End Set
	End Property
	
	Public Property Dirty() As Boolean
		
		Get
			Dirty = mblnDirty
		End Get
		Set(ByVal Value As Boolean)
			
			On Error GoTo LetProperty_ERR
			
			Dim lfrmFormState As qgFormStateEnum
			
			' Nothing happens when Populated is False, not even storing Value, so loading and
			' clearing leave the form clean.
			If Populated Then
				' Only the clean-to-dirty transition re-checks the mode: the first edit for an
				' employee with no account yet forces insert mode, while later edits leave the
				' mode as it is.
				If mblnDirty = False Then
					If Value = True Then
                        If gobjGlobalData.FKBankAccount = FKBankAccountBlank Then
                            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                        End If
					End If
				End If
                If Value Then
                    lfrmFormState = qgFormStateEnum.qgFormStateModification
                Else
                    lfrmFormState = qgFormStateEnum.qgFormStateDefault
                    ' Going clean after a save or undo always resets to update mode; a still-blank
                    ' key is caught again in ModificationSave, which then inserts instead.
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

				mblnDirty = Value
				EnableControls(lfrmFormState)
				EnableRecord()
			End If
			
			On Error GoTo 0
            Exit Property
LetProperty_ERR:
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = mstr_MODULE_NAME & ".Dirty (Property Let)"
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End Set
    End Property

    ''' <summary>
    ''' Order matters: the blank key must be known before PopulateForm and before any Dirty change,
    ''' because both the mode choice here and the Dirty setter compare the global key with it.
    ''' Populated is set True only at the end so the fills in PopulateForm do not mark the form
    ''' dirty.
    ''' </summary>
    Private Function Initialise() As Boolean

        Dim lngBankAccount As Integer

        On Error GoTo Initialise_ERR

        Populated = False
        DisplayFormIcon(Me)
        mcolBankAccounts = New clsBankAccounts

        ' The blank key comes back through the ByRef argument.
        ReturnBlankFKBankAccount(lngBankAccount)
        FKBankAccountBlank = lngBankAccount

        ' An employee still on the blank account starts in insert mode; otherwise the mode is left
        ' unchanged here.
        If gobjGlobalData.FKBankAccount = lngBankAccount Then
            mlngModificationMode = qgModificationModeEnum.qgModificationModeInsert
        End If

        PopulateForm()
        EnableControls(qgFormStateEnum.qgFormStateDefault)
        Populated = True


        On Error GoTo 0
        Exit Function
Initialise_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".Initialise"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Close stays enabled in both states so the user can always leave; unsaved edits are then
    ''' caught by the FormClosing prompt.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo EnableControls_ERR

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

        ' Non-empty sort code text means a payment method applies, so the payment method label
        ' gets the display colour; with empty text the colour is left as it was.
        If Len(cboBankSortCode.Text) > 0 Then
            ShowControlColourControl(lblPayMethod, qgControlTypeEnum.qgControlTypedisplay)
        End If

        On Error GoTo 0
        Exit Sub

EnableControls_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".EnableControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Private Function EnableRecord() As Boolean

        On Error GoTo EnableRecord_ERR




        On Error GoTo 0
        Exit Function
EnableRecord_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".EnableRecord"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Releases the account collection; FormClosing calls it both on a clean close and after the
    ''' user confirms discarding changes.
    ''' </summary>
    Private Sub TidyForm()

        On Error GoTo TidyForm_ERR


        mcolBankAccounts = Nothing

        On Error GoTo 0
        Exit Sub


TidyForm_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".TidyForm"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Sub

    ''' <summary>
    ''' Returns True only when both checks pass. Each failure shows a message, moves focus to the
    ''' offending control and leaves through Exit Function before the return value is assigned, so
    ''' the function returns its default False.
    ''' </summary>
    Private Function ValidateForm() As Boolean
        Dim strBankSortCode As String
        Dim vobjBankAccount As clsBankAccount
        Dim strAccountNumber As String
        Dim strMessage As String
        Dim blnValid As Boolean

        On Error GoTo ValidateForm_ERR

        blnValid = True

       
        strBankSortCode = Me.cboBankSortCode.Text

        ' An empty sort code passes this check; only non-empty text must be exactly 6 characters,
        ' e.g. "40123" fails and "401234" passes. Only the length is tested here.
        If Len(strBankSortCode) <> 6 And Me.cboBankSortCode.Text <> "" Then

            DisplayValidationMessage("Bank Sort Code must be 6 digits ")

            Me.cboBankSortCode.Focus()
            blnValid = False

            Exit Function
        End If

        strAccountNumber = Trim(Me.txtAccountNumber.Text)

        ' Surrounding spaces are trimmed first, so " 12345678 " passes while "1234567" or
        ' "1234567A" fails; an empty account number also fails.
        If Len(strAccountNumber) <> 8 Or Not IsNumericNet(strAccountNumber) Then


            DisplayValidationMessage("Account Number must be 8 numbers ")

            Me.txtAccountNumber.Focus()
            SelectText(Me.txtAccountNumber, 0)

            blnValid = False
            Exit Function



        End If


        On Error GoTo 0

        ValidateForm = blnValid
        Exit Function

ValidateForm_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".ValidateForm"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Checks only the control that currently has focus; unless that is the sort-code combo, the
    ''' check passes. The combo rule matches ValidateForm: empty or exactly 6 characters.
    ''' </summary>
    Private Function ValidateControl() As Boolean

        Dim ctlName As String

        On Error GoTo ValidateControl_ERR

        ValidateControl = True

        Dim ctlThisControl As System.Windows.Forms.Control
        ctlThisControl = Me.ActiveControl
		ctlName = ctlThisControl.Name
		
        Select Case ctlName
            Case "cboBankSortCode"

                If Len(Me.cboBankSortCode.Text) <> 6 And Len(Me.cboBankSortCode.Text) <> 0 Then

                    DisplayValidationMessage("Please Enter a 6 digit Sort Code")

                    Me.cboBankSortCode.Focus()
                    ValidateControl = False
                    Exit Function

                End If


        End Select


        On Error GoTo 0
        Exit Function

ValidateControl_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".ValidateControl"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function


    ''' <summary>
    ''' Rebuilds the form from the database. The bank lookup and combo are loaded first, because
    ''' PopulateControls picks the combo entry by its bank key; then the account row for the global
    ''' key is read. When that selection fails, the controls keep their current contents.
    ''' </summary>
    Private Sub PopulateForm()

        Dim objBankAccount As clsBankAccount
        On Error GoTo PopulateForm_ERR




        PopulateLUBanks()

        PopulateLUBanksCombo()

        mcolBankAccounts = New clsBankAccounts

        If gobjVELRERIX.TorteTecSelectEntity("BankAccount", gobjGlobalData.FKBankAccount, mcolBankAccounts) Then
            PopulateControls()
        End If


        On Error GoTo 0
        Exit Sub

PopulateForm_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".PopulateForm"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Relies on mcolBankAccounts holding at least one row and fills the controls from the first
    ''' one.
    ''' </summary>
    Private Function PopulateControls() As Boolean

        On Error GoTo PopulateDivisionControls_ERR
        Dim mcolPaymentMethods As clsLUPaymentMethods
        Dim objEmployee As clsEmployee
        Dim strInitials As String

        ShowControlColourControl(lblPayMethod, qgControlTypeEnum.qgControlTypedisplay)

        PopulateBankAccountControls(mcolBankAccounts.Item(1))

        objEmployee = gobjGlobalData.CurrentEmployee

        ' An empty account name gets a default built from the current employee: the initials of
        ' the trimmed forenames, a space and the trimmed surname, or the surname alone when no
        ' initials come back. During load this runs while Populated is False, so the default does
        ' not mark the form dirty.
        If Me.txtAccountName.Text = "" Then
            strInitials = GetInitialsFromName(Trim(objEmployee.Forenames))
            If strInitials <> "" Then
                Me.txtAccountName.Text = strInitials & " " & Trim(objEmployee.Surname)
            Else
                Me.txtAccountName.Text = Trim(objEmployee.Surname)
            End If


        End If
        objEmployee = Nothing


        On Error GoTo 0
        Exit Function


PopulateDivisionControls_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".PopulateDivisionControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    ''' <summary>
    ''' A failed save leaves Dirty True, so Save and Undo stay enabled for another try. Undo always
    ''' ends clean because the form has just been reloaded from the database. Setting Dirty False
    ''' also puts the form back into update mode.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)


        On Error GoTo ModificationActions_ERR

        Select Case vlngAction

            Case qgModificationActionEnum.qgModificationActionSave
                If ModificationSave() = True Then
                    Dirty = False
                End If

            Case qgModificationActionEnum.qgModificationActionUndo
                ModificationUndo()
                Dirty = False

            Case qgModificationActionEnum.qgModificationActionClose
                ' Close raises FormClosing, which asks before discarding unsaved edits.
                Me.Close()

            Case Else

        End Select


        On Error GoTo 0
        Exit Sub

ModificationActions_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".ModificationActions"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Sub

    ''' <summary>
    ''' Starts a new record in this order: insert mode first, then the controls are cleared without
    ''' marking the form dirty, and only then is Dirty set True to enable Save and Undo. Account
    ''' name and building society roll number are not cleared.
    ''' </summary>
    Public Sub ModificationAddNew()

        On Error GoTo ModificationAddNew_ERR



        ModificationMode = qgModificationModeEnum.qgModificationModeInsert

        ClearCurrentControls()


        Dirty = True


        On Error GoTo 0
        Exit Sub

ModificationAddNew_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".ModificationAddNew"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Sub

    ''' <summary>
    ''' Has no error handler, so an error raised by InsertData or UpdateData passes straight to the
    ''' caller. After a successful insert the mode becomes update and the global key holds the new
    ''' row's key, so a second save updates that row instead of inserting again.
    ''' </summary>
    Public Function ModificationSave()

        'Returns True if saved successfully, false otherwise

        Dim blnOK As Boolean

        blnOK = True


        Select Case ModificationMode

            Case qgModificationModeEnum.qgModificationModeInsert
                If InsertData() Then
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate

                Else
                    blnOK = False
                End If


            Case qgModificationModeEnum.qgModificationModeUpdate
                ' Update mode with a blank key arises after Dirty False reset the mode, for
                ' example after an Undo; there is no row to update yet, so the record is inserted.
                If gobjGlobalData.FKBankAccount = FKBankAccountBlank Then
                    If InsertData() Then
                        ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                    Else
                        blnOK = False
                    End If
                Else
                    If Not UpdateData() Then
                        blnOK = False
                    End If
                End If

        End Select

        ModificationSave = blnOK
    End Function

    ''' <summary>
    ''' Discards edits by reloading the stored record; the caller then clears Dirty, because the
    ''' reload's change events may have set it.
    ''' </summary>
    Public Function ModificationUndo()


        On Error GoTo ModificationUndo_ERR


        PopulateForm()

        ModificationUndo = True

        On Error GoTo 0
        Exit Function

ModificationUndo_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".ModificationUndo"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    ''' <summary>
    ''' Inserts the account and records it inside one transaction. On success the new key and the
    ''' key of the BACS payment method are written to the global data before commit; on failure the
    ''' transaction is rolled back. A failed InsertBankAccount leaves the message empty, since its
    ''' own validation errors were already shown, so only begin, commit or rollback failures are
    ''' reported here.
    ''' </summary>
    Private Function InsertData() As Boolean

        On Error GoTo InsertData_ERR

        Dim strErrorMessage As String
        Dim blnOK As Boolean
        Dim lngIndex As Integer
        Dim lngPKBankAccount As Integer
        Dim lngPKLUPaymentMethod As Integer
        Dim mcolPayMethods As clsLUPaymentMethods

        blnOK = False

        strErrorMessage = ""

        blnOK = gobjVELRERIX.TorteTecBeginTransaction

        If blnOK Then

            If InsertBankAccount(lngPKBankAccount) Then
                ' With the new key stored here, later saves see a non-blank key and take the
                ' update path.
                gobjGlobalData.FKBankAccount = lngPKBankAccount

                blnOK = True


                mcolPayMethods = New clsLUPaymentMethods

                SelectLUPaymentMethodRecords(mcolPayMethods)

                ' A newly inserted account is always recorded as BACS, whatever the sort-code
                ' handler last chose.
                IdentifyLUPaymentMethodRecord("BACS", mcolPayMethods, lngPKLUPaymentMethod)
                gobjGlobalData.FKLUPaymentMethod = lngPKLUPaymentMethod


            Else
                blnOK = False
                strErrorMessage = ""
            End If

            If blnOK Then
                If gobjVELRERIX.TorteTecCommitTransaction() Then
                Else
                    strErrorMessage = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                ' When rollback succeeds blnOK is already False, so the function returns False but
                ' shows nothing more.
                If gobjVELRERIX.TorteTecRollbackTransaction() Then
                Else
                    strErrorMessage = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If
        Else
            strErrorMessage = "Failed to open transaction"
        End If


        If (Not blnOK) And (strErrorMessage <> "") Then
            DisplayInformationMessage((strErrorMessage))
        End If

        InsertData = blnOK

        On Error GoTo 0
        Exit Function

InsertData_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".InsertData"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    ''' <summary>
    ''' Same transaction pattern as InsertData, but it updates the row whose key is already in
    ''' gobjGlobalData.FKBankAccount. The payment method key is not touched here, so it keeps
    ''' whatever the sort-code handler last set.
    ''' </summary>
    Private Function UpdateData() As Boolean

        On Error GoTo UpdateData_ERR

        Dim lngPKBankAccount As Integer
        Dim strErrorMessage As String
        Dim blnOK As Boolean

        blnOK = True

        strErrorMessage = ""


        blnOK = gobjVELRERIX.TorteTecBeginTransaction

        If blnOK Then

            lngPKBankAccount = gobjGlobalData.FKBankAccount

            If UpdateBankAccount(lngPKBankAccount) Then

                blnOK = True
            Else
                blnOK = False
                strErrorMessage = ""
            End If

            If blnOK Then
                If gobjVELRERIX.TorteTecCommitTransaction() Then
                Else
                    strErrorMessage = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                If gobjVELRERIX.TorteTecRollbackTransaction() Then
                Else
                    strErrorMessage = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If
        Else
            strErrorMessage = "Failed to open transaction"
        End If


        If (Not blnOK) And (strErrorMessage <> "") Then
            DisplayInformationMessage((strErrorMessage))
        End If

        UpdateData = blnOK

        On Error GoTo 0
        Exit Function

UpdateData_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".UpdateData"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    ''' <summary>
    ''' Saves Populated and forces it False while clearing, so the change events raised by the
    ''' clears do not mark the form dirty. It then restores the earlier value rather than assuming
    ''' True.
    ''' </summary>
    Public Sub ClearCurrentControls()
        Dim blnPopulated As Boolean

        On Error GoTo ClearCurrentControls_ERR


        blnPopulated = Populated

        Populated = False


        Me.txtAccountNumber.Text = ""
        Me.lblBankBranch.Text = ""
        Me.lblBankName.Text = ""
        ' Setting the index to -1 can fire SelectedIndexChanged, which writes the key for "N/A"
        ' into gobjGlobalData.FKLUPaymentMethod; FormClosing preserves that global around this
        ' call for that reason.
        Me.cboBankSortCode.SelectedIndex = -1


        Populated = blnPopulated


        On Error GoTo 0
        Exit Sub

ClearCurrentControls_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".ClearCurrentControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Sub

    ''' <summary>
    ''' Keeps the bank labels, the payment method label and the global payment method key in step
    ''' with the combo: an empty sort code means "N/A" with a blank label, any other means BACS. The
    ''' payment method lookup is re-read on every change.
    ''' </summary>
    Private Sub cboBankSortCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBankSortCode.SelectedIndexChanged


        Dim lngPKLUPaymentMethod As Integer
        Dim strCode As String
        Dim mcolPayMethods As clsLUPaymentMethods

        On Error GoTo cboBankSortCode_Click_ERR
        strCode = ""

        ' Populate the bank labels from the selected sort code
        PopulateLabelsforLUBank(cboBankSortCode, lblBankName, lblBankBranch, mcolLUBanks)


        If Me.cboBankSortCode.Text = "" Then
            strCode = "N/A"
            lblPayMethod.Text = ""

        Else
            strCode = "BACS"
            lblPayMethod.Text = "BACS"
        End If

        mcolPayMethods = New clsLUPaymentMethods

        SelectLUPaymentMethodRecords(mcolPayMethods)

        IdentifyLUPaymentMethodRecord(strCode, mcolPayMethods, lngPKLUPaymentMethod)
        gobjGlobalData.FKLUPaymentMethod = lngPKLUPaymentMethod
        ' Ignored while Populated is False, so selections made by code during load and clearing do
        ' not dirty the form.
        Dirty = True

        On Error GoTo 0
        Exit Sub

cboBankSortCode_Click_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cboBankSortCode_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cboBankSortCode_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboBankSortCode.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim objfrmBank As frmBankMaintenance

        Dim strNewBank As String


        On Error GoTo cboBankSortCode_KeyUp_ERR

        ' Enables user too quickly select the option
        'to remove the last typed character from the combo box
        Select -1
            ' Select -1 with Boolean cases runs the first case whose expression is True, because
            ' True converts to -1. Arrow, Delete and Backspace skip autocompletion, so the user
            ' can remove characters without the combo completing them again.
            Case KeyCode = System.Windows.Forms.Keys.Left, KeyCode = System.Windows.Forms.Keys.Right, KeyCode = System.Windows.Forms.Keys.Delete, KeyCode = System.Windows.Forms.Keys.Back

                ' Do Nothing

            Case Else

                ' Autocompletes the typed prefix. When no bank matches and 6 characters have been
                ' typed, the user is offered the bank maintenance dialog, and the banks are
                ' reloaded afterwards whatever was done there.
                If Not SetComboSortCode(Me.cboBankSortCode, Me.cboBankSortCode.Text, mcolLUBanks) Then

                    If Len(Me.cboBankSortCode.Text) = 6 Then


                        strNewBank = "Do you want to add a new Bank?"

                        If MsgBox(strNewBank, MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                            objfrmBank = New frmBankMaintenance
                            objfrmBank.ShowDialog()

                            objfrmBank = Nothing


                            RefreshLUBanks()

                        End If

                    End If

                End If

        End Select


        On Error GoTo 0
        Exit Sub

cboBankSortCode_KeyUp_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cboBankSortCode_KeyUp"
        End If
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Opens bank maintenance modally and then reloads the bank list so a bank added there can be
    ''' chosen; the combo is reset to the saved account's bank.
    ''' </summary>
    Private Sub cmdAddBank_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddBank.Click
        Dim objfrmBank As frmBankMaintenance
        On Error GoTo cmdAddBank_Click_ERR

        objfrmBank = New frmBankMaintenance

        objfrmBank.ShowDialog()

        objfrmBank = Nothing

        '* Refresh the listindex of BankSortCode Combo list
        RefreshLUBanks()


        On Error GoTo 0
        Exit Sub

cmdAddBank_Click_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdAddBank_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Runs for every close, including the one from cmdClose. With unsaved edits the user must
    ''' confirm, and No cancels the close. Yes clears the controls but then restores
    ''' FKLUPaymentMethod, because clearing the combo would otherwise overwrite it with the "N/A"
    ''' key.
    ''' </summary>
    Private Sub frmBankDetails_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Cancel the Unload if the user changed their mind
        Dim lngResponse As Integer
        Dim strMessage As String
        Dim lngFKLUPaymentMethod As Integer

        On Error GoTo Form_Unload_ERR

        If Dirty Then
            strMessage = "Are you sure you want to lose changes you have made. "

            lngResponse = MsgBox(strMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
            If lngResponse = MsgBoxResult.Yes Then
                lngFKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod
                ClearCurrentControls()
                gobjGlobalData.FKLUPaymentMethod = lngFKLUPaymentMethod

                TidyForm()

                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else

            TidyForm()
        End If


        On Error GoTo 0
        Exit Sub

Form_Unload_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".Form_Unload"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub frmBankDetails_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo Form_Load_ERR

        Initialise()


        On Error GoTo 0
        Exit Sub

Form_Load_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".Form_Load"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub frmBankDetails_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    ''' <summary>
    ''' Both validations must pass before saving; each shows its own message on failure, so nothing
    ''' more is shown here.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo cmdSave_Click_ERR

        If ValidateForm() Then
            If ValidateControl() Then

                ModificationActions(qgModificationActionEnum.qgModificationActionSave)

            End If
        End If


        On Error GoTo 0
        Exit Sub

cmdSave_Click_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdSave_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click


        On Error GoTo cmdUndo_Click_ERR

        ModificationActions(qgModificationActionEnum.qgModificationActionUndo)


        On Error GoTo 0
        Exit Sub

cmdUndo_Click_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdUndo_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click


        On Error GoTo cmdClose_Click_ERR

        ModificationActions(qgModificationActionEnum.qgModificationActionClose)


        On Error GoTo 0
        Exit Sub

cmdClose_Click_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdClose_Click"
        End If
        DisplayErrorMessage(Err)

    End Sub
    ''' <summary>
    ''' Builds a new account from the controls, validates it through VELRERIX and inserts it only
    ''' when valid, returning the new key through rlngPKBankAccount. On validation failure the
    ''' errors are displayed, and blnOK stays False unless DisplayTorteTec2ValidationErrors sets it.
    ''' </summary>
    Private Function InsertBankAccount(ByRef rlngPKBankAccount As Integer) As Boolean

        On Error GoTo InsertBankAccount_ERR

        Dim vobjBankAccount As clsBankAccount
        Dim vobjTALMEVIKErrors As clsTALMEVIKErrors
        Dim vobjValidationError As clsTALMEVIKError
        Dim ctlError As System.Windows.Forms.Control
        Dim lngIndex As Integer
        Dim blnOK As Boolean

        vobjBankAccount = New clsBankAccount

        If CopyControlsToBankAccountObject(vobjBankAccount) Then
            vobjTALMEVIKErrors = New clsTALMEVIKErrors
            If gobjVELRERIX.TorteTecValidateBankAccount(vobjBankAccount, vobjTALMEVIKErrors) Then
                blnOK = True
            Else
                DisplayTorteTec2ValidationErrors(vobjTALMEVIKErrors, "Insert new", blnOK, False, False)

                If vobjTALMEVIKErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceFatal Then
                    ctlError = Nothing
                    If GetControlFromTagProperty((vobjTALMEVIKErrors.Item(1).ErrorPropertyName), Me, ctlError, lngIndex) Then
                    End If
                End If

            End If
        Else
            blnOK = False
        End If


        If blnOK Then
            'Insert the row into the BankAccount table.
            InsertBankAccount = gobjVELRERIX.TorteTecInsertEntity("BankAccount", vobjBankAccount, rlngPKBankAccount)
        Else
            InsertBankAccount = False
        End If


        vobjBankAccount = Nothing
        vobjTALMEVIKErrors = Nothing
        vobjValidationError = Nothing
        On Error GoTo 0
        Exit Function

InsertBankAccount_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".InsertBankAccount"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function


    ''' <summary>
    ''' Overwrites only the fields shown on the form, plus BOBSAutopayNo, which is always cleared;
    ''' other fields keep their values, which matters when UpdateBankAccount passes in the row it
    ''' just read. A sort code must be selected: with SelectedIndex -1 the Items lookup raises an
    ''' error, which is re-raised to the caller.
    ''' </summary>
    Private Function CopyControlsToBankAccountObject(ByRef robjBankAccount As clsBankAccount) As Boolean

        On Error GoTo CopyControlsToBankAccountObject_ERR
        Dim objLuBankRecord As DataItem

        'Copy the control values to the object.
        With robjBankAccount
            objLuBankRecord = cboBankSortCode.Items(cboBankSortCode.SelectedIndex)
            ' The item's ID is the bank key stored as text by PopulateLUBanksCombo, so CLng turns
            ' it back into a number.
            .FKLUBank = CLng(objLuBankRecord.ID)

            .BankAccountNo = Trim(txtAccountNumber.Text)
            .BankAccountName = Trim(txtAccountName.Text)
            .BSocRollNo = Trim(txtBSocRoleNumber.Text)
            .BOBSAutopayNo = ""
        End With

        CopyControlsToBankAccountObject = True
        Exit Function

CopyControlsToBankAccountObject_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".CopyControlsToBankAccountObject"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    ''' <summary>
    ''' This and the other TextChanged handlers only take effect once Populated is True, through the
    ''' Dirty setter.
    ''' </summary>
    Private Sub txtAccountNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountNumber.TextChanged


        Me.Dirty = True


    End Sub

    Private Sub txtAccountNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountNumber.Enter

        SelectText(Me.txtAccountNumber, 0)

    End Sub
    ''' <summary>
    ''' Replaces mcolLUBanks with all bank records sorted ascending by sort code, so the combo built
    ''' from it lists sort codes in ascending order. Returns the result of the selection.
    ''' </summary>
    Private Function PopulateLUBanks() As Boolean

        'Purpose : Populate the LUBank collection class and fill the combo boxes with the LUBank details.
        '          Includes the Blank LUBank record so the user can set the LUBank setting to blank on selection of '???????' in the display combo.

        Dim vobjLUBank As clsLUBank
        Dim vcolSortOrder As Collection
        Dim vcolFieldSelection As Collection
        Dim vstrSortCode As String
        Dim blnOK As Boolean
        Dim strCursor As System.Windows.Forms.Cursor

        On Error GoTo PopulateLUBanks_ERR


        'Ensure the hourglass cursor is displayed.
        strCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        mcolLUBanks = Nothing
        mcolLUBanks = New clsLUBanks

        'Sort code must appear in ascending order.
        vcolSortOrder = New Collection
        vcolSortOrder.Add("strBankSortCode")

        vcolFieldSelection = New Collection
        vobjLUBank = New clsLUBank

        vcolFieldSelection.Add(vobjLUBank.BankSortCode)

        blnOK = gobjVELRERIX.TorteTecSelectEntities( _
            "LUBank", _
               clsQTACBL.TorteTecFieldSelectionEnum.qgGoldFieldSelectionAllFieldsOfOneInstanceProperCollection, _
               mcolLUBanks, _
               vcolSortOrder, _
               clsQTACBL.TorteTecSortOrderEnum.qgGoldSortOrderAscending)


        'Restore the cursor to its previous setting.
        System.Windows.Forms.Cursor.Current = strCursor

        PopulateLUBanks = blnOK
        Exit Function

PopulateLUBanks_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".PopulateLUBanks"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    ''' <summary>
    ''' Each combo item pairs the bank key, held as text in its ID, with the sort code as its
    ''' visible text, so item positions follow the collection order. lngIndex only feeds the debug
    ''' output.
    ''' </summary>
    Private Sub PopulateLUBanksCombo()

        Dim vobjLUBank As clsLUBank
        Dim strCursor As System.Windows.Forms.Cursor
        Dim lngIndex As Integer

        On Error GoTo PopulateLUBanksCombo_ERR

        'Ensure the hourglass cursor is displayed.
        strCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        With Me.cboBankSortCode
            .Items.Clear()

            For Each vobjLUBank In mcolLUBanks.CollectionObj
                .Items.Add(New DataItem(CStr(vobjLUBank.PKLUBank), vobjLUBank.BankSortCode))
                Debug.Print(vobjLUBank.BankSortCode & " " & vobjLUBank.PKLUBank & " listindex = " & lngIndex)
                lngIndex = lngIndex + 1
            Next
        End With

        'Restore the cursor to its previous setting.
        System.Windows.Forms.Cursor.Current = strCursor


        On Error GoTo 0
        Exit Sub

PopulateLUBanksCombo_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".PopulateLUBanksCombo"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Sub
    ''' <summary>
    ''' Fills the controls from one account and the bank labels from a fresh lookup selection, which
    ''' also replaces mcolLUBanks; later sort-code matching and label updates use that lookup
    ''' collection. The combo entry is chosen by the bank key of mcolBankAccounts.Item(1), which is
    ''' the same record when called from PopulateControls.
    ''' </summary>
    Private Function PopulateBankAccountControls(ByVal vobjBankAccount As clsBankAccount) _
    As Boolean
        Dim objBankAccount As clsBankAccount

        On Error GoTo PopulateBankAccountControls_ERR

        objBankAccount = vobjBankAccount

        txtAccountNumber.Text = Trim(objBankAccount.BankAccountNo)
        txtAccountName.Text = Trim(objBankAccount.BankAccountName)
        ' Changing SelectedIndex can fire SelectedIndexChanged, which sets the payment method
        ' global and sets Dirty.
        cboBankSortCode.SelectedIndex = GetListIndexFromItemDataCbo(cboBankSortCode, mcolBankAccounts.Item(1).FKLUBank)


        mcolLUBanks = New clsLUBanks

        If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBank", clsQTACBL.TorteTecFieldSelectionEnum.qgGoldFieldSelectionAllFieldsOfOneInstanceProperCollection, mcolLUBanks, False, False) Then
            'Populate the bank labels.
            PopulateLabelsforLUBank(cboBankSortCode, lblBankName, lblBankBranch, mcolLUBanks)
        End If


        ' A blank account shows no payment method; any other account is shown as BACS.
        If vobjBankAccount.Blank Then
            lblPayMethod.Text = ""

        Else
            lblPayMethod.Text = "BACS"

        End If

        txtBSocRoleNumber.Text = objBankAccount.BSocRollNo

        objBankAccount = Nothing
        PopulateBankAccountControls = True

        On Error GoTo 0
        Exit Function

PopulateBankAccountControls_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".PopulateBankAccountControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    ''' <summary>
    ''' Re-reads the row by key and requires exactly one match; none or several shows a message and
    ''' returns False. The controls are copied onto the row just read, so fields not on the form are
    ''' written back unchanged. The row is then validated and updated only when valid.
    ''' </summary>
    Private Function UpdateBankAccount(ByVal vlngPKBankAccount As Integer) As Boolean

        On Error GoTo UpdateBankAccount_ERR

        'Update the row in the BankAccount table.
        'Returns        : True if successful, false otherwise.
        Dim vcolBankAccounts As clsBankAccounts
        Dim vobjBankAccount As clsBankAccount
        Dim vobjTALMEVIKErrors As clsTALMEVIKErrors
        Dim vobjValidationError As clsTALMEVIKError
        Dim ctlError As System.Windows.Forms.Control
        Dim lngIndex As Integer
        Dim blnOK As Boolean
        Dim blnValid As Boolean


        vcolBankAccounts = New clsBankAccounts

        blnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", vlngPKBankAccount, vcolBankAccounts)

        If blnOK Then
            Select Case vcolBankAccounts.Count
                Case 0
                    DisplayInformationMessage("There is no Bank account with this ID.")
                    blnOK = False
                Case 1
                    vobjBankAccount = vcolBankAccounts.Item(1)

                    If CopyControlsToBankAccountObject(vobjBankAccount) Then
                        vobjTALMEVIKErrors = New clsTALMEVIKErrors
                        If gobjVELRERIX.TorteTecValidateBankAccount(vobjBankAccount, vobjTALMEVIKErrors) Then
                            blnValid = True
                        Else
                            ' blnValid stays False unless this call sets it, so invalid data stops
                            ' the update.
                            DisplayTorteTec2ValidationErrors(vobjTALMEVIKErrors, "Update existing", blnValid, False, False)

                            If vobjTALMEVIKErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceFatal Then
                                ctlError = New System.Windows.Forms.Control
                                If GetControlFromTagProperty((vobjTALMEVIKErrors.Item(1).ErrorPropertyName), Me, ctlError, lngIndex) Then
                                End If
                            End If

                        End If
                    Else
                        blnValid = False
                    End If

                    If blnValid Then
                        blnOK = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", vobjBankAccount)
                    Else
                        blnOK = False
                    End If

                    vobjBankAccount = Nothing
                    vobjTALMEVIKErrors = Nothing
                    vobjValidationError = Nothing

                Case Else
                    DisplayInformationMessage("There is more than one Bank account with this ID.")
                    blnOK = False
            End Select
        Else
            DisplayInformationMessage("Problem reading data.")
        End If


        vcolBankAccounts = Nothing
        UpdateBankAccount = blnOK

        On Error GoTo 0
        Exit Function

UpdateBankAccount_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".UpdateBankAccount"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    Private Sub txtAccountName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountName.TextChanged


        Me.Dirty = True


    End Sub

    Private Sub txtAccountName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccountName.Enter


        SelectText(Me.txtAccountName, 0)


    End Sub

    Private Sub txtBSocRoleNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBSocRoleNumber.TextChanged


        Me.Dirty = True


    End Sub
    Private Sub txtBSocRoleNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBSocRoleNumber.Enter


        SelectText(Me.txtBSocRoleNumber, 0)


    End Sub
    ''' <summary>
    ''' Autocompletes a typed prefix: the first bank in collection order whose sort code starts with
    ''' strSortCode is selected, and its untyped tail is highlighted so the next keystroke replaces
    ''' it. Example: typing "4012" with a bank "401234" selects that entry with SelectionStart 4 and
    ''' SelectionLength 2, highlighting "34". Returns False when no bank matches or no matching bank
    ''' is in the combo.
    ''' </summary>
    Public Function SetComboSortCode(ByRef rcboCombo As System.Windows.Forms.ComboBox, _
        ByVal strSortCode As String, _
        ByVal vcolLuBanks As clsLUBanks) As Boolean

        Dim vobjLuBank As clsLUBank
        Dim lngStart As Integer
        Dim lngIndex As Integer
        Dim vstrCode As String

        Dim strCursor As System.Windows.Forms.Cursor

        On Error GoTo SetComboSortCode_ERR

        'Ensure the hourglass cursor is displayed.
        strCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        SetComboSortCode = False

        With rcboCombo

            lngStart = Len(strSortCode)
            For Each vobjLuBank In vcolLuBanks.CollectionObj
                If LeftString((vobjLuBank.BankSortCode), Len(strSortCode)) = strSortCode Then
                    lngIndex = ReturnListindex(rcboCombo, vobjLuBank.BankSortCode)
                    ' A bank missing from the combo list gives -1, and the search moves on to the
                    ' next bank.
                    If lngIndex <> -1 Then
                        .SelectedIndex = lngIndex
                        .SelectionStart = lngStart
                        .SelectionLength = Len((vobjLuBank.BankSortCode)) - lngStart


                        SetComboSortCode = True
                        Exit For

                    End If
                End If

            Next
        End With

        'Restore the cursor to its previous setting.
        System.Windows.Forms.Cursor.Current = strCursor

        On Error GoTo 0

        Exit Function

SetComboSortCode_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".SetComboSortCode"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    ''' <summary>
    ''' Reloads the bank list and rebuilds the combo, then reselects the bank of the stored account
    ''' rather than whatever was typed or picked, so unsaved sort-code edits are replaced. Returns
    ''' True even when reloading fails, and in that case the combo is left as it was.
    ''' </summary>
    Public Function RefreshLUBanks() As Boolean
        Dim vintCurrentSortCodeListIndex As Integer


        On Error GoTo RefreshLUBanks_ERR

        'Repopulate the combo box.
        If PopulateLUBanks() Then


            'Populate the combo box.
            PopulateLUBanksCombo()

            cboBankSortCode.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboBankSortCode, mcolBankAccounts.Item(1).FKLUBank)
            ' The labels are refreshed only when the stored bank is found in the new list.
            If cboBankSortCode.SelectedIndex <> -1 Then
                PopulateLabelsforLUBank(cboBankSortCode, lblBankName, lblBankBranch, mcolLUBanks)
            End If


        End If
        RefreshLUBanks = True

        On Error GoTo 0
        Exit Function

RefreshLUBanks_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".RefreshLUBanks"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    Private Sub frmBankDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub
End Class
