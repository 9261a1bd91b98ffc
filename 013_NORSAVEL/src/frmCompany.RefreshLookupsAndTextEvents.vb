' Event handlers and lookup routines for the company form, sharing the form-level Dirty flag and
' the bank, tax district, title and payslip combo boxes. Text boxes pass keystrokes through
' validators that return 0 to reject a key, set Dirty whenever their text changes, and several
' call ValidateControl by control name when focus leaves, so a failed check keeps focus.
' RefreshLUBanks and RefreshTaxDistricts reload a lookup list and rebuild its combo, reselect the
' entry for the current record or a default, then refill the name labels.
' PopulateStagingPostponement maps stored postponement periods onto combo indexes, and
' PopulatePayslipType filters payslip reports by calculation method and the Specialist flag. Each
' routine with an error handler re-raises errors rather than returning False.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VELRERIX
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    Private Sub txtInvoiceLayout_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInvoiceLayout.KeyPress
        ' Every KeyPress handler here follows one pattern: convert the key to its code, pass it
        ' through a validator, write the result back, and mark the event handled when the
        ' validator returned 0.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtInvoiceLayout.GetIndex(eventSender)

        KeyAscii = ValidAlphaNumeric(KeyAscii, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Setting Handled is what stops the rejected key from reaching the box; writing Chr(0)
        ' back to KeyChar is not relied on by itself.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtInvoiceLines_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInvoiceLines.Enter
        ' Each Enter handler passes its own box to SelectText every time focus arrives, whether by
        ' tab or by click.
        SelectText(txtInvoiceLines)
    End Sub
    Private Sub txtInvoiceLines_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInvoiceLines.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' ValidDigit with no extra arguments is used for the whole-number boxes; txtRounding
        ' passes two extra flags instead.
        KeyAscii = ValidDigit(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub txtInvoiceLines_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInvoiceLines.TextChanged
        ' TextChanged fires for assignments from code as well as for typing, so any code that
        ' fills this box also sets Dirty.
        Dirty = True
    End Sub

    Private Sub txtInvoiceScheduleTemplate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInvoiceScheduleTemplate.Enter
        SelectText(txtInvoiceScheduleTemplate)
    End Sub
    Private Sub txtInvoiceScheduleTemplate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInvoiceScheduleTemplate.TextChanged
        Dirty = True
    End Sub

    Private Sub txtInvoiceTemplate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInvoiceTemplate.Enter
        SelectText(txtInvoiceTemplate)
    End Sub
    Private Sub txtInvoiceTemplate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInvoiceTemplate.TextChanged
        Dirty = True
    End Sub

    Private Sub txtLogo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogo.TextChanged
        Dirty = True
    End Sub

    Private Sub txtLogo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogo.Validating
        ' Cancel starts from any earlier handler's value and is only ever switched on here, never
        ' cleared.
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Unlike the other Validating handlers, the logo check runs only when Dirty is set, and
        ' Dirty is form-wide, so an edit in any box enables the check.
        If Dirty Then
            If Not ValidateControl("txtLogo") Then
                ' Cancelling the Validating event keeps focus in the box until ValidateControl
                ' accepts its value.
                Cancel = True
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtNextInvoiceNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNextInvoiceNumber.TextChanged
        Dirty = True
    End Sub
    Private Sub txtNextInvoiceNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNextInvoiceNumber.Enter
        SelectText(txtNextInvoiceNumber)
    End Sub

    Private Sub txtPaymentTerms_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPaymentTerms.TextChanged
        Dirty = True
    End Sub
    Private Sub txtPaymentTerms_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPaymentTerms.Enter
        SelectText(txtPaymentTerms)
    End Sub

    Private Sub txtRetypePassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRetypePassword.Enter
        SelectText(txtRetypePassword)
    End Sub
    Private Sub txtRetypePassword_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRetypePassword.TextChanged
        Dirty = True
    End Sub
    Private Sub txtRounding_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectText(txtRounding)
    End Sub
    Private Sub txtRounding_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' The two extra flags make this call differ from the plain ValidDigit calls used
        ' elsewhere; what each flag permits is decided inside ValidDigit.
        KeyAscii = ValidDigit(KeyAscii, False, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub txtRounding_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub
    Private Sub txtRounding_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Formatting runs first and on every exit, not only when Dirty, so ValidateControl always
        ' checks the two-place form of the value rather than the raw typed text.
        FormatNumber_Renamed(txtRounding, 2)

        If Not ValidateControl("txtRounding") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub txtSurname_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.Enter
        SelectText(txtSurname)
    End Sub

    Private Sub txtSurname_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSurname.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Any character IsNumericNet treats as numeric is zeroed, so digits are blocked while
        ' letters and punctuation pass with no other filter.
        If IsNumericNet(Chr(KeyAscii)) Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub
    Private Sub txtSurname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSurname.TextChanged
        Dirty = True
    End Sub
    Private Sub txtStaffNumberLength_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStaffNumberLength.Enter
        SelectText(txtStaffNumberLength)
    End Sub
    Private Sub txtStaffNumberLength_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStaffNumberLength.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidDigit(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub txtStaffNumberLength_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStaffNumberLength.TextChanged
        Dirty = True
    End Sub
    Private Sub txtStaffNumberLength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtStaffNumberLength.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("txtStaffNumberLength") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtStartRow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartRow.Enter
        SelectText(txtStartRow)
    End Sub
    Private Sub txtStartRow_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStartRow.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidDigit(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub txtStartRow_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartRow.TextChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Returns True on every normal exit, including when PopulateLUBanks reports False and nothing
    ''' is refreshed; failures surface only as raised errors. Both the main and HMRC bank combos
    ''' take their name and branch labels from mcolLUBanks.
    ''' </summary>
    Public Function RefreshLUBanks() As Boolean
        ' ** Function name:  RefreshLUBanks
        ' ** Description:    Remove references to non-existent objects
        '                    in the LUBanks collection
        ' ** Created:         April 2010
        Dim objBankAccounts As clsBankAccounts
        Dim intIndex As Integer
        Dim colCriteria As Collection
        Dim colAscendSort As Collection
        Dim objBankAccount As clsBankAccount
        ' ** Set up Ascending Sort:
        On Error GoTo Err_RefreshLUBanks

        ' Everything below depends on the lookup reload succeeding; on False this function leaves
        ' the combos and labels as they were.
        If PopulateLUBanks() = True Then
            Call PopulateLUBanksCombo()
            ' An account record is loaded only when the form has none yet, so an existing
            ' mobjBankAccount is kept and its bank stays selected.
            If mobjBankAccount Is Nothing Then
                ' ** Sort Order is determined in order of criteria collection
                colAscendSort = New Collection
                colAscendSort.Add("PKBankAccount")

                ' ** Criteria for selecting last entered record.
                colCriteria = New Collection
                objBankAccount = New clsBankAccount
                colCriteria.Add(objBankAccount.PKBankAccount)
                ' The selection runs only when the new object's PKBankAccount is non-zero, so the
                ' outcome depends on what clsBankAccount assigns on construction.
                If objBankAccount.PKBankAccount <> 0 Then
                    objBankAccounts = New clsBankAccounts
                    If gobjVELRERIX.TorteTecSelectEntities("BankAccount", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.Custom, objBankAccounts, colAscendSort) = True Then
                        Call IdentifyBankAccountRecord("", objBankAccounts, intIndex)
                        ' Item(1) is the first entry of the one-based collection, which the query
                        ' asked to sort ascending by PKBankAccount.
                        mobjBankAccount = objBankAccounts.Item(1)
                    End If

                End If

            End If
            ' The HMRC account repeats the same steps independently of the main account, so both
            ' can end up on the same first record.
            If mobjBankAccountHMRC Is Nothing Then
                ' ** Sort Order is determined in order of criteria collection
                colAscendSort = New Collection
                colAscendSort.Add("PKBankAccount")

                ' ** Criteria for selecting last entered record.
                colCriteria = New Collection
                objBankAccount = New clsBankAccount
                colCriteria.Add(objBankAccount.PKBankAccount)
                If objBankAccount.PKBankAccount <> 0 Then
                    objBankAccounts = New clsBankAccounts
                    If gobjVELRERIX.TorteTecSelectEntities("BankAccount", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.Custom, objBankAccounts, colAscendSort) = True Then
                        Call IdentifyBankAccountRecord("", objBankAccounts, intIndex)
                        mobjBankAccountHMRC = objBankAccounts.Item(1)
                    End If

                End If

            End If
            ' With no current account the last combo entry is chosen; otherwise the entry whose
            ' item data equals the account's FKLUBank. The labels are filled only when some entry
            ' ends up selected.
            If cboBankSortCode.Items.Count > 0 Then
                If mobjBankAccount Is Nothing Then
                    cboBankSortCode.SelectedIndex = cboBankSortCode.Items.Count - 1
                Else
                    cboBankSortCode.SelectedIndex = GetListIndexFromItemDataCbo(cboBankSortCode, mobjBankAccount.FKLUBank)

                End If
                If cboBankSortCode.SelectedIndex <> -1 Then
                    Call PopulateLabelsforLUBank(cboBankSortCode, lblBankName, lblBankBranch, mcolLUBanks)
                End If
            End If
            If cboHMRCBankSortCode.Items.Count > 0 Then
                If mobjBankAccountHMRC Is Nothing Then
                    cboHMRCBankSortCode.SelectedIndex = cboHMRCBankSortCode.Items.Count - 1
                Else
                    cboHMRCBankSortCode.SelectedIndex = GetListIndexFromItemDataCbo(cboHMRCBankSortCode, mobjBankAccountHMRC.FKLUBank)

                End If
                If cboHMRCBankSortCode.SelectedIndex <> -1 Then
                    Call PopulateLabelsforLUBank(cboHMRCBankSortCode, lblHMRCBankName, lblHMRCBankBranch, mcolLUBanks)
                End If
            End If
        End If

        RefreshLUBanks = True
        Exit Function

Err_RefreshLUBanks:
        With Err()
            ' A source of "NORSAVEL" is replaced with the form and routine name so the caller can
            ' see where the failure happened. Sources set by other layers pass through unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.RefreshLUBanks"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Saves the text shown in cboTaxDistrict before the list is rebuilt and puts it back at the
    ''' end, so whenever that text was non-empty it overrides the selection logic in between. If
    ''' PopulateTaxDistricts fails, the saved text stays empty and nothing is restored.
    ''' </summary>
    Public Function RefreshTaxDistricts() As Boolean
        ' ** Function name:  RefreshTaxDistricts
        ' ** Description:    Remove references to non-existent objects
        '                    in the LUTaxDistricts collection
        ' ** Created:         June 2009
        Dim objDefaultCompanys As New clsDefaultCompanys
        Dim objSections As clsSections
        Dim intIndex As Integer
        Dim strCurrentTaxDistrict As String = ""
        On Error GoTo Err_RefreshTaxDistricts

        If PopulateTaxDistricts() = True Then
            ' Read before PopulateTaxDistrictCombo runs, because refilling the combo can change
            ' its text.
            strCurrentTaxDistrict = cboTaxDistrict.Text
            If PopulateTaxDistrictCombo() = True Then
                If cboTaxDistrict.Items.Count > 0 Then
                    If mobjCompany IsNot Nothing Then
                        ' The combo's item data is matched against mobjCompany.PKCompany; with no
                        ' company loaded the first entry is taken.
                        cboTaxDistrict.SelectedIndex = GetListIndexFromItemDataCbo(cboTaxDistrict, mobjCompany.PKCompany)
                    Else
                        cboTaxDistrict.SelectedIndex = 0
                    End If
                    ' Index 0 leads to the default company of the current user's section, whose
                    ' FKTaxDistrict picks the entry. Any other index looks up the default company
                    ' using intIndex as filled by IdentifySectionRecord for the "(None)" section.
                    ' Both paths use Item(1), the first result.
                    If cboTaxDistrict.SelectedIndex = 0 Then
                        objDefaultCompanys = New clsDefaultCompanys
                        If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", gobjGlobalData.CurrentUser.FKCurrentSection, objDefaultCompanys) = True Then
                            cboTaxDistrict.SelectedIndex = GetListIndexFromItemDataCbo(cboTaxDistrict, objDefaultCompanys.Item(1).FKTaxDistrict)
                        End If
                    Else
                        objSections = New clsSections
                        Call SelectSectionRecords(objSections)
                        Call IdentifySectionRecord("(None)", objSections, intIndex)
                        If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", intIndex, objDefaultCompanys) = True Then
                            cboTaxDistrict.SelectedIndex = GetListIndexFromItemDataCbo(cboTaxDistrict, objDefaultCompanys.Item(1).FKTaxDistrict)
                        End If
                    End If
                Else

                    ' This branch is reached only when the rebuilt combo has no items.
                    If cboTaxDistrict.SelectedIndex <> -1 Then
                        Call PopulateLabelsforTaxDistrict(cboTaxDistrict, lblTaxDistrictName, mcolTaxDistricts)
                    End If
                End If
            End If
        End If
        ' The string is initialised to "", so the length test is what decides; a non-empty saved
        ' name replaces any selection made above and the label is refreshed to match it.
        If strCurrentTaxDistrict IsNot Nothing Then
            If strCurrentTaxDistrict.Length > 0 Then
                cboTaxDistrict.Text = strCurrentTaxDistrict
                Call PopulateLabelsforTaxDistrict(cboTaxDistrict, lblTaxDistrictName, mcolTaxDistricts)
            End If
        End If

        RefreshTaxDistricts = True
        Exit Function

Err_RefreshTaxDistricts:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.RefreshTaxDistricts"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Maps stored postponement counts onto combo indexes, then resets any combo left blank to
    ''' index 0, zeroes the matching company field and sets rblnUpdateCompany. The flag is only ever
    ''' set to True here, so the caller's initial value survives when nothing is reset.
    ''' </summary>
    Public Function PopulateStagingPostponement(ByRef robjCompany As clsCompany, ByRef rblnUpdateCompany As Boolean) As Boolean

        On Error GoTo Err_PopulateStagingPostponement

        With robjCompany

            ' A weekly value equal to the item count would be one past the last index, so it is
            ' pulled back by one: with 5 entries a stored 5 selects index 4, while a stored 3
            ' selects index 3.
            If .WeeklyPostponement = cboWeeks.Items.Count Then
                cboWeeks.SelectedIndex = .WeeklyPostponement - 1
            Else
                cboWeeks.SelectedIndex = .WeeklyPostponement
            End If

            If .TwoWeeklyPostponement = 0 Then
                cboTwoWeeks.SelectedIndex = 0
            Else
                ' Two-weekly values are stored in weeks and shown in steps of two, so 4 selects
                ' index 2. With Option Strict Off the Double from / is converted with banker's
                ' rounding: an odd 3 gives 1.5, which becomes index 2.
                cboTwoWeeks.SelectedIndex = .TwoWeeklyPostponement / 2
            End If

            If .FourWeeklyPostponement = 0 Then
                cboFourWeeks.SelectedIndex = 0
            Else
                ' Same scheme in steps of four: 8 selects index 2, and 6 gives 1.5, which also
                ' becomes index 2.
                cboFourWeeks.SelectedIndex = .FourWeeklyPostponement / 4
            End If

            ' The monthly value is used directly as the index. An index beyond the list raises an
            ' error that the handler re-raises, so the blank-text resets below only catch combos
            ' showing empty text, such as one with no selection.
            cboMonthly.SelectedIndex = .MonthlyPostponement

            ' Each blank combo is fixed independently, so one call can reset several fields and
            ' set the flag more than once.
            If cboMonthly.Text = "" Then
                cboMonthly.SelectedIndex = 0
                .MonthlyPostponement = 0
                rblnUpdateCompany = True
            End If

            If cboWeeks.Text = "" Then
                cboWeeks.SelectedIndex = 0
                .WeeklyPostponement = 0
                rblnUpdateCompany = True
            End If

            If cboTwoWeeks.Text = "" Then
                cboTwoWeeks.SelectedIndex = 0
                .TwoWeeklyPostponement = 0
                rblnUpdateCompany = True
            End If
            If cboFourWeeks.Text = "" Then
                cboFourWeeks.SelectedIndex = 0
                .FourWeeklyPostponement = 0
                rblnUpdateCompany = True
            End If

        End With

        PopulateStagingPostponement = True

        Exit Function

Err_PopulateStagingPostponement:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateStagingPostponement"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub txtTaxDistrictRef_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxDistrictRef.Enter
        SelectText(txtTaxDistrictRef)
    End Sub

    Private Sub txtTaxDistrictRef_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxDistrictRef.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The key code is kept before validation so that it can be restored for the allowed
        ' punctuation.
        Dim tempKeyAscii As Long = KeyAscii
        Dim Chars As String = Chr(KeyAscii)

        KeyAscii = ValidAlphaNumeric(KeyAscii, True)

        ' Chars holds the typed character from before validation, so these punctuation marks
        ' override ValidAlphaNumeric's verdict. Typing / keeps its code and leaves KeyChar
        ' untouched, while any other key gets the validator's result.
        If InStr("&'().*-/", Chars) > 0 Then
            KeyAscii = tempKeyAscii
        Else
            eventArgs.KeyChar = Chr(KeyAscii)
        End If

        ' For the listed punctuation KeyAscii was restored to its non-zero code, so only keys that
        ' are outside the list and were rejected by the validator get suppressed.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtTaxDistrictRef_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxDistrictRef.TextChanged
        Dirty = True
    End Sub
    Private Sub txtTaxDistrictRef_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTaxDistrictRef.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("txtTaxDistrictRef") Then
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtTaxRefSearch_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxRefSearch.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Unlike txtTaxDistrictRef, this box gets no punctuation exception, so characters such as
        ' & or / are judged by ValidAlphaNumeric alone.
        KeyAscii = ValidAlphaNumeric(KeyAscii, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub txtTelephone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephone.Enter
        SelectText(txtTelephone)
    End Sub
    Private Sub txtTelephone_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephone.TextChanged
        Dirty = True
    End Sub
    Private Sub txtTelephone_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTelephone.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("txtTelephone") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtTelephoneExtension_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephoneExtension.TextChanged
        Dirty = True
    End Sub
    Private Sub txtTelephoneExtension_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephoneExtension.Enter
        SelectText(txtTelephoneExtension)
    End Sub
    Private Sub txtTelephoneExtension_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTelephoneExtension.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("txtTelephoneExtension") Then
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Rebuilds cboTitle from the LUTitle lookup, with each entry a DataItem pairing PKLUTitle with
    ''' the Title text, and shows a wait cursor while it runs.
    ''' </summary>
    Private Sub PopulateLUTitles()
        ' ** Sub name:       PopulateLUTitles
        ' ** Created:        May 2009
        ' ** Modified:       April 2010 (Utilise new LU object population sub)
        On Error GoTo Err_PopulateLUTitles
        Dim objLUTitles As clsLUTitles
        Dim objLUTitle As clsLUTitle
        Dim varOldCursor As System.Windows.Forms.Cursor
        Dim objitems As System.Collections.IEnumerator
        varOldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        objLUTitles = New clsLUTitles
        If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTitle", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.Custom, objLUTitles) = True Then
            With cboTitle
                ' Clearing first means a repeated call replaces the list instead of appending
                ' duplicates.
                .Items.Clear()
                objitems = objLUTitles.CollectionObj.GetEnumerator()
                While objitems.MoveNext()
                    objLUTitle = objitems.Current
                    .Items.Add(New DataItem(objLUTitle.PKLUTitle, objLUTitle.Title))
                End While

                ' The enumerator is disposed only when it implements IDisposable, matching what a
                ' For Each loop would do.
                If TypeOf objitems Is IDisposable Then
                    CType(objitems, IDisposable).Dispose()
                End If
            End With

        Else
            ' When the lookup fails, the existing combo items are left in place and only a message
            ' is shown.
            Call DisplayInformationMessage("Couldn't obtain list of BACS File Formats")
        End If

        System.Windows.Forms.Cursor.Current = varOldCursor

        Exit Sub

Err_PopulateLUTitles:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateLUTitles"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
    ''' <summary>
    ''' Rebuilds cboPayslipType from reports flagged PayslipReport, filtered by the text of
    ''' cboCoCalcMeth and by gobjGlobalData.Specialist, so cboCoCalcMeth must already show the
    ''' calculation method when this runs.
    ''' </summary>
    Private Sub PopulatePayslipType()
        ' ** Sub name:       PopulatePayslipType
        ' ** Description:    List all items with Report.PayslipReport = 1
        ' ** Created:        May 2009
        Dim objReports As New clsReports
        Dim objReport As clsReport
        Dim varOldCursor As System.Windows.Forms.Cursor
        Dim objitems As System.Collections.IEnumerator
        On Error GoTo Err_PopulatePayslipType

        varOldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Call SelectReportRecords(objReports)

        With cboPayslipType
            .Items.Clear()
            objitems = objReports.CollectionObj.GetEnumerator()
            While objitems.MoveNext()
                objReport = objitems.Current
                If objReport.PayslipReport = True Then

                    ' For the Umbrella method only the two Umbrella payslips qualify, and only for
                    ' Specialist users; for anyone else the list ends up empty.
                    If cboCoCalcMeth.Text = "Umbrella" Then
                        If objReport.ReportName = "Umbrella Payslip" Or objReport.ReportName = "Umbrella 2" Then
                            If gobjGlobalData.Specialist = True Then
                                .Items.Add(New DataItem(objReport.PKReport, objReport.ReportName))
                            End If
                        End If
                    Else
                        ' For other methods, the Multi Period, Custom Monthly and Umbrella
                        ' payslips are listed only for Specialist users. These name tests come
                        ' before the exclusion test, so a Specialist sees such a report whatever
                        ' its ReportNumber.
                        If objReport.ReportName = "Multi Period Payslip" Then
                            If gobjGlobalData.Specialist = True Then
                                .Items.Add(New DataItem(objReport.PKReport, objReport.ReportName))
                            End If
                        Else
                            If objReport.ReportName = "Custom Monthly Payslip" Then
                                If gobjGlobalData.Specialist = True Then
                                    .Items.Add(New DataItem(objReport.PKReport, objReport.ReportName))
                                End If
                            Else
                                If objReport.ReportName = "Umbrella Payslip" Or objReport.ReportName = "Umbrella 2" Then
                                    If gobjGlobalData.Specialist = True Then
                                        .Items.Add(New DataItem(objReport.PKReport, objReport.ReportName))
                                    End If
                                Else
                                    ' The empty Then branch excludes these three names and report
                                    ' numbers 92, 93 and 35; every other payslip report is added
                                    ' for all users.
                                    If objReport.ReportName = "Cynetec Payslip" Or objReport.ReportName = "Payslip Summary" Or objReport.ReportName = "Payslip Summary Div Dept Loc" Or objReport.ReportNumber = 92 Or objReport.ReportNumber = 93 Or objReport.ReportNumber = 35 Then
                                    Else
                                        .Items.Add(New DataItem(objReport.PKReport, objReport.ReportName))
                                    End If
                                End If
                            End If
                        End If
                    End If


                End If
            End While
            If TypeOf objitems Is IDisposable Then
                CType(objitems, IDisposable).Dispose()
            End If
        End With
        ' Skipped on an empty list, such as the Umbrella method for a non-Specialist user.
        If cboPayslipType.Items.Count > 0 Then
            ' The first entry becomes the default; any earlier selection is gone because the list
            ' was cleared.
            cboPayslipType.SelectedIndex = 0
        End If

        System.Windows.Forms.Cursor.Current = varOldCursor

        Exit Sub

Err_PopulatePayslipType:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulatePayslipType"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub txtECONNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub

    Private Sub txtECONNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidDigit(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtECONNumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("txtECONNumber") Then
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtECONSuffix_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub
    ''' <summary>
    ''' Compares the month in the pay period end date with the calendar month that the tax month
    ''' maps to, where tax month 1 maps to calendar month 4. A mismatch shows a validation message
    ''' and returns False.
    ''' </summary>
    Private Function CheckPayPeriodEndDate(ByVal vstrTaxMonth As String, ByVal vstrPayPeriodEndDate As String) As Boolean
        ' ** Function name:  CheckPayPeriodEndDate
        ' ** Created:        February 2011
        Dim strPayPeriodMonthNumber As String
        Dim strMessage As String
        Dim blnResult As Boolean = True

        On Error GoTo Err_CheckPayPeriodEndDate

        ' Mid is one-based, so for a dd/mm/yyyy string characters 4 and 5 are the month digits:
        ' "xx/01/xxxx" gives "01".
        strPayPeriodMonthNumber = Mid(vstrPayPeriodEndDate, 4, 2)
        ' Option Strict Off lets the tax month string compare and subtract as a number. Tax months
        ' 10 to 12 map to calendar months 1 to 3, so tax month 10 needs month 01 and tax month 12
        ' needs 03.
        If vstrTaxMonth > 9 Then
            If vstrTaxMonth - 9 <> CInt(strPayPeriodMonthNumber) Then
                blnResult = False
                ' Only the month name is shown, taken with an "mmmm" pattern from a day-one date
                ' built with the mapped month; the year part comes from a fixed string and is
                ' reduced by one for these months.
                strMessage = "Cannot Generate dates unless the pay period end date is in " & FormatString("01/" & vstrTaxMonth - 9 & "/" & LeftString("2018-04-05", 4) - 1, "mmmm")
                Call DisplayValidationMessage(strMessage)
            End If
        Else
            ' Tax months up to 9 map forward by three, so tax month 1 needs 04 and tax month 9
            ' needs 12. A non-numeric month in the date makes CInt raise an error, which the
            ' handler re-raises.
            If vstrTaxMonth + 3 <> CInt(strPayPeriodMonthNumber) Then
                blnResult = False
                strMessage = "Cannot Generate dates unless the pay period end date is in " & FormatString("01/" & vstrTaxMonth + 3 & "/" & LeftString("2018-04-05", 4), "mmmm")
                Call DisplayValidationMessage(strMessage)
            End If
        End If

        CheckPayPeriodEndDate = blnResult
        Exit Function

Err_CheckPayPeriodEndDate:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.CheckPayPeriodEndDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
