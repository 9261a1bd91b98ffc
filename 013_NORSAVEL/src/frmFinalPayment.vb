' Runs a short step-by-step dialog for the current employee's final payment. The user chooses
' between a bonus/arrears payment and a final wage payment, may type a payslip message and, in
' QPay mode, picks a payment method; the form then changes the employee's tax code,
' cumulative-basis flag and NI code and closes. cmdContinue_Click drives the steps by switching
' which frame is visible, so each click moves the dialog one stage on. Initialise fills the
' payment-method combo while Populated is False, then sets Populated and clears Dirty, which puts
' the form into update mode for the save path. Saving runs ModificationActions, then
' ModificationSave, then UpdateData, which wraps UpdatePersonalRep in a transaction.
Option Explicit On

Imports VELRERIX.clsQTACBL
Imports VELRERIX.clsPersonalRep
Imports VELRERIX.clsUser
Imports TelreNia1718.clsLastVariant
Imports VELRERIX.clsQueryDef
Imports VELRERIX

''' <summary>
''' The payment choices are kept in module fields. Populated acts as a gate: the Dirty setter
''' ignores every assignment until the form has been filled, so loading the controls cannot mark the
''' form as changed.
''' </summary>
Friend Class frmFinalPayment
    Inherits System.Windows.Forms.Form
    '++  TALMEVIK 1718

    '==================================================================================================================
    '| Name:             frmFinalPayment
    '|
    '| Type:             VB.NET Form Class Module
    '==================================================================================================================

    '==================================================================================================================
    '| Enumerated Types
    '==================================================================================================================

    Private Enum qgFormStateEnum
        ''' <summary>
        ''' These are the states passed to EnableControls. The Dirty setter maps True to
        ''' qgFormStateModification and False to qgFormStateDefault.
        ''' </summary>
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    Private Const mstr_MODULE_NAME As String = "frmFinalPayment"

    Private Const mbln_DEBUG_MODE As Boolean = False

    '==================================================================================================================
    '| Module Scope Variables
    '==================================================================================================================

    '-- State trigger
    Private mblnDirty As Boolean

    '-- Populated Flag
    Private mblnPopulated As Boolean

    '-- Cancel Form Flag
    Private mblnCancelForm As Boolean

    ' Parameter Variables
    Private mblnFurtherPaymentToBeMade As Boolean

    ' Variable to store PKCompany at start of command line section
    Private mlngStartPKCompany As Integer

    ' Current modification mode of the form (defined by constants).
    Private mlngModificationMode As qgModificationModeEnum

    ' Current Personal Rep object
    Private mobjPersonalRep As clsPersonalRep

    ' Current User object
    Private mobjUser As VELRERIX.clsUser

    ' Database file selected by the user.
    Private mstrDatabaseFileSpec As String

    'Has a payslip message been entered?
    Private mblnPayslipMsg As Boolean
    ''' <summary>
    ''' Filled from optBonusOrArrears and optFinalWagePayment on each Continue click and exposed
    ''' through BonusArrears and FinalWage, so the choice can still be read after the form has
    ''' closed.
    ''' </summary>
    Private mblnBonusArrears As Boolean
    Private mblnFinalWage As Boolean

    '==================================================================================================================
    '| Public Properties
    '==================================================================================================================

    Public Property FinalWage() As Boolean
        Get
            '++
            Return mblnFinalWage
            '--
        End Get

        Set(ByVal Value As Boolean)
            '++
            mblnFinalWage = Value
            '--
        End Set
    End Property

    Public Property BonusArrears() As Boolean
        Get
            '++
            Return mblnBonusArrears
            '--
        End Get

        Set(ByVal Value As Boolean)
            '++
            mblnBonusArrears = Value
            '--
        End Set
    End Property

    ''' <summary>
    ''' Set to True only by cmdCancel_Click, just before it closes the form; a close through
    ''' Continue leaves it False.
    ''' </summary>
    Public Property CancelForm() As Boolean
        Get
            '++
            Return mblnCancelForm
            '--
        End Get

        Set(ByVal Value As Boolean)
            '++
            mblnCancelForm = Value
            '--
        End Set
    End Property

    ''' <summary>
    ''' Initialise holds this False while it fills the controls, and the Dirty setter does nothing
    ''' until it becomes True.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            '++
            Return mblnPopulated
            '--
        End Get

        Set(ByVal Value As Boolean)
            '++
            mblnPopulated = Value
            '--
        End Set
    End Property

    Public Property ModificationMode() As qgModificationModeEnum
        Get
            '++
            ModificationMode = mlngModificationMode
            '--
        End Get
        Set(ByVal Value As qgModificationModeEnum)
            '++
            mlngModificationMode = Value
            '--
        End Set
    End Property

    ''' <summary>
    ''' Setting Dirty to False also forces ModificationMode to update, and both ModificationSave and
    ''' FormClosing test for that mode.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            '++
            Dirty = mblnDirty
            '-
        End Get

        Set(ByVal Value As Boolean)
            '++
            Dim lngState As qgFormStateEnum

            On Error GoTo TidyUpOnError

            '-- Go No Further If Form Not Populated!
            If Not Populated Then
                GoTo TidyUpAndExit
            End If

            '-- Set Dirty State On Change
            If mblnDirty = False Then
                If Value = True Then
                End If
            End If

            '-- Set Correct State
            If Value = True Then
                lngState = qgFormStateEnum.qgFormStateModification
            Else
                lngState = qgFormStateEnum.qgFormStateDefault

                ' Set the Modification Mode
                ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
            End If

            '-- Set Dirty Flag 
            mblnDirty = Value

            '-- Enable Buttons Accordingly
            EnableControls(lngState)

TidyUpAndExit:
            Exit Property
' If the error's Source is NORSAVEL (compared without case), it is replaced with this member's
' name before the error is raised again; a source set deeper down keeps its value, so the caller
' sees the innermost place that named itself.
TidyUpOnError:
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.Dirty (Property Let)"
                .Raise(Err.Number, .Source, Err.Description)
            End With
            '--
        End Set
    End Property

    '==================================================================================================================
    '| Private Methods
    '==================================================================================================================

    Private Function Initialise() As Boolean

        ' The order of steps matters here. Populated must be True before Dirty = False, otherwise
        ' the Dirty setter exits early, ModificationMode stays as it was, and a later save writes
        ' nothing because ModificationSave only writes in update mode.
        On Error GoTo TidyUpOnError

        '-- Prevent event code functions from firing.
        Populated = False

        '-- Display Form Icon
        DisplayFormIcon(Me)

        '-- Populate Combos
        PopulateForm()

        '-- Allow events to fire now form is set up.
        Populated = True

        '-- Set Dirty State To FALSE
        Me.Dirty = False


TidyUpAndExit:
        Exit Function
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.Initialise"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Receives the state that the Dirty setter works out each time the dirty flag is assigned
    ''' while the form is populated.
    ''' </summary>
    Private Sub EnableControls(ByVal vblnState As qgFormStateEnum)

        On Error GoTo TidyUpOnError

        Select Case vblnState
            Case qgFormStateEnum.qgFormStateDefault

            Case qgFormStateEnum.qgFormStateModification

        End Select

TidyUpAndExit:
        Exit Sub
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.EnableControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Sub TidyForm()

        On Error GoTo TidyUpOnError

TidyUpAndExit:
        Exit Sub
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.TidyForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Function LockUnlockUser(ByVal vlngPKUser As Object, ByVal vlngAction As clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean

        On Error GoTo TidyUpOnError

        ' The key arrives as Object and is converted with CType, so a value that cannot become an
        ' Integer raises an error, which is re-raised with this method's name. rstrUserName and
        ' rdtmLockDate are not assigned in this method.
        LockUnlockUser = gobjVELRERIX.TorteTecLockUnlockUser(CType(vlngPKUser, Integer), vlngAction)

TidyUpAndExit:
        Exit Function
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.LockUnlockUser"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Private Sub PopulateForm()

        '++
        On Error GoTo TidyUpOnError

        '-- Prevent Further Payment controls activating
        mblnPayslipMsg = False

        ' Refilling the combo clears its items, so any earlier selection is lost. PopulateForm
        ' runs on load, after a successful save, and when the user discards changes while closing.
        Me.PopulateLookupCombos(qgLookupsEnum.qgLookupPaymentMethod, cboPaymentMethod)

TidyUpAndExit:
        Exit Sub
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.PopulateForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        On Error GoTo TidyUpOnError

        ' Dirty is cleared only when ModificationSave reports success, so after a failed save the
        ' form stays dirty and the close prompt will still appear.
        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionSave
                ' Save currently displayed data.

                If ModificationSave() = True Then
                    'All ok, set Dirty flag to False
                    Dirty = False
                End If

            ' Close raises FormClosing; if the form is dirty, the user is asked to confirm and can
            ' cancel the close there.
            Case qgModificationActionEnum.qgModificationActionClose
                ' Close the form.
                Close()

        End Select

TidyUpAndExit:
        Exit Sub
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.ModificationActions"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns an Object holding a Boolean, which
    ''' ModificationActions compares with True. In insert mode nothing is written and True is
    ''' returned.
    ''' </summary>
    Public Function ModificationSave()

        '++
        Dim blnOK As Boolean


        '-- Valid by default
        blnOK = True

        Select Case ModificationMode

            Case qgModificationModeEnum.qgModificationModeInsert

            Case qgModificationModeEnum.qgModificationModeUpdate

                '-- Existing record
                If Not UpdateData() Then

                    '-- Error encountered.
                    blnOK = False

                Else
                    ' After a successful update the form is repopulated, which reloads the
                    ' payment-method list and resets mblnPayslipMsg.
                    PopulateForm()
                End If
        End Select

        Return blnOK
        '--
    End Function

    Private Function UpdateData() As Boolean

        '-- Function Returns:          TRUE - Success
        '                               FALSE - Failed
        Dim blnOK As Boolean

        Dim strMsg As String
        Dim strUser As String

        On Error GoTo TidyUpOnError

        '==========================================================================================================
        ' Open a transaction for the update, method = modification save.
        '==========================================================================================================

        '-- Initialise Defaults
        blnOK = False
        strMsg = ""

        '-- Begin The Transaction
        blnOK = gobjVELRERIX.TorteTecBeginTransaction

        '------------------------------
        '-- update the personal rep
        '------------------------------
        If blnOK Then
            If UpdatePersonalRep() Then
                '-- OK, Personal Rep Updated
                blnOK = True
            Else
                '-- Error whilst updating personal rep
                blnOK = False
                ' This message is shown only if the rollback below succeeds, because a failed
                ' rollback replaces it. Example: the update fails and the rollback succeeds, so
                ' the user sees this text and UpdateData returns False.
                strMsg = "Personal Representative details could not be updated"
            End If

            ' If so far so good, commit the transaction, otherwise roll back.
            If blnOK Then
                ' A failed commit makes the method return False; no rollback is attempted at this
                ' point.
                If Not gobjVELRERIX.TorteTecCommitTransaction Then
                    strMsg = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                If Not gobjVELRERIX.TorteTecRollbackTransaction Then
                    strMsg = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If
        Else
            'Couldn't open Transaction!
            strMsg = "Failed to open transaction"
        End If

        ' display error message if appropriate.
        If Not blnOK Then DisplayInformationMessage(strMsg)

        '-- Return Result
        Return blnOK

' The Err values are copied into locals first, so the rollback call cannot change them before the
' error is raised again. The rollback runs only when blnOK is True at the moment of the error,
' that is, after the transaction began and before any failure was recorded.
TidyUpOnError:
        Dim lngErrNumber As Integer = Err.Number
        Dim strErrSource As String = Err.Source
        Dim strErrDescription As String = Err.Description
        ' Roll back the open transaction before passing the error on.
        If blnOK Then blnOK = gobjVELRERIX.TorteTecRollbackTransaction
        With Err
            If UCase(strErrSource) = "NORSAVEL" Then strErrSource = "frmFinalPayment.UpdateData"
            .Raise(lngErrNumber, strErrSource, strErrDescription)
        End With
    End Function

    Private Function UpdatePersonalRep() As Boolean

        '-- Function Returns:          TRUE - Success
        '                               FALSE - Failed

        '++
        Dim blnOK As Boolean

        On Error GoTo TidyUpOnError

        '-- Copy the data from controls to the object.
        If CopyControlsToPersonalRep(mobjPersonalRep) Then

            ' A key of -1 or 0 means the record has not been stored yet, so the entity is
            ' inserted; any other key updates the existing row.
            If mobjPersonalRep.PKPersonalRep = -1 Or mobjPersonalRep.PKPersonalRep = 0 Then

                '-- Insert a new Personal Rep entity.
                blnOK = gobjVELRERIX.TorteTecInsertEntity("PersonalRep", mobjPersonalRep, -1)
            Else
                '-- Update the existing record.
                blnOK = gobjVELRERIX.TorteTecUpdateEntity("PersonalRep", mobjPersonalRep)
            End If

        End If

        ' If CopyControlsToPersonalRep returns False, no write is attempted and blnOK keeps its
        ' default value of False.
        Return blnOK

TidyUpAndExit:
        Exit Function
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.UpdatePersonalRep"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        '--
    End Function

    Private Function CopyControlsToPersonalRep(ByRef rObjPersonalRep As clsPersonalRep) As Boolean

        On Error GoTo TidyUpOnError

        '-- Copy data from form controls to the object.
        With rObjPersonalRep
        End With
        Return True


TidyUpAndExit:
        Exit Function
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.CopyControlsToPersonalRep"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    '==================================================================================================================
    '| Command Button Events
    '==================================================================================================================

    Private Sub Command1_Click()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        '++
        On Error GoTo TidyUpOnError

        ' CancelForm is set first, then control falls through TidyUpAndExit into Close. If an
        ' error occurs, the message is shown instead and the form stays open.
        CancelForm = True

TidyUpAndExit:
        Close()
        Exit Sub
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.cmdCancel_Click"
            DisplayErrorMessage(Err)
        End With
        '--
    End Sub

    Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click

        Dim blnTerminating As Boolean

        On Error GoTo TidyUpOnError

        ' Both flags are written on every Continue click, whatever frame is showing, so the click
        ' that finally closes the form decides their values.
        If optBonusOrArrears.Checked = True Then
            BonusArrears = True
        Else
            BonusArrears = False
        End If

        If optFinalWagePayment.Checked = True Then
            FinalWage = True
        Else
            FinalWage = False
        End If
        Dim colLUNICodes As clsLUNICodes
        Dim objLUNICode As clsLUNICode
        ' Set object to hold payroll statuses
        Dim objLUPayrollStatuses As New clsLUPayrollStatuss

        ' If info retrieved..
        If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", CInt(gobjGlobalData.CurrentEmployee.FKLUPayrollStatus), objLUPayrollStatuses) = True Then
            ' Then set terminating flag according to PayrollStatus.
            If UCase(objLUPayrollStatuses(1).PayrollStatus) = UCase("Left") Then
                blnTerminating = True
            Else
                blnTerminating = False
            End If
        End If
        ' Each click moves one step. The message frame goes back to fra1; fra1 leads to the
        ' payment frame for QPay users; any other state applies the final-payment settings to the
        ' employee and closes the form.
        If fraMessage.Visible Then
            fra1.Visible = True
            fraMessage.Visible = False
            mblnPayslipMsg = False
            '++
        Else

            '++
            If fra1.Visible And gobjGlobalData.CurrentUser.QPayMode Then
                '-- QPaye Users, go to the payment method frame
                fra1.Visible = False
                fra2.Visible = True

                '-- Load payment method
                If blnTerminating = True Then
                    ' A leaver keeps the payment method on record. PopulateLookupCombos always
                    ' adds that method to the list, so its key can be found here. Other employees
                    ' default to Cheque, which is matched by its text.
                    cboPaymentMethod.SelectedIndex = CInt(GetListIndexFromItemDataCbo(cboPaymentMethod, gobjGlobalData.CurrentEmployee.FKLUPaymentMethod))
                Else
                    cboPaymentMethod.SelectedIndex = CInt(GetListIndexFromValuecbo(cboPaymentMethod, "Cheque"))
                End If

                ' Marks that the payment step has been reached; PopulateForm clears the flag
                ' again.
                mblnPayslipMsg = True
                '-- Else, not QPaye? Then unload the form.
            Else

                Dim objCurEmployee As clsEmployee
                ' Declare anything else needed for QPaye Payment method
                Dim intWeeklyNI As Integer
                Dim intMonthlyNI As Integer

                ' Set variable to current employee object
                objCurEmployee = gobjGlobalData.CurrentEmployee
                ' Set PayslipMessage global var (if even just blank)
                gobjGlobalData.PayslipMessage = txtMsg.Text

                ' Set cumulative basis indicator to false.
                objCurEmployee.CumulativeTaxBasis = False

                ' Check for NT status and base Tax Code accordingly
                If gobjGlobalData.CurrentEmployee.CurTaxCode = "NT" Then
                    ' Only NT is kept. Any other current code is replaced with 0T, on the
                    ' non-cumulative basis set just above.
                    objCurEmployee.CurTaxCode = "NT"
                Else
                    objCurEmployee.CurTaxCode = "0T"
                End If

                colLUNICodes = New clsLUNICodes

                ' Every NI code record is scanned. If several codes start with the same letter,
                ' the last one in collection order wins; if no code starts with a given letter,
                ' its variable stays at 0.
                Call SelectLUNICodeRecords(colLUNICodes)

                For Each objLUNICode In colLUNICodes.CollectionObj

                    If LeftString(objLUNICode.NICode, 1) = "A" Then
                        intMonthlyNI = objLUNICode.PKLUNICode
                    End If

                    If LeftString(objLUNICode.NICode, 1) = "X" Then
                        intWeeklyNI = objLUNICode.PKLUNICode
                    End If

                Next


                If blnTerminating = True Then
                    ' OLE Automation dates count whole days, so adding 42 moves LeaveDate on by
                    ' six weeks. Example: a PayDate 43 days after LeaveDate switches FKLUNICode to
                    ' the A code, while one exactly 42 days after leaves the NI code unchanged.
                    If objCurEmployee.PayDate > System.DateTime.FromOADate(objCurEmployee.LeaveDate.ToOADate() + 42) Then
                        objCurEmployee.FKLUNICode = intMonthlyNI
                    End If

                Else
                    ' Employees who are not terminating always get the X code, even when it is 0
                    ' because no code starting with X was found.
                    objCurEmployee.FKLUNICode = intWeeklyNI

                    ' The date is built as 6 April of the year in the first four characters of
                    ' TaxYear, independent of the current culture.
                    If objCurEmployee.LeaveDate < DateSerial(CInt(LeftString(gobjGlobalData.TaxYear, 4)), 4, 6) Then
                        ' When LeaveDate falls before the start of the tax year, the same
                        ' non-cumulative basis and NT/0T rule applied above are set again.
                        objCurEmployee.CumulativeTaxBasis = False
                        ' Check for NT status and base Tax Code accordingly
                        If gobjGlobalData.CurrentEmployee.CurTaxCode = "NT" Then
                            objCurEmployee.CurTaxCode = "NT"
                        Else
                            objCurEmployee.CurTaxCode = "0T"
                        End If
                    End If
                End If
                '-- Release
                objCurEmployee = Nothing
                ' This click does not change Dirty, so whether FormClosing shows a confirmation
                ' depends on the flag's current value.
                Me.Close()
            End If
        End If

TidyUpAndExit:
        Exit Sub
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.cmdContinue_Click"
            DisplayErrorMessage(Err)
        End With
        '--
    End Sub

    '==================================================================================================================
    '| Form Events
    '==================================================================================================================

    Private Sub frmFinalPayment_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim intAnswer As Integer

        Dim strMsg As String

        Dim strUserName As String

        On Error GoTo TidyUpOnError

        '++
        '-- Add confirmation message 
        If Dirty Then
            '-- Show Confirmation Here
            strMsg = "Are you sure you want to lose the changes you have made to the Personal Rep Details ?"

            ' The answer is compared as an Integer with MsgBoxResult.Yes; any other answer cancels
            ' the close.
            intAnswer = MsgBox(strMsg, CType((MsgBoxStyle.Question + MsgBoxStyle.YesNo), MsgBoxStyle), gobjGlobalData.CurrentVariant.ApplicationTitle)
            If intAnswer = CType(MsgBoxResult.Yes, Integer) Then
                ' If the user confirms but the form is not in update mode, e.Cancel is left
                ' untouched, so the form closes without being repopulated and without TidyForm.
                If ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    strUserName = gobjGlobalData.CurrentUser.UserName

                    '-- Set Screen Back To Original State
                    PopulateForm()

                    Call TidyForm()
                    e.Cancel = False
                End If

            Else
                '-- Cancel UnLoad
                e.Cancel = True
            End If
        Else
            '-- Unload Form
            Call TidyForm()
        End If
        '--
        Exit Sub

TidyUpOnError:
        '++
        With Err
            ' The error is displayed rather than raised again, and e.Cancel keeps whatever value
            ' it had reached, so the close may still go ahead.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.Form_Unload"
            DisplayErrorMessage(Err)
        End With
        '--
    End Sub

    ''' <summary>
    ''' Load runs Initialise. Any error from it is shown to the user instead of being passed on, and
    ''' the form stays open.
    ''' </summary>
    Private Sub frmFinalPayment_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '++
        On Error GoTo TidyUpOnError

        '-- Initialise The Form
        Call Initialise()

TidyUpAndExit:
        Exit Sub
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.Form_Load"
            DisplayErrorMessage(Err)
        End With
        '--
    End Sub

    Private Sub frmFinalPayment_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    '==================================================================================================================
    '| Command Button Click Events
    '==================================================================================================================


    Private Sub cmdClose_Click()

        '++
        On Error GoTo TidyUpOnError

        ' Closing goes through ModificationActions, so it shares the dirty check in FormClosing.
        ModificationActions(qgModificationActionEnum.qgModificationActionClose)

TidyUpAndExit:
        Exit Sub
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.cmdClose_Click"
            DisplayErrorMessage(Err)
        End With
        '--
    End Sub

    Private Sub cmdSave_Click()

        '++
        On Error GoTo TidyUpOnError

        ModificationActions(qgModificationActionEnum.qgModificationActionSave)

TidyUpAndExit:
        Exit Sub
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.cmdSave_Click"
            DisplayErrorMessage(Err)
        End With
        '--
    End Sub


    ''' <summary>
    ''' Declared without a return type, so it returns an Object holding blnSelect. The result is
    ''' False when the lookup fails and for any lookup other than payment methods; in both cases the
    ''' failure message is built from strEntity.
    ''' </summary>
    Private Function PopulateLookupCombos(ByVal vlngLUEntity As qgLookupsEnum, ByRef rctlCombo As ComboBox, Optional ByVal vblnMainPension As Boolean = False, Optional ByVal vblnAdditionalPension As Boolean = False)

        '++
        Dim objLUPaymentMethods As New clsLUPaymentMethods

        Dim objLUPaymentMethod As clsLUPaymentMethod

        Dim blnSelect As Boolean

        Dim strEntity As String
        Dim strDescription As String
        Dim objPreviousCursor As System.Windows.Forms.Cursor
        On Error GoTo TidyUpOnError

        strEntity = ""

        '-- Assign The Cursor
        objPreviousCursor = Cursor.Current
        ' On the normal path the previous cursor is put back once the combo has been filled.
        Cursor.Current = Cursors.WaitCursor

        Select Case vlngLUEntity
            Case qgLookupsEnum.qgLookupPaymentMethod
                '-- Payment Methods
                strEntity = "Payment Methods"

                objLUPaymentMethods = New clsLUPaymentMethods
                blnSelect = _
                    gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPaymentMethod", _
                        VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldOrSearch, _
                        objLUPaymentMethods, _
                        False, False)
        End Select

        If blnSelect Then

            '-- Populate the lookup combo.
            With rctlCombo

                .Items.Clear()

                Select Case vlngLUEntity
                    Case qgLookupsEnum.qgLookupPaymentMethod

                        '-- Refresh each row
                        For Each objLUPaymentMethod In objLUPaymentMethods.CollectionObj
                            ' Only Cash, Cheque and the employee's current method are offered.
                            ' Example: an employee paid by some third method sees three entries,
                            ' while one paid by Cheque sees two.
                            If (objLUPaymentMethod.PaymentMethod = "Cash") Or (objLUPaymentMethod.PaymentMethod = "Cheque") Or (objLUPaymentMethod.PKLUPaymentMethod = gobjGlobalData.CurrentEmployee.FKLUPaymentMethod) Then

                                ' Each item stores the key and the method name, the two values
                                ' that cmdContinue_Click searches by when it sets the selection.
                                .Items.Add(New DataItem(CStr(objLUPaymentMethod.PKLUPaymentMethod), CStr(objLUPaymentMethod.PaymentMethod)))
                            End If
                        Next

                End Select

            End With

        Else

            '-- Failed To Populate
            DisplayInformationMessage("Couldn't obtain a list of " & strEntity)
        End If

        '-- Release the codes object
        objLUPaymentMethods = Nothing

        objLUPaymentMethod = Nothing

        Cursor.Current = objPreviousCursor

TidyUpAndExit:
        Return blnSelect
        Exit Function
TidyUpOnError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFinalPayment.PopulateLookupCombos"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        '--
    End Function

    Private Sub optFinalWagePayment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFinalWagePayment.CheckedChanged

    End Sub

    Private Sub frmFinalPayment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Pressing F1 while the form receives the key opens help for this form through ShowHelp.
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub
End Class
