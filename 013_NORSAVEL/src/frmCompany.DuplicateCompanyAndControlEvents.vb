' Keeps the company setup form's supporting logic: it rebuilds a year of four-weekly tax periods
' in mcolCompanyFourWeeks, checks a typed company name against existing companies held in a
' collection or in a recordset, and moves focus to a control found by its Tag after bringing its
' tab forward. Most of the event handlers only set Dirty, and some check Populated first so that
' loading the form does not count as an edit. The bank sort code and tax district combos try to
' match what is typed against their lookups and offer a maintenance dialog when nothing matches,
' then reload the lookup and write the returned value back. Validating handlers pass the control's
' name to ValidateControl and cancel when it fails. Helper functions rename an error source of
' "NORSAVEL" and raise the error again, while event handlers show it with DisplayErrorMessage.
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds mcolCompanyFourWeeks as fourteen consecutive 28-day periods, starting with the one
    ''' that ends on the pay period end date. The collection must already hold at least one item,
    ''' because the company id is read from item 1. Both dates arrive as strings and are converted
    ''' to Date implicitly below, so they must parse under the current culture.
    ''' </summary>
    Private Function GenerateTaxFourWeeks(ByVal vstrPayslipDate As String, _
                                      ByVal vstrPayPeriodEndDate As String) As Boolean

        ' Counts the periods added after the first one, so the collection ends with 13 + 1 = 14
        ' entries whose week numbers run from 4 to 56.
        Const NUMBER_OF_WEEKS As Integer = 13
        Const DAYS_IN_FOURWEEKS As Integer = 28
        Dim dtePayslipDate As Date = vstrPayslipDate
        Dim dtePayPeriodEndDate As Date = vstrPayPeriodEndDate
        Dim lngCompanyId As Long

        ' The company id has to be read before Clear empties the collection, because the new
        ' entries take it from here.
        lngCompanyId = mcolCompanyFourWeeks(1).FKCompany
        mcolCompanyFourWeeks.Clear()

        ' The first entry is filled in before the loop because its dates come straight from the
        ' arguments and need no offset.
        mcolCompanyFourWeeks.Add("")
        mcolCompanyFourWeeks(1).FKCompany = lngCompanyId
        mcolCompanyFourWeeks(1).WeekNumber = 4

        ' The start date is the end date minus 27 days, which gives an inclusive 28-day span: a
        ' period ending on day 28 starts on day 1.
        mcolCompanyFourWeeks(1).WeekStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, _
                                            -1 * (DAYS_IN_FOURWEEKS - 1), dtePayPeriodEndDate)
        mcolCompanyFourWeeks(1).WeekEndDate = vstrPayPeriodEndDate
        mcolCompanyFourWeeks(1).PayDate = vstrPayslipDate

        Dim i As Integer
        Dim varDate As String
        Dim tempDate As String
        Dim objCompanyFourWeek As VELRERIX.clsCompanyFourWeek

        For i = 2 To NUMBER_OF_WEEKS + 1

            ' add entry for each four week period
            mcolCompanyFourWeeks.Add("")
            ' Index i always refers to the entry just added, because entry 1 already exists and
            ' each pass adds exactly one more.
            objCompanyFourWeek = mcolCompanyFourWeeks(i)
            objCompanyFourWeek.FKCompany = lngCompanyId
            ' Runs from 8 for i = 2 up to 56 for i = 14, so each number names the last week of its
            ' four-week period.
            objCompanyFourWeek.WeekNumber = i * 4
            ' NB adding integers to a date increments by DAYS
            objCompanyFourWeek.PayDate = Date.FromOADate(dtePayslipDate.ToOADate + ((i - 1) * 7 * 4))
            objCompanyFourWeek.WeekEndDate = Date.FromOADate(dtePayPeriodEndDate.ToOADate + ((i - 1) * 7 * 4))
            ' Each start date comes from the same entry's end date, so consecutive periods meet
            ' with no gap or overlap.
            objCompanyFourWeek.WeekStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, _
                                                    -1 * (DAYS_IN_FOURWEEKS - 1), objCompanyFourWeek.WeekEndDate)

            ' Only the last entry, week 56, is capped. The cap string is built as day, separator,
            ' month, separator, followed by the last four characters of the pay date formatted
            ' "dd/MM/yyyy", which is its year. The comparison then turns that string back into a
            ' date in the same year.
            If i = 14 Then

                ' limit the pay date for Period 56 to the 5th of April
                tempDate = "05" & modGeneric.DateSeparator & _
                            "04" & modGeneric.DateSeparator & _
                          modGeneric.RightString(modGeneric.FormatString(objCompanyFourWeek.PayDate, "dd/MM/yyyy"), 4)
                objCompanyFourWeek.WeekNumber = 56
                ' If End of Year /leap years could exceed dates above
                If objCompanyFourWeek.PayDate > tempDate Then objCompanyFourWeek.PayDate = tempDate

            End If

            ' Clears only the local reference; the entry itself stays in the collection.
            objCompanyFourWeek = Nothing

        Next i

        ' True is the only return value. There is no error handler, so a date that fails to
        ' convert raises its error to the caller.
        Return True

    End Function


    ''' <summary>
    ''' Returns True only when the trimmed typed name differs from the current company's trimmed
    ''' name and also equals the trimmed name of some company in vcolCompanys. If the name is
    ''' unchanged it returns False without scanning, so the company being edited is never reported
    ''' as its own duplicate.
    ''' </summary>
    Private Function DuplicateCompany(ByVal vstrCompanyName As String, _
                                ByVal vcolCompanys As VELRERIX.clsCompanys, _
                                ByVal vobjCurrentCompany As VELRERIX.clsCompany) As Boolean

        On Error GoTo ErrLabel

        Dim objCompany As VELRERIX.clsCompany
        Const mstrWAGE_TYPE_NAME As String = "Company Name"
        Dim blnFound As Boolean = False

        ' If CompanyName was not changed then ok
        If Trim(vstrCompanyName) <> Trim(vobjCurrentCompany.CompanyName) Then

            ' Stops at the first match. For example, with current name "X" and typed text " Y "
            ' where a stored company is named "Y", the result is True.
            For Each objCompany In vcolCompanys.CollectionObj

                If Trim(objCompany.CompanyName) = Trim(vstrCompanyName) Then
                    blnFound = True
                    Exit For
                End If

            Next objCompany

        End If

        ' Returning here keeps the error block from running on success.
        Return blnFound

ErrLabel:
        With Err()
            ' The source is renamed to this method only when it reads "NORSAVEL" in any letter
            ' case, so a more specific source set deeper down is kept. The error is then raised
            ' again for the caller to handle.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.DuplicateCompany"
            ' Parameters are
            ' Err.Number
            ' Error Description
            ' Help File - leave blank
            ' context - leave as zero
            ' msg text to add to description - leave as null string
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function


    ''' <summary>
    ''' Has the same contract as DuplicateCompany, but it scans the form's mrstCompanys recordset
    ''' row by row instead of a collection of company objects.
    ''' </summary>
    Private Function DuplicateCompanyFaster(ByVal vstrCompanyName As String, _
                                ByVal vrstCompanys As ADODB.Recordset, _
                                ByVal vobjCurrentCompany As VELRERIX.clsCompany) As Boolean

        On Error GoTo ErrLabel

        Dim lngRowCount As Integer = 0
        Dim blnFound As Boolean = False

        ' If CompanyName was not changed then ok
        If Trim(vstrCompanyName) <> Trim(vobjCurrentCompany.CompanyName) Then

            ' An ADO recordset with both BOF and EOF true has no rows. MoveFirst is skipped in
            ' that case, because it would raise an error on an empty set.
            If Not (mrstCompanys.BOF And mrstCompanys.EOF) Then

                mrstCompanys.MoveFirst()

                Do While Not mrstCompanys.EOF
                    ' Only the typed name is trimmed here; the strCompanyName field value is
                    ' compared exactly as stored.
                    If mrstCompanys.Fields("strCompanyName").Value = Trim(vstrCompanyName) Then
                        blnFound = True
                        ' Leaving the loop here keeps the shared recordset on the matching row,
                        ' and without a match it is left at EOF. Any later code that reads
                        ' mrstCompanys must move the cursor itself.
                        Exit Do
                    End If
                    mrstCompanys.MoveNext()
                Loop
            End If

        End If

        Return blnFound

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.DuplicateCompanyFaster"
            ' Parameters are
            ' Err.Number
            ' Error Description
            ' Help File - leave blank
            ' context - leave as zero
            ' msg text to add to description - leave as null string
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Finds the first control in Me.Controls whose Tag contains strPropertyName, works out a tab
    ''' index from the rest of the Tag, selects that tab and focuses the control. Returns True when
    ''' a control matched. Me.Controls holds only the form's direct children, so controls inside
    ''' containers are not searched.
    ''' </summary>
    Private Function SetFocusByTag(ByRef strPropertyName As String) As Boolean

        Dim ctlCurrent As New System.Windows.Forms.Control
        Dim lngPosition As Integer
        Dim lngtab As Integer = -1
        Dim blnFound As Boolean = False
        Dim strThisProperty As String = ""

        On Error GoTo ErrLabel

        blnFound = False

        For Each ctlCurrent In Me.Controls

            ' In VB a Nothing Tag compares equal to "", so controls with no Tag are skipped along
            ' with those whose Tag is empty.
            If ctlCurrent.Tag <> "" Then

                ' InStr matches a substring, so a name that forms part of a longer name in another
                ' Tag can match that control first.
                If InStr(1, Trim(CStr(ctlCurrent.Tag)), strPropertyName) > 0 Then
                    strThisProperty = CStr(ctlCurrent.Tag)
                    ' A Tag holds the property name, optionally followed by "|" and a tab index.
                    lngPosition = InStr(1, strThisProperty, CStr("|"))

                    If lngPosition > 0 Then
                        ' With Tag "CompanyName|2", the text after the bar, "2", becomes the
                        ' candidate tab index.
                        strThisProperty = Mid(strThisProperty, lngPosition + 1)
                    Else
                        ' Without a bar the property name is removed instead, so Tag
                        ' "CompanyName2" leaves "2". A Tag equal to the name leaves "", which
                        ' means no tab change.
                        strThisProperty = Replace(strThisProperty, _
                            strPropertyName, "")
                    End If
                    blnFound = True
                    ' Leaving the loop here keeps ctlCurrent pointing at the matched control, and
                    ' the Focus call below depends on that.
                    Exit For
                End If
            End If

        Next ctlCurrent

        If blnFound Then

            If strThisProperty <> "" Then
                ' A remainder that is not numeric leaves lngtab at -1, so the control is focused
                ' without switching tabs.
                If IsNumericNet(strThisProperty) Then
                    lngtab = CInt(strThisProperty)
                End If
            End If
            ' if object is on a shaded tab then enable all tabs so focus can proceed
            ' NOTE tab No = pageNo -1
            If lngtab <> -1 Then
                ' EnableTabs runs before the page is selected, so the selection and the later
                ' Focus happen on an enabled page.
                Call EnableTabs(lngtab)
                Me.tabCompany.SelectedIndex = lngtab
            End If

            ctlCurrent.Focus()

        End If

        ' False means no Tag matched, and focus is left where it was.
        Return blnFound

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.SetFocusByTag"
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With


    End Function

    ''' <summary>
    ''' Does the tab switch and focus step of SetFocusByTag for a caller that already has the
    ''' control and its tab index; -1 means stay on the current tab. Returns True unless an error
    ''' occurs, in which case the error is raised again to the caller.
    ''' </summary>
    Private Function SetFocusByTagDetails(ByRef rctlCurrent As System.Windows.Forms.Control, _
                                ByVal vlngtab As Integer) As Boolean

        On Error GoTo ErrLabel

        If vlngtab <> -1 Then
            Call EnableTabs(vlngtab)
            Me.tabCompany.SelectedIndex = vlngtab
        End If

        rctlCurrent.Focus()

        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.SetFocusByTagDetails"
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    Private Sub cboAccountsOffice_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub
    Private Sub cboAccountsOffice_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub
    ''' <summary>
    ''' Acts only once Populated is set, so loading the form neither marks it dirty nor resets the
    ''' BACS settings. The bank name and branch labels are refreshed from mcolLUBanks for the chosen
    ''' sort code.
    ''' </summary>
    Private Sub cboBankSortCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBankSortCode.SelectedIndexChanged

        On Error GoTo ErrLabel

        If Populated Then
            Call PopulateLabelsforLUBank(cboBankSortCode, lblBankName, lblBankBranch, mcolLUBanks)
            ' Clearing the sort code while BACSTEL is ticked unticks it, reloads the file format
            ' list with PopulateLUBACSFileFormatCombo(False) and resets the format to "Standard
            ' Format".
            If cboBankSortCode.Text.Trim() = "" Then
                If chkBACSTEL.Checked Then
                    chkBACSTEL.Checked = False
                    Call PopulateLUBACSFileFormatCombo(False)
                    cboBACSFileFormat.Text = "Standard Format"
                End If
            End If
            Dirty = True
        End If

        Exit Sub
ErrLabel:

        With Err()
            ' Event handlers show the error with DisplayErrorMessage instead of raising it,
            ' because no caller of theirs could catch it.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cboBankSortCode_Click"
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' After any key except Left, Right, Delete and Backspace (codes 37, 39, 46 and 8), tries to
    ''' match the typed text to a known sort code. When there is no match and exactly six characters
    ''' have been typed, it offers to create the bank.
    ''' </summary>
    Private Sub cboBankSortCode_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboBankSortCode.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim strSortCodeName As String
        Dim strMessageText As String

        On Error GoTo ErrLabel

        strSortCodeName = cboBankSortCode.Text

        If KeyCode <> 37 And KeyCode <> 39 And KeyCode <> 46 And KeyCode <> 8 Then
            If Not SetComboSortCode(cboBankSortCode, strSortCodeName, mcolLUBanks) Then
                ' Text of any other length never prompts, so the user can keep typing while there
                ' is no match.
                If Len(cboBankSortCode.Text) = 6 Then

                    strMessageText = "Do you want to add a new Bank?"

                    If MsgBox(strMessageText, (MsgBoxStyle.YesNo + MsgBoxStyle.Information)) = MsgBoxResult.Yes Then

                        ' The typed code goes in as NewSortCode and is read back after the dialog
                        ' closes, so the combo can show the code the dialog ended with.
                        Dim objForm As New frmBankMaintenance
                        With objForm
                            .NewSortCode = strSortCodeName
                            .ShowDialog()
                            strSortCodeName = .NewSortCode
                        End With
                        objForm.Dispose()
                        objForm = Nothing

                        ' The lookup is reloaded before the text is set, so the new code can be
                        ' found in the combo.
                        Call RefreshLUBanks()

                        ' An empty or Nothing code leaves the combo text as the user typed it.
                        If Not strSortCodeName Is Nothing Then
                            If strSortCodeName.Length > 0 Then
                                cboBankSortCode.Text = strSortCodeName
                            End If
                        End If

                    End If

                End If
            End If
        End If

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cboBankSortCode_KeyUp"
            Call DisplayErrorMessage(Err)
        End With


    End Sub

    ''' <summary>
    ''' Takes the incoming Cancel value and sets it when ValidateControl rejects the control by
    ''' name; a cancelled Validating event keeps focus in the combo.
    ''' </summary>
    Private Sub cboBankSortCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboBankSortCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("cboBankSortCode") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Sets Dirty on every text change, even while the form is being populated, unlike the
    ''' selection handler below.
    ''' </summary>
    Private Sub cboDay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDay.TextChanged
        Dirty = True
    End Sub
    Private Sub cboDay_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDay.SelectedIndexChanged

        ' After loading, choosing a day also enables cmdMonths.
        If Populated Then
            Dirty = True
            cmdMonths.Enabled = True
        End If
    End Sub
    Private Sub cboPayslipType_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub
    Private Sub cboPayslipType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub

    ''' <summary>
    ''' DirtySection records a change to the section data separately from the general Dirty flag.
    ''' </summary>
    Private Sub cboSection_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSection.TextChanged
        If Me.Populated Then
            Me.DirtySection = True
            Me.Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Takes the selected DataItem's ID, gets that section's description into strSectionName, makes
    ''' it the current section and shows the description. A SelectedIndex of -1, meaning nothing is
    ''' selected, is ignored.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSection.SelectedIndexChanged

        Dim objDataItem As DataItem
        Dim lngSectionId As Long
        Dim strSectionName As String = ""

        If Me.Populated AndAlso Me.cboSection.SelectedIndex <> -1 Then
            objDataItem = Me.cboSection.Items.Item(Me.cboSection.SelectedIndex)
            lngSectionId = objDataItem.ID
            Call SetSectionDescription(lngSectionId, strSectionName)
            Call SetNewCurrentSection(lngSectionId)
            Me.txtDescription.Text = strSectionName
            Me.DirtySection = True
            Me.Dirty = True
        End If

    End Sub

    ''' <summary>
    ''' When ValidateControl accepts the combo, refreshes the description from the selected section;
    ''' otherwise it cancels. Unlike the selection handler, it does not call SetNewCurrentSection.
    ''' </summary>
    Private Sub cboSection_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboSection.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim objDataItem As DataItem
        Dim lngSectionId As Long
        Dim strSectionName As String = ""

        On Error GoTo ErrorHandler

        If Me.ValidateControl("cboSection") Then
            objDataItem = Me.cboSection.Items.Item(Me.cboSection.SelectedIndex)
            lngSectionId = objDataItem.ID
            Call SetSectionDescription(lngSectionId, strSectionName)
            Me.txtDescription.Text = strSectionName
        Else
            Cancel = True
        End If

        ' Skips the error block on success. The success path and the error path both end at
        ' EventExitSub, which writes Cancel back to the event args.
        GoTo EventExitSub

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cboSection_Validate"
            ' After the message is shown, control falls through to EventExitSub, so Cancel keeps
            ' whatever value it had before the error.
            Call DisplayErrorMessage(Err)
        End With

EventExitSub:
        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' ValidDigit returns 0 for a character it rejects, and setting Handled then stops that key
    ''' reaching the combo.
    ''' </summary>
    Private Sub cboTaxDistrict_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTaxDistrict.KeyPress
        Dim AsciiChar As Short = Asc(e.KeyChar)

        AsciiChar = ValidDigit(AsciiChar, False, False)

        e.KeyChar = Chr(AsciiChar)
        If AsciiChar = 0 Then e.Handled = True

    End Sub

    ''' <summary>
    ''' Follows the same pattern as the sort code combo. When no known district matches the typed
    ''' text, it offers to add a new tax district.
    ''' </summary>
    Private Sub cboTaxDistrict_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTaxDistrict.KeyUp
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        Dim strMessageText As String
        Dim strRTI As String
        Dim NewTaxDistrict As String
        Dim strTaxRef As String

        On Error GoTo ErrLabel

        NewTaxDistrict = cboTaxDistrict.Text

        If KeyCode <> 37 And KeyCode <> 39 And KeyCode <> 46 And KeyCode <> 8 Then
            If Not SetComboTaxDistrict(cboTaxDistrict, NewTaxDistrict, mcolTaxDistricts) Then
                ' Requires exactly three characters that do not form a number; any other entry
                ' never prompts.
                If Len(cboTaxDistrict.Text) = 3 And Not IsNumericNet(cboTaxDistrict.Text) Then

                    strMessageText = "Do you want to add a new Tax District?"

                    If MsgBox(strMessageText, (MsgBoxStyle.YesNo + MsgBoxStyle.Information)) = MsgBoxResult.Yes Then

                        Dim objForm As New frmTaxDistrict
                        With objForm
                            .NewTaxDistrict = NewTaxDistrict
                            .ShowDialog()
                            ' The combo is later set to the TaxRef the dialog returns, not to the
                            ' district the user typed.
                            strTaxRef = .TaxRef
                        End With
                        objForm.Dispose()
                        objForm = Nothing

                        ' The districts are reloaded before the text is set, so the new entry can
                        ' be matched in the combo.
                        Call RefreshTaxDistricts()

                        If Not strTaxRef Is Nothing Then
                            If strTaxRef.Length > 0 Then
                                cboTaxDistrict.Text = strTaxRef
                            End If
                        End If


                    End If

                End If
            End If
        End If

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cboTaxDistrict_KeyUp"
            Call DisplayErrorMessage(Err)
        End With

    End Sub


    ''' <summary>
    ''' After loading, refreshes lblTaxDistrictName from mcolTaxDistricts for the chosen district
    ''' and marks the form dirty.
    ''' </summary>
    Private Sub cboTaxDistrict_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTaxDistrict.SelectedIndexChanged
        On Error GoTo ErrLabel

        If Populated Then
            Call PopulateLabelsforTaxDistrict(cboTaxDistrict, lblTaxDistrictName, mcolTaxDistricts)
            Dirty = True
        End If

        Exit Sub
ErrLabel:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cboTaxDistrict_Click"
            Call DisplayErrorMessage(Err)
        End With

    End Sub
    Private Sub cboTaxDistrict_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboTaxDistrict.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        On Error GoTo ErrLabel

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cboTaxDistrict_KeyDown"
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Cancels when ValidateControl rejects the tax district, which keeps focus in the combo.
    ''' </summary>
    Private Sub cboTaxDistrict_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboTaxDistrict.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("cboTaxDistrict") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub cboTitle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.TextChanged
        Dirty = True
    End Sub
    Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dirty = True
    End Sub

    Private Sub cboWeekNumber_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboWeekNumber.TextChanged
        Dirty = True
    End Sub
    Private Sub cboWeekNumber_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboWeekNumber.SelectedIndexChanged

        ' As with cboDay, choosing a week after loading also enables cmdMonths.
        If Populated Then
            Dirty = True
            cmdMonths.Enabled = True
        End If
    End Sub

    Private Sub chkAllowHolAccRelease_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAllowHolAccRelease.CheckStateChanged
        Dirty = True
    End Sub
	Private Sub chkBACSListDates_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBACSListDates.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkBacsReport_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBacsReport.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkCalcAudit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCalcAudit.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkChapsAdvice_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkChapsAdvice.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkDisableHolCredWarning_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDisableHolCredWarning.CheckStateChanged
		Dirty = True
	End Sub

	''' <summary>
	''' Cancels when ValidateControl rejects this check box, which keeps focus on it.
	''' </summary>
	Private Sub chkDisableHolCredWarning_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkDisableHolCredWarning.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not ValidateControl("chkDisableHolCredWarning") Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub chkDisplay_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDisplay.CheckStateChanged
		Dim Index As Short = chkDisplay.GetIndex(eventSender)
		Dirty = True
	End Sub
	Private Sub chkEmailPreferred_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEmailPreferred.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkEmailWork_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEmailWork.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkFaxMobile_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFaxMobile.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkFaxPreferred_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFaxPreferred.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkFaxWork_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFaxWork.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkFBIRegistered_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFBIRegistered.CheckStateChanged
		Dirty = True
	End Sub

    Private Sub chkIncStatPayinHolCredits_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIncStatPayinHolCredits.CheckStateChanged
        Dirty = True
    End Sub
    Private Sub chkIncStatPayinHolCredits_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkIncStatPayinHolCredits.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("chkIncStatPayinHolCredits") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

	Private Sub chkNonDisclosure_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNonDisclosure.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkOtherReports_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOtherReports.CheckStateChanged
		Dim Index As Short = chkOtherReports.GetIndex(eventSender)
		Dirty = True
	End Sub
	Private Sub chkParallelRun_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkParallelRun.CheckStateChanged
		Dirty = True
	End Sub
    Private Sub chkPayEmpNoHours_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub
    Private Sub chkPayEmpNoHours_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("chkPayEmpNoHours") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

	Private Sub chkPrePrinted_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPrePrinted.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkShowBACSHeader_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowBACSHeader.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkSuppressSupercededP11_Click()
		Dirty = True
	End Sub
	Private Sub chkSuppressTitleShading_Click()
		Dirty = True
	End Sub
	Private Sub chkTelephoneMobile_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTelephoneMobile.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkTelephonePreferred_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTelephonePreferred.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkTelephoneWork_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTelephoneWork.CheckStateChanged
		Dirty = True
	End Sub
	Private Sub chkWindowedOHPZ1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dirty = True
	End Sub
	Private Sub chkYTDIRRem_Click()
		Dirty = True
	End Sub


	''' <summary>
	''' Opens bank maintenance with no sort code set, then reloads the bank lookup. The sort code
	''' combo's text is not changed.
	''' </summary>
	Private Sub cmdAddBank_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddBank.Click

		On Error GoTo ErrLabel

		Dim objForm As New frmBankMaintenance

		With objForm
			.ShowDialog()
		End With
		objForm.Dispose()

		objForm = Nothing

        Call RefreshLUBanks()

		Exit Sub

ErrLabel:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cmdAddBank_Click"
            Call DisplayErrorMessage(Err)
		End With


	End Sub

    Private Sub cmdCalendarMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalendarMoveNext.Enter

    End Sub

    ''' <summary>
    ''' Appends each category selected in lstGLCategory to lstGLCodeFormat as the category name, a
    ''' tab and "1", skipping any category already in the list.
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
        ' add selected GL codes by categors
        Dim i As Integer
        Dim lstTargetList As System.Windows.Forms.ListBox

        On Error GoTo ErrLabel

        With lstGLCodeFormat
            lstTargetList = lstGLCodeFormat
            ' mcolGLCodeCategories is 1-based and the list box is 0-based, so item i pairs with
            ' list row i - 1. Both must hold the same categories in the same order.
            For i = 1 To mcolGLCodeCategories.Count
                If lstGLCategory.GetSelected(i - 1) Then
                    ' Check that not already selected
                    If Me.UniqueGLCodeCategory(mcolGLCodeCategories.Item(i)) Then
                        lstTargetList.Items.Add(mcolGLCodeCategories.Item(i) & Chr(9) & "1")
                        ' Compares against the padded text "Company    " exactly; only adding that
                        ' category enables the company GL code entry.
                        If mcolGLCodeCategories.Item(i) = "Company    " Then
                            Me.lblGLCodeForCompany.Enabled = True
                            Me.txtCompanyGLCode.Enabled = True
                        End If
                    End If
                End If
            Next i
            ' always set as default
            lstTargetList.SelectedIndex = lstTargetList.Items.Count - 1
        End With

        ' Dirty is set even when no new row was added.
        Me.Dirty = True

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cmdCopy_Click"
            Call DisplayErrorMessage(Err)
        End With


    End Sub

    ''' <summary>
    ''' Starts at True and turns False as soon as the text of any row in lstGLCodeFormat contains
    ''' the trimmed category. The match is by substring, so a row "ABC", tab, "1" makes "AB" count
    ''' as already present.
    ''' </summary>
    Function UniqueGLCodeCategory(ByVal vstrGLCodeCategory As String) As Boolean
        Dim i As Integer

        On Error GoTo ErrLabel

        UniqueGLCodeCategory = True

        For i = 0 To lstGLCodeFormat.Items.Count - 1
            If InStr(1, GetItemStringNET(lstGLCodeFormat, i), _
                           Trim(vstrGLCodeCategory)) > 0 Then
                UniqueGLCodeCategory = False
                Exit For
            End If
        Next i

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.UniqueGLCodeCategory"
            ' Parameters are
            ' Err.Number
            ' Error Description
            ' Help File - leave blank
            ' context - leave as zero
            ' msg text to add to description - leave as null string
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Replaces the whole format list with every category, in collection order and each with "1",
    ''' then selects the first row. The company GL code fields are enabled whether or not a Company
    ''' category is among them, unlike cmdCopy.
    ''' </summary>
    Private Sub cmdCopyAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopyAll.Click

        ' copy all GL categories to GL code format include with default of 1
        Dim lngCounter As Integer
        Dim lstTargetList As System.Windows.Forms.ListBox

        On Error GoTo ErrLabel

        With lstGLCodeFormat
            .Items.Clear()
            lstTargetList = lstGLCodeFormat
            For lngCounter = 1 To mcolGLCodeCategories.Count
                lstTargetList.Items.Add(mcolGLCodeCategories.Item(lngCounter) & Chr(9) & "1")
            Next lngCounter
            ' always set as default
            lstTargetList.SelectedIndex = 0
        End With

        ' Enable Company Default
        txtCompanyGLCode.Enabled = True
        lblGLCodeForCompany.Enabled = True

        Dirty = True

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.cmdCopyAll_Click"
            Call DisplayErrorMessage(Err)
        End With

    End Sub

	''' <summary>
	''' Moves tabCompany to the next page.
	''' </summary>
	Private Sub cmdFBIMoveNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFBIMoveNext.Click
		tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1
	End Sub
    ''' <summary>
    ''' Runs on Enter, when the button gains focus rather than when it is clicked, so tabbing onto
    ''' the button moves to the next page.
    ''' </summary>
    Private Sub cmdGeneralMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGeneralMoveNext.Enter
        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1
    End Sub

End Class
