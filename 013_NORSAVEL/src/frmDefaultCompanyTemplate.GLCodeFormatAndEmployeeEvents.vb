' Maintains the GL code format list, checks pay dates, fills lookup combos and tracks edits for
' the company defaults form. The lstGLCodeFormat list is state shared by three routines: each
' entry holds an 11-character category column, a tab and a length. PadCompanyGLCode reads the
' Company entry's length, UpdateGLCodeFormatLength rewrites the selected entry's length, and
' UniqueGLCodeCategory searches the entries for a category. Each routine that has an On Error
' handler relabels a NORSAVEL error source and raises the error again to its caller. Most control
' events set Dirty, and some do so only once Populated is True, so that loading values into the
' form does not count as an edit.
Imports VELRERIX

Partial Friend Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form

#Region " Generic Routines "

    Public Sub PadCompanyGLCode()

        On Error GoTo PROC_ERR

        Dim intGLCodeCategoryLength As Integer
        Dim intItem As Integer
        Dim intTabPos As Integer
        Dim strCategory As String
        Dim strPaddedNumber As String
        Dim strSourceString As String

        ' An empty company code is left as it is. Otherwise the list is scanned for the Company
        ' entry, whose length sets the padded width.
        If Not txtCompanyGLCode.Text = vbNullString Then
            For intItem = 0 To lstGLCodeFormat.Items.Count - 1
                strSourceString = GetItemStringNET(lstGLCodeFormat, intItem)

                ' The first 11 characters are a fixed-width category column, so "Company" padded
                ' with four spaces must match exactly. A longer category that starts with
                ' "Company" would not match.
                strCategory = LeftString(strSourceString, 11)

                If strCategory = "Company    " Then
                    ' The length follows the tab. If no tab is found, intGLCodeCategoryLength
                    ' keeps its initial value of 0.
                    intTabPos = InStr(1, strSourceString, vbTab)
                    If intTabPos > 0 Then
                        intGLCodeCategoryLength = CInt(Mid$(strSourceString, intTabPos + 1))
                    End If

                    ' The code is left-padded with zeros and then cut to the category length from
                    ' the right. For example, with length 4, "12" becomes "000012" and then
                    ' "0012". A longer code such as "123456" keeps only its last four characters,
                    ' "3456".
                    strPaddedNumber = RightString(New String("0"c, intGLCodeCategoryLength) & txtCompanyGLCode.Text, intGLCodeCategoryLength)

                    txtCompanyGLCode.Text = strPaddedNumber

                    ' Only the first Company entry is used.
                    Exit For
                End If
            Next intItem
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulateBankAccountControls"
            ' Raising inside the handler passes the error to the caller, so the caller sees the
            ' number and description unchanged.
            .Raise(.Number, .Source, .Description)
        End With
        GoTo PROC_EXIT

    End Sub
    ''' <summary>
    ''' Returns True when no list entry contains the trimmed category, and also when the list is
    ''' empty. Callers use the result to stop a category from being added a second time.
    ''' </summary>
    Public Function UniqueGLCodeCategory(vstrGLCodeCategory) As Boolean

        ' Purpose   : This routine makes sure that there is only one instance of each GL Code Category
        '             within the lstGLCodeFomat List

        On Error GoTo PROC_ERR

        Dim blnUniqueGLCodeCategory As Boolean
        Dim intItem As Integer
        Dim strSourceString As String


        blnUniqueGLCodeCategory = True

        For intItem = 0 To lstGLCodeFormat.Items.Count - 1
            strSourceString = GetItemStringNET(lstGLCodeFormat, intItem)

            ' InStr matches anywhere in the entry, so a category that is only part of a longer
            ' entry, such as "Cost" inside "Cost Centre", also counts as already present.
            If InStr(1, strSourceString, Trim(vstrGLCodeCategory)) > 0 Then
                blnUniqueGLCodeCategory = False
                Exit For
            End If
        Next intItem

PROC_EXIT:
        UniqueGLCodeCategory = blnUniqueGLCodeCategory
        Exit Function

PROC_ERR:
        With Err
            ' A Source of "NORSAVEL", compared without regard to case, is replaced with the
            ' routine name so the caller can see where the error arose. The error is then raised
            ' again.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.UniqueGLCodeCategory"
            .Raise(.Number, .Source, .Description)
        End With
        GoTo PROC_EXIT

    End Function
    Public Function UpdateGLCodeFormatLength()

        ' Purpose   : This simple function allows the code for updating the  GLCodeFormat Length (in cboGLCodeFormat list)
        '             to be executed wherever the user changes the length.  i.e. in the first tab if the GLCodeFormat has
        '             already been set and the user changes it then the GLCodeFormat must be altered *in situ* rather than
        '             erased and resaved from the second tab.  The code is fairly complex and yet pretty useless if discovered
        '             with a Find so by placing it into a function we solve both problems...

        On Error GoTo PROC_ERR

        Dim strReplacementString As String

        ' When nothing is selected the list is left unchanged, but the function still returns
        ' True.
        If lstGLCodeFormat.SelectedIndex >= 0 Then
            strReplacementString = GetItemStringNET(lstGLCodeFormat, lstGLCodeFormat.SelectedIndex)
            ' Keeps the padded 11-character category and replaces everything after it with a tab
            ' and the new length, which is the same layout PadCompanyGLCode parses. For example,
            ' "Company" padded, tab, 4 becomes "Company" padded, tab, 6 when txtCategoryLength
            ' holds 6.
            strReplacementString = LeftString(strReplacementString, 11) & vbTab & txtCategoryLength.Text
            lstGLCodeFormat.Text = strReplacementString
            ' Writing the item back into Items replaces the stored entry, so later reads of the
            ' list see the new length.
            lstGLCodeFormat.Items.Item(lstGLCodeFormat.SelectedIndex) = strReplacementString
        End If

        UpdateGLCodeFormatLength = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.UpdateGLCodeFormatLength"
            .Raise(.Number, .Source, .Description)
        End With
        GoTo PROC_EXIT

    End Function

#End Region

#Region " Pay Freqency Routines "


    ''' <summary>
    ''' Sets the day number, week and weekday controls from mecMonthPayslipDate, whose first two
    ''' characters are read as the day of the month.
    ''' </summary>
    Private Function PopulateCurrentMonthDetails() As Boolean

        On Error GoTo PROC_ERR

        ' A payslip date equal to DateEmpty() resets the controls to day 1, the first week and the
        ' first day.
        If mecMonthPayslipDate.Text = DateEmpty() Then
            txtDayNumber.Text = "1"
            cboWeekNumber.SelectedIndex = 0
            cboDay.SelectedIndex = 0
        Else
            txtDayNumber.Text = CStr(CInt(LeftString(mecMonthPayslipDate.Text, 2)))  ' Whacky but it gets rid of leading zeros, no matter 
            'what ValidateEntryDate wanted to do.
            cboWeekNumber.SelectedIndex = CInt(CDbl(LeftString(mecMonthPayslipDate.Text, 2)) - 1) \ 7
            ' Weekday counted from Sunday returns 1 to 7, so subtracting 1 gives index 0 for
            ' Sunday through 6 for Saturday, matching the order cboDay is expected to hold.
            cboDay.SelectedIndex = Weekday(CDate(mecMonthPayslipDate.Text), FirstDayOfWeek.Sunday) - 1
        End If

        PopulateCurrentMonthDetails = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulateCurrentMonthDetails"
            .Raise(.Number, .Source, .Description)
        End With
        GoTo PROC_EXIT

    End Function
    Private Function CheckPayPeriodEndDate(ByVal vstrTaxMonth As String, ByVal vstrPayPeriodEndDate As String) As Boolean

        ' Purpose   : This function validates the PayPeriodEndDate to ensure it is with the correct Tax Month.  It can then
        '             be used in either the pay frequency or first pay date to test that the PayPeriodEndDate is valid
        '             for that period.  Tax Month MUST be in the range 1 to 12 (no validation is done for this).
        '             Calling routine must ensure that the PayPeriodEndDate and Tax Month are actually populated before testing.

        On Error GoTo PROC_ERR

        Dim intPayPeriodEndDateMonth As Integer
        Dim intRetCode As Integer
        Dim strMessage As String

        ' The result starts as True, and only a month mismatch sets it to False after the message
        ' is shown.
        CheckPayPeriodEndDate = True

        ' Characters 4 and 5 are taken as the month, so the end date is expected in dd/mm/yyyy
        ' form. For example, "05/04/2018" gives month 4.
        intPayPeriodEndDateMonth = CInt(Mid(vstrPayPeriodEndDate, 4, 2))

        ' Does it match the appropriate Tax Month
        If CDbl(vstrTaxMonth) > 9 Then
            If CDbl(vstrTaxMonth) - 9 <> intPayPeriodEndDateMonth Then
                CheckPayPeriodEndDate = False
                ' The month in the message comes from a date built as day 01 of the required
                ' month. The year is the first four characters of the literal minus one, because
                ' those months fall in the following calendar year. The date is then formatted
                ' with the "mmmm" pattern.
                strMessage = "The pay period end date must be in " & FormatString("01" & "/" & CDbl(vstrTaxMonth) - 9 & "/" & CDbl(LeftString("2018-04-05", 4)) - 1, "mmmm")
                intRetCode = DisplayValidationMessage(strMessage)
            End If
        Else
            If CDbl(vstrTaxMonth) + 3 <> intPayPeriodEndDateMonth Then
                CheckPayPeriodEndDate = False
                ' Same message for tax months 1 to 9, using the literal's year unchanged. For
                ' example, tax month 1 builds "01/4/2018".
                strMessage = "The pay period end date must be in " & FormatString("01" & "/" & CDbl(vstrTaxMonth) + 3 & "/" & LeftString("2018-04-05", 4), "mmmm")
                intRetCode = DisplayValidationMessage(strMessage)
            End If
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.CheckPayPeriodEndDate"
            .Raise(.Number, .Source, .Description)
        End With
        GoTo PROC_EXIT

    End Function

#End Region

#Region " Bank Details Routines "


#End Region

#Region "Common Pay Rates Routines"

    ''' <summary>
    ''' Refills cboPayMethod from the LUPaymentMethod lookup, fetching only IDs and descriptions.
    ''' Each item is a DataItem pairing the payment method key with its text, so the selected key
    ''' can be read back from the combo.
    ''' </summary>
    Private Sub PopulatePaymentMethodCombo()

        On Error GoTo PROC_ERR

        Dim objLUPaymentMethods As clsLUPaymentMethods
        Dim objLUPaymentMethod As clsLUPaymentMethod
        Dim objPayMethodCbo As ComboBox
        Dim objSaveCursor As Cursor

        ' The current cursor is saved so that PROC_EXIT can put it back after the wait cursor has
        ' been shown during the lookup.
        objSaveCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        objLUPaymentMethods = New clsLUPaymentMethods

        If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPaymentMethod", clsQTACBL.TorteTecFieldSelectionEnum.IDandDescription, objLUPaymentMethods, False, False) Then

            objPayMethodCbo = cboPayMethod
            ' The combo is cleared only after a successful lookup. If the lookup fails, the
            ' existing items stay and an information message is shown instead.
            objPayMethodCbo.Items.Clear()

            For Each objLUPaymentMethod In objLUPaymentMethods.CollectionObj
                objPayMethodCbo.Items.Add(New DataItem(objLUPaymentMethod.PKLUPaymentMethod, objLUPaymentMethod.PaymentMethod))
            Next objLUPaymentMethod

            objPayMethodCbo = Nothing

        Else
            DisplayInformationMessage("Couldn't obtain list of Payment Methods")
        End If

PROC_EXIT:
        Cursor.Current = objSaveCursor
        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulatePaymentMethodCombo"
            .Raise(.Number, .Source, .Description)
        End With
        GoTo PROC_EXIT

    End Sub ' PopulatePaymentMethodCombo


#End Region

#Region " Tax Routines "

    Public Function RefreshTaxDistricts() As Boolean

        ' Purpose   : This function simply allows the code that defines whether the tax districts have to be updates to be called at appropriate times,  mainly as events trigger, but could just as well be called from anywhere. 

        On Error GoTo PROC_ERR

        ' Each step runs only when the step before it returned True, so the combo is rebuilt only
        ' from freshly populated districts.
        If PopulateTaxDistricts() Then
            If PopulateTaxDistrictCombo() = True Then
                ' With an empty combo no index is set. Otherwise the entry whose item data matches
                ' the current company's FKTaxDistrict is selected.
                If cboTaxDistrict2.Items.Count > 0 Then
                    cboTaxDistrict2.SelectedIndex = GetListIndexFromItemDataCbo(cboTaxDistrict2, gobjGlobalData.CurrentCompany.FKTaxDistrict)
                End If

            End If
        End If

        ' Returns True even when either populate call returned False; only a raised error prevents
        ' it.
        RefreshTaxDistricts = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.RefreshTaxDistricts"
            .Raise(.Number, .Source, .Description)
        End With
        GoTo PROC_EXIT

    End Function

#End Region


#Region " GUI Routines "

    Private Sub _optSchemeType_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optSchemeType_2.CheckedChanged

    End Sub

    'Company Defaults - Effective Dating ITEMS

    Private Sub optBasicPayAdjustmentStat_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBasicPayAdjustmentStat.CheckedChanged
        ' These option and check handlers set Dirty on every change, including changes made while
        ' the form is being loaded.
        Dirty = True
    End Sub
    Private Sub optBasicPayAdjustmentPayAsEntered_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBasicPayAdjustmentPayAsEntered.CheckedChanged
        Dirty = True
    End Sub
    Private Sub optBasicPayAdjustmentNoPay_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBasicPayAdjustmentNoPay.CheckedChanged
        Dirty = True
    End Sub
    Private Sub mecWeekPayslipDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecWeekPayslipDate.MaskInputRejected


    End Sub

    Private Sub chkThreePartP45_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkThreePartP45.CheckedChanged
        Dirty = True
    End Sub
    Private Sub chkPayEmpNoHours_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPayEmpNoHours.CheckedChanged
        Dirty = True
    End Sub
    Private Sub chkExcludeOnHold_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkExcludeOnHold.CheckedChanged
        Dirty = True
    End Sub
    Private Sub chkShowEmployersPension_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowEmployersPension.CheckedChanged
        Dirty = True
    End Sub
    Private Sub chkEmailPayslip_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEmailPayslip.CheckedChanged
        Dirty = True
    End Sub
    Private Sub radCSV_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radCSV.CheckedChanged
        Dirty = True
    End Sub
    Private Sub radXML_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radXML.CheckedChanged
        Dirty = True
    End Sub
    Private Sub chkSalaried_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub

    'Company Defaults - Pay Frequencies
    Private Sub cboCoCalcMeth_SelectedIndexChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCoCalcMeth.SelectedIndexChanged
        Dirty = True
    End Sub
    Private Sub cboCoPayFreq_SelectedIndexChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCoPayFreq.SelectedIndexChanged
        Dirty = True
    End Sub


    Private Sub chkSalaried_CheckedChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSalaried.CheckedChanged

        ' Guarded by Populated, so that setting the check box while loading the form does not mark
        ' the form as changed.
        If Populated = True Then
            Dirty = True
        End If

    End Sub
    'Company Defaults - Pay Days
    Private Sub txtStandardHours_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStandardHours.Enter
        ' Calls SelectText on the box when it gains focus, as the other numeric boxes do.
        SelectText(txtStandardHours, 0)
    End Sub
    Private Sub txtStandardHours_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStandardHours.KeyPress
        ' The key is passed through ValidDigit. A return of 0 means the key is rejected, and
        ' setting Handled to True stops it reaching the text box.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub txtStandardHours_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStandardHours.TextChanged

        ' Text typed or pasted after loading marks the form as changed; text set during loading
        ' does not.
        If Populated = True Then
            Dirty = True
        End If

    End Sub
    Private Sub txtRatePerHour_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRatePerHour.Enter
        SelectText(txtRatePerHour, 0)
    End Sub
    Private Sub txtRatePerHour_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRatePerHour.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Uses the same key filter as txtStandardHours, with the same arguments.
        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub txtRatePerHour_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRatePerHour.TextChanged

        If Populated = True Then
            Dirty = True
        End If

    End Sub

    Private Sub Rad16_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rad16.CheckedChanged

        ' The age band radio buttons only mark the form as changed once it has been populated.
        If Populated = True Then
            Dirty = True
        End If

    End Sub
    Private Sub rad16to30_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rad16to23.CheckedChanged

        If Populated = True Then
            Dirty = True
        End If

    End Sub
    Private Sub rad30More_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rad30More.CheckedChanged

        If Populated = True Then
            Dirty = True
        End If

    End Sub
    Private Sub radOther_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radOther.CheckedChanged

        If Populated = True Then
            Dirty = True
        End If

    End Sub
    Private Sub chkIrregularPayments_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIrregularPayments.CheckedChanged

        If Populated = True Then
            Dirty = True
        End If

    End Sub
    Private Sub chkHolidayHours_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHolidayHours.CheckedChanged

        If Populated = True Then
            Dirty = True
        End If

    End Sub

    Private Sub txtHolidayAllowance_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayAllowance.Enter
        SelectText(txtHolidayAllowance, 0)
    End Sub
    Private Sub txtHolidayAllowance_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolidayAllowance.TextChanged

        If Populated = True Then
            Dirty = True
        End If

    End Sub
    ''' <summary>
    ''' A change of NI code letter marks the form as changed only after the form has been populated.
    ''' </summary>
    Private Sub cboNICodeLetter_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNICodeLetter.SelectedIndexChanged
        If Populated = True Then
            Dirty = True
        End If

    End Sub

    'Company Defaults - Pay Dayss
    Private Sub txtHolidayAllowance_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolidayAllowance.Validating
        ' When leaving the box, the text is reformatted by FormatNumber_Renamed with 2 as the
        ' second argument, as for standard hours. Rate per hour passes 4.
        FormatNumber_Renamed(txtHolidayAllowance, 2)
    End Sub
    Private Sub txtStandardHours_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtStandardHours.Validating
        FormatNumber_Renamed(txtStandardHours, 2)
    End Sub
    Private Sub txtRatePerHour_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRatePerHour.Validating
        FormatNumber_Renamed(txtRatePerHour, 4)
    End Sub

    'Company Defaults - Tax
    Private Sub optFreeOfTaxPaymentsYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Sets Dirty on any change, with no Populated check.
        Dirty = True
    End Sub
    Private Sub optFreeOfTaxPaymentsNo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub
    Private Sub optExpensesorBenefitsYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub
    Private Sub optExpensesorBenefitsNo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub

    Private Sub optP11DDue_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub

    Private Sub optP11DNotDue_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub

    'Company Defaults - Out Of UK Employees
    Private Sub optEmpOutOfUKYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The out-of-UK and third party option handlers mark the form as changed on every change,
        ' with no Populated check.
        Dirty = True
    End Sub
    Private Sub _optEmpOutOfUK_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub
    'Company Defaults - Third Party Payments
    Private Sub optServicePaymentsNo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub
    Private Sub optEmpPaidtoThirdPartyNo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub
    Private Sub optEmpPaidtoThirdPartyYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dirty = True
    End Sub

#End Region

#Region "Properties"

#End Region

End Class
