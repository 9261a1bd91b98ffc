' Fills the employee change form's controls from the employee in mobjEmployee, the bank account in
' mobjBankAccount and the company and current-employee settings in gobjGlobalData. Data flows one
' way, from those objects into controls: stored keys become combo positions through
' GetListIndexFromItemDataCbo, flags become check or option states, and dates either appear
' through FormatString with DateFormat or leave their masked box blank. Later steps read controls
' set earlier in the same run, so the order of sections matters. Helper methods on the form fill
' the list views and linked combos along the way. Any run-time error is raised again to the
' caller.
Imports VELRERIX

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True as an Object only when every step completes. A failure never returns False; it
    ''' raises an error instead, and any controls filled before the error keep their new values.
    ''' </summary>
    Private Function PopulateEmployeeControls() As Object

        ' These four objects are local to this call. The previous-employment collection is filled
        ' by the lookup in the tax section. The other three are used only in the eligible
        ' jobholder postponement block near the end.
        Dim objPreviousEmployments As New VELRERIX.clsPreviousEmployments
        Dim objPayReferencePeriod As New BRASAVEL.clsCompany
        Dim objPensionFund As New BRASAVEL.clsPensionFund
        Dim objLUPayFrequencies As New BRASAVEL.clsLUPayFrequency

        ' From here on, any run-time error jumps to the handler at the end of the method.
        On Error GoTo PopulateEmployeeControls_Error

        ' Inside this block a leading dot refers to mobjEmployee, except within the nested company
        ' block below.
        With mobjEmployee

            ' Details page

            txtStaffNumber.Text = Trim(.StaffNo)

            ' Each stored key is turned into a list position and assigned to SelectedIndex. Each
            ' combo's list therefore has to be filled before this method runs.
            cboPersonnelDatabaseName.SelectedIndex = GetListIndexFromItemDataCbo(cboPersonnelDatabaseName, .FKLUVPDBName)

            ' Gender 0 selects the first option. Any other value, not only 1, selects the second.
            If .Gender = 0 Then
                optGender(0).Checked = True
            Else
                optGender(1).Checked = True
            End If
            ' Title, division, department and location follow the same key-to-position lookup as
            ' the personnel database combo.
            cboTitle.SelectedIndex = GetListIndexFromItemDataCbo(cboTitle, .FKLUTitle)
            txtSurname.Text = Trim(.Surname)
            txtForenames.Text = Trim(.Forenames)
            txtSalutation.Text = Trim(.Salutation)
            cboDivision.SelectedIndex = GetListIndexFromItemDataCbo(cboDivision, .FKDivision)
            cboDepartment.SelectedIndex = GetListIndexFromItemDataCbo(cboDepartment, .FKDepartment)
            cboLocation.SelectedIndex = GetListIndexFromItemDataCbo(cboLocation, .FKLocation)
            ' The apprenticeship end date box is editable only while the apprentice flag is set.
            ' It is still filled below either way, so a stored end date stays visible when the box
            ' is disabled.
            If .Apprentice Then
                chkApprentice.CheckState = CheckState.Checked
                Me.mecApprenticeshipEndDate.Enabled = True
            Else
                chkApprentice.CheckState = CheckState.Unchecked
                Me.mecApprenticeshipEndDate.Enabled = False
            End If
            ' An undefined date leaves the box blank. The mask is removed, the text emptied and
            ' DateMask reapplied, so the box ends empty but keeps the standard date mask. Every
            ' blank date below repeats this three-step pattern.
            If .ApprenticeshipEndDate = DateNotDefined() Then
                mecApprenticeshipEndDate.Mask = ""
                mecApprenticeshipEndDate.Text = ""
                mecApprenticeshipEndDate.Mask = DateMask()
            Else
                mecApprenticeshipEndDate.Text = FormatString(.ApprenticeshipEndDate, DateFormat())
            End If
            ' The P6, subcontractor and casual worker flags each map straight onto one checkbox.
            If .P6Details Then
                chkP6Details.CheckState = CheckState.Checked
            Else
                chkP6Details.CheckState = CheckState.Unchecked
            End If

            If .Subcontractor Then
                chkSubcontractor.CheckState = CheckState.Checked
            Else
                chkSubcontractor.CheckState = CheckState.Unchecked
            End If

            If .CasualWorker Then
                chkCasual.CheckState = CheckState.Checked
            Else
                chkCasual.CheckState = CheckState.Unchecked
            End If

            'display user defined flags.....

            With gobjGlobalData.CurrentCompany
                ' The dot now refers to the current company, which is why the employee's flags are
                ' read through mobjEmployee explicitly. An empty company label hides its checkbox
                ' and leaves that flag's check state unchanged. A non-empty label becomes the
                ' checkbox caption and shows the employee's flag. The same rule holds for all five
                ' labels.
                If .UserDefinedLabel1 = "" Then
                    chkUserDefinedFlag1.Visible = False

                Else
                    chkUserDefinedFlag1.Visible = True
                    chkUserDefinedFlag1.Text = .UserDefinedLabel1
                    If mobjEmployee.UserDefinedFlag1 Then
                        chkUserDefinedFlag1.CheckState = CheckState.Checked
                    Else
                        chkUserDefinedFlag1.CheckState = CheckState.Unchecked
                    End If
                End If
                If .UserDefinedLabel2 = "" Then
                    chkUserDefinedFlag2.Visible = False
                Else
                    chkUserDefinedFlag2.Visible = True
                    chkUserDefinedFlag2.Text = .UserDefinedLabel2
                    If mobjEmployee.UserDefinedFlag2 Then
                        chkUserDefinedFlag2.CheckState = CheckState.Checked
                    Else
                        chkUserDefinedFlag2.CheckState = CheckState.Unchecked
                    End If
                End If
                If .UserDefinedLabel3 = "" Then
                    chkUserDefinedFlag3.Visible = False
                Else
                    chkUserDefinedFlag3.Visible = True
                    chkUserDefinedFlag3.Text = .UserDefinedLabel3
                    If mobjEmployee.UserDefinedFlag3 Then
                        chkUserDefinedFlag3.CheckState = CheckState.Checked
                    Else
                        chkUserDefinedFlag3.CheckState = CheckState.Unchecked
                    End If
                End If
                If .UserDefinedLabel4 = "" Then
                    chkUserDefinedFlag4.Visible = False
                Else
                    chkUserDefinedFlag4.Visible = True
                    chkUserDefinedFlag4.Text = .UserDefinedLabel4
                    If mobjEmployee.UserDefinedFlag4 Then
                        chkUserDefinedFlag4.CheckState = CheckState.Checked
                    Else
                        chkUserDefinedFlag4.CheckState = CheckState.Unchecked
                    End If
                End If
                If .UserDefinedLabel5 = "" Then
                    chkUserDefinedFlag5.Visible = False
                Else
                    chkUserDefinedFlag5.Visible = True
                    chkUserDefinedFlag5.Text = .UserDefinedLabel5
                    If mobjEmployee.UserDefinedFlag5 Then
                        chkUserDefinedFlag5.CheckState = CheckState.Checked
                    Else
                        chkUserDefinedFlag5.CheckState = CheckState.Unchecked
                    End If
                End If
            End With


            'Employee Address Fields.....
            txtEmployeeAddress(0).Text = Trim(.Address1)
            ' The four address lines are trimmed. The postcode is copied as stored.
            txtEmployeeAddress(1).Text = Trim(.Address2)
            txtEmployeeAddress(2).Text = Trim(.Address3)
            txtEmployeeAddress(3).Text = Trim(.Address4)
            ' The postcode goes into its own box, separate from the four indexed address boxes.
            txtEmployeePostCode.Text = .Postcode


            'Add new controls for directors

            If .Director Then
                ' The director flag, the director start date and the director NI rule flag are
                ' filled independently. None of them enables or disables the others here.
                Me.chkDirector.CheckState = CheckState.Checked
            Else
                Me.chkDirector.CheckState = CheckState.Unchecked
            End If
            ' An undefined director date is blanked with the same mask sequence as the other
            ' dates.
            If .DirectorDate = DateNotDefined() Then
                Me.mecDirectorStartDate.Mask = ""
                mecDirectorStartDate.Text = ""
                mecDirectorStartDate.Mask = DateMask()
            Else
                mecDirectorStartDate.Text = FormatString(.DirectorDate, DateFormat())
            End If

            ' The director NI rules checkbox mirrors its flag regardless of whether the director
            ' box is checked.
            If .ApplyDirectorNIRules Then
                chkApplyDirectorNI.CheckState = CheckState.Checked
            Else
                chkApplyDirectorNI.CheckState = CheckState.Unchecked
            End If


            'Add new controls for foreign language

            txtPassportNo.Text = .PassportNo
            ' Passport number and foreign country are copied without trimming.
            txtForiegnCountry.Text = .ForeignCountry

            ' Extra tab

            txtEmployeeHomePhoneNumber.Text = .PhoneNumber
            ' Both phone numbers and the email address are copied without trimming.
            txtSecondPhoneNumber.Text = .PhoneNumber2
            txtEmployeeEMailAddress.Text = .EmailAddress
            txtEmailPassword.Text = .EmailPassword
            ' The stored email password goes into both the password and retype boxes, so the two
            ' match when the form opens.
            txtRetypePassword.Text = .EmailPassword

            'Payroll details tab

            cboPayrollStatus.SelectedIndex = GetListIndexFromItemDataCbo(cboPayrollStatus, .FKLUPayrollStatus)
            ' The date of birth is filled before DisplayAge is called.
            If .DOB = DateNotDefined() Then
                Me.mecDOB.Mask = ""
                mecDOB.Text = ""
                mecDOB.Mask = DateMask()
            Else
                mecDOB.Text = FormatString(.DOB, DateFormat())
            End If

            ' DisplayAge runs only after mecDOB has been set from the stored date of birth.
            DisplayAge()

            ' Join and leave dates each go blank when undefined.
            If .JoinDate = DateNotDefined() Then
                mecDateJoined.Mask = ""
                mecDateJoined.Text = ""
                mecDateJoined.Mask = DateMask()
            Else
                mecDateJoined.Text = FormatString(.JoinDate, DateFormat())
            End If
            ' The leave date follows the same blank-or-formatted rule as the join date.
            If .LeaveDate = DateNotDefined() Then
                Me.mecDateLeft.Mask = ""
                mecDateLeft.Text = ""
                mecDateLeft.Mask = DateMask()
            Else
                mecDateLeft.Text = FormatString(.LeaveDate, DateFormat())
            End If

            ' The TUPE value is handled as a date, blank when undefined.
            If .TUPE = DateNotDefined() Then
                Me.mecTUPE.Mask = ""
                mecTUPE.Text = ""
                mecTUPE.Mask = DateMask()
            Else
                mecTUPE.Text = FormatString(.TUPE, DateFormat())
            End If

            ' Marital status is shown only for values 0 to 3, which check the option with the same
            ' index. Any other value leaves every option in its current state.
            Select Case .MaritalStatus
                ' Within this range, each value selects the option with the matching index.
                Case 0 To 3
                    Select Case .MaritalStatus
                        Case 0
                            optMaritalStatus(0).Checked = True
                        Case 1
                            optMaritalStatus(1).Checked = True
                        Case 2
                            optMaritalStatus(2).Checked = True
                        Case 3
                            optMaritalStatus(3).Checked = True
                    End Select

            End Select

            ' The holiday hours checkbox mirrors its flag.
            If .HolidayHours Then
                chkHolidayHours.CheckState = CheckState.Checked

            Else
                chkHolidayHours.CheckState = CheckState.Unchecked
            End If

            ' Zero is shown as the literal "0.0". Any other allowance is written as text and then
            ' reformatted to 1 decimal place by FormatNumber_Renamed.
            If .HolsAllowance = 0 Then
                txtHolidayAllowance.Text = "0.0"
            Else
                ' The raw value is written first and rounded for display in the next call.
                txtHolidayAllowance.Text = .HolsAllowance
                FormatNumber_Renamed(txtHolidayAllowance, 1)
            End If

            ' Holidays taken use 2 decimal places, unlike the allowance above.
            If .HolsTaken = 0 Then
                txtHolidayTaken.Text = "0.00"
            Else
                txtHolidayTaken.Text = .HolsTaken
                FormatNumber_Renamed(txtHolidayTaken, 2)
            End If

            ' Holiday Payment


            If .HolidayGPPer = 0 Then
                ' A zero holiday gross pay rate means holiday credits are off: the credits box is
                ' cleared, the rate shows "0.00" and EnableHolidayControls(False) runs. Any
                ' non-zero rate checks the box, shows the rate to 2 decimals and enables those
                ' controls.
                chkHolidayCredits.CheckState = CheckState.Unchecked
                txtHolidayGPPer.Text = "0.00"
                ' EnableHolidayControls is called after the rate box is filled, passing False for
                ' the zero case.
                EnableHolidayControls(False)
            Else
                ' A non-zero rate checks the credits box and enables the holiday controls.
                chkHolidayCredits.CheckState = CheckState.Checked
                txtHolidayGPPer.Text = .HolidayGPPer
                FormatNumber_Renamed(txtHolidayGPPer, 2)
                EnableHolidayControls(True)
            End If


            ' Holiday credits taken go blank as "0.00" when zero, otherwise are shown to 2
            ' decimals.
            If .CFHolidayCreditsTaken = 0 Then
                txtHolPayCredits.Text = "0.00"
            Else
                txtHolPayCredits.Text = .CFHolidayCreditsTaken
                FormatNumber_Renamed(txtHolPayCredits, 2)
            End If

            If .CFHolidayCreditsAccrued = 0 Then
                txtHolPayCreditsTD.Text = "0.00"
            Else
                ' The to-date box shows accrued plus adjustment, for example 10.5 plus -2 shows
                ' 8.50. The zero test looks only at the accrued figure, so when accrued is 0 the
                ' box shows "0.00" whatever the adjustment holds.
                txtHolPayCreditsTD.Text = .CFHolidayCreditsAccrued + .CFHolidayCreditsAdjustment
                FormatNumber_Renamed(txtHolPayCreditsTD, 2)

            End If

            ' The employee's two change flags are copied into form-level fields for use after
            ' loading.
            HolDaysChanged = .HolDaysChanged
            HolCreditsChanged = .HolCreditsChanged

            'for Annual holiday calculation validation
            ' Change the Label from Print P45 to Print P45 part 1 when RTI is turned on.
            If gobjGlobalData.CurrentCompany.RTIEnabled Then cmdEfileP451.Text = "Print P45 part 1"

            'Tax tab

            txtTaxCode.Text = Trim(.CurTaxCode)
            ' A tax code starting with "CT" forces the NI letter text and locks the combo. The NI
            ' section below reassigns the combo's SelectedIndex from the stored NI key, so only
            ' the disabled state is sure to remain from this step.
            If LeftString(txtTaxCode.Text, 2) = "CT" Then
                cboNICodeLetter.Text = "X - Exempt from National Insurance"
                cboNICodeLetter.Enabled = False
            Else
                cboNICodeLetter.Enabled = True
            End If
            ' A cumulative basis selects the first option, otherwise the second. The new tax
            ' code's basis follows the same rule.
            If .CumulativeTaxBasis Then
                optTaxBasis(0).Checked = True
            Else
                optTaxBasis(1).Checked = True
            End If
            ' The new tax code text is trimmed before display.
            txtNewTaxCode.Text = Trim(.NewTaxCode)
            If .NewTaxCodeTaxBasis Then
                optNewTaxBasis(0).Checked = True
            Else
                optNewTaxBasis(1).Checked = True
            End If
            ' Both DateNotDefined and 30/12/1899 count as no effective date here and leave the box
            ' blank.
            If .NewTaxCodeEffectiveDate = DateNotDefined() Or .NewTaxCodeEffectiveDate = CDate("30/12/1899") Then
                mecTaxCodeEffectiveDate.Mask = ""
                mecTaxCodeEffectiveDate.Text = ""
                mecTaxCodeEffectiveDate.Mask = DateMask()
            Else
                mecTaxCodeEffectiveDate.Text = FormatString(.NewTaxCodeEffectiveDate, DateFormat())
            End If

            'Personal tax detail
            If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPreviousEmployments, "") Then
                ' This branch runs only when the previous-employment lookup for the current
                ' employee's key succeeds. Only item 1 of the fetched collection is shown, with
                ' zero amounts written as "0.00".
                If objPreviousEmployments(1).P45GP = 0 Then
                    txtP45GrossPay.Text = "0.00"
                Else
                    txtP45GrossPay.Text = objPreviousEmployments(1).P45GP
                    FormatNumber_Renamed(txtP45GrossPay, 2)

                End If
                ' The P11 tax figure follows the same zero-or-formatted rule as the gross pay.
                If objPreviousEmployments(1).P11Tax = 0 Then
                    txtP11Tax.Text = "0.00"
                Else
                    txtP11Tax.Text = objPreviousEmployments(1).P11Tax
                    FormatNumber_Renamed(txtP11Tax, 2)
                End If
            Else
                ' When the lookup fails, both previous-employment amounts show zero.
                txtP45GrossPay.Text = "0.00"
                txtP11Tax.Text = "0.00"
            End If

            'NI tab

            cboNICodeLetter.SelectedIndex = GetListIndexFromItemDataCbo(cboNICodeLetter, .FKLUNICode)
            ' NI number and tax reference are trimmed before display.
            txtNINumber.Text = Trim(.NINumber)
            txtIRPRNumber.Text = Trim(.IRPRNumber)

            ' These three checkboxes are set through Checked rather than CheckState, each
            ' mirroring one employee flag.
            If .OldPayrollIDUnknown Then
                chkOldPayrollIDUnknown.Checked = True
            Else
                chkOldPayrollIDUnknown.Checked = False
            End If

            If .IrregularPayment Then
                chkIrregularPayments.Checked = True
            Else
                chkIrregularPayments.Checked = False
            End If

            If .ImpracticalToReportWork Then
                chkImpracticalToReportWork.Checked = True
            Else
                chkImpracticalToReportWork.Checked = False
            End If

            ' Normal hours worked is stored as a letter from A to E, and each letter checks one
            ' option button. Any other value, including an empty one, leaves all five options as
            ' they were.
            Select Case .NormalHoursWorked
                Case "A"
                    opt16.Checked = True
                Case "B"
                    opt16to23.Checked = True
                Case "C"
                    opt24to29.Checked = True
                Case "D"
                    opt30More.Checked = True
                Case "E"
                    optOther.Checked = True
            End Select

            ' The NI message labels and the last-processed and last-taxed labels are reset on
            ' every load rather than filled from the employee.
            Dim lngTmp As Integer

            ' Clear all fields
            For lngTmp = 0 To lblNIMessage.UBound
                ' Every label in the lblNIMessage array, from index 0 to its upper bound, is
                ' hidden.
                lblNIMessage(lngTmp).Visible = False
            Next lngTmp
            ' The last-processed and last-taxed labels are emptied.
            lblLastProcessedAtTaxPeriod.Text = ""
            lblLastTaxedAtTaxPeriod.Text = ""

        End With

        'Bank and pay tab
        If Not mobjBankAccount Is Nothing Then
            ' Without a bank account object, none of these controls is touched. That includes the
            ' pay method combo, even though its key comes from the employee.
            With mobjBankAccount
                ' The pay method key is read from mobjEmployee while the surrounding block refers
                ' to the bank account.
                cboPayMethod.SelectedIndex = GetListIndexFromItemDataCbo(cboPayMethod, mobjEmployee.FKLUPaymentMethod)
                txtAccountNumber.Text = Trim(.BankAccountNo)
                txtAccountName.Text = Trim(.BankAccountName)
                txtBSocRoleNumber.Text = Trim(.BSocRollNo)
                txtAutopayNumber.Text = Trim(.BOBSAutopayNo)
                ' The sort code combo is positioned from the bank account's bank key.
                cboBankSortCode.SelectedIndex = GetListIndexFromItemDataCbo(cboBankSortCode, mobjBankAccount.FKLUBank)
            End With
        End If

        With mobjEmployee
            ' Payment type 1 selects the second option. Every other value selects the first.
            If .PaymentType = 1 Then
                optPaymentType(1).Checked = True
            Else
                optPaymentType(0).Checked = True
            End If
            ' An umbrella company forces the first calculation type whatever the employee holds.
            If gobjGlobalData.CurrentCompany.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeUmbrella Then
                cboCalculationType.SelectedIndex = 0
            Else
                ' Otherwise the stored calculation type is used directly as the list index, so its
                ' value must match the combo's item order.
                cboCalculationType.SelectedIndex = .CalculationType
            End If

            'Student Loan
            If .StudentLoan Then
                ' The student loan deduction checkbox mirrors its flag.
                Me.chkStudentLoanDeduction.CheckState = CheckState.Checked
            Else
                Me.chkStudentLoanDeduction.CheckState = CheckState.Unchecked
            End If
            ' Only plan type 2 selects the second option. Any other plan type shows as plan 1.
            If .enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType2 Then
                optPlanType2.Checked = True
            Else
                optPlanType1.Checked = True
            End If

            ' An undefined or 30/12/1899 stop date leaves the box blank.
            If .SLoanStopDate = DateNotDefined() Or .SLoanStopDate = CDate("30/12/1899") Then
                Me.mecSLoanStopDate.Mask = ""
                mecSLoanStopDate.Text = ""
                mecSLoanStopDate.Mask = DateMask()
            Else
                mecSLoanStopDate.Text = FormatString(.SLoanStopDate, DateFormat())
            End If

            'Statutory payments tab
            If .SSPAllowed Then
                ' The SSP allowed checkbox mirrors its flag.
                chkAllowed.CheckState = CheckState.Checked
            Else
                chkAllowed.CheckState = CheckState.Unchecked
            End If

            ' The qualifying days value is read as a bit set, one checkbox per bit.
            Dim lngQD As Integer
            ' The bits are decoded from 6 down to 0, subtracting each power of two that fits. For
            ' example, 37 checks boxes 5, 2 and 0, since 37 = 32 + 4 + 1.
            lngQD = CInt(.SSPQualifyingDays) ' convert  to integer
            ' The highest bit is tested first, so each subtraction leaves only lower bits to test.
            For iCounter As Integer = 6 To 0 Step -1

                ' A box is checked when its power of two still fits into the remaining value.
                If lngQD >= 2 ^ iCounter Then
                    chkQualifyingDays(iCounter).CheckState = CheckState.Checked
                    ' Removing the matched power leaves only the lower bits for the next pass.
                    lngQD = CInt(lngQD - (2 ^ iCounter))
                Else
                    chkQualifyingDays(iCounter).CheckState = CheckState.Unchecked
                End If
            Next


            ' The long-term sickness end date and the SSP start date each go blank when undefined
            ' or 30/12/1899.
            If .LongTermSicknessenddate = DateNotDefined() Or .LongTermSicknessenddate = CDate("30/12/1899") Then
                Me.mecLongTermSick.Mask = ""
                mecLongTermSick.Text = ""
                mecLongTermSick.Mask = DateMask()
            Else
                mecLongTermSick.Text = FormatString(.LongTermSicknessenddate, DateFormat())
            End If

            ' The SSP start date uses the same two empty markers as the sickness end date.
            If .SSPStartDate = DateNotDefined() Or .SSPStartDate = CDate("30/12/1899") Then
                Me.mecSSPStartDate.Mask = ""
                mecSSPStartDate.Text = ""
                mecSSPStartDate.Mask = DateMask()
            Else
                mecSSPStartDate.Text = FormatString(.SSPStartDate, DateFormat())
            End If

            'Statutory maternity payments tab

            If .P453Received = DateNotDefined() Or .P453Received = CDate("30/12/1899") Then
                ' Both received dates treat DateNotDefined and 30/12/1899 as empty.
                mecP453Received.Mask = ""
                mecP453Received.Text = ""
                mecP453Received.Mask = DateMask()
            Else
                mecP453Received.Text = FormatString(.P453Received, DateFormat())
            End If

            ' The P46 received date follows the same empty rule as the previous field.
            If .P46Received = DateNotDefined Or .P46Received = CDate("30/12/1899") Then
                mecP46Received.Mask = ""
                mecP46Received.Text = ""
                mecP46Received.Mask = DateMask()
            Else
                mecP46Received.Text = FormatString(.P46Received, DateFormat())
            End If

            ' The starting pay week or month shows blank when it is -1 or 0. It is also blank
            ' whenever mcolEmployeeBFNIs holds any entries, even if a value is stored.
            If .StartPayWM = -1 Or .StartPayWM = 0 Or mcolEmployeeBFNIs.Count > 0 Then
                txtStartPayWM.Text = ""
            Else
                txtStartPayWM.Text = .StartPayWM
            End If

            ' Auto enrolment tab

            If .OptInEnrolment = DateNotDefined Or .OptInEnrolment = #1/1/1800# Then
                ' In the auto enrolment section, 1/1/1800 is also treated as no date, alongside
                ' DateNotDefined.
                mecOptInReceived.Mask = ""
                mecOptInReceived.Text = ""
                mecOptInReceived.Mask = DateMask()
            Else
                mecOptInReceived.Text = FormatString(.OptInEnrolment, DateFormat())
            End If

            ' This date is blank for any of three empty markers.
            If .DateEmpLastOptedOut = DateNotDefined Or CDate(.DateEmpLastOptedOut) = #1/1/1800# Or _
               .DateEmpLastOptedOut = CDate("30/12/1899") Then
                mecDateEmpLastOptedOut.Mask = ""
                mecDateEmpLastOptedOut.Text = ""
                mecDateEmpLastOptedOut.Mask = DateMask()
            Else
                mecDateEmpLastOptedOut.Text = FormatString(.DateEmpLastOptedOut, DateFormat())
                ' mdtmBFOptOut is updated only when a real date exists. Otherwise it keeps
                ' whatever value it already held.
                mdtmBFOptOut = CDate(.DateEmpLastOptedOut)
            End If

            ' This date goes blank when undefined or 1/1/1800.
            If .EmpPostponementEndDate = DateNotDefined Or CDate(.EmpPostponementEndDate) = #1/1/1800# Then
                ' An empty postponement end date is shown as the text of DateEmpty() rather than
                ' through the mask reset used elsewhere.
                mecPostponementDate.Text = CStr(DateEmpty())
            Else
                mecPostponementDate.Text = FormatString(.EmpPostponementEndDate, DateFormat())
            End If

            ' The jobholder opt-out date is blank for any of the same three empty markers.
            If .JobholderOptOut = DateNotDefined Or .JobholderOptOut = #1/1/1800# Or _
               .JobholderOptOut = CDate("30/12/1899") Then
                mecOptOut.Mask = ""
                mecOptOut.Text = ""
                mecOptOut.Mask = DateMask()
            Else
                mecOptOut.Text = FormatString(.JobholderOptOut, DateFormat())
            End If

            ' The opt-out reference is copied as stored.
            txtOptOutRef.Text = .OptoutRef

            ' The excluded-from-auto-enrolment checkbox mirrors its flag.
            If .ExludedFromAE Then
                chkExludedFromAE.CheckState = CheckState.Checked
            Else
                chkExludedFromAE.CheckState = CheckState.Unchecked
            End If

            ' The contractual enrolment date is blank for any of the three empty markers.
            If .ContractualEnrolment = DateNotDefined Or _
               .ContractualEnrolment = #1/1/1800# Or _
               .ContractualEnrolment = CDate("30/12/1899") Then
                mecContractualEnrolment.Mask = ""
                mecContractualEnrolment.Text = ""
                mecContractualEnrolment.Mask = DateMask()
            Else
                mecContractualEnrolment.Text = FormatString(.ContractualEnrolment, DateFormat())
            End If

            ' The active pension box is checked either by the flag or by a brought-forward scheme
            ' date later than 1/1/1901, compared as Julian numbers. The postponement step below
            ' reads this checkbox, so it must be set first.
            If .ActiveAEPension Or CDate2Julian(.BFAlreadyPayingIntoAEScheme) > CDate2Julian(#1/1/1901#) Then
                chkActiveAEPension.CheckState = CheckState.Checked
            Else
                chkActiveAEPension.CheckState = CheckState.Unchecked
            End If

            ' Brought-forward dates on or before 1/1/1901 are shown blank, the same threshold used
            ' for the checkbox above.
            If .BFAlreadyPayingIntoAEScheme = DateNotDefined Or _
               CDate2Julian(.BFAlreadyPayingIntoAEScheme) <= CDate2Julian(#1/1/1901#) Then
                mecBFAlreadyPayingIntoAEScheme.Mask = ""
                mecBFAlreadyPayingIntoAEScheme.Text = ""
                mecBFAlreadyPayingIntoAEScheme.Mask = DateMask()
            Else
                mecBFAlreadyPayingIntoAEScheme.Text = FormatString(.BFAlreadyPayingIntoAEScheme, DateFormat())
            End If


            ' The postponement step below also reads this checkbox, so it must be set before that
            ' step runs.
            If .AlreadyInQualifyingScheme Then
                chkAlreadyInQualifyingScheme.CheckState = CheckState.Checked
            Else
                chkAlreadyInQualifyingScheme.CheckState = CheckState.Unchecked
            End If

            ' The qualifying scheme date uses the same 1/1/1901 threshold as the auto enrolment
            ' scheme date.
            If .BFAlreadyPayingIntoQualifyingScheme = DateNotDefined Or _
               CDate2Julian(.BFAlreadyPayingIntoQualifyingScheme) <= CDate2Julian(#1/1/1901#) Then
                mecBFAlreadyPayingIntoQualifyingScheme.Mask = ""
                mecBFAlreadyPayingIntoQualifyingScheme.Text = ""
                mecBFAlreadyPayingIntoQualifyingScheme.Mask = DateMask()
            Else
                mecBFAlreadyPayingIntoQualifyingScheme.Text = FormatString(.BFAlreadyPayingIntoQualifyingScheme, DateFormat())
            End If


            ' The ceased contributions date is blank for any of the three empty markers.
            If .DateEmpCeasedContribs = DateNotDefined Or .DateEmpCeasedContribs = #1/1/1800# Or .DateEmpCeasedContribs = CDate("30/12/1899") Then
                mecDateEmpCeasedContribs.Mask = ""
                mecDateEmpCeasedContribs.Text = ""
                mecDateEmpCeasedContribs.Mask = DateMask()
            Else
                mecDateEmpCeasedContribs.Text = FormatString(.DateEmpCeasedContribs, DateFormat())
            End If

            ' The last PIW end date is blank when undefined or 30/12/1899.
            If .LastPIWDate = DateNotDefined Or .LastPIWDate = CDate("30/12/1899") Then
                mecBFLastPIWEndDate.Mask = ""
                mecBFLastPIWEndDate.Text = ""
                mecBFLastPIWEndDate.Mask = DateMask()
            Else
                mecBFLastPIWEndDate.Text = FormatString(.LastPIWDate, DateFormat())

            End If

            ' A week count of -1 means no value and shows blank. Zero is shown as 0.
            If .NoWeeksSSP = -1 Then
                txtBFSSPWeeksPaid.Text = ""
            Else
                txtBFSSPWeeksPaid.Text = .NoWeeksSSP
            End If

            ' The student loan start date is blank when undefined or 30/12/1899.
            If .StudentLoanStartDate = DateNotDefined Or .StudentLoanStartDate = CDate("30/12/1899") Then
                mecStudentLoanStartDate.Mask = ""
                mecStudentLoanStartDate.Text = ""
                mecStudentLoanStartDate.Mask = DateMask()
            Else
                mecStudentLoanStartDate.Text = FormatString(.StudentLoanStartDate, DateFormat())
            End If

            ' The pay history list and the current pay history entry are filled here, after the
            ' employee fields above.
            PopulatePayHistoryListView()
            PopulateCurrentPayHistory()

            ' The postponement combo's Tag records what the no-postponement choice stands for.
            ' With both pension boxes checked it is the empty date. With no stored date it is the
            ' duty start. With a date equal to the join date or the company duty start it is that
            ' date. Any other date is shown as text.
            If chkActiveAEPension.Checked And chkAlreadyInQualifyingScheme.Checked Then
                ' Both pension boxes checked means no postponement applies, so the Tag holds the
                ' empty-date value.
                cboPostponementDate.Text = mstr_NO_POSTPONEMENT
                cboPostponementDate.Tag = mstr_EMPTY_DATE
            Else
                ' A stored date that is undefined or 1/1/1800 shows no postponement and is tagged
                ' as duty start.
                If .WorkerPostponeDate = DateNotDefined Or .WorkerPostponeDate = #1/1/1800# Then
                    cboPostponementDate.Text = mstr_NO_POSTPONEMENT
                    cboPostponementDate.Tag = mstr_DUTY_START_DATE
                Else
                    ' The comparison uses the join date held for the current employee in global
                    ' data.
                    If .WorkerPostponeDate = gobjGlobalData.CurrentEmployee.JoinDate Then
                        cboPostponementDate.Text = mstr_NO_POSTPONEMENT
                        cboPostponementDate.Tag = mstr_JOIN_DATE
                    Else
                        ' A stored date equal to the company duty start shows no postponement and
                        ' is tagged as duty start.
                        If .WorkerPostponeDate = gobjGlobalData.CurrentCompany.DutyStart Then
                            cboPostponementDate.Text = mstr_NO_POSTPONEMENT
                            cboPostponementDate.Tag = mstr_DUTY_START_DATE
                        Else
                            ' If the formatted date is not taken as the combo text, the text
                            ' differs afterwards and the search below picks the nearest list date
                            ' instead.
                            cboPostponementDate.Text = FormatString(.WorkerPostponeDate, DateFormat())
                            'New code to tidy up postponement 21/07/2014 - if the WorkerPostponeDate
                            'is not in the combobox list, then get the closest date choice for the
                            'worker postpone date and make this the worker postpone date.
                            If cboPostponementDate.Text <> FormatString(.WorkerPostponeDate, DateFormat()) Then
                                ' dtmBestGuess holds the previous non-sentinel list date, starting
                                ' at 1/1/1800, so a stored date before every list item makes the
                                ' first item win.
                                Dim dtmBestGuess As Date = #1/1/1800#
                                ' Each list item is checked in turn while dtmBestGuess trails one
                                ' item behind.
                                For i = 0 To cboPostponementDate.Items.Count - 1
                                    ' The no-postponement entry is skipped, so it never becomes
                                    ' the best guess.
                                    If Not cboPostponementDate.Items.Item(i).ToString = mstr_NO_POSTPONEMENT Then
                                        Dim lngP1 As Integer = CDate2Julian(CDate(cboPostponementDate.Items.Item(i)))
                                        Dim lngP2 As Integer = CDate2Julian(.WorkerPostponeDate)
                                        Dim lngP3 As Integer = CDate2Julian(dtmBestGuess)
                                        Dim lngP4 As Integer = CDate2Julian(.WorkerPostponeDate)
                                        ' The choice is made only at the step where the list
                                        ' crosses the stored date: this item is on or after it
                                        ' while the previous one is before it. After that,
                                        ' dtmBestGuess is at or past the stored date, so no later
                                        ' item changes the text.
                                        If (lngP1 >= lngP2) And (lngP3 < lngP4) Then
                                            ' diff2 measures from the stored date to this item,
                                            ' and diff1 from the stored date to the previous item.
                                            Dim diff2 As Long = DateDiff(DateInterval.Day, .WorkerPostponeDate, CDate(cboPostponementDate.Items.Item(i)))
                                            Dim diff1 As Long = DateDiff(DateInterval.Day, .WorkerPostponeDate, dtmBestGuess)
                                            ' With items 1 March and 1 April and a stored date of
                                            ' 10 March, diff1 is -9 and diff2 is 22. Since 9 is
                                            ' not greater than 22, the earlier 1 March is chosen.
                                            If Math.Abs(diff1) > Math.Abs(diff2) Then
                                                ' Current list item is nearer than best guess date.
                                                cboPostponementDate.Text = cboPostponementDate.Items.Item(i)
                                            Else
                                                ' Best guess date is nearer to current list item.
                                                cboPostponementDate.Text = FormatString(dtmBestGuess, DateFormat())
                                            End If
                                            ' After a choice, the best guess moves on to this
                                            ' item.
                                            If cboPostponementDate.Items.Item(i).ToString <> mstr_NO_POSTPONEMENT Then
                                                dtmBestGuess = CDate(cboPostponementDate.Items.Item(i))
                                            End If
                                        Else
                                            ' Items before the crossing, or after it, simply
                                            ' advance the best guess.
                                            dtmBestGuess = CDate(cboPostponementDate.Items.Item(i))
                                        End If
                                    End If
                                Next i
                                ' When the stored date is later than the last list date and the
                                ' text still does not match it, the last list item is selected.
                                If CDate2Julian(.WorkerPostponeDate) > CDate2Julian(dtmBestGuess) And cboPostponementDate.Text = FormatString(.WorkerPostponeDate, DateFormat()) = False Then
                                    ' The last index is chosen because no list date reaches the
                                    ' stored date.
                                    cboPostponementDate.SelectedIndex = cboPostponementDate.Items.Count - 1
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Department costing and the addition list are filled before the addition controls.
            PopulateDepartmentCosting()
            PopulateAdditionListView()

            ' The addition description combo is filled from company-linked data before
            ' PopulateCurrentAddition runs, and the deduction controls follow the same order.
            PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgladditiondesc, mlngPKCompany, cboAdditionDescription)
            PopulateCurrentAddition()

            PopulateDeductionListView()
            PopulateCompanyLinkedCombos(qgCompanyLinkedEntityEnum.qgldeductiondesc, mlngPKCompany, cboDeductionDescription)
            PopulateCurrentDeduction()

            ' The AEO list and the current AEO entry are filled next.
            PopulateAEOListView()
            PopulateCurrentAEO()

            ' Previous employment details are filled before the pension sections.
            PopulatePreviousEmployment()
            ' Both pension fund sections are cleared before refilling, so nothing from a
            ' previously shown employee remains.
            ClearPensionFund(qgPensionFundType.qgPensionBoth)
            PopulatePensionFunds()
            ' The subcontractor flag is read from the current employee in global data, not from
            ' mobjEmployee.
            If Not gobjGlobalData.CurrentEmployee.Subcontractor Then
                PopulateAEPensionFunds() 'if subcontractor never pays into AE 
            End If

            ' The additional payments checkbox mirrors its flag, and the notes are copied as
            ' stored.
            If .PensWks Then
                chkAdditionalPayments.CheckState = CheckState.Checked
            Else
                chkAdditionalPayments.CheckState = CheckState.Unchecked
            End If
            ' The notes text is copied without trimming.
            txtNotes.Text = .Notes

            ' The benefit-in-kind list is filled before the auto enrolment summary is built.
            PopulateBenefitInKindListView()

            ' lblAEInfo is rebuilt from scratch here. Later steps only append to it.
            If .ActiveAEPension Then
                lblAEInfo.Text = "Auto Enrolment Scheme Active."
                ' This sets the checkbox again under the same condition used when it was first
                ' checked above.
                If CDate2Julian(.BFAlreadyPayingIntoAEScheme) > CDate2Julian(#1/1/1901#) Then
                    chkActiveAEPension.Checked = True
                End If
            Else
                ' When no scheme is active, a qualifying transfer gives its own message. Otherwise
                ' a category line is added for three known categories, and any other category adds
                ' nothing after the first line.
                If .QualTransferToAE Then
                    lblAEInfo.Text = "Auto Enrolment Qualifying Scheme Active."
                Else
                    lblAEInfo.Text = "Auto Enrolment Scheme Not Active." & vbCrLf
                    ' Only these three categories add a category line to the label.
                    If .AECategory = modEnums.qgAECategory.qgEntitledWorker Then
                        lblAEInfo.Text = lblAEInfo.Text & "Category: Entitled Worker."
                    ElseIf .AECategory = modEnums.qgAECategory.qgNonEligibleJobholder Then
                        lblAEInfo.Text = lblAEInfo.Text & "Category: Non Eligible Jobholder."
                    ElseIf .AECategory = modEnums.qgAECategory.qgEligibleJobholder Then
                        lblAEInfo.Text = lblAEInfo.Text & "Category: Eligible Jobholder."
                    End If
                End If
            End If

            'QTP-1793 - if the company allows postponement for ej, show the eligible jobholder date if there is one and 
            'if the auto enrolment date exists 
            If gobjGlobalData.CurrentCompany.EnableEJPostponement = True And gobjGlobalData.CurrentEmployee.ActiveAEPension = False Then
                ' The eligible jobholder postponement date is appended only when the company
                ' allows it and the current employee is not active. The steps must all succeed in
                ' order: the pay frequency name, then the start and end of the last tax week, then
                ' the pay reference period. A failure at any step silently skips the line.
                Dim dtmEmpStPre As Date
                Dim dtmEmpEndPre As Date
                Dim dtmEmpCurPayStart As Date
                Dim dtmEmpCurPayEnd As Date

                Dim strPRPName As String = ""

                Dim lngPRPDef As Integer
                ' lngPRPDef is filled from the company's alignment setting and passed to the pay
                ' reference period call below.
                objPayReferencePeriod.GetenmPRPDefinitionFromPRPalignedToTaxperiod(lngPRPDef, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)

                Dim blnOK As Boolean

                ' The description of the employee's pay frequency is passed to the tax week lookup
                ' as its period name.
                If objLUPayFrequencies.GetDescriptionFromPK(strPRPName, gobjGlobalData.CurrentEmployee.FKLUPayFrequency) Then


                    ' The end of the last tax week, dtmEmpCurPayEnd, is the input to the pay
                    ' reference period call, which fills the previous period's start and end.
                    If ReturnStartandEndTaxWeek(gobjGlobalData.CurrentEmployee.LastTaxWM, dtmEmpCurPayStart, dtmEmpCurPayEnd, strPRPName) Then

                        ' This function returns the start and end date of the PRD. We need this as this is also the start date of
                        ' the last end PRP.

                        blnOK = objPensionFund.GetPayReferencePeriod(dtmEmpCurPayEnd, dtmEmpEndPre, dtmEmpStPre, _
                                                         gobjGlobalData.CurrentEmployee.FKLUPayFrequency, _
                                                         gobjGlobalData.CurrentEmployee.LastTaxWM, _
                                                         gobjGlobalData.CurrentEmployee.PKEmployee, lngPRPDef, _
                                                         gobjGlobalData.CurrentCompany.enmPayPeriodPRPType, gobjGlobalData.CurrentCompany.PKCompany)

                        ' The date is shown only if it falls after the start of that previous pay
                        ' reference period and after 1/1/1901.
                        If blnOK And CDate2Julian(.EJPostponementDate) > CDate2Julian(dtmEmpStPre) Then
                            ' This second check keeps placeholder dates from being shown.
                            If .EJPostponementDate > #1/1/1901# Then
                                lblAEInfo.Text = lblAEInfo.Text & vbCrLf & "Eligible Jobholder Postponement : " & .EJPostponementDate
                            End If
                        End If

                    End If
                End If
            End If

            ' A postponement date is appended only when it is in the future, later than 1/1/1901
            ' and not switched off by NoPostponement.
            If .WorkerPostponeDate > Today And .WorkerPostponeDate > #1/1/1901# And .NoPostponement = False Then
                lblAEInfo.Text = lblAEInfo.Text & vbCrLf & "Postponement Date : " & .WorkerPostponeDate
            End If

            'pre Auto Enrolment payments
            If .AlreadyPaidEEPension = 0 Then
                ' Zero amounts show "0.00". Any other amount uses mstr_CURRENCY_FORMAT, and the
                ' same rule applies to all three pension amounts.
                txtAlreadyPaidEEPension.Text = "0.00"
            Else
                ' Non-zero employee amounts are formatted with the currency format.
                txtAlreadyPaidEEPension.Text = Format(.AlreadyPaidEEPension, mstr_CURRENCY_FORMAT)
            End If
            If .AlreadyPaidERPension = 0 Then
                txtAlreadyPaidERPension.Text = "0.00"
            Else
                txtAlreadyPaidERPension.Text = Format(.AlreadyPaidERPension, mstr_CURRENCY_FORMAT)
            End If
            If .AlreadyPaidAVCPension = 0 Then
                txtAlreadyPaidAVCPension.Text = "0.00"
            Else
                txtAlreadyPaidAVCPension.Text = Format(.AlreadyPaidAVCPension, mstr_CURRENCY_FORMAT)
            End If
        End With

        ' For subcontractors, the auto enrolment pension section is cleared again after everything
        ' else has been filled.
        If gobjGlobalData.CurrentEmployee.Subcontractor Then
            ClearPensionFund(qgPensionFundType.qgAEPension)
        End If

        ' True is returned only after every section has run.
        PopulateEmployeeControls = True

        Exit Function

' Control reaches here from any failing line above, so the form can be left partly filled.
PopulateEmployeeControls_Error:

        ' The bare "NORSAVEL" source is replaced with this method's name before the error is
        ' raised again, so the caller can tell where it failed. Other sources are passed on
        ' unchanged.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmEmployeeChanges.PopulateEmployeeControls"
        End If

        ' The error is raised again with its original number and description, so the caller must
        ' handle it.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


End Class
