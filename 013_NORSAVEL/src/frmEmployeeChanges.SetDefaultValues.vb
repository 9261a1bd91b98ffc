' Resets every tab of the employee changes form to the defaults for a new employee. Most defaults
' come from gobjGlobalData.CurrentCompany and CurrentConfiguration, and the Salaried choice is
' also written back to gobjGlobalData.CurrentEmployee. Combo boxes are set to a "(None)" entry, to
' the first item, or to the item whose data matches a company key. Date fields are blanked,
' amounts are set to "0.00", and list views are emptied. Module flags that track holiday changes,
' director NI clearing and pension population are cleared. Any runtime error is raised again to
' the caller, with a NORSAVEL source relabelled to this form and function.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    '=========================================================================
    'TITLE: frmEmployeeChanges (class)
    '
    'DATE: 11 July 2002
    '
    ' CODE DESCRIPTION: Partial Code holder for frmEmployeeChanges.
    '   Contains class objects, members and functions.
    '


    '*******************************************************************************
    'Class Object Local Variables
    '*******************************************************************************

    '********************************************************************************
    'Sub:           SetDefaultValues
    'Description:   Sets screen display to default values
    'Parameters:    None
    'Returns:       None
    '********************************************************************************
    Private Function SetDefaultValues() As Boolean

        ' Used only by the error handler to build the "frmEmployeeChanges.SetDefaultValues" source
        ' label.
        Const csFUNCTION As String = "SetDefaultValues"
        Dim j As Integer
        ' Holds each calculation type entry while the loop below compares its ID with the
        ' company's calculation type.
        Dim objListitem As DataItem
        Dim strTmp As String

        ' Any error jumps straight to ErrHandler, so controls already reset before the failing
        ' line keep their new values.
        On Error GoTo ErrHandler

        'Personal (Sheet 1)
        'Start - 20080531
        cboPersonnelDatabaseName.SelectedIndex = GetListIndexFromValuecbo(cboPersonnelDatabaseName, "(None)")
        ' Index 0 of each option button array is the default choice, here and for marital status,
        ' tax basis and payment type below.
        optGender(0).Checked = True
        cboTitle.SelectedIndex = 0
        cboDivision.SelectedIndex = GetListIndexFromValuecbo(cboDivision, "(None)")
        cboDepartment.SelectedIndex = GetListIndexFromValuecbo(cboDepartment, "(None)")
        cboLocation.SelectedIndex = GetListIndexFromValuecbo(cboLocation, "(None)")
        ' All five costing combos are set to their "(None)" entry, and their percentage boxes are
        ' then set to "0.00".
        cboDepartmentCosting1.SelectedIndex = GetListIndexFromValuecbo(cboDepartmentCosting1, "(None)")
        cboDepartmentCosting2.SelectedIndex = GetListIndexFromValuecbo(cboDepartmentCosting2, "(None)")
        cboDepartmentCosting3.SelectedIndex = GetListIndexFromValuecbo(cboDepartmentCosting3, "(None)")
        cboDepartmentCosting4.SelectedIndex = GetListIndexFromValuecbo(cboDepartmentCosting4, "(None)")
        cboDepartmentCosting5.SelectedIndex = GetListIndexFromValuecbo(cboDepartmentCosting5, "(None)")
        'End - 20080531
        txtDeptCosting1.Text = "0.00"
        txtDeptCosting2.Text = "0.00"
        txtDeptCosting3.Text = "0.00"
        txtDeptCosting4.Text = "0.00"
        txtDeptCosting5.Text = "0.00"

        ' An empty company label hides the matching user-defined checkbox; otherwise the box is
        ' shown with the label as its caption. For example, UserDefinedLabel3 = "Company car"
        ' shows chkUserDefinedFlag3 captioned "Company car".
        With gobjGlobalData.CurrentCompany
            If .UserDefinedLabel1 = "" Then
                chkUserDefinedFlag1.Visible = False
            Else
                chkUserDefinedFlag1.Visible = True
                chkUserDefinedFlag1.Text = .UserDefinedLabel1
            End If
            If .UserDefinedLabel2 = "" Then
                chkUserDefinedFlag2.Visible = False
            Else
                chkUserDefinedFlag2.Visible = True
                chkUserDefinedFlag2.Text = .UserDefinedLabel2
            End If
            If .UserDefinedLabel3 = "" Then
                chkUserDefinedFlag3.Visible = False
            Else
                chkUserDefinedFlag3.Visible = True
                chkUserDefinedFlag3.Text = .UserDefinedLabel3
            End If
            If .UserDefinedLabel4 = "" Then
                chkUserDefinedFlag4.Visible = False
            Else
                chkUserDefinedFlag4.Visible = True
                chkUserDefinedFlag4.Text = .UserDefinedLabel4
            End If
            If .UserDefinedLabel5 = "" Then
                chkUserDefinedFlag5.Visible = False
            Else
                chkUserDefinedFlag5.Visible = True
                chkUserDefinedFlag5.Text = .UserDefinedLabel5
            End If
        End With

        ' Runs after the five costing combos and amounts have their defaults.
        EnableDeptCostings()

        ' The bank lookup runs only when mcolLUBanks has entries. It selects the entry with an
        ' empty value and then fills the bank name and branch labels from that collection.
        If mcolLUBanks.Count > 0 Then
            cboBankSortCode.SelectedIndex = GetListIndexFromValuecbo(cboBankSortCode, "")
            PopulateLabelsforLUBank(cboBankSortCode, lblBankName, lblBankBranch, mcolLUBanks)
        End If
        ' A new employee's payroll status starts as "Active".
        cboPayrollStatus.SelectedIndex = GetListIndexFromValuecbo(cboPayrollStatus, "Active")

        optMaritalStatus(0).Checked = True
        ' Every date field is reset in the same three steps: mask removed, text emptied, then the
        ' mask from DateMask() put back. The field ends blank under the current date mask.
        mecDirectorStartDate.Mask = ""
        mecDirectorStartDate.Text = ""
        mecDirectorStartDate.Mask = DateMask()

        'Start - 20080530
        mecBFLastPIWEndDate.Mask = ""
        mecBFLastPIWEndDate.Text = ""
        mecBFLastPIWEndDate.Mask = DateMask()
        'End - 20080530

        mecDOB.Mask = ""
        mecDOB.Text = ""
        mecDOB.Mask = DateMask()


        ' Cleared because the date of birth it depends on has just been blanked.
        lblAge.Text = ""

        mecApprenticeshipEndDate.Mask = ""
        mecApprenticeshipEndDate.Text = ""
        mecApprenticeshipEndDate.Mask = DateMask()

        'Last Pay History (Sheet2)
        mecDateJoined.Mask = ""
        mecDateJoined.Text = ""
        mecDateJoined.Mask = DateMask()
        mecDateLeft.Mask = ""
        mecDateLeft.Text = ""
        mecDateLeft.Mask = DateMask()

        mecTUPE.Mask = ""
        mecTUPE.Text = ""
        mecTUPE.Mask = DateMask()

        mecTaxCodeEffectiveDate.Mask = ""
        mecTaxCodeEffectiveDate.Text = ""
        mecTaxCodeEffectiveDate.Mask = DateMask()

        mecP453Received.Mask = ""
        mecP453Received.Text = ""
        mecP453Received.Mask = DateMask()
        mecP46Received.Mask = ""
        mecP46Received.Text = ""
        mecP46Received.Mask = DateMask()
        mecPrevLeaveDate.Mask = ""
        mecPrevLeaveDate.Text = ""
        mecPrevLeaveDate.Mask = DateMask()

        'Start - 20080530
        txtHolidayGPPer.Text = CStr(gobjGlobalData.CurrentCompany.HolidayGPPer)

        ' A positive company holiday percentage keeps the value shown above, ticks holiday credits
        ' and enables the holiday controls. For example, 12.07 shows "12.07" with credits ticked.
        ' Zero or less overwrites the text with "0.00", unticks credits and disables the controls.
        If gobjGlobalData.CurrentCompany.HolidayGPPer > 0 Then
            chkHolidayCredits.CheckState = System.Windows.Forms.CheckState.Checked
            txtHolPayCredits.Text = "0.00"
            txtHolPayCreditsTD.Text = "0.00"
            EnableHolidayControls(True)
        Else
            txtHolidayGPPer.Text = "0.00"
            txtHolPayCredits.Text = "0.00"
            txtHolPayCreditsTD.Text = "0.00"
            chkHolidayCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
            EnableHolidayControls(False)
        End If

        If gobjGlobalData.CurrentCompany.HolidayHours Then
            chkHolidayHours.Checked = True
        Else
            chkHolidayHours.Checked = False
        End If
        'End - 20080530

        txtHolidayAllowance.Text = CStr(gobjGlobalData.CurrentCompany.HolsAllowance)
        txtHolidayTaken.Text = "0.00"

        ' Cleared so the new record starts with no holiday days or credits marked as changed and
        ' no director brought-forward NI marked for clearing.
        mblnHolDaysChanged = False
        mblnHolCreditsChanged = False

        mblnClearDirectorBFNI = False

        'Starter checklist (Sheet3):
        optTaxBasis(0).Checked = True
        optNewTaxBasis(0).Checked = True

        ' Selects the NI letter whose item data equals the company's FKLUNICode key, rather than
        ' matching on the shown text.
        cboNICodeLetter.SelectedIndex = GetListIndexFromItemDataCbo(cboNICodeLetter _
          , gobjGlobalData.CurrentCompany.FKLUNICode)

        txtP45GrossPay.Text = "0.00"
        txtP45TaxPaid.Text = "0.00"
        txtP11Tax.Text = "0.00"

        mecTaxCodeEffectiveDate.Mask = ""
        mecTaxCodeEffectiveDate.Text = ""
        mecTaxCodeEffectiveDate.Mask = DateMask()
        mecP453Received.Mask = ""
        mecP453Received.Text = ""
        mecP453Received.Mask = DateMask()
        mecP46Received.Mask = ""
        mecP46Received.Text = ""
        mecP46Received.Mask = DateMask()
        cboTaxDistrict.SelectedIndex = 0
        mecPrevLeaveDate.Mask = ""
        mecPrevLeaveDate.Text = ""
        mecPrevLeaveDate.Mask = DateMask()
        txtNINumber.Text = ""
        txtIRPRNumber.Text = ""
        lblLastProcessedAtTaxPeriod.Text = ""
        lblLastTaxedAtTaxPeriod.Text = ""

        ' Selects the pay method whose item data equals the company's FKLUPaymentMethod.
        cboPayMethod.SelectedIndex = GetListIndexFromItemDataCbo(cboPayMethod _
          , gobjGlobalData.CurrentCompany.FKLUPaymentMethod)

        optPaymentType(0).Checked = True

        ' The calculation type, salaried, irregular payment, impractical-to-report and hours-band
        ' defaults are applied only when mobjCompany is set. Otherwise these controls keep their
        ' previous state.
        If Not mobjCompany Is Nothing Then
            cboPayFrequency.Enabled = True

            ' Linear search where the first item whose ID, converted to a number, equals the
            ' company's CalculationType is selected. If none matches, the selection is left
            ' unchanged.
            For j = 0 To cboCalculationType.Items.Count - 1
                objListitem = cboCalculationType.Items(j)
                If CDbl(objListitem.ID) = mobjCompany.CalculationType Then
                    cboCalculationType.SelectedIndex = j
                    Exit For
                End If
            Next j

            ' The employee becomes salaried only if the company is salaried and hourly net
            ' calculations are off. This writes to the shared CurrentEmployee object as well as to
            ' the checkbox. Example: company salaried with hourly net on gives Salaried = False.
            If gobjGlobalData.CurrentCompany.Salaried Then
                If gobjGlobalData.CurrentConfiguration.HourlyNetCalculations = True Then
                    gobjGlobalData.CurrentEmployee.Salaried = False
                    chkSalaried.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    gobjGlobalData.CurrentEmployee.Salaried = True
                    chkSalaried.CheckState = System.Windows.Forms.CheckState.Checked
                End If
            Else
                gobjGlobalData.CurrentEmployee.Salaried = False
                chkSalaried.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If gobjGlobalData.CurrentCompany.IrregularPayment Then
                chkIrregularPayments.Checked = True
            Else
                chkIrregularPayments.Checked = False
            End If

            ' Unlike the neighbouring defaults, this value is read from the current employee
            ' rather than the company.
            If gobjGlobalData.CurrentEmployee.ImpracticalToReportWork Then
                chkImpracticalToReportWork.Checked = True
            Else
                chkImpracticalToReportWork.Checked = False
            End If

            ' Company codes "A" to "E" map to the five normal-hours option buttons. Any other code
            ' leaves all five as they were.
            strTmp = gobjGlobalData.CurrentCompany.NormalHoursWorked
            If strTmp = "A" Then
                opt16.Checked = True
            ElseIf strTmp = "B" Then
                opt16to23.Checked = True
            ElseIf strTmp = "C" Then
                opt24to29.Checked = True
            ElseIf strTmp = "D" Then
                opt30More.Checked = True
            ElseIf strTmp = "E" Then
                optOther.Checked = True
            End If

        End If

        ' Indexes 1 to 5 are ticked and 0 and 6 are left clear, so five qualifying days are set by
        ' default.
        chkQualifyingDays(0).CheckState = System.Windows.Forms.CheckState.Unchecked
        chkQualifyingDays(1).CheckState = System.Windows.Forms.CheckState.Checked
        chkQualifyingDays(2).CheckState = System.Windows.Forms.CheckState.Checked
        chkQualifyingDays(3).CheckState = System.Windows.Forms.CheckState.Checked
        chkQualifyingDays(4).CheckState = System.Windows.Forms.CheckState.Checked
        chkQualifyingDays(5).CheckState = System.Windows.Forms.CheckState.Checked
        chkQualifyingDays(6).CheckState = System.Windows.Forms.CheckState.Unchecked

        mecSSPStartDate.Mask = ""
        mecSSPStartDate.Text = ""
        mecSSPStartDate.Mask = DateMask()
        mecLongTermSick.Mask = ""
        mecLongTermSick.Text = ""
        mecLongTermSick.Mask = DateMask()

        'Start - 20080530
        mecBFLastPIWEndDate.Mask = ""
        mecBFLastPIWEndDate.Text = ""
        mecBFLastPIWEndDate.Mask = DateMask()
        'End - 20080530

        mecStudentLoanStartDate.Mask = ""
        mecStudentLoanStartDate.Text = ""
        mecStudentLoanStartDate.Mask = DateMask()
        mecSLoanStopDate.Mask = ""
        mecSLoanStopDate.Text = ""
        mecSLoanStopDate.Mask = DateMask()
        ' The allowed box starts ticked on every reset.
        chkAllowed.CheckState = System.Windows.Forms.CheckState.Checked

        '2005/04/04 - Fault 10278 - StartPayWM
        ' Start Pay IP: 2004/12/06 - stuff for IR35 accounting
        If gobjGlobalData.CurrentEmployee.StartPayWM > 0 Then
            ' A stored positive StartPayWM is shown as is. Otherwise SetPayLabels runs only when
            ' the employee's join date falls inside the tax year held in mstrCurrentTaxYear.
            txtStartPayWM.Text = CStr(gobjGlobalData.CurrentEmployee.StartPayWM)
        Else
            If IsDateWithinTaxYear(mstrCurrentTaxYear, gobjGlobalData.CurrentEmployee.JoinDate) Then

                SetPayLabels()

            End If
        End If
        ' End Pay IP

        If cboCalculationType.Text = "Umbrella" Then
            ' Compares against the shown text, which depends on the calculation type chosen above.
            ' "Umbrella" locks the salaried box off; any other type re-enables it.
            chkSalaried.Enabled = False
            chkSalaried.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            chkSalaried.Enabled = True
        End If

        'Pay history (sheet4)
        lvwAddition.Items.Clear()
        ' An index of -1 clears the selection. The customer and billing combos are set to 0 only
        ' when they have items, because index 0 on an empty list raises an error.
        cboAdditionDescription.SelectedIndex = -1
        If cboCustomerCode.Items.Count > 0 Then cboCustomerCode.SelectedIndex = 0
        If cboBillingRateCode.Items.Count > 0 Then cboBillingRateCode.SelectedIndex = 0

        lvwDeduction.Items.Clear()
        cboDeductionDescription.SelectedIndex = -1

        'Attachment Orders (Sheet 5):

        lvwAEO.Items.Clear()
        cboOrderType.SelectedIndex = -1
        mecDateofIssue.Mask = ""
        mecDateofIssue.Text = ""
        mecDateofIssue.Mask = DateMask()
        mecAEODateReceived.Mask = ""
        mecAEODateReceived.Text = ""
        mecAEODateReceived.Mask = DateMask()
        mecAEOStartDate.Mask = ""
        mecAEOStartDate.Text = ""
        mecAEOStartDate.Mask = DateMask()
        mecFinishDate.Mask = ""
        mecFinishDate.Text = ""
        mecFinishDate.Mask = DateMask()

        lvwPayHistory.Items.Clear()

        'Pension details (sheet5)
        mecEffectiveDate.Mask = ""
        mecEffectiveDate.Text = ""
        mecEffectiveDate.Mask = DateMask()

        '08/01/09 #8152
        mecOCPensionEndDate.Mask = ""
        mecOCPensionEndDate.Text = ""
        mecOCPensionEndDate.Mask = DateMask()

        ' The pay rate edit line is cleared first, then standard hours and rate per hour are
        ' filled from the company.
        ClearEditLinePayRate()
        txtStandardHours.Text = CStr(gobjGlobalData.CurrentCompany.StdHours)
        txtRatePerHour.Text = CStr(gobjGlobalData.CurrentCompany.PayRate)

        ' Recomputes the salaried box from all three conditions, whether or not mobjCompany is
        ' set, but does not update CurrentEmployee.Salaried. Example: company salaried, hourly net
        ' off, type "Umbrella" leaves the box unticked even though the block above set Salaried =
        ' True.
        If gobjGlobalData.CurrentCompany.Salaried And _
          gobjGlobalData.CurrentConfiguration.HourlyNetCalculations = False And _
          cboCalculationType.Text <> "Umbrella" Then
            chkSalaried.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkSalaried.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If


        ' If the fund key lookup gives a negative index, the fund falls back to the first entry.
        ' The scheme type lookup below has no such fallback.
        If gobjGlobalData.CurrentCompany.FKPensionFund > 0 Then
            _cboFundName_0.SelectedIndex = GetListIndexFromItemDataCbo(_cboFundName_0, gobjGlobalData.CurrentCompany.FKPensionFund)
            If _cboFundName_0.SelectedIndex < 0 Then _cboFundName_0.SelectedIndex = 0
        Else
            _cboFundName_0.SelectedIndex = 0
        End If
        If gobjGlobalData.CurrentCompany.FKLUPensionSchemeType > 0 Then
            _cboSchemeType_0.SelectedIndex = GetListIndexFromItemDataCbo(_cboSchemeType_0, gobjGlobalData.CurrentCompany.FKLUPensionSchemeType)
        Else
            _cboSchemeType_0.SelectedIndex = 0
        End If

        ' The second pension row always starts on its first fund and scheme entry.
        _cboFundName_1.SelectedIndex = 0
        _cboSchemeType_1.SelectedIndex = 0

        ' Shows the opt-out reference box in the display control style.
        ShowControlColourTextBox(txtOptOutRef, qgControlTypeEnum.qgControlTypedisplay)

        txtEmployeeValue(0).Text = "0.00"
        txtEmployeeValue(1).Text = "0.00"
        txtEmployerValue(0).Text = "0.00"
        txtEmployerValue(1).Text = "0.00"

        ' Cleared so the additional, main and auto-enrolment pension sections count as not yet
        ' populated for the new record.
        mblnAdditionalPensionPopulated = False
        mblnMainPensionPopulated = False
        mblnAEPensionPopulated = False

        txtAlreadyPaidEEPension.Text = "0.00"
        txtAlreadyPaidERPension.Text = "0.00"
        txtAlreadyPaidAVCPension.Text = "0.00"

        mecOptInReceived.Mask = ""
        mecOptInReceived.Text = ""
        mecOptInReceived.Mask = DateMask()
        mecOptOut.Mask = ""
        mecOptOut.Text = ""
        mecOptOut.Mask = DateMask()
        mecPensionEndDate.Mask = ""
        mecPensionEndDate.Text = ""
        mecPensionEndDate.Mask = DateMask()
        mecContractualEnrolment.Mask = ""
        mecContractualEnrolment.Text = ""
        mecContractualEnrolment.Mask = DateMask()

        ' Guarded by Count because selecting index 0 in an empty combo raises an error.
        If cboAddDepartment.Items.Count > 0 Then cboAddDepartment.SelectedIndex = 0
        If cboGLCodeAddition.Items.Count > 0 Then cboGLCodeAddition.SelectedIndex = 0

        Exit Function

ErrHandler:
        ' Err still holds the failing error's number, source and description at this point.
        With Err
            ' Only errors whose source is NORSAVEL, in any letter case, are relabelled with this
            ' form and function. Errors from anywhere else keep their source when raised again.
            If UCase(.Source) = "NORSAVEL" Then
                'Unexpected Error passed from another function
                .Source = "frmEmployeeChanges." & csFUNCTION
            End If
            ' Raising again passes the error up to the caller with its original number and
            ' description, so this function never swallows a failure.
            .Raise(.Number, .Source, .Description)
        End With
        Exit Function

    End Function

End Class
