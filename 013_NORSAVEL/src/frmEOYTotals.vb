' Lets the user view and edit six monthly currency totals for the current company, one month (1 to
' 12) at a time, and save them through gobjVELRERIX. Loading runs Initialise, which calls
' PopulateForm: the boxes get zero defaults, the month list is filled, BuildColEOYTotals reads the
' company's records into mcolEOYTotals, and month 1 is shown. Choosing a month copies that month's
' record into the text boxes, or zeros when there is none, and sets insert or update mode. Typing
' sets Dirty, which enables Save once Populated is True and the user may edit the company; saving
' copies the boxes into a record, inserts or updates it, reloads the collection and clears Dirty.
' Helpers raise errors again with their own name as Source, and the click and load handlers show
' them.
Option Strict Off
Option Explicit On

Imports NORSAVELPL
Imports VELRERIX
Imports NORSAVELDAL
Imports TelreNia1718
Imports EvlaLio

Friend Class frmEOYTotals

    'UPGRADE_NOTE: DefInt A-Z statement was removed. Variables were explicitly declared as type Short. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD3D7-DB04-4985-BE93-BCB7754A6A99"'

    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    ''' <summary>
    ''' Holds the company's saved records, filled by BuildColEOYTotals on load and again after each
    ''' save. Every month lookup and the insert-or-update choice scans it by MonthNumber.
    ''' </summary>
    Private mcolEOYTotals As New VELRERIX.clsEoytotals
    ''' <summary>
    ''' Insert when the shown month has no record, Update when it has one. ModificationSave works it
    ''' out again from the collection before writing, so a stale value here does not decide the
    ''' write.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum
    ''' <summary>
    ''' Set in PopulateForm from the current company and stamped into FKCompany of every record this
    ''' form saves.
    ''' </summary>
    Private mlngCompanyId As Integer
    Private mblnDirty As Boolean
    ''' <summary>
    ''' False while code fills the text boxes, so that their TextChanged events cannot mark the form
    ''' dirty.
    ''' </summary>
    Private mblnPopulated As Boolean

    ''' <summary>
    ''' In a .NET custom numeric format, # is an optional digit and 0 a required one, so this
    ''' pattern gives at least one digit before the point, exactly two after it, and no thousands
    ''' separators: 1234.5 reads 1234.50 and .5 reads 0.50.
    ''' </summary>
    Private Const mstr_CURRENCY_FORMAT As String = "################0.00"
    Private Const mstr_MODULE_NAME As String = "frmEOYTotals"
    Private Const mbln_DEBUG_MODE As Boolean = False


    '=================================
    'Constants - Errors being ignored so not listed here
    '=================================

    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal value As Boolean)
            Dim lngFormState As qgFormStateEnum

            On Error GoTo Dirty_Err


            ' While Populated is False the value is dropped entirely, mblnDirty included, and
            ' EnableControls is not called, so programmatic fills leave the flag and the Save
            ' button as they were.
            If Populated Then
                If value Then
                    lngFormState = qgFormStateEnum.qgFormStateModification
                Else
                    lngFormState = qgFormStateEnum.qgFormStateDefault
                    ' Dirty is cleared only after a successful save in ModificationActions, when
                    ' the shown month now has a record, so the next save of it is an update.
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

                mblnDirty = value

                ' True gives the Modification state and False the Default state, so the Save
                ' button follows the flag.
                EnableControls(lngFormState)
            End If

Dirty_Exit:
            Exit Property

Dirty_Err:
            With Err
                ' Only a Source still reading NORSAVEL, in any case, is replaced. A location set
                ' where the error first arose is kept as the error is raised up to a handler that
                ' displays it.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmEOYTotals" & ".Dirty (Property Let)"
                End If

                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
    End Property

    Public Property ModificationMode() As qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal value As qgModificationModeEnum)
            mlngModificationMode = value
        End Set
    End Property

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal value As Boolean)
            mblnPopulated = value
        End Set
    End Property

    Private Sub cboMonth_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMonth.SelectedIndexChanged

        'UPGRADE_WARNING: Event cboMonth.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'

        On Error GoTo cboMonth_Click_Err

        Dim objEOYTotal As New VELRERIX.clsEOYTotal
        Dim lngMonthNumber As Integer

        ' The list holds only the strings 1 to 12 added by PopulateCbo, which CInt turns back into
        ' the month number.
        lngMonthNumber = CInt(cboMonth.Text)

        ' Cleared first so that the text writes below fire TextChanged without setting Dirty.
        Populated = False

        ' Found: show the stored values and save later as an update. Not found: show zeros and
        ' save later as an insert. The boxes are overwritten either way; nothing for the
        ' previously shown month is saved first.
        If ReturnEOYTotalObjectByMonth(objEOYTotal, lngMonthNumber) = True Then
            ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
            PopulateEOYTotals((objEOYTotal))
            Populated = True
        Else
            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
            SetDefaultValues()
            Populated = True
        End If

cboMonth_Click_Exit:
        ' Reached only on the success path; it disables Save because the month just loaded has no
        ' edits yet.
        EnableControls(qgFormStateEnum.qgFormStateDefault)
        Exit Sub

' On error the exit block is skipped, so EnableControls is not called here and the message is
' shown instead.
cboMonth_Click_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".cmdClose_Click"
            End If

            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        On Error GoTo cmdClose_Click_Err

        ModificationActions(qgModificationActionEnum.qgModificationActionClose)

cmdClose_Click_Exit:
        Exit Sub

' Click and load handlers are the top of the call chain, so instead of raising again they show the
' error; a Source already set by the helper where the error arose is kept.
cmdClose_Click_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".cmdClose_Click"
            End If

            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo cmdSave_Click_Err

        ' ValidateControl checks nothing and returns True, so every click goes on to the save.
        If ValidateControl() = True Then
            ModificationActions(qgModificationActionEnum.qgModificationActionSave)
        End If

cmdSave_Click_Exit:
        Exit Sub

cmdSave_Click_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".cmdSave_Click"
            End If

            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        On Error GoTo ModificationActions_Err

        Select Case vlngAction

            Case qgModificationActionEnum.qgModificationActionDelete

            Case qgModificationActionEnum.qgModificationActionReset
                ' Index 0 is month 1. Selecting it raises SelectedIndexChanged when the index
                ' actually changes, which reloads month 1, and ResetValuesToMonth1 then writes
                ' month 1's stored values if a record exists.
                cboMonth.SelectedIndex = 0
                ResetValuesToMonth1()

            Case qgModificationActionEnum.qgModificationActionClose
                ' Hide keeps the form instance, with its loaded collection and state, in memory
                ' rather than disposing it.
                Me.Hide()

            Case qgModificationActionEnum.qgModificationActionSave
                ' Dirty is cleared only when the write reports success, so after a failed write
                ' the Save button keeps the state it had.
                If ModificationSave() = True Then
                    Dirty = False
                End If

        End Select

ModificationActions_Exit:
        Exit Sub

ModificationActions_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".ModificationActions"
            End If

            ' Raised back to the click handler that called this, which shows it.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click

        On Error GoTo cmdUndo_Click_Err

        ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

cmdUndo_Click_Exit:
        Exit Sub

cmdUndo_Click_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".cmdUndo_Click"
            End If

            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub frmEOYTotals_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo Form_Load_Err

        Initialise()

Form_Load_Exit:
        Exit Sub

Form_Load_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".Form_Load"
            End If

            DisplayErrorMessage(Err)
        End With

    End Sub

    Public Function ModificationSave()

        Dim blnSaved As Boolean
        Dim objEOYTotal As New VELRERIX.clsEOYTotal

        blnSaved = True

        ' Each record that does not match sets Insert, and a match sets Update and stops. The mode
        ' therefore comes from the collection rather than from the month handler, which on first
        ' load ran while the collection was still empty. Example: records for months 1 and 3 with
        ' month 3 shown gives Insert after month 1, then Update at month 3 and exit. With an empty
        ' collection the loop body never runs, and the mode set earlier is used.
        For Each objEOYTotal In mcolEOYTotals.CollectionObj
            ' With Option Strict Off the month text is converted implicitly for this comparison
            ' with MonthNumber.
            If objEOYTotal.MonthNumber = cboMonth.Text Then
                ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                Exit For
            End If

            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
        Next

        Select Case ModificationMode

            Case qgModificationModeEnum.qgModificationModeInsert
                blnSaved = InsertEOYTotal()

            Case qgModificationModeEnum.qgModificationModeUpdate
                blnSaved = UpdateEOYTotal()

        End Select

        ' The collection is reloaded whatever the outcome, so a record just inserted is found by
        ' later month changes, and its next save is an update.
        BuildColEOYTotals(mcolEOYTotals, gobjGlobalData.CurrentCompany.PKCompany)

        ' blnSaved holds the result of the insert or update, so this returns False when nothing
        ' was written.
        ModificationSave = blnSaved

    End Function

    Function InsertEOYTotal() As Boolean

        Dim objEOYTotal As New VELRERIX.clsEOYTotal


        On Error GoTo InsertEOYTotal_Err

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' A new record is filled entirely from the controls, including company and month, before
        ' being passed to the insert.
        CopyControlsToEOYTotalObject(objEOYTotal)
        ' The function result is whatever the insert call returns, and ModificationSave hands it
        ' on.
        InsertEOYTotal = gobjVELRERIX.TorteTecInsertEntity("EOYTotal", objEOYTotal, -1)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

InsertEOYTotal_Exit:
        Exit Function

InsertEOYTotal_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".InsertEOYTotal"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Function UpdateEOYTotal() As Boolean

        Dim objEOYTotal As New VELRERIX.clsEOYTotal
        Dim lngMonth As Integer


        On Error GoTo UpdateEOYTotal_Err

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lngMonth = CInt(cboMonth.Text)

        ' The record for the shown month is taken from mcolEOYTotals, so any of its fields the
        ' form does not show keep their stored values. If no record is found the result stays
        ' False, its default, and nothing is written.
        If ReturnEOYTotalObjectByMonth(objEOYTotal, lngMonth) = True Then

            CopyControlsToEOYTotalObject(objEOYTotal)

            UpdateEOYTotal = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotal)

        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

UpdateEOYTotal_Exit:
        Exit Function

UpdateEOYTotal_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".UpdateEOYTotal"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function Initialise() As Boolean

        On Error GoTo Initialise_Err

        ' Set False so the default values written at the start of PopulateForm do not mark the
        ' form dirty, and set True at the end so that later typing does.
        Populated = False

        DisplayFormIcon(Me)

        PopulateForm()

        Populated = True

Initialise_Exit:
        Exit Function

Initialise_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".Initialise"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub PopulateCbo()

        Dim i As Integer

        On Error GoTo PopulateCbo_Err

        ' Items are the strings 1 to 12, and the month handlers convert them back with CInt.
        For i = 1 To 12
            cboMonth.Items.Add(CStr(i))
        Next

        ' Setting Text on this drop-down list selects item "1" and raises
        ' cboMonth_SelectedIndexChanged straight away. That runs before BuildColEOYTotals fills
        ' mcolEOYTotals, so month 1 is first loaded as defaults in insert mode, and Populated
        ' becomes True there until PopulateForm clears it again.
        cboMonth.Text = CStr(1)

PopulateCbo_Exit:
        Exit Sub

PopulateCbo_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".PopulateCbo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub txtCIS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCIS.TextChanged
        Dirty = True
    End Sub

    Private Sub txtCIS_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCIS.Enter
        SelectText(txtCIS, 0)
    End Sub

    Private Sub txtCIS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCIS.KeyPress

        ' ValidDigit decides the key. A zero result means it is rejected, and Handled stops the
        ' TextBox from inserting it; any other result replaces the typed character.
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtCIS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCIS.Validating
        ' Cancel is read and written back unchanged, so formatting never keeps the focus in the
        ' box.
        Dim Cancel As Boolean = eventArgs.Cancel
        ' If formatting rewrites the text, TextChanged fires and marks the form dirty even when
        ' the amount is the same.
        FormatNumber_Renamed(txtCIS, 2)
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub txtIRPayments_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIRPayments.TextChanged
        Dirty = True
    End Sub

    Private Sub txtIRPayments_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIRPayments.Enter
        SelectText(txtIRPayments, 0)
    End Sub

    Private Sub txtIRPayments_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtIRPayments.KeyPress

        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtIRPayments_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtIRPayments.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        FormatNumber_Renamed(txtIRPayments, 2)
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtIncentive_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub

    Private Sub txtSSPSMPSPPSAPFunding_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPSMPSPPSAPFunding.TextChanged
        Dirty = True
    End Sub

    Private Sub txtSSPSMPSPPSAPFunding_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPSMPSPPSAPFunding.Enter
        SelectText(txtSSPSMPSPPSAPFunding, 0)
    End Sub

    Private Sub txtSSPSMPSPPSAPFunding_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSSPSMPSPPSAPFunding.KeyPress

        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtSSPSMPSPPSAPFunding_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSSPSMPSPPSAPFunding.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        FormatNumber_Renamed(txtSSPSMPSPPSAPFunding, 2)
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtSubContractors_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSubContractors.TextChanged
        Dirty = True
    End Sub

    Private Sub txtSubContractors_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSubContractors.Enter
        SelectText(txtSubContractors, 0)
    End Sub

    Private Sub txtSubContractors_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSubContractors.KeyPress

        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtSubContractors_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSubContractors.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        FormatNumber_Renamed(txtSubContractors, 2)
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo EnableControls_Err

        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault

                cmdSave.Enabled = False
                cmdClose.Enabled = True


            Case qgFormStateEnum.qgFormStateModification

                ' Without edit rights for the current company, Save stays disabled even when the
                ' form is dirty.
                If gobjGlobalData.CurrentUserCompany.CompanyEdit Then
                    cmdSave.Enabled = True
                Else
                    cmdSave.Enabled = False
                End If

                cmdClose.Enabled = True
        End Select

EnableControls_Exit:
        Exit Sub

EnableControls_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub PopulateForm()

        Dim objEOYTotal As VELRERIX.clsEOYTotal

        On Error GoTo PopulateForm_Err

        ' The company is taken once here; later saves stamp this id, while the reload after a save
        ' asks for the current company again.
        mlngCompanyId = gobjGlobalData.CurrentCompany.PKCompany

        ' Defaults come first so the boxes hold zeros if the company has no records.
        SetDefaultValues()

        PopulateCbo()

        ' The selection event raised in PopulateCbo left Populated True, so it is cleared again
        ' before the month 1 values are written.
        Populated = False

        ' If BuildColEOYTotals returns False the collection is not read, and the boxes keep the
        ' zero defaults.
        If BuildColEOYTotals(mcolEOYTotals, mlngCompanyId) Then

            ResetValuesToMonth1()

            For Each objEOYTotal In mcolEOYTotals.CollectionObj
                If objEOYTotal.MonthNumber = 1 Then
                    PopulateEOYTotals(objEOYTotal)
                End If
            Next
        End If

PopulateForm_Exit:
        Exit Sub

PopulateForm_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Function PopulateEOYTotals(ByVal vobjEOYTotal As VELRERIX.clsEOYTotal) As Boolean

        Dim objEOYTotal As VELRERIX.clsEOYTotal

        On Error GoTo PopulateEOYTotals_Err

        ' Writes the six stored amounts into the boxes through the currency pattern. Callers clear
        ' Populated first, so these writes do not set Dirty.
        objEOYTotal = vobjEOYTotal

        txtTaxFunding.Text = FormatString(objEOYTotal.TaxFunding, mstr_CURRENCY_FORMAT)
        txtSSPSMPSPPSAPFunding.Text = FormatString(objEOYTotal.SAPSMPSPPSSPFunding, mstr_CURRENCY_FORMAT)
        txtCIS.Text = FormatString(objEOYTotal.CISDeductions, mstr_CURRENCY_FORMAT)
        txtSubContractors.Text = FormatString(objEOYTotal.SubContractorPayments, mstr_CURRENCY_FORMAT)
        txtIRPayments.Text = FormatString(objEOYTotal.IRPayments, mstr_CURRENCY_FORMAT)
        txtWithheldoverpayments.Text = FormatString(objEOYTotal.OverpaymentWithheld, mstr_CURRENCY_FORMAT)

        PopulateEOYTotals = True

PopulateEOYTotals_Exit:
        Exit Function

PopulateEOYTotals_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".PopulateEOYTotals"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function ValidateControl() As Boolean

        On Error GoTo ValidateControl_Error

        ' No rule is checked; every call returns True.
        ValidateControl = True

ValidateControl_Exit:
        Exit Function

ValidateControl_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".ValidateControl"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns True and hands back the first record, in collection order, whose MonthNumber
    ''' matches. With no match it returns False and leaves the caller's object as it was. The result
    ''' is declared without a type, so callers compare it with True.
    ''' </summary>
    Private Function ReturnEOYTotalObjectByMonth(ByRef robjEOYTotal As VELRERIX.clsEOYTotal, ByVal vlngMonthNumber As Integer)

        Dim objEOYTotal As VELRERIX.clsEOYTotal

        On Error GoTo ReturnEOYTotalObjectByMonth_Err

        For Each objEOYTotal In mcolEOYTotals.CollectionObj
            If objEOYTotal.MonthNumber = vlngMonthNumber Then
                robjEOYTotal = objEOYTotal
                ReturnEOYTotalObjectByMonth = True
                Exit Function
            End If
        Next

        ReturnEOYTotalObjectByMonth = False

ReturnEOYTotalObjectByMonth_Exit:
        Exit Function

ReturnEOYTotalObjectByMonth_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".ReturnEOYTotalObjectByMonth"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function CopyControlsToEOYTotalObject(ByRef robjEOYTotal As VELRERIX.clsEOYTotal) As Boolean

        Dim objEOYTotal As VELRERIX.clsEOYTotal

        On Error GoTo CopyControlsToEOYTotalObject_Err

        objEOYTotal = robjEOYTotal

        objEOYTotal.FKCompany = mlngCompanyId
        ' The month saved is always the one in the list, never one kept from an earlier selection.
        objEOYTotal.MonthNumber = CInt(cboMonth.Text)

        ' An empty box is stored as 0.00 without going through FormatString; any other text is
        ' passed through the currency pattern, so 12.5 is stored as 12.50.
        If txtIRPayments.Text = "" Then
            objEOYTotal.IRPayments = "0.00"
        Else
            objEOYTotal.IRPayments = FormatString(txtIRPayments.Text, mstr_CURRENCY_FORMAT)
        End If

        If txtCIS.Text = "" Then
            objEOYTotal.CISDeductions = "0.00"
        Else
            objEOYTotal.CISDeductions = FormatString(txtCIS.Text, mstr_CURRENCY_FORMAT)
        End If

        If txtSSPSMPSPPSAPFunding.Text = "" Then
            objEOYTotal.SAPSMPSPPSSPFunding = "0.00"
        Else
            objEOYTotal.SAPSMPSPPSSPFunding = FormatString(txtSSPSMPSPPSAPFunding.Text, mstr_CURRENCY_FORMAT)
        End If

        If txtSubContractors.Text = "" Then
            objEOYTotal.SubContractorPayments = "0.00"
        Else
            objEOYTotal.SubContractorPayments = FormatString(txtSubContractors.Text, mstr_CURRENCY_FORMAT)
        End If
        If txtTaxFunding.Text = "" Then
            objEOYTotal.TaxFunding = "0.00"
        Else
            objEOYTotal.TaxFunding = FormatString(txtTaxFunding.Text, mstr_CURRENCY_FORMAT)
        End If

        If txtWithheldoverpayments.Text = "" Then
            objEOYTotal.OverpaymentWithheld = "0.00"
        Else
            objEOYTotal.OverpaymentWithheld = FormatString(txtWithheldoverpayments.Text, mstr_CURRENCY_FORMAT)
        End If


        ' Only a row already sent to the portal is marked to be sent as an update. Any other status
        ' is left as it is.
        If objEOYTotal.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
            objEOYTotal.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
        End If

        CopyControlsToEOYTotalObject = True

CopyControlsToEOYTotalObject_Exit:
        Exit Function

CopyControlsToEOYTotalObject_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".CopyControlsToEOYTotalObject"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Each write fires TextChanged. Callers clear Populated first, or call this from Initialise
    ''' after it set Populated False, so Dirty is not set.
    ''' </summary>
    Private Function SetDefaultValues() As Boolean

        On Error GoTo SetDefaultValues_Err


        txtSSPSMPSPPSAPFunding.Text = "0.00"
        txtTaxFunding.Text = "0.00"
        txtCIS.Text = "0.00"
        txtSubContractors.Text = "0.00"
        txtIRPayments.Text = "0.00"
        txtWithheldoverpayments.Text = "0.00"

SetDefaultValues_Exit:
        Exit Function

SetDefaultValues_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".SetDefaultValues"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub txtTaxFunding_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxFunding.TextChanged
        Dirty = True
    End Sub

    Private Sub txtTaxFunding_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxFunding.Enter
        SelectText(txtTaxFunding, 0)
    End Sub

    Private Sub txtTaxFunding_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxFunding.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtTaxFunding_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTaxFunding.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        FormatNumber_Renamed(txtTaxFunding, 2)
        eventArgs.Cancel = Cancel
    End Sub

    Public Function ResetValuesToMonth1()

        Dim objEOYTotal As VELRERIX.clsEOYTotal

        On Error GoTo ResetValuesToMonth1_Err

        ' Unlike ReturnEOYTotalObjectByMonth this does not stop at the first match, so with two
        ' month 1 records the later one is what the boxes show. With no month 1 record the boxes
        ' are left as they are.
        For Each objEOYTotal In mcolEOYTotals.CollectionObj
            If objEOYTotal.MonthNumber = 1 Then
                PopulateEOYTotals(objEOYTotal)
            End If
        Next

        ResetValuesToMonth1 = True

ResetValuesToMonth1_Exit:
        Exit Function

ResetValuesToMonth1_Err:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEOYTotals" & ".ResetValuesToMonth1"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub txtWithheldoverpayments_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWithheldoverpayments.Enter
        SelectText(txtWithheldoverpayments, 0)
    End Sub

    Private Sub txtWithheldoverpayments_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWithheldoverpayments.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        KeyAscii = ValidDigit(KeyAscii, False, True)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtWithheldoverpayments_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWithheldoverpayments.TextChanged
        Dirty = True
    End Sub

    Private Sub txtWithheldoverpayments_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWithheldoverpayments.Validating
        Dim Cancel As Boolean = e.Cancel
        FormatNumber_Renamed(txtWithheldoverpayments, 2)
        e.Cancel = Cancel
    End Sub

    Private Sub txtNICHoliday_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtNICHoliday_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub txtNICHoliday_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtNICHoliday_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub frmEOYTotals_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 reaches this form-level handler while a child control has focus only when the form's
        ' KeyPreview is on.
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    'UPGRADE_WARNING: Event Frame1.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub Frame1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frame1.Enter

    End Sub
End Class
