' Handles the payslip, declaration and pension-fund settings on the company form. Most control
' handlers only set the form's Dirty flag, and many do so only once Populated is true, so that
' loading values into controls is not counted as a user edit. PopulateDeclarations reads the
' company's P35Detail record through gobjVELRERIX into paired Yes/No option buttons.
' UpdateDeclarations writes those option states back, inserting the record when none is found and
' updating it otherwise. The pension routines fill combo boxes from the company's pension funds
' and from the scheme-type lookup, filtering by NI code letter and by the fund's selection type.
' Each data routine re-raises any error with its own routine name as the source.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

#Region "Controls Methods"

    ''' <summary>
    ''' Sets Dirty without checking Populated, so a check-state change made while the form is being
    ''' loaded also marks the form as changed.
    ''' </summary>
    Private Sub chkThreePartP45_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkThreePartP45.CheckStateChanged
        Dirty = True

    End Sub

    Private Sub chkExcludeOnHold_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dirty = True

    End Sub

    ''' <summary>
    ''' chkShowERNIOnCalcAudit has three handlers. This one and the Click handler set Dirty
    ''' unconditionally, while CheckStateChanged respects Populated, so a change made during loading
    ''' still marks the form through this path.
    ''' </summary>
    Private Sub chkShowERNIOnCalcAudit_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowERNIOnCalcAudit.CheckedChanged

        Dirty = True

    End Sub

    ''' <summary>
    ''' This guard has no effect on the outcome, because the CheckedChanged and Click handlers for
    ''' the same box set Dirty regardless of Populated.
    ''' </summary>
    Private Sub chkShowERNIOnCalcAudit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowERNIOnCalcAudit.CheckStateChanged

        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub chkShowERNIOnCalcAudit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowERNIOnCalcAudit.Click

        Dirty = True

    End Sub

    Private Sub txtCMECRef_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCMECRef.Enter

        Call SelectText(txtCMECRef, 0)

    End Sub

    Private Sub txtCMECRef_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCMECRef.KeyPress
        ' Works on the key's character code so that ValidDigit can either accept it, replace it or
        ' reject it.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' ValidDigit returns the code to keep, and 0 means the key is rejected; the two False
        ' flags are passed as they stand.
        KeyAscii = ValidDigit(KeyAscii, False, False)
        ' Writes the code back even when it is unchanged, so any substitution made by ValidDigit
        ' is the character the TextBox receives.
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Marking the event handled stops the TextBox from inserting the rejected character, so
        ' the text and TextChanged, and therefore Dirty, are left unchanged.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtCMECRef_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCMECRef.TextChanged

        Dirty = True

    End Sub

    Private Sub cmdPayslipReportsMoveNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPayslipReportsMoveNext.Click

        ' Moves to the next tab by position, so this button depends on the tab order of tabCompany
        ' rather than on a named page.
        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1

    End Sub

    Private Sub chkSinglePayslip_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSinglePayslip.CheckedChanged
        Dirty = True

    End Sub

    Private Sub chkEmailPayslip_CheckedChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub chkForenamesOnPayslip_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkForenamesOnPayslip.CheckedChanged

        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub chkPrintSalutation_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPrintSalutation.CheckedChanged
        If Populated Then
            Dirty = True
        End If

    End Sub

    ''' <summary>
    ''' ShowERNI and ShowHolidayPay exclude each other. Ticking ERNI clears HolidayPay, and that
    ''' programmatic change raises HolidayPay's own CheckedChanged, which only sets Dirty again
    ''' because the box is now unchecked.
    ''' </summary>
    Private Sub chkShowERNI_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowERNI.CheckedChanged
        If Populated Then
            Dirty = True
            If chkShowERNI.CheckState = System.Windows.Forms.CheckState.Checked Then
                chkShowHolidayPay.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' HolidayCredits also excludes HolidayPay, but it does not exclude ERNI, so ERNI and
    ''' HolidayCredits may both be ticked at the same time.
    ''' </summary>
    Private Sub chkShowHolidayCredits_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowHolidayCredits.CheckedChanged

        If Populated Then
            Dirty = True
            If chkShowHolidayCredits.CheckState = System.Windows.Forms.CheckState.Checked Then
                chkShowHolidayPay.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If


        End If

    End Sub

    ''' <summary>
    ''' Ticking HolidayPay clears both other boxes. For example, with ERNI and HolidayCredits
    ''' ticked, ticking HolidayPay unchecks both of them; their handlers then see Unchecked and do
    ''' not clear HolidayPay back, so the cascade stops after one step.
    ''' </summary>
    Private Sub chkShowHolidayPay_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowHolidayPay.CheckedChanged

        If Populated Then
            Dirty = True
            If chkShowHolidayPay.CheckState = System.Windows.Forms.CheckState.Checked Then
                chkShowHolidayCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkShowERNI.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If

    End Sub

    Private Sub chkShowPayMethod_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowPayMethod.CheckedChanged
        If Populated Then
            Dirty = True
        End If
    End Sub

    Private Sub chkPayslipBoxes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPayslipBoxes.CheckedChanged
        If Populated Then
            Dirty = True
        End If
    End Sub

    Private Sub chkSuppressTitles_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSuppressTitles.CheckedChanged
        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub chkPrintZeroNetPay_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPrintZeroNetPay.CheckedChanged
        If Populated Then
            Dirty = True
        End If
    End Sub

    Private Sub chkWindowedOHPZ1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkWindowedOHPZ1.CheckedChanged

        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub chkShowEmployersPension_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowEmployersPension.CheckedChanged

        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub chkShowRetainedHolidayPay_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub chkMasterMailerBoxes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMasterMailerBoxes.CheckedChanged

        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub chkEncrypt_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEncrypt.CheckedChanged
        If Populated Then
            Dirty = True
        End If
    End Sub

    Private Sub chkSuppressAddressOPHZ_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSuppressAddressOPHZ.CheckedChanged

        If Populated Then
            Dirty = True
        End If

    End Sub

    Private Sub chkSalaried_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Populated Then
            Dirty = True
        End If

    End Sub

    ''' <summary>
    ''' Either repeat-type option enables cmdMonths, so once the user has chosen either one the
    ''' button stays enabled. During loading, while Populated is false, this handler leaves the
    ''' button as it is.
    ''' </summary>
    Private Sub _optMonthRepeatedType_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optMonthRepeatedType_1.CheckedChanged

        If Populated Then
            Dirty = True
            cmdMonths.Enabled = True
        End If

    End Sub

    Private Sub _optMonthRepeatedType_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optMonthRepeatedType_0.CheckedChanged

        If Populated Then
            Dirty = True
            cmdMonths.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' These three scheme-type options set Dirty unconditionally. Switching between radio buttons
    ''' raises CheckedChanged on both the old button and the new one, and both set the flag.
    ''' </summary>
    Private Sub optSchemeTypeNormal_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSchemeTypeNormal.CheckedChanged
        Dirty = True
    End Sub

    Private Sub optSchemeTypeEmployee_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSchemeTypeEmployee.CheckedChanged
        Dirty = True
    End Sub

    Private Sub optSchemeTypePension_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSchemeTypePension.CheckedChanged
        Dirty = True
    End Sub


    ''' <summary>
    ''' Fills the six declaration option pairs from the first P35Detail row for the company. If the
    ''' select fails or returns no rows, the controls are left untouched and the function still
    ''' returns True, so a False result never comes from this function. Setting Checked raises the
    ''' option handlers, most of which set Dirty unconditionally, so Dirty is True after loading
    ''' unless it is reset afterwards.
    ''' </summary>
    Private Function PopulateDeclarations(ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo PROC_ERR

        Dim objP35Detail As clsP35Details
        Dim blnOK As Boolean

        objP35Detail = New clsP35Details

        ' The select fills objP35Detail with the rows whose Company foreign key equals
        ' vlngPKCompany, and returns whether the call succeeded.
        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("P35Detail", "Company", vlngPKCompany, objP35Detail, "")

        ' The collection is one-based, so Item(1) is the first row and any further rows are
        ' ignored. And evaluates both operands, which is acceptable here because objP35Detail was
        ' created just above and is never Nothing.
        If blnOK And objP35Detail.Count > 0 Then

            ' In each pair, setting Checked to True on one button clears its partner in the same
            ' container, so exactly one button of the pair ends up checked.
            If objP35Detail.Item(1).P11DDue = True Then
                optP11DDue.Checked = True
            Else
                optP11DNotDue.Checked = True
            End If

            If objP35Detail.Item(1).FreeOfTaxPayments = True Then
                optFreeOfTaxPaymentsYes.Checked = True
            Else
                optFreeOfTaxPaymentsNo.Checked = True
            End If

            If objP35Detail.Item(1).ExpensesorBenefits = True Then
                optExpensesorBenefitsYes.Checked = True
            Else
                optExpensesorBenefitsNo.Checked = True
            End If

            If objP35Detail.Item(1).EmpOutOfUK = True Then
                optEmpOutOfUKYes.Checked = True
            Else
                optEmpOutOfUKNo.Checked = True
            End If

            If objP35Detail.Item(1).EmpPaidtoThirdParty = True Then
                optEmpPaidtoThirdPartyYes.Checked = True
            Else
                optEmpPaidtoThirdPartyNo.Checked = True
            End If

            ' The service pair uses the control names optServiceYes and optServicePaymentsNo, as
            ' they stand.
            If objP35Detail.Item(1).ServicePayments = True Then
                optServiceYes.Checked = True
            Else
                optServicePaymentsNo.Checked = True
            End If

        End If

        PopulateDeclarations = True

        Exit Function

PROC_ERR:
        Dim objError As ErrObject

        objError = Err ' Copy the Error object.

        ' UCase makes the source match case-insensitive. Only errors raised with this
        ' application's source are renamed, so errors coming from gobjVELRERIX keep their own
        ' source when they are passed to the caller.
        If UCase(objError.Source) = "NORSAVEL" Then
            ' If the source is `TALMEVIK', then this error originated in
            ' this particular application.
            objError.Source = "frmCompany.PopulateP35Details"
        End If

        ' Re-raise the error to the calling procedure by specifying
        ' an Err object that contains the specific error information.
        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing ' Destroy local Error object.

    End Function

    Private Sub optFreeOfTaxPaymentsYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFreeOfTaxPaymentsYes.CheckedChanged

        Dirty = True

    End Sub

    Private Sub optFreeOfTaxPaymentsNo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFreeOfTaxPaymentsNo.CheckedChanged

        Dirty = True

    End Sub

    Private Sub optExpensesorBenefitsYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optExpensesorBenefitsYes.CheckedChanged

        Dirty = True

    End Sub

    Private Sub optExpensesorBenefitsNo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optExpensesorBenefitsNo.CheckedChanged

        Dirty = True

    End Sub

    Private Sub optP11DDue_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optP11DDue.CheckedChanged

        Dirty = True

    End Sub

    Private Sub optP11DNotDue_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optP11DNotDue.CheckedChanged

        Dirty = True

    End Sub

    Private Sub optEmpOutOfUKYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEmpOutOfUKYes.CheckedChanged

        Dirty = True

    End Sub

    Private Sub _optEmpOutOfUK_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEmpOutOfUKNo.CheckedChanged

        Dirty = True

    End Sub

    Private Sub optServicePaymentsNo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optServicePaymentsNo.CheckedChanged

        Dirty = True

    End Sub

    Private Sub optEmpPaidtoThirdPartyNo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEmpPaidtoThirdPartyNo.CheckedChanged

        Dirty = True

    End Sub

    Private Sub optEmpPaidtoThirdPartyYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEmpPaidtoThirdPartyYes.CheckedChanged

        Dirty = True

    End Sub

    ''' <summary>
    ''' Writes the option states into the company's P35Detail record. The record is inserted when
    ''' the select fails or finds no row, and updated otherwise. The key is taken as Long here but
    ''' as Integer in PopulateDeclarations. The function returns the result of the insert or update
    ''' call.
    ''' </summary>
    Private Function UpdateDeclarations(ByVal vlngPKCompany As Long) As Boolean

        On Error GoTo PROC_ERR

        Dim blnUpdateOk As Boolean
        Dim objP35Detail As clsP35Details
        Dim mblnExists As Boolean

        mblnExists = False

        objP35Detail = New clsP35Details

        blnUpdateOk = gobjVELRERIX.TorteTecSelectEntityByFK("P35Detail", "Company", vlngPKCompany, objP35Detail, "")

        ' A successful select only suggests that a row exists; the Count check below decides the
        ' case where the call succeeds but returns nothing.
        If blnUpdateOk = True Then
            mblnExists = True
        Else
            mblnExists = False
        End If

        ' When no row came back, a new collection holding one blank item is built and the record
        ' is treated as new. For example, a select that returns True with Count 0 ends on the
        ' insert path.
        If objP35Detail.Count < 1 Then
            objP35Detail = New clsP35Details
            objP35Detail.Add("")
            mblnExists = False
        End If

        ' Each flag is True only when its Yes button is checked. If the No button is checked, or
        ' neither button is checked, False is stored.
        With objP35Detail.Item(1)

            .FKCompany = vlngPKCompany

            If optP11DDue.Checked Then
                .P11DDue = True
            Else
                .P11DDue = False
            End If

            If optFreeOfTaxPaymentsYes.Checked Then
                .FreeOfTaxPayments = True
            Else
                .FreeOfTaxPayments = False
            End If

            If optExpensesorBenefitsYes.Checked Then
                .ExpensesorBenefits = True
            Else
                .ExpensesorBenefits = False
            End If

            If optEmpOutOfUKYes.Checked Then
                .EmpOutOfUK = True
            Else
                .EmpOutOfUK = False
            End If

            If optEmpPaidtoThirdPartyYes.Checked Then
                .EmpPaidtoThirdParty = True
            Else
                .EmpPaidtoThirdParty = False
            End If

            If optServiceYes.Checked Then
                .ServicePayments = True
            Else
                .ServicePayments = False
            End If

        End With

        ' P14Enclosed is set to True only when a record is created. An update leaves its stored
        ' value as it is, because the existing row was read back before the other fields were
        ' changed.
        If mblnExists = False Then
            objP35Detail.Item(1).P14Enclosed = True
            ' The trailing -1 is passed to the insert call as it stands, and the insert's return
            ' value becomes this function's result.
            UpdateDeclarations = gobjVELRERIX.TorteTecInsertEntity("P35Detail", objP35Detail.Item(1), -1)
            mblnExists = True
        Else
            UpdateDeclarations = gobjVELRERIX.TorteTecUpdateEntity("P35Detail", objP35Detail.Item(1))
        End If

        ' Dirty is cleared even when the insert or update returns False, so a failed save is not
        ' reported to the user through the dirty state.
        Dirty = False

        Exit Function

PROC_ERR:
        Dim objError As ErrObject

        objError = Err ' Copy the Error object.

        If UCase(objError.Source) = "NORSAVEL" Then
            ' If the source is `TALMEVIK', then this error originated in
            ' this particular application.
            objError.Source = "frmCompany.UpdateDeclarations"
        End If

        ' Re-raise the error to the calling procedure by specifying
        ' an Err object that contains the specific error information.
        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing ' Destroy local Error object.

    End Function

    ''' <summary>
    ''' Unlike the other declaration option handlers, this one respects Populated, so loading a Yes
    ''' service value does not mark the form through this button.
    ''' </summary>
    Private Sub optServiceYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optServiceYes.CheckedChanged
        If Populated Then
            Dirty = True
        End If
    End Sub

    Private Sub cboPayMethod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPayMethod.SelectedIndexChanged
        If Populated Then
            Dirty = True
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the scheme-type combo. It finds the ECONSCON selection of the fund chosen in
    ''' vcboFundName, then lists the lookup scheme types allowed by the first letter of the NI code
    ''' letter and that selection. No return type is declared, so the function returns Object; that
    ''' value holds blnOK.
    ''' </summary>
    Private Function PopulatePensionSchemeType(ByRef rcboSchemeType As System.Windows.Forms.ComboBox, ByVal vcboFundName As System.Windows.Forms.ComboBox)

        On Error GoTo PROC_ERR

        Dim objSchemeTypes As clsLUPensionSchemeTypes
        Dim objLUPensionSchemeType As clsLUPensionSchemeType
        Dim objPensionFunds As clsPensionFunds
        Dim objPensionFund As clsPensionFund
        Dim objDataItem As DataItem
        Dim blnOK As Boolean
        Dim strSource As String
        Dim strLetter As String
        Dim strSchemeTypeLetter As String
        ' If no fund is selected, or no fund matches the selected ID, udtSelection keeps the
        ' enum's default value for the filtering below.
        Dim udtSelection As qgPensionSelectionEnum
        Dim blnDone As Boolean
        Dim lngCOSRSelectedPK As Long

        Dim objPreviousCursor As System.Windows.Forms.Cursor

        objPreviousCursor = System.Windows.Forms.Cursor.Current()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor()
        rcboSchemeType.Items.Clear()

        strSource = "Pension Scheme Types"
        objSchemeTypes = New clsLUPensionSchemeTypes

        blnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, objSchemeTypes, True, False)

        If blnOK Then

            objPensionFunds = New clsPensionFunds
            ' Uses the global current company rather than a parameter. A failure in this call
            ' leaves udtSelection at its default but does not change blnOK.
            If gobjVELRERIX.TorteTecSelectPensionFundsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objPensionFunds) Then

                For Each objPensionFund In objPensionFunds.CollectionObj
                    ' Each fund is compared with the selected combo item's ID, so when several
                    ' funds share that ID, the last one in the collection sets udtSelection.
                    If vcboFundName.SelectedIndex >= 0 Then
                        objDataItem = vcboFundName.Items(vcboFundName.SelectedIndex)
                        If objPensionFund.PKPensionFund = objDataItem.ID Then
                            udtSelection = objPensionFund.ECONSCONSelection
                        End If
                    End If
                Next

            End If

        End If

        If blnOK Then

            With rcboSchemeType

                ' Forcing index 0 changes the visible NI letter selection as a side effect of
                ' building this list.
                If cboNICodeLetter.SelectedIndex = -1 Then
                    cboNICodeLetter.SelectedIndex = 0
                End If

                strLetter = LeftString(cboNICodeLetter.Text, 1)

                For Each objLUPensionSchemeType In objSchemeTypes.CollectionObj
                    strSchemeTypeLetter = LeftString(objLUPensionSchemeType.Description, 1)
                    ' The match is case-sensitive: lowercase "c" is listed on its own beside "C".
                    ' A letter that is in no Case, such as "Z", adds no items at all, not even
                    ' "(None)".
                    Select Case strLetter
                        Case "A", "B", "H", "M", "J"
                            ' "(None)" passes both conditions in every branch, so it is listed
                            ' once for each recognised letter. For example, letter A with no fund
                            ' selection lists the types whose descriptions start with B, H or I,
                            ' plus "(None)". With any other selection, only "(None)" is listed.
                            If udtSelection = qgPensionSelectionEnum.qgPensionSelectionNone Or objLUPensionSchemeType.Description = "(None)" Then
                                If InStr(1, "B|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
                                    .Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
                                End If
                            End If
                        Case "C", "D", "E", "c", "L"
                            If udtSelection = qgPensionSelectionEnum.qgPensionSelectionCOSR Or objLUPensionSchemeType.Description = "(None)" Then
                                If InStr(1, "A|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
                                    .Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
                                End If
                            Else
                                If strLetter = "C" Then
                                    If udtSelection = qgPensionSelectionEnum.qgPensionSelectionCOMP Then 'we don't allow defined benefit with COMP
                                        If InStr(1, "H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
                                            .Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
                                        End If
                                    Else
                                        If InStr(1, "B|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
                                            .Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
                                        End If
                                    End If
                                Else
                                    If InStr(1, "B|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
                                        .Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
                                    Else
                                        If udtSelection = qgPensionSelectionEnum.qgPensionSelectionNone Then 'this fixes up the (Defined contribution - Matching scale - COSR)
                                            If InStr(1, "H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
                                                .Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        ' For F, G and S: a COMP fund lists C, D, E, H and I. The default None
                        ' selection lists only H and I. Any other selection lists just "(None)".
                        Case "F", "G", "S" 'this scheme is only COMP or COMP related schemes
                            'so we only want to show it if the first 2 letters are COMP
                            If udtSelection = qgPensionSelectionEnum.qgPensionSelectionCOMP Or objLUPensionSchemeType.Description = "(None)" Then
                                If InStr(1, "C|D|E|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
                                    .Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
                                End If
                            Else
                                If udtSelection = qgPensionSelectionEnum.qgPensionSelectionNone Then
                                    If InStr(1, "H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
                                        .Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
                                    End If
                                End If
                            End If

                        Case "X" 'the NONE scheme which is Not Applicable(Minimum Workpension)
                            If InStr(1, "B|H|I", strSchemeTypeLetter) > 0 Or objLUPensionSchemeType.Description = "(None)" Then
                                .Items.Add(New DataItem(objLUPensionSchemeType.PKLUPensionSchemeType, objLUPensionSchemeType.Description))
                            End If

                    End Select
                Next

            End With

        Else
            ' Only the lookup failure is reported to the user here. A failed fund query is silent
            ' and still produces a list.
            Call DisplayInformationMessage("Couldn't obtain a list of " & strSource)

        End If

        objSchemeTypes = Nothing
        objLUPensionSchemeType = Nothing

        ' The cursor is restored only on this normal path. The error path re-raises without
        ' restoring it.
        System.Windows.Forms.Cursor.Current = objPreviousCursor

        PopulatePensionSchemeType = blnOK

        Exit Function

PROC_ERR:
        Dim objError As ErrObject

        objError = Err ' Copy the Error object.

        If UCase(objError.Source) = "NORSAVEL" Then
            ' If the source is `TALMEVIK', then this error originated in
            ' this particular application.
            objError.Source = "frmCompany.PopulatePensionSchemeType"
        End If

        ' Re-raise the error to the calling procedure by specifying
        ' an Err object that contains the specific error information.
        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing ' Destroy local Error object.
    End Function

    ''' <summary>
    ''' Lists the company's funds under a leading "(None)" entry with ID -1, which is added even
    ''' when the query fails, so the combo never ends up empty. Default auto-enrolment funds are
    ''' left out, and no item is selected here.
    ''' </summary>
    Private Function PopulatePensionFund(ByRef rcboFundName As System.Windows.Forms.ComboBox, ByVal vlngPKCompany As Long) As Boolean

        On Error GoTo PROC_ERR

        Dim blnOK As Boolean
        Dim objPensionFunds As clsPensionFunds
        Dim objPensionFund As clsPensionFund
        Dim blnDefaultPension As Boolean
        Dim objPreviousCursor As System.Windows.Forms.Cursor

        objPreviousCursor = System.Windows.Forms.Cursor.Current()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor()
        rcboFundName.Items.Clear()

        objPensionFunds = New clsPensionFunds
        blnOK = gobjVELRERIX.TorteTecSelectCompanyPensionFunds(vlngPKCompany, objPensionFunds)
        rcboFundName.Items.Add(New DataItem(-1, "(None)"))

        If blnOK Then

            With rcboFundName

                For Each objPensionFund In objPensionFunds.CollectionObj
                    If objPensionFund.DefaultAEPension = False Then
                        .Items.Add(New DataItem(objPensionFund.PKPensionFund, objPensionFund.PensionFundName))
                    End If
                Next

            End With

        End If

        objPensionFunds = Nothing
        objPensionFund = Nothing

        System.Windows.Forms.Cursor.Current = objPreviousCursor

        PopulatePensionFund = blnOK

        Exit Function

PROC_ERR:
        Dim objError As ErrObject

        objError = Err ' Copy the Error object.

        If UCase(objError.Source) = "NORSAVEL" Then
            ' If the source is `TALMEVIK', then this error originated in
            ' this particular application.
            objError.Source = "frmCompany.PopulatePensionFund"
        End If

        ' Re-raise the error to the calling procedure by specifying
        ' an Err object that contains the specific error information.
        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing ' Destroy local Error object.

    End Function

    ''' <summary>
    ''' Lists every fund that is not closed, including default auto-enrolment funds, under a "Select
    ''' Pension" entry with ID -1, and then selects index 0.
    ''' </summary>
    Private Function PopulateAELetterPensionFund(ByVal vlngPKCompany As Long, ByRef rcboAEFundName As System.Windows.Forms.ComboBox) As Boolean

        On Error GoTo PROC_ERR

        Dim blnOK As Boolean
        Dim objPensionFunds As clsPensionFunds
        Dim objPensionFund As clsPensionFund
        Dim objPreviousCursor As System.Windows.Forms.Cursor

        objPreviousCursor = System.Windows.Forms.Cursor.Current()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor()
        rcboAEFundName.Items.Clear()

        objPensionFunds = New clsPensionFunds
        blnOK = gobjVELRERIX.TorteTecSelectCompanyPensionFunds(vlngPKCompany, objPensionFunds)

        If blnOK Then
            rcboAEFundName.Items.Add(New DataItem(-1, "Select Pension"))
            For Each objPensionFund In objPensionFunds.CollectionObj
                If objPensionFund.enmPensionSchemeStatus <> qgPensionSchemeStatusEnum.qgPensionSchemeSTATUSClosed Then
                    rcboAEFundName.Items.Add(New DataItem(objPensionFund.PKPensionFund, objPensionFund.PensionFundName))
                End If
            Next

        End If

        ' After a successful query the placeholder is always present, so this branch runs only
        ' when the query failed. In that case the AE letter fields are cleared and their controls
        ' are reset to the default state.
        If rcboAEFundName.Items.Count = 0 Then
            rcboAEFundName.Items.Add(New DataItem(-1, "Select Pension"))
            ClearCompanyAELetters()
            EnableAELetterControls(qgFormStateEnum.qgFormStateDefault)
        End If
        rcboAEFundName.SelectedIndex = 0

        objPensionFunds = Nothing
        objPensionFund = Nothing

        System.Windows.Forms.Cursor.Current = objPreviousCursor

        PopulateAELetterPensionFund = blnOK

        Exit Function

PROC_ERR:
        Dim objError As ErrObject

        objError = Err ' Copy the Error object.

        If UCase(objError.Source) = "NORSAVEL" Then
            ' If the source is `TALMEVIK', then this error originated in
            ' this particular application.
            objError.Source = "frmCompany.PopulateAELetterPensionFund"
        End If

        ' Re-raise the error to the calling procedure by specifying
        ' an Err object that contains the specific error information.
        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing ' Destroy local Error object.

    End Function

    ''' <summary>
    ''' Lists only default auto-enrolment funds, and only while worker assessment is ticked and the
    ''' staging date differs from the blank mask. Index 0 is always a "(None)" entry with ID -1.
    ''' </summary>
    Private Function PopulateAEPensionFund(ByVal vlngPKCompany As Long, ByRef rcboAEFundName As System.Windows.Forms.ComboBox) As Boolean

        On Error GoTo PROC_ERR

        Dim blnOK As Boolean
        Dim objPensionFunds As clsPensionFunds
        Dim objPensionFund As clsPensionFund
        Dim objPreviousCursor As System.Windows.Forms.Cursor

        objPreviousCursor = System.Windows.Forms.Cursor.Current()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor()
        rcboAEFundName.Items.Clear()

        objPensionFunds = New clsPensionFunds
        blnOK = gobjVELRERIX.TorteTecSelectCompanyPensionFunds(vlngPKCompany, objPensionFunds)

        If blnOK Then

            'only default auto-enrolment pensions are listed, and only when
            'the assessment option is ticked and a staging date is entered
            For Each objPensionFund In objPensionFunds.CollectionObj
                ' Trim removes only outer spaces, so the masked date counts as entered once its
                ' text differs from the empty "/  /" literal, even when it is only partly typed.
                If objPensionFund.DefaultAEPension And chkAllowTalmevikToAssessWorkers.Checked And (Not Trim(mecStagingDate.Text) = Trim("/  /")) Then
                    ' "(None)" is inserted just before the first matching fund, so it stays at
                    ' index 0 when at least one fund qualifies.
                    If rcboAEFundName.Items.Count = 0 Then
                        rcboAEFundName.Items.Add(New DataItem(-1, "(None)"))
                    End If
                    rcboAEFundName.Items.Add(New DataItem(objPensionFund.PKPensionFund, objPensionFund.PensionFundName))
                End If
            Next

        End If

        ' This covers a failed query and the case where no fund qualifies. For example, with
        ' assessment unticked, the combo holds only "(None)".
        If rcboAEFundName.Items.Count = 0 Then
            rcboAEFundName.Items.Add(New DataItem(-1, "(None)"))
        End If
        rcboAEFundName.SelectedIndex = 0

        objPensionFunds = Nothing
        objPensionFund = Nothing

        System.Windows.Forms.Cursor.Current = objPreviousCursor

        PopulateAEPensionFund = blnOK

        Exit Function

PROC_ERR:
        Dim objError As ErrObject

        objError = Err ' Copy the Error object.

        If UCase(objError.Source) = "NORSAVEL" Then
            ' If the source is `TALMEVIK', then this error originated in
            ' this particular application.
            objError.Source = "frmCompany.PopulateAEPensionFund"
        End If

        ' Re-raise the error to the calling procedure by specifying
        ' an Err object that contains the specific error information.
        objError.Raise(Err.Number, objError.Source, Err.Description)

        objError = Nothing ' Destroy local Error object.

    End Function

#End Region

End Class
