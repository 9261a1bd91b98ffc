' Handles the editing events of the company form: it fills the auto-enrolment contact and NI code
' combo boxes from the VELRERIX data layer, marks the form as modified, formats and validates
' typed values, and starts EAS submissions through the RTI module. Most change handlers set Dirty
' only once Populated is true, so values written while the form loads are not taken as user edits;
' some set Dirty unconditionally. Several handlers cascade into other controls: a new NI code
' refills the pension scheme list, BACSTEL refills the BACS file formats, and pay-direct rewrites
' the quarterly tax text from the section's company defaults. Errors whose source is "NORSAVEL"
' are relabelled with a routine name and raised again, except in the bureau validation, which
' shows them instead.
Imports VELRERIX

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the given combo with one DataItem per AEContact row linked to the company key. The key
    ''' is narrowed with CInt, so a key beyond the Integer range raises an overflow that goes to
    ''' PROC_ERR. The Boolean result is never assigned, so the function returns False on every path.
    ''' </summary>
    Private Function PopulateAEContacts(ByVal vlngPKCompany As Long, ByRef rcboAEContact As ComboBox) As Boolean

        On Error GoTo PROC_ERR

        Dim objAEContacts As clsAEContacts
        Dim objAEContact As clsAEContact

        Dim objCursor As Cursor

        ' The current cursor is kept so it can be put back once the load has finished.
        objCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        '  Clear the combo box
        rcboAEContact.Items.Clear()

        ' Instantiate the collection class
        objAEContacts = New clsAEContacts

        ' When the lookup returns False the combo stays empty, because it was cleared above.
        If gobjVELRERIX.TorteTecSelectEntityByFK("AEContact", "Company", CInt(vlngPKCompany), objAEContacts, "") = True Then
            For Each objAEContact In objAEContacts.CollectionObj
                ' Each item holds the contact's primary key as its ID and shows the forename and
                ' surname joined by one space. Code that reads the selection gets the key back
                ' through DataItem.ID.
                rcboAEContact.Items.Add(New DataItem(objAEContact.PKAEContact, objAEContact.Forename & " " & objAEContact.Surname))
            Next
        End If

        ' Release reference to the collection class
        objAEContacts = Nothing

        ' Both references are cleared so nothing outside this call keeps the loaded collection.
        objAEContact = Nothing

        Cursor.Current = objCursor

EXIT_PROC:
        Exit Function

' Errors raised with the source "NORSAVEL" are relabelled with this procedure's name. Other
' sources are kept, and the error is raised again to the caller.
PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompany.PopulateAEPensionFund"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
        GoTo EXIT_PROC

    End Function


    ''' <summary>
    ''' Loads the NI code lookup entities and adds to cboNICodeLetter only the codes that suit the
    ''' tax year selected on frmMDI. The result is the lookup call's success flag, but the filter
    ''' loop runs over whatever the collection holds either way, so a failed lookup simply leaves
    ''' the combo empty.
    ''' </summary>
    Private Function PopulateNICode() As Object

        'Use this code to populate the
        'combo box using a list box style

        Dim objNICode As clsLUNICode
        Dim objNICodes As clsLUNICodes
        Dim objCursor As Cursor

        Dim blnResult As Boolean
        Dim blnOldVersion As Boolean

        On Error GoTo PROC_ERR

        '  Cache the original cursor
        objCursor = Cursor.Current
        '  Set to hourglass
        Cursor.Current = Cursors.WaitCursor

        ' Clear the combo box
        cboNICodeLetter.Items.Clear()

        ' Instantiate the collection class
        objNICodes = New clsLUNICodes

        ' The string is declared but not read further down, and the collection created just above
        ' is replaced by this second instance.
        Dim strLookupDescription As String = "NI Codes"
        objNICodes = New clsLUNICodes

        '  Retrieve the NI codes from the SQL DB
        blnResult = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUNICode", clsQTACBL.TorteTecFieldSelectionEnum.fldPrimaryAndLookupEntity, objNICodes, False, False)

        ' Each code passes two filters: one fixed description is always skipped, and the rest are
        ' checked against the tax year before being added.
        For Each objNICode In objNICodes.CollectionObj
            'filter out code c as it is no longer used
            If objNICode.NICode = "c - (COSR) C/out Employer Only Rate" Then
            Else

                '' apply year ranges so only show current NI codes applicable to selected tax year
                If Val(LeftString(frmMDI.cboTaxYear.Text, 4)) < "2003" And (LeftString(objNICode.NICode, 1) = "J" Or LeftString(objNICode.NICode, 1) = "L") Or Val(LeftString(frmMDI.cboTaxYear.Text, 4)) >= "2012" And (LeftString(objNICode.NICode, 1) = "F" Or LeftString(objNICode.NICode, 1) = "G" Or LeftString(objNICode.NICode, 1) = "S") Then
                    ' And binds tighter than Or, so the test reads as (year before 2003 and a code
                    ' starting J or L) or (year 2012 onward and a code starting F, G or S). A
                    ' match sets False and hides the code, so True here means the code is kept.
                    ' Val reads the first four characters of the tax year text: for "2013/14" it
                    ' gives 2013, which hides an F code and keeps a J code; for "2002/03" a J code
                    ' is hidden.
                    blnOldVersion = False
                Else
                    blnOldVersion = True
                End If

                '' end of apply year ranges

                If blnOldVersion = True Then
                    ' Use AddItem since collection was not refreshed
                    cboNICodeLetter.Items.Add(New DataItem(objNICode.PKLUNICode, objNICode.NICode))
                End If

            End If
        Next

        ' Release reference to the collection class
        objNICodes = Nothing

        objNICode = Nothing

        ' Reset to default cursor
        Cursor.Current = objCursor

        ' Only the lookup's flag is returned; how many codes survived the filter does not affect
        ' it.
        PopulateNICode = blnResult

EXIT_PROC:
        Exit Function

' Same relabel-and-raise handling as the routine above, tagged with this routine's name.
PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompany.PopulateNICode"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
        GoTo EXIT_PROC

    End Function

    Private Sub cboCoCalcMeth_SelectedIndexChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCoCalcMeth.SelectedIndexChanged

        ' Unlike most handlers in this class, this sets Dirty even while the form is being
        ' populated.
        Dirty = True

    End Sub


    Private Sub cboCoPayFreq_SelectedIndexChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCoPayFreq.SelectedIndexChanged

        Dirty = True

    End Sub


    Private Sub chkSalaried_CheckedChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSalaried.CheckedChanged

        ' The Populated gate keeps the form from being marked modified when values are loaded into
        ' it.
        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub txtStandardHours_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStandardHours.Enter

        ' Selects the field's text on entry so that typing replaces the current value.
        SelectText(txtStandardHours, 0)

    End Sub

    Private Sub txtStandardHours_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStandardHours.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' ValidDigit returns the key code to keep, which may differ from the typed one, or 0 to
        ' reject the key. The returned code replaces the typed character, and zero marks the event
        ' handled so nothing is inserted.
        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then

            eventArgs.Handled = True

        End If

    End Sub


    Private Sub txtStandardHours_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStandardHours.TextChanged

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub txtRatePerHour_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRatePerHour.Enter

        SelectText(txtRatePerHour, 0)

    End Sub


    Private Sub txtRatePerHour_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRatePerHour.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then

            eventArgs.Handled = True

        End If

    End Sub


    Private Sub txtRatePerHour_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRatePerHour.TextChanged

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub Rad16_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rad16.CheckedChanged

        If Populated Then

            Dirty = True

        End If

    End Sub


    ''' <summary>
    ''' The handler is wired to rad16to23, whatever its own name says.
    ''' </summary>
    Private Sub rad16to30_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rad16to23.CheckedChanged

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub rad30More_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rad30More.CheckedChanged

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub radOther_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radOther.CheckedChanged

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub chkIrregularPayments_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIrregularPayments.CheckedChanged

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub chkHolidayHours_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHolidayHours.CheckedChanged

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub txtHolidayAllowance_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayAllowance.Enter

        SelectText(txtHolidayAllowance, 0)

    End Sub

    Private Sub txtHolidayAllowance_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayAllowance.TextChanged

        If Populated Then

            Dirty = True

        End If

    End Sub


    ''' <summary>
    ''' Refills the pension scheme types for the new NI code and then tries to keep the user's
    ''' previous scheme choice.
    ''' </summary>
    Private Sub cboNICodeLetter_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNICodeLetter.SelectedIndexChanged

        'update Pension Schemes based on NI code chosen

        On Error GoTo PROC_ERR

        ' Holds the scheme combo's index from before the refill.
        Dim vlngOldIndex As Long

        If Populated Then

            vlngOldIndex = cboSchemeType.SelectedIndex

            ' The scheme list is rebuilt, which can clear the current selection, so the index is
            ' saved first and restored afterwards.
            PopulatePensionSchemeType(cboSchemeType, cboFundName)
            cboSchemeType.SelectedIndex = vlngOldIndex

            ' An old index of -1, meaning nothing was selected, falls back to the first scheme.
            ' Setting SelectedIndex also raises cboSchemeType_SelectedIndexChanged, which marks
            ' the form dirty as well.
            If cboSchemeType.SelectedIndex = -1 Then
                cboSchemeType.SelectedIndex = 0
            End If

            Dirty = True

        End If

EXIT_PROC:
        Exit Sub

' Errors here are relabelled and raised again from inside an event handler, so they leave through
' the WinForms event dispatch.
PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompany.cboNICodeLetter_SelectedIndexChanged"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
        GoTo EXIT_PROC

    End Sub

    Private Sub cboSchemeType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSchemeType.SelectedIndexChanged

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub txtHolidayAllowance_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolidayAllowance.Validating

        ' Reformats the typed value when focus leaves. The rate field below uses 4 as the second
        ' argument instead of 2.
        FormatNumber_Renamed(txtHolidayAllowance, 2)

    End Sub

    Private Sub txtStandardHours_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtStandardHours.Validating

        FormatNumber_Renamed(txtStandardHours, 2)

    End Sub


    Private Sub txtRatePerHour_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRatePerHour.Validating

        FormatNumber_Renamed(txtRatePerHour, 4)

    End Sub

    Private Sub cmdBureauMovenext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBureauMovenext.Click

        ' Moves to the next tab. The employee button further down wraps back to the first tab
        ' instead.
        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1

    End Sub


    Private Sub cmdGLCodeMoveNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGLCodeMoveNext.Click

        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1

    End Sub


    Private Sub cmdUserMoveNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUserMoveNext.Click

        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1

    End Sub


    Private Sub cmdBillingMoveNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBillingMoveNext.Click

        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1

    End Sub


    Private Sub cmdDeclarationsMoveNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeclarationsMoveNext.Click

        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1

    End Sub


    Private Sub cmdEmployeeMoveNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEmployeeMoveNext.Click

        ' Returns to the first tab, closing the cycle of move-next buttons.
        tabCompany.SelectedIndex = 0
    End Sub


    Private Sub cmdSubmitEAS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' "VSIPS" makes SubmitEAS flag the run as a test against the transaction engine test
        ' endpoint. This handler carries no Handles clause.
        SubmitEAS("VSIPS")

    End Sub


    Private Sub chkRTIEnabled_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRTIEnabled.CheckedChanged

        ' The flag is also set by the Click handler below. A mouse click raises both, which does
        ' no harm because Dirty is only a flag.
        Dirty = True

    End Sub

    Private Sub chkRTIEnabled_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRTIEnabled.Click

        Dirty = True

    End Sub


    Private Sub cmdSubmitEASViaTPVS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' "TPVS" also flags a test run, but against a different endpoint from "VSIPS".
        SubmitEAS("TPVS")

    End Sub


    ''' <summary>
    ''' BACSTEL can only stay ticked when the company has both a sort code and an account number.
    ''' </summary>
    Private Sub chkBACSTEL_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBACSTEL.CheckedChanged

        If Populated Then

            If chkBACSTEL.Checked = True Then

                If cboBankSortCode.Text.Trim = "" Or txtAccountNumber.Text.Trim = "" Then
                    ' Unticking inside this handler raises CheckedChanged again. On that second
                    ' pass Checked is False, so there is no second warning, and Dirty is still
                    ' set. Whitespace-only values count as missing because of Trim.
                    DisplayWarningMessage("Company bank details are required for BACSTEL-IP BACS")
                    chkBACSTEL.Checked = False
                End If

            End If
            ' Set for both ticking and unticking, once the form is populated.
            Dirty = True

        End If

    End Sub


    ''' <summary>
    ''' Marks the form dirty when the pension fund changes after loading.
    ''' </summary>
    Private Sub cboFundName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFundName.SelectedIndexChanged
        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub chkPayEmpNoHours_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPayEmpNoHours.CheckedChanged

        'basic pay yes/no

        If Populated Then

            ' Marks the form dirty when the basic pay box changes after loading.
            Dirty = True

        End If

    End Sub

    Private Sub chkExcludeOnHold_CheckedChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkExcludeOnHold.CheckedChanged

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub cboPayslipType_SelectedIndexChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPayslipType.SelectedIndexChanged
        If Populated Then

            Dirty = True

        End If
    End Sub
    ''' <summary>
    ''' A CheckBox with AutoCheck changes Checked before it raises Click, so the file-format list is
    ''' rebuilt for the value left after the CheckedChanged handler above, including a box it has
    ''' just unticked.
    ''' </summary>
    Private Sub chkBACSTEL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBACSTEL.Click

        On Error GoTo PROC_ERR

        PopulateLUBACSFileFormatCombo(chkBACSTEL.Checked)

        ' Both branches select the second entry of the rebuilt list.
        If chkBACSTEL.Checked Then
            cboBACSFileFormat.SelectedIndex = 1
        Else
            cboBACSFileFormat.SelectedIndex = 1
        End If


EXIT_PROC:
        Exit Sub

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompany.chkBACSTEL_Click"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
        GoTo EXIT_PROC


    End Sub


    Private Sub txtRounding_Enter1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRounding.Enter

        SelectText(txtRounding, 0)

    End Sub


    Private Sub txtRounding_KeyPress1(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRounding.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Same key filter as the hours field: a key rejected by ValidDigit is swallowed.
        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then

            eventArgs.Handled = True

        End If

    End Sub


    Private Sub txtRounding_TextChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRounding.TextChanged

        ' Set without the Populated gate, so loading a rounding value also marks the form dirty.
        Dirty = True

    End Sub


    Private Sub cmdSubmitEASLive_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' "LIVE" clears the test flag and the test endpoint before submitting.
        SubmitEAS("LIVE")

    End Sub

    ''' <summary>
    ''' Sets the global test flag and endpoint for the chosen submission type, then submits an EAS
    ''' document for the current company through modRTI. The Boolean result is never assigned, so it
    ''' returns False.
    ''' </summary>
    Private Function SubmitEAS(ByVal vstrEASType As String) As Boolean

        Dim lngPKDataExtract As Long

        On Error GoTo PROC_ERR

        ' An empty timestamp is replaced by today's date. VB converts the date to text when it is
        ' stored.
        If gobjGlobalData.TimeStamp = "" Then
            gobjGlobalData.TimeStamp = Today
        End If

        ' Any other type text matches no case and leaves FBITest and TestWebsite as the previous
        ' submission set them.
        Select Case vstrEASType

            Case "VSIPS"
                gobjGlobalData.FBITest = True
                gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"


            Case "TPVS"
                gobjGlobalData.FBITest = True
                gobjGlobalData.TestWebsite = "https://www.tpvs.hmrc.gov.uk/EOY/post.slt"

            Case "LIVE"
                gobjGlobalData.FBITest = False
                gobjGlobalData.TestWebsite = ""
        End Select

        ' An empty employees collection is passed. The other numeric and Boolean arguments are
        ' fixed values for this submission type.
        Dim Employees As New clsEmployees

        ' lngPKDataExtract is passed at its default of 0. Any value the call writes back is not
        ' used here.
        modRTI.SubmitRTIDocument(modEnums.qgRTISubmissionTypeEnum.SubmitEAS, gobjGlobalData.CurrentCompany, gobjGlobalData.CurrentCompany.FKLUPayFrequency, 1, 1, False, False, Employees, lngPKDataExtract, True, True, False, False, -1)

EXIT_PROC:
        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompany.SubmitEAS"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
        GoTo EXIT_PROC

    End Function

    Private Sub txtTelephoneNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephoneNo.Enter

        SelectText(txtTelephoneNo, 0)

    End Sub


    Private Sub txtTelephoneNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTelephoneNo.TextChanged

        Dirty = True

    End Sub


    Private Sub txtTelephoneNo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTelephoneNo.Validating

        ' Validation copies Cancel, sets it when ValidateControl rejects the named control, and
        ' writes it back so that focus stays in the field.
        Dim Cancel As Boolean = eventArgs.Cancel
        ' The name passed is "txtTelephone", so ValidateControl's rule for that key is the one
        ' applied.
        If Not ValidateControl("txtTelephone") Then

            Cancel = True

        End If
        eventArgs.Cancel = Cancel

    End Sub


    Private Sub txtFaxNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFaxNo.Enter

        SelectText(txtFaxNo, 0)

    End Sub


    Private Sub txtFaxNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFaxNo.TextChanged

        Dirty = True

    End Sub


    Private Sub txtFaxNo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFaxNo.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        ' Same pattern for the fax number, under the key "txtFaxNo".
        If Not ValidateControl("txtFaxNo") Then

            Cancel = True

        End If

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub optMonthly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' This handler and the option handlers below it carry no Handles clause.
        Dirty = True

    End Sub


    Private Sub optMonthly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub


    Private Sub optQuarterly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub


    Private Sub optQuarterly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub


    ''' <summary>
    ''' Marks the form dirty when it is populated, then always rewrites the quarterly tax text from
    ''' the DefaultCompany record for the current user's section. When no record exists it uses the
    ''' section named "(None)" instead. This runs during loading too.
    ''' </summary>
    Private Sub chkPayDirect_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPayDirect.CheckedChanged

        Dim objDefaultCompanys As clsDefaultCompanys
        Dim objSections As clsSections
        Dim intPKSection As Integer


        On Error GoTo PROC_ERR

        If Populated Then

            Dirty = True

        End If

        objDefaultCompanys = New clsDefaultCompanys

        ' The section key is narrowed with CInt. The collection is indexed from 1, so its first
        ' record supplies the text.
        If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", CInt(gobjGlobalData.CurrentUser.FKCurrentSection), objDefaultCompanys, "") Then
            If chkPayDirect.Checked Then
                ' Pay-direct and non-pay-direct each have their own default text. Writing it
                ' raises txtQuarterlyTaxText_TextChanged, which sets Dirty without checking
                ' Populated.
                txtQuarterlyTaxText.Text = objDefaultCompanys(1).QuarterlyRptTextPayDirect
            Else
                txtQuarterlyTaxText.Text = objDefaultCompanys(1).QuarterlyRptTextNotPD
            End If
        Else
            ' Fallback: the section records are loaded and the "(None)" section's key is looked
            ' up, so companies whose section has no defaults still get text.
            objSections = New clsSections
            SelectSectionRecords(objSections)
            IdentifySectionRecord("(None)", objSections, intPKSection)

            ' If the fallback section has no defaults either, the text box is left as it was.
            If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", intPKSection, objDefaultCompanys, "") Then
                If chkPayDirect.Checked Then
                    txtQuarterlyTaxText.Text = objDefaultCompanys(1).QuarterlyRptTextPayDirect
                Else
                    txtQuarterlyTaxText.Text = objDefaultCompanys(1).QuarterlyRptTextNotPD
                End If
            End If
        End If

EXIT_PROC:
        Exit Sub

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompany.chkPayDirect_CheckedChanged"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
        GoTo EXIT_PROC

    End Sub

    Private Sub chkPayDirect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPayDirect.Click

        Dirty = True

    End Sub


    Private Sub txtQuarterlyTaxText_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQuarterlyTaxText.Enter

        SelectText(txtQuarterlyTaxText, 0)

    End Sub


    Private Sub txtQuarterlyTaxText_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQuarterlyTaxText.TextChanged

        Dirty = True

    End Sub


    Private Sub txtRounding_Validating1(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRounding.Validating

        FormatNumber_Renamed(txtRounding, 2)

        ' Only the upper bound is checked here after formatting. For example, "5.5" is over 5, so
        ' the message shows and focus stays, while "5" and "4.75" pass.
        If CDbl(txtRounding.Text) > 5 Then
            DisplayValidationMessage("Rounding must be between 0 and 5.")

            eventArgs.Cancel = True
        End If

    End Sub

    Private Sub lblQuarterlyTaxText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblQuarterlyTaxText.Click

    End Sub

    ''' <summary>
    ''' Marks the form dirty when it is populated, then loads the chosen bureau's Contact record and
    ''' caches its four email subject and body fields in module fields for later use.
    ''' </summary>
    Private Sub cboBureau_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBureau.SelectedIndexChanged

        Dim objDataItem As DataItem
        Dim objContacts As clsContacts

        objContacts = New clsContacts

        If Populated = True Then
            Dirty = True
        End If

        'Select the Bureau record

        If cboBureau.SelectedIndex >= 0 Then

            ' The selected item is a DataItem whose ID is the contact's primary key. A
            ' SelectedIndex of -1 skips the lookup and keeps the cached values.
            objDataItem = CType(cboBureau.Items(cboBureau.SelectedIndex), DataItem)

            ' When the lookup fails, the email fields keep the values from the previous bureau.
            If gobjVELRERIX.TorteTecSelectEntity("Contact", CInt(objDataItem.ID), objContacts) = True Then
                mstrEmailSubject = objContacts(1).EmailSubject
                mstrEmailBody = objContacts(1).EmailMessage
                mstrCompanyEmailSubject = objContacts(1).CompanyEmailSubject
                mstrCompanyEmailBody = objContacts(1).CompanyEmailMessage
            End If

        End If

    End Sub


    Private Sub cboBureau_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBureau.TextChanged

        If Populated Then

            Dirty = True

        End If

    End Sub

    ''' <summary>
    ''' Unlike the other error handlers in this class, any error here is shown to the user and not
    ''' raised again. Control then falls through to EXIT_PROC.
    ''' </summary>
    Private Sub cboBureau_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboBureau.Validating

        Dim Cancel As Boolean = eventArgs.Cancel

        On Error GoTo PROC_ERR

        If Not ValidateControl("cboBureau") Then

            Cancel = True

        End If

        ' The success path jumps over the error handler so that both paths end by writing Cancel
        ' back.
        GoTo EXIT_PROC

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompany.cboBureau_Validate"
        End If
        DisplayErrorMessage(Err)
        objError = Nothing

EXIT_PROC:
        ' After an error, Cancel holds whatever value it had before the error, so the bureau field
        ' only keeps focus when ValidateControl has already rejected it.
        eventArgs.Cancel = Cancel

    End Sub


    Private Sub chkTotalLinesOnUmbrella_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTotalLinesOnUmbrella.CheckedChanged

        Dirty = True

    End Sub


    Private Sub mecStagingDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStagingDate.Enter

        ' The masked date's text is selected both on Enter and on GotFocus, and again after
        ' rejected input.
        SelectMaskedEditText(mecStagingDate, 0)

    End Sub

    Private Sub mecStagingDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStagingDate.TextChanged

        If Populated Then

            Dirty = True
            ' A separate staging-date flag is kept alongside Dirty, so code that reads it can
            ' react to this field's edits on their own.
            DirtyStagingDate = True

        End If

    End Sub

    Private Sub mecStagingDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecStagingDate.Validating

        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("mecStagingDate") Then

            Cancel = True

        End If

        ' The deferral labels and the AE pension controls are refreshed even when the date is
        ' rejected, so they follow the text as it stands.
        PopulateDeferalLabels()
        EnableControlsAEPension()

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub mecStagingDate_MaskInputRejected(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecStagingDate.MaskInputRejected

        ' After a rejected keystroke the whole mask text is selected again, so the next keystroke
        ' replaces it.
        SelectMaskedEditText(mecStagingDate, 0)

    End Sub

    Private Sub mecDelayStaging_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub mecDelayStaging_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)

        Dim Cancel As Boolean = eventArgs.Cancel
        ' Same validation pattern under the "mecDelayStaging" key. The handler has no Handles
        ' clause.
        If Not ValidateControl("mecDelayStaging") Then
            Cancel = True

        End If

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub mecStagingDate_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecStagingDate.GotFocus

        SelectMaskedEditText(mecStagingDate, 0)

    End Sub


    ''' <summary>
    ''' The postponement and auto-enrol handlers below all follow the Populated-gated pattern.
    ''' </summary>
    Private Sub chkPostponeWorkerEnrolment_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub chkPostponeJobHolder_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub radCommenceAutoEnrol_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub radPostponeAutoEnrol_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Populated Then

            Dirty = True

        End If

    End Sub

    Private Sub radAutoEnrol_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub radPostponetTillNextPeriod_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Populated Then

            Dirty = True

        End If

    End Sub


    Private Sub radPostponeToLastPayPeriod_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Populated Then

            Dirty = True

        End If

    End Sub

    Private Sub cboWeeks_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' The payslip-period combo handlers from here down set Dirty without the Populated gate.
        Dirty = True

    End Sub


    Private Sub cboWeeks_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub


    Private Sub cboTwoWeeks_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub


    Private Sub cboTwoWeeks_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub


    Private Sub cboFourWeeks_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub

    Private Sub cboFourWeeks_TextUpdate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub


    Private Sub cboMonthly_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub

    Private Sub cboMonthly_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub


    Private Sub mecTwoWeekPayslipDate_MaskInputRejected(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecTwoWeekPayslipDate.MaskInputRejected

    End Sub

    ''' <summary>
    ''' KeyUp and MouseUp are used instead of CheckedChanged because a CheckState set in code raises
    ''' neither event. The two boxes can then clear each other without one handler setting off the
    ''' other.
    ''' </summary>
    Private Sub chkForenamesOnPayslip_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles chkForenamesOnPayslip.KeyUp

        If Populated Then

            ' The salutation box is cleared whether the forenames box ended up ticked or unticked.
            chkPrintSalutation.CheckState = System.Windows.Forms.CheckState.Unchecked

        End If

    End Sub

    Private Sub chkForenamesOnPayslip_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkForenamesOnPayslip.MouseUp

        If Populated Then

            chkPrintSalutation.CheckState = System.Windows.Forms.CheckState.Unchecked

        End If

    End Sub

    Private Sub chkPrintSalutation_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles chkPrintSalutation.KeyUp

        If Populated Then

            ' A salutation change clears both the forenames and the suppress-titles boxes.
            chkForenamesOnPayslip.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkSuppressTitles.CheckState = System.Windows.Forms.CheckState.Unchecked

        End If

    End Sub


    Private Sub chkPrintSalutation_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkPrintSalutation.MouseUp

        If Populated Then

            chkForenamesOnPayslip.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkSuppressTitles.CheckState = System.Windows.Forms.CheckState.Unchecked

        End If

    End Sub

    Private Sub optAnnual_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub

    Private Sub optAnnual_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub
    Private Sub cboPaidTaxMonth_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub

    ''' <summary>
    ''' The paid tax month combo is enabled only while the annual option is checked.
    ''' </summary>
    Private Sub optAnnual_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)

        If optAnnual.Checked Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If

    End Sub

    Private Sub optAnnual_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        If optAnnual.Checked Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If

    End Sub
    Private Sub optAnnual_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)

    End Sub
    Private Sub optMonthly_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        ' This checks optAnnual, not optMonthly. After the user picks the monthly option, annual
        ' is no longer checked, so the paid tax month combo is disabled.
        If optAnnual.Checked Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If
    End Sub
    Private Sub optMonthly_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        If optAnnual.Checked Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If
    End Sub
    Private Sub optQuarterly_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        ' Same rule for the quarterly option: choosing it unchecks annual and disables the month
        ' combo.
        If optAnnual.Checked Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If
    End Sub

End Class
