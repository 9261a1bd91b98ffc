Imports System.Math
Imports VELRERIX.clsEmployee
Imports VELRERIX.clsPay
Imports VELRERIX.clsPays
Imports VELRERIX.clsEmployeePensionFund
Imports VELRERIX.clsDepartment
Imports VELRERIX.clsLocation
Imports VELRERIX.clsDivision
Imports VELRERIX.clsPayrollStatus
Imports VELRERIX.clsQTACBL
Imports VELRERIX.clsPayMethod
Imports VELRERIX.clsCompany
Imports VELRERIX.clsPayHistory
Imports VELRERIX.clsPayHistorys
Imports GalneRen.Pensions
Imports GalneRen.Generic
Imports VELRERIX.clsPreviousEmployment
Imports VELRERIX.clsPreviousEmployments

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

#Region "Interface Code"

    ''' <summary>
    ''' This copies the screen values into robjEmployee and may update the PreviousEmployment record
    ''' and back-process AE on the latest processed pay. It returns True on success.
    ''' </summary>
    Private Function CopyControlsToEmployeeObject(ByRef robjEmployee As VELRERIX.clsEmployee) As Boolean

        Dim objMain As NORSAVEL.frmMain
        Dim objEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim objPay As VELRERIX.clsPays
        Dim objDivision As DataItem
        Dim objDepartment As DataItem
        Dim objLocation As DataItem
        Dim objPayrollStatus As DataItem
        Dim lngOldNICode As Integer
        Dim dtmNextPayPeriodEnds As Date
        Dim intCount As Integer
        Dim objAllOpenForms As System.Windows.Forms.FormCollection
        Dim strNotes As String = ""
        Dim strAddressAreas As String = ""
        Dim objPreviousEmployment As New VELRERIX.clsPreviousEmployments
        Dim blnSuccess As Boolean
        Dim blnJobHolderOptOutProcessed As Boolean
        Dim lngPayFreq As Long
        Dim strDeletedPayHistoryPKs As String = ""
        Dim enmReturnCode As modEnums.qgOptInStatus
        Dim blnJobholderOptOut As Boolean

        On Error GoTo ErrHandler


        objAllOpenForms = System.Windows.Forms.Application.OpenForms()

        ' frmMain is found by name among the open forms and is used in update mode for
        ' PopulateFromPayHistory.
        objMain = objAllOpenForms("frmMain")

        objDivision = Nothing
        objDepartment = Nothing
        objLocation = Nothing
        objPayrollStatus = Nothing

        With robjEmployee
            If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
                objDivision = cboDivision.Items(cboDivision.SelectedIndex)
                objDepartment = cboDepartment.Items(cboDepartment.SelectedIndex)
                objLocation = cboLocation.Items(cboLocation.SelectedIndex)
                objPayrollStatus = cboPayrollStatus.Items(cboPayrollStatus.SelectedIndex)

                'Has the employee name, PayrollID, Division, Dept, Location, Payrollstatus changed ?
                If (Trim(mobjEmployee.Surname) <> Trim(txtSurname.Text) Or Trim(mobjEmployee.Forenames) <> Trim(txtForenames.Text) Or Trim(txtStaffNumber.Text) <> Trim(mobjEmployee.StaffNo) Or mobjEmployee.FKDivision <> objDivision.ID Or mobjEmployee.FKDepartment <> objDepartment.ID Or mobjEmployee.FKLocation <> objLocation.ID Or mobjEmployee.FKLUPayrollStatus <> objPayrollStatus.ID) Then
                    ' Both sides are trimmed so whitespace-only edits do not count as a change.
                    ' The flag is only ever set True here, never cleared.
                    EmployeeNameChanged = True
                End If
            Else
                ' A new employee starts with its AE and P45 dates at 1/1/1800, which this method
                ' uses as the not-to-be-assessed marker. ContractualEnrolment is the exception and
                ' uses DateNotDefined. Every insert counts as a name change.
                .WorkerPostponeDate = #1/1/1800#
                .JobholderOptOut = #1/1/1800#
                .OptInEnrolment = #1/1/1800#
                .P45EnteredDate = #1/1/1800#
                EmployeeNameChanged = True

                .DateEmpLastOptedOut = #1/1/1800#
                .EmpPostponementEndDate = #1/1/1800#
                .DateEmpCeasedContribs = #1/1/1800#
                .EJPostponementDate = #1/1/1800#
                .AssessAfterOptIn = #1/1/1800#
                .ContractualEnrolment = DateNotDefined()

            End If

            ' StaffNo is set first because the email password default below reads it.
            .StaffNo = Trim(txtStaffNumber.Text)
            ' objDivision is reused as a holder for each combo's selected DataItem, and only its
            ' ID is read. Each combo must have a selection, or indexing with -1 raises an error.
            objDivision = cboPersonnelDatabaseName.Items(cboPersonnelDatabaseName.SelectedIndex)
            .FKLUVPDBName = objDivision.ID

            If optGender(modEnums.qgGenderEnum.qgGenderMale).Checked = True Then
                .Gender = modEnums.qgGenderEnum.qgGenderMale
            Else
                .Gender = modEnums.qgGenderEnum.qgGenderFemale
            End If

            If optPaymentType(0).Checked = True Then
                .PaymentType = modEnums.qgPaymentType.qgNormal
            Else
                .PaymentType = modEnums.qgPaymentType.qgSameDay
            End If


            objDivision = cboTitle.Items(cboTitle.SelectedIndex)
            .FKLUTitle = objDivision.ID
            .Surname = Trim(txtSurname.Text)
            .Forenames = Trim(txtForenames.Text)
            .Salutation = Trim(txtSalutation.Text)

            objDivision = cboDivision.Items(cboDivision.SelectedIndex)
            .FKDivision = objDivision.ID

            objDivision = cboDepartment.Items(cboDepartment.SelectedIndex)
            .FKDepartment = objDivision.ID

            objDivision = cboLocation.Items(cboLocation.SelectedIndex)
            .FKLocation = objDivision.ID

            'OC00004048
            'If Employee has no Pay, use the select box, if they have pay, get it what is in the Detail table for that employee
            Dim objPayHistory As New VELRERIX.clsPayHistorys

            If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), objPayHistory, "") Then

                'Recreate PKs from the arraylist for any deleted Recs
                'Existing code is called before cboPayFrequency changes are made

                'OC00006369 Cant shift back to Weekly
                If mcolDeletedPayHistorys IsNot Nothing Then
                    ' The collection is 1-based, and each PK is prefixed with a comma. For
                    ' example, deleted PKs 12 and 15 give ",12,15".
                    For intCount = 1 To mcolDeletedPayHistorys.Count
                        strDeletedPayHistoryPKs = strDeletedPayHistoryPKs & "," & mcolDeletedPayHistorys.Item(intCount)
                    Next
                End If


                ' The PKs of pay history rows deleted on this screen are passed to the current pay
                ' rate lookup along with the stored frequency.
                lngPayFreq = ReturnCurrentPayRatePK(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), objPayHistory, mlngPKCurrentPayFreq, False, strDeletedPayHistoryPKs)

                ' objPayHistory is reloaded with the single row for the PK found, so Item(1) is
                ' that row. If the row is not found, the employee's own frequency is used when it
                ' is 1 or more, otherwise the company's.
                If gobjVELRERIX.TorteTecSelectEntity("PayHistory", lngPayFreq, objPayHistory) Then

                    .FKLUPayFrequency = objPayHistory.Item(1).FKPayFrequency

                Else

                    'If employee or payhistory has no pay frequency populate with company pay freq
                    If CType(gobjGlobalData.CurrentEmployee.FKLUPayFrequency, Long) < 1 Then
                        'USe company Pay Frequency only if they have !
                        .FKLUPayFrequency = gobjGlobalData.CurrentCompany.FKLUPayFrequency
                    Else
                        .FKLUPayFrequency = CType(gobjGlobalData.CurrentEmployee.FKLUPayFrequency, Long)
                    End If

                End If


            Else


                objDivision = cboPayFrequency.Items(cboPayFrequency.SelectedIndex)
                .FKLUPayFrequency = objDivision.ID

                'If user has no pay freq saved use company
                If .FKLUPayFrequency < 1 Then
                    .FKLUPayFrequency = gobjGlobalData.CurrentCompany.FKLUPayFrequency
                End If

            End If

            'OC00005287
            ' Adding new fields
            If chkApprentice.CheckState = CheckState.Checked Then
                .Apprentice = True
            Else
                .Apprentice = False
            End If
            ' Every date field follows this rule: an empty mask maps to DateNotDefined, and
            ' anything else goes through CDate. Text that is not a date raises an error and goes
            ' to ErrHandler.
            If mecApprenticeshipEndDate.Text = DateEmpty() Then
                .ApprenticeshipEndDate = DateNotDefined()
            Else
                .ApprenticeshipEndDate = CDate(mecApprenticeshipEndDate.Text)
            End If
            If chkP6Details.CheckState = CheckState.Checked Then
                .P6Details = True
            Else
                .P6Details = False
            End If
            If chkSubcontractor.CheckState = CheckState.Checked Then
                .Subcontractor = True
            Else
                .Subcontractor = False
            End If

            If chkCasual.CheckState = CheckState.Checked Then
                .CasualWorker = True
            Else
                .CasualWorker = False
            End If

            If chkUserDefinedFlag1.CheckState = CheckState.Checked Then
                .UserDefinedFlag1 = True
            Else
                .UserDefinedFlag1 = False
            End If

            If chkUserDefinedFlag2.CheckState = CheckState.Checked Then
                .UserDefinedFlag2 = True
            Else
                .UserDefinedFlag2 = False
            End If

            If chkUserDefinedFlag3.CheckState = CheckState.Checked Then
                .UserDefinedFlag3 = True
            Else
                .UserDefinedFlag3 = False
            End If

            If chkUserDefinedFlag4.CheckState = CheckState.Checked Then
                .UserDefinedFlag4 = True
            Else
                .UserDefinedFlag4 = False
            End If

            If chkUserDefinedFlag5.CheckState = CheckState.Checked Then
                .UserDefinedFlag5 = True
            Else
                .UserDefinedFlag5 = False
            End If


            .Address1 = Trim(txtEmployeeAddress(0).Text)
            .Address2 = Trim(txtEmployeeAddress(1).Text)
            .Address3 = Trim(txtEmployeeAddress(2).Text)
            .Address4 = Trim(txtEmployeeAddress(3).Text)
            .Postcode = Trim(txtEmployeePostCode.Text)

            If chkDirector.CheckState = CheckState.Checked Then
                .Director = True
            Else
                .Director = False
            End If
            If mecDirectorStartDate.Text = DateEmpty() Then
                .DirectorDate = DateNotDefined()
            Else
                .DirectorDate = CDate(mecDirectorStartDate.Text)
            End If

            If chkApplyDirectorNI.CheckState = CheckState.Checked Then
                .ApplyDirectorNIRules = True
            Else
                .ApplyDirectorNIRules = False
            End If
            .ClearDirectorBFNI = mblnClearDirectorBFNI

            .EmailAddress = Trim(txtEmployeeEMailAddress.Text)
            'Auto Populate password with StaffNo if empty
            If gobjGlobalData.CurrentConfiguration.UseSystemDate And Len(.StaffNo) > 0 And Trim(CStr(Len(txtEmailPassword.Text))) = 0 Then
                .EmailPassword = .StaffNo
            Else
                .EmailPassword = Trim(txtEmailPassword.Text)
            End If
            .PassportNo = txtPassportNo.Text
            .ForeignCountry = txtForiegnCountry.Text

            .PhoneNumber = Trim(txtEmployeeHomePhoneNumber.Text)
            .PhoneNumber2 = Trim(txtSecondPhoneNumber.Text)

            objDivision = cboPayrollStatus.Items(cboPayrollStatus.SelectedIndex)
            .FKLUPayrollStatus = objDivision.ID


            If mecDOB.Text = DateEmpty() Then
                .DOB = DateNotDefined()
            Else
                .DOB = CDate(mecDOB.Text)
            End If


            If mecDateJoined.Text = DateEmpty() Then
                .JoinDate = DateNotDefined()
            Else
                .JoinDate = CDate(mecDateJoined.Text)
            End If


            'Auto populate the directors flag if its set in the year the emp joined as a director
            If IsDateWithinTaxYear(mstrCurrentTaxYear, .JoinDate) Then

                'Auto Populate the Director start date with the join date
                If .DirectorDate = DateNotDefined() And (.Director = True) Then
                    .DirectorDate = CDate(FormatString(.JoinDate, "dd/MM/yyyy"))
                End If

            End If


            If mecDateLeft.Text = DateEmpty() Then
                .LeaveDate = DateNotDefined()
                .DateSetToLeft = DateNotDefined()
            Else
                .LeaveDate = CDate(mecDateLeft.Text)
                ' DateSetToLeft is set to today on every save that has a leave date, not only the
                ' first one.
                .DateSetToLeft = Today

                'If its an RTI company the P45st status stands
                'If its a P45 leaver and the FPS has been sent, we still want the user to send 
                'another FPS just with the leaver flag set to zero, so unflag it as sent
                If gobjGlobalData.CurrentCompany.RTIEnabled = True And .P451Status <> "S" Then
                    .FPSSubmitted = False
                End If
            End If


            If mecTUPE.Text = DateEmpty() Then
                .TUPE = DateNotDefined()
            Else
                .TUPE = CDate(mecTUPE.Text)
            End If

            ' The first checked option wins. If none is checked, MaritalStatus keeps its existing
            ' value.
            Select Case True
                Case optMaritalStatus(0).Checked
                    .MaritalStatus = modEnums.qgMaritalStatusEnum.qgMaritalStatusSingle
                Case optMaritalStatus(1).Checked
                    .MaritalStatus = modEnums.qgMaritalStatusEnum.qgMaritalStatusMarried
                Case optMaritalStatus(2).Checked
                    .MaritalStatus = modEnums.qgMaritalStatusEnum.qgMaritalStatusOther
                Case optMaritalStatus(3).Checked
                    .MaritalStatus = modEnums.qgMaritalStatusEnum.qgMaritalStatusWidow
            End Select

            If chkHolidayHours.CheckState = CheckState.Checked Then
                .HolidayHours = True
            Else
                .HolidayHours = False
            End If


            If (txtHolidayAllowance.Text = "") Then
                .HolsAllowance = 0
            Else
                .HolsAllowance = CDbl(txtHolidayAllowance.Text)
            End If
            If (txtHolidayTaken.Text = "") Then
                .HolsTaken = 0
            Else
                .HolsTaken = CDbl(txtHolidayTaken.Text)
            End If

            'keep here for restore
            If (txtHolidayGPPer.Text = "") Then
                .HolidayGPPer = 0
            Else
                .HolidayGPPer = CDbl(txtHolidayGPPer.Text)
            End If

            If (txtHolPayCredits.Text = "") Then
                .CFHolidayCreditsTaken = CDbl("0.00")
            Else
                .CFHolidayCreditsTaken = CDbl(txtHolPayCredits.Text)
            End If

            If (txtHolPayCreditsTD.Text = "") Then
                .CFHolidayCreditsAccrued = CDbl("0.00")
            Else
                ' The accrued credits are stored net of the adjustment. For example, 10.5 on
                ' screen with an adjustment of 2 stores 8.5. An empty box stores 0 with no
                ' adjustment taken off.
                .CFHolidayCreditsAccrued = CDbl(txtHolPayCreditsTD.Text) - .CFHolidayCreditsAdjustment
            End If

            If HolDaysChanged = True Then
                .HolDaysChanged = True
            Else
                .HolDaysChanged = False
            End If

            If HolCreditsChanged = True Then
                .HolCreditsChanged = True
            Else
                .HolCreditsChanged = False
            End If

            'IR35 changes
            .CurTaxCode = Trim(txtTaxCode.Text)
            ' Only the exact trimmed codes CT, CT0 and CTI set TaxTreatment. Any other code leaves
            ' the existing TaxTreatment unchanged.
            If .CurTaxCode = "CT" Then
                .TaxTreatment = GalneRen.Payroll.Enums.TaxTreatment.Net
            ElseIf .CurTaxCode = "CT0" Then
                .TaxTreatment = GalneRen.Payroll.Enums.TaxTreatment.Gross
            ElseIf .CurTaxCode = "CTI" Then
                .TaxTreatment = GalneRen.Payroll.Enums.TaxTreatment.Incentive
            End If

            If optTaxBasis(0).Checked = True Then
                .CumulativeTaxBasis = True
            Else
                .CumulativeTaxBasis = False
            End If

            .NewTaxCode = Trim(txtNewTaxCode.Text)
            If optNewTaxBasis(0).Checked = True Then
                .NewTaxCodeTaxBasis = True
            Else
                .NewTaxCodeTaxBasis = False
            End If

            If mecTaxCodeEffectiveDate.Text = DateEmpty() Then
                .NewTaxCodeEffectiveDate = DateNotDefined()
            Else
                .NewTaxCodeEffectiveDate = CDate(mecTaxCodeEffectiveDate.Text)
            End If

            'if the P45Prevemp date is not in the current tax year, DONT USE THE P45 details
            blnSuccess = True
            ' blnSuccess becomes False only when a valid previous leave date falls outside the
            ' current tax year. The employee's P45 gross and tax are then stored as 0. An empty
            ' date keeps them.
            If IsDate(mecPrevLeaveDate.Text) And (mecPrevLeaveDate.Text <> DateEmpty()) Then
                If IsDateWithinTaxYear(mstrCurrentTaxYear, CDate(mecPrevLeaveDate.Text)) = False Then
                    blnSuccess = False
                End If
            End If

            'Populate Previous employment object with Previous employment P45 tax and GP
            'Merge From 4 Nov 2011
            'OC00003962(9.0.14) if changing from IR35 to non ir35 the previous emp record must be updated
            If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), objPreviousEmployment, "") Then
                objPreviousEmployment(1).P45GP = If(txtP45GrossPay.Text = "", CDbl("0.00"), CDbl(txtP45GrossPay.Text))
                objPreviousEmployment(1).P45Tax = If(txtP45TaxPaid.Text = "", CDbl("0.00"), CDbl(txtP45TaxPaid.Text))
                blnJobHolderOptOutProcessed = gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", objPreviousEmployment(1))
            End If

            If (txtP45GrossPay.Text = "" Or blnSuccess = False) Then
                .P45GP = 0
            Else
                .P45GP = CDbl(txtP45GrossPay.Text)
            End If

            If (txtP11Tax.Text = "" Or blnSuccess = False) Then
                .P45Tax = 0
            Else
                .P45Tax = CDbl(txtP11Tax.Text)
            End If

            objDivision = cboNICodeLetter.Items(cboNICodeLetter.SelectedIndex)
            .FKLUNICode = objDivision.ID

            .NINumber = txtNINumber.Text

            ' An old payroll ID is recorded only when a non-empty ID changes. With an unprocessed
            ' pay and no FPS sent, nothing is recorded. Otherwise only the first old ID is kept,
            ' and later changes do not overwrite it.
            If (.IRPRNumber <> Trim(txtIRPRNumber.Text) And .IRPRNumber <> "") Then
                If .FPSSubmitted = False And .LastPayStatus = modEnums.qgPayStatus.qgPaystatusUnprocessed Then
                    'Can always change PayrollID for a employee with a live pay even if FPS'sAre sent
                ElseIf .OldIRPRNo = "" Then
                    'just store the first old IRPR nbr when the new pay file id is created
                    .OldIRPRNo = .IRPRNumber
                End If
            End If
            .IRPRNumber = Trim(txtIRPRNumber.Text)

            'chkOldPayrollIDUnknown.Checked Can never be set after stog period start
            If chkOldPayrollIDUnknown.Checked Then
                ' This runs after the block above, so the ticked box always overrides OldIRPRNo.
                .OldPayrollIDUnknown = True
                .OldIRPRNo = "NewToTALMEVIK"
            Else
                .OldPayrollIDUnknown = False
            End If

            If chkIrregularPayments.Checked = True Then
                .IrregularPayment = True
            Else
                .IrregularPayment = False
            End If


            If chkImpracticalToReportWork.Checked = True Then
                .ImpracticalToReportWork = True
            Else
                .ImpracticalToReportWork = False
            End If


            ' If none of the options is checked, NormalHoursWorked keeps its existing letter.
            If opt16.Checked = True Then

                .NormalHoursWorked = "A"

            ElseIf opt16to23.Checked = True Then

                .NormalHoursWorked = "B"

            ElseIf opt24to29.Checked = True Then

                .NormalHoursWorked = "C"

            ElseIf opt30More.Checked = True Then

                .NormalHoursWorked = "D"

            ElseIf optOther.Checked = True Then

                .NormalHoursWorked = "E"

            End If

            objPayrollStatus = cboPayMethod.Items(cboPayMethod.SelectedIndex)
            .FKLUPaymentMethod = objPayrollStatus.ID

            'Keep existing Pro rate Days worked , it cant be changed for this FPS.
            .ProRataDaysWorked = gobjGlobalData.CurrentEmployee.ProRataDaysWorked
            .ProRataFirstPayment = gobjGlobalData.CurrentEmployee.ProRataFirstPayment

            .ProRataCalculationType = gobjGlobalData.CurrentEmployee.ProRataCalculationType

            ' In both modes, the hours, rate, salary and pay date come from
            ' gobjGlobalData.CurrentEmployee, not from this screen. An insert also copies
            ' CalculationType and Salaried from there.
            If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
                'Populate the current EE SMP, SPP, SAP FiGs
                objMain.PopulateFromPayHistory(CInt(robjEmployee.LastTaxWM), CInt(robjEmployee.PKEmployee), False)

                'Are employee details carried forward for each period
                'Hourly Employees may change Hours Each pay period
                robjEmployee.StdHours = gobjGlobalData.CurrentEmployee.StdHours
                'Hourly Employees may change rate
                robjEmployee.PayRate = gobjGlobalData.CurrentEmployee.PayRate
                'If Staff have an annual salary and are paid weekely or monthly they may change salary after a pay rise
                robjEmployee.Salary = gobjGlobalData.CurrentEmployee.Salary

                'Default the paydate for the current month using PayDay employee field
                'With this default the calc button does not have to be clicked every month they Paydate Label is manually changed
                'N.B. Carried forward to next FPS
                robjEmployee.PayDate = gobjGlobalData.CurrentEmployee.PayDate
            Else
                'Populate current employee pay  figures, HPW, Pay Rate, Salary, NORMALHOURSWORKED.
                'Default for employee maintained for each pay period
                'User may change it to suit new start employee
                robjEmployee.StdHours = gobjGlobalData.CurrentEmployee.StdHours
                robjEmployee.PayRate = gobjGlobalData.CurrentEmployee.PayRate
                robjEmployee.Salary = gobjGlobalData.CurrentEmployee.Salary
                robjEmployee.CalculationType = gobjGlobalData.CurrentEmployee.CalculationType
                robjEmployee.Salaried = gobjGlobalData.CurrentEmployee.Salaried

                'Default the paydate for the current month using PayDay employee field
                'With this default the calc button does not have to be clicked every month
                'N.B. Carried forward to next FPS
                robjEmployee.PayDate = gobjGlobalData.CurrentEmployee.PayDate

            End If

            ' A selection of -1 keeps the CalculationType copied above.
            If cboCalculationType.SelectedIndex >= 0 Then
                objPayrollStatus = cboCalculationType.Items(cboCalculationType.SelectedIndex)
                .CalculationType = objPayrollStatus.ID
            End If

            If chkStudentLoanDeduction.CheckState = CheckState.Checked Then
                .StudentLoan = True
            Else
                .StudentLoan = False
            End If

            ' The plan type is set whether or not StudentLoan is ticked. Anything other than plan
            ' 2 is stored as plan 1.
            If optPlanType2.Checked Then
                .enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType2
            Else
                .enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1
            End If


            If mecSLoanStopDate.Text = DateEmpty() Then
                .SLoanStopDate = DateNotDefined()
            Else
                .SLoanStopDate = CDate(mecSLoanStopDate.Text)
            End If

            'SSP Qual indicator
            If chkAllowed.CheckState = CheckState.Checked Then
                .SSPAllowed = True
            Else
                .SSPAllowed = False
            End If

            'SSP Days
            .SSPQualifyingDays = 0
            ' The qualifying days form a bitmask where box n adds 2^n when checked. For example,
            ' boxes 0 to 4 ticked give 1+2+4+8+16 = 31. This relies on each box being Checked (1)
            ' or Unchecked (0), because Indeterminate is 2.
            For intCount = 0 To 6
                .SSPQualifyingDays += Pow(2, intCount) * chkQualifyingDays(intCount).CheckState
            Next

            'SSP Long Term sick date
            If (mecLongTermSick.Text = DateEmpty()) Then
                .LongTermSicknessenddate = DateNotDefined()
            Else
                .LongTermSicknessenddate = CDate(mecLongTermSick.Text)
            End If

            If mecSSPStartDate.Text = DateEmpty() Then
                .SSPStartDate = DateNotDefined()
            Else
                .SSPStartDate = CDate(mecSSPStartDate.Text)
            End If

            ' A blank start period stores -1. Without pay records, the period counters start at 0.
            ' In update mode, LastPayWM and LastTaxWM are then taken from
            ' gobjGlobalData.CurrentEmployee, which overrides that reset.
            If txtStartPayWM.Text = "" Then
                .StartPayWM = -1

                'For New employee IgETFErnError will set LastTaxWM = 0 WHEN THEY FIRST JOIN
                'THEREAFTER THE Effect Of this var shouild be removed , leave it this way for now
                If mblnEmployeeHasPayRecords = False Then
                    .LastTaxWM = 0
                    .LastPayWM = 0
                    .CurTaxPeriodWM = 0
                    .CurTaxAtWM = 0
                    EmployeeChangedandSaved = True
                End If

                If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
                    .LastPayWM = CInt(gobjGlobalData.CurrentEmployee.LastPayWM)
                    .LastTaxWM = CInt(gobjGlobalData.CurrentEmployee.LastTaxWM)
                End If

            Else

                ' A start period is only applied while the employee has no pay records. For
                ' example, 5 sets all five period counters to 5. Once pay records exist, the entry
                ' is ignored and the existing counters are kept.
                If mblnEmployeeHasPayRecords = False Then

                    .StartPayWM = CInt(txtStartPayWM.Text)
                    .CurTaxPeriodWM = CInt(txtStartPayWM.Text)
                    .CurTaxAtWM = CInt(txtStartPayWM.Text)
                    .LastPayWM = CInt(txtStartPayWM.Text)
                    .LastTaxWM = CInt(txtStartPayWM.Text)
                    EmployeeChangedandSaved = True
                End If
            End If

            If mecBFLastPIWEndDate.Text = DateEmpty() Then
                .LastPIWDate = DateNotDefined()
            Else
                .LastPIWDate = CDate(mecBFLastPIWEndDate.Text)
            End If

            If (txtBFSSPWeeksPaid.Text = "") Then
                ' -1 marks the brought-forward SSP weeks as not entered, which keeps it distinct
                ' from 0 weeks.
                .NoWeeksSSP = -1
            Else
                .NoWeeksSSP = CInt(txtBFSSPWeeksPaid.Text)
            End If

            If mecStudentLoanStartDate.Text = DateEmpty() Then
                .StudentLoanStartDate = DateNotDefined()
            Else
                .StudentLoanStartDate = CDate(mecStudentLoanStartDate.Text)
            End If

            If mecP453Received.Text = DateEmpty() Then
                .P453Received = DateNotDefined()
            Else
                .P453Received = CDate(mecP453Received.Text)
            End If

            If mecP46Received.Text = DateEmpty() Then
                .P46Received = DateNotDefined()
            Else
                .P46Received = CDate(mecP46Received.Text)
            End If

            ' PensWks is always set True on save.
            .PensWks = True

            .Notes = Trim(txtNotes.Text)
            .FurtherPaymentToBeMade = EmployeeFurtherPaymentToBeMade


            'Auto enrolment changes
            'Process only if employee has an AE pension(s)
            If gobjGlobalData.CurrentEmployee.ActiveAEPension Then
                ' This check must run before OptInEnrolment is overwritten below, because it
                ' compares the screen date with the stored value. Back-processing is triggered
                ' when a stored date is cleared or a later date is entered. An earlier or equal
                ' date does not trigger it.
                If mecOptInReceived.Text = DateEmpty() And .OptInEnrolment <> DateNotDefined() Then
                    'If stays empty on maint screen , try back process
                    mblnBackProcessAE = True
                Else
                    If IsDate(mecOptInReceived.Text) Then
                        If CDate2Julian(mecOptInReceived.Text) > CDate2Julian(.OptInEnrolment) Then
                            'If new date later than existing date. try back process
                            mblnBackProcessAE = True
                        End If
                    End If
                End If
            End If

            If mecOptInReceived.Text = DateEmpty() Then
                .OptInEnrolment = DateNotDefined()
            Else
                .OptInEnrolment = CDate(mecOptInReceived.Text)
            End If


            ' Use the Config param, The Global Company value must not be set until the end
            If gobjGlobalData.CurrentCompany.DutyStart > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE And gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers Then

                If chkNoPostponement.Checked Then
                    'Set postponement date to default value to identify that employee is not to be assessed.
                    If menmAutoEnrolmentPostponementType = GalneRen.Pensions.Enums.AutoEnrolmentPostponementType.EligibleJobholderPostponement Then
                        ' 1/1/1800 is written into whichever field matches the postponement type,
                        ' E&J or worker. Company and Employment types leave both fields untouched.
                        .EJPostponementDate = #1/1/1800#
                    Else
                        .WorkerPostponeDate = #1/1/1800#
                    End If
                Else
                    'If the postponement type is by employee, and the date is
                    ' is later than the E&J postponement date, then save the new date in the correct field
                    If menmAutoEnrolmentPostponementType = GalneRen.Pensions.Enums.AutoEnrolmentPostponementType.EligibleJobholderPostponement Then
                        .EJPostponementDate = dtpPostponement.Value
                    Else
                        If menmAutoEnrolmentPostponementType = GalneRen.Pensions.Enums.AutoEnrolmentPostponementType.StarterPostponement Or menmAutoEnrolmentPostponementType = GalneRen.Pensions.Enums.AutoEnrolmentPostponementType.StagingPostponement Then
                            .WorkerPostponeDate = dtpPostponement.Value
                        Else
                            ' Company or Employment type - Do not update the employee record.
                        End If
                    End If
                End If

                .NoPostponement = chkNoPostponement.Checked

            Else
                'Set postponement date to default value to identify that employee is not to be assessed.
                If menmAutoEnrolmentPostponementType = GalneRen.Pensions.Enums.AutoEnrolmentPostponementType.EligibleJobholderPostponement Then
                    .EJPostponementDate = #1/1/1800#
                Else
                    .WorkerPostponeDate = #1/1/1800#
                End If
            End If


            If mecPostponementDate.Text = DateEmpty() Or mecPostponementDate.Text = "" Then
                .EmpPostponementEndDate = DateNotDefined()
            Else

                ' Populated is False while the combo selection is changed below, and True once it
                ' is done.
                Populated = False

                'Retain original to identify whether employee date entered is older than original employee date
                .WorkerPostponeDate = mecPostponementDate.Text
                .EmpPostponementEndDate = CDate(mecPostponementDate.Text)

                'OC00004383(10.8.21.9)
                'Skip Postponement process logic if the employee
                'Has an AE Pension that has started a process

                If gobjGlobalData.CurrentCompany.DutyStart > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE And gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers Then

                    'If a new user is being set up set the Dump the entered postponement date
                    'If the employee has an AE Pension then leave the postponement date alone unless the ee date is entered
                    If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
                        If menmAutoEnrolmentPostponementType = GalneRen.Pensions.Enums.AutoEnrolmentPostponementType.EligibleJobholderPostponement Then
                            .EJPostponementDate = #1/1/1800#
                        Else
                            .WorkerPostponeDate = #1/1/1800#
                        End If
                    Else
                        'Only Populate the postponement date if the employee, we wont alter the postponement date of an employee
                        'has an AE pension, apart from the EE entry above
                        'If these dates are entered erroneously the user can manually go and correct the ee postponement date
                        If Not .ActiveAEPension Then
                            'If the postponement type is by employee, and the date is
                            ' is later than the E&J postponement date, then save the new date in the correct field
                            If menmAutoEnrolmentPostponementType = GalneRen.Pensions.Enums.AutoEnrolmentPostponementType.EligibleJobholderPostponement Then
                                .EJPostponementDate = dtpPostponement.Value
                            Else
                                .WorkerPostponeDate = dtpPostponement.Value
                            End If
                        End If
                    End If

                Else

                    ' This selects the first combo entry whose date is on or after the entered
                    ' date and stores it in dd/MM/yyyy form. For example, with items 01/05 and
                    ' 01/06 and an entered date of 15/05, 01/06 is chosen. When the combo text is
                    ' the no-postponement entry, its Tag decides whether the join date or the duty
                    ' start is compared. If nothing qualifies, the value stored above is kept.
                    For intCount = 0 To cboPostponementDate.Items.Count - 1

                        If cboPostponementDate.Text = mstr_NO_POSTPONEMENT Then
                            If cboPostponementDate.Tag = mstr_JOIN_DATE Then
                                If CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) >= CDate2Julian(mecPostponementDate.Text) Then
                                    cboPostponementDate.SelectedIndex = intCount
                                    .WorkerPostponeDate = Format(gobjGlobalData.CurrentEmployee.JoinDate, "dd/MM/yyyy")
                                    Exit For
                                End If
                            ElseIf cboPostponementDate.Tag = mstr_DUTY_START_DATE Then
                                If CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) >= CDate2Julian(mecPostponementDate.Text) Then
                                    cboPostponementDate.SelectedIndex = intCount
                                    .WorkerPostponeDate = Format(gobjGlobalData.CurrentCompany.DutyStart, "dd/MM/yyyy")
                                    Exit For
                                End If
                            End If
                        Else
                            If cboPostponementDate.Items.Item(intCount) <> mstr_NO_POSTPONEMENT Then
                                If CDate2Julian(cboPostponementDate.Items.Item(intCount)) >= CDate2Julian(mecPostponementDate.Text) Then
                                    cboPostponementDate.SelectedIndex = intCount
                                    .WorkerPostponeDate = Format(CDate(cboPostponementDate.Text), "dd/MM/yyyy")
                                    Exit For
                                End If
                            End If
                        End If

                    Next

                End If


                Populated = True

            End If

            'Emp field Amount already pension must be updated with the sum of these amounts as at the end of the previous pay period
            If txtAlreadyPaidEEPension.Text = "" Then
                .AlreadyPaidEEPension = CDbl("0.00")
            Else
                .AlreadyPaidEEPension = CDbl(txtAlreadyPaidEEPension.Text)
            End If


            If txtAlreadyPaidERPension.Text = "" Then
                .AlreadyPaidERPension = CDbl("0.00")
            Else
                .AlreadyPaidERPension = CDbl(txtAlreadyPaidERPension.Text)
            End If


            If txtAlreadyPaidAVCPension.Text = "" Then  '(this will be zero at the start of each tax year)
                .AlreadyPaidAVCPension = CDbl("0.00")
            Else
                .AlreadyPaidAVCPension = CDbl(txtAlreadyPaidAVCPension.Text)
            End If


            If gobjGlobalData.CurrentEmployee.ActiveAEPension = False Then
                ' This has the same back-processing trigger as opt-in, but here it only applies
                ' when the employee has no active AE pension. It must also run before
                ' JobholderOptOut is overwritten below.
                If mecOptOut.Text = DateEmpty() And .JobholderOptOut <> DateNotDefined() Then
                    'If stays empty on maint screen , try back process
                    mblnBackProcessAE = True
                Else
                    If IsDate(mecOptOut.Text) = True Then
                        If CDate2Julian(mecOptOut.Text) > CDate2Julian(.JobholderOptOut) Then
                            'If new date later than existing date. try back process
                            mblnBackProcessAE = True
                        End If
                    End If
                End If
            End If

            ' OptOutDate
            If (mecOptOut.Text = DateEmpty()) Then
                .JobholderOptOut = DateNotDefined()
            Else
                .JobholderOptOut = CDate(mecOptOut.Text)
            End If

            ' OptOutRef
            .OptoutRef = txtOptOutRef.Text

            If chkExludedFromAE.CheckState = CheckState.Checked Then
                .ExludedFromAE = True
            Else
                .ExludedFromAE = False
            End If

            If gobjGlobalData.CurrentEmployee.ActiveAEPension Then
                ' This has the same trigger again, for contractual enrolment, and applies only
                ' with an active AE pension. The insert path set ContractualEnrolment to
                ' DateNotDefined, so clearing this field on a new employee does not trigger it.
                If mecContractualEnrolment.Text = DateEmpty() And .ContractualEnrolment <> DateNotDefined() Then
                    'If stays empty on maint screen , try back process
                    mblnBackProcessAE = True
                Else
                    If IsDate(mecContractualEnrolment.Text) Then
                        If CDate2Julian(mecContractualEnrolment.Text) > CDate2Julian(.ContractualEnrolment) Then
                            'If new date later than existing date. try back process
                            mblnBackProcessAE = True
                        End If
                    End If
                End If
            End If

            If mecContractualEnrolment.Text = DateEmpty() Then
                .ContractualEnrolment = DateNotDefined()
            Else
                .ContractualEnrolment = CDate(mecContractualEnrolment.Text)
            End If

            'Merge From 4 Nov 2011
            If chkActiveAEPension.CheckState = CheckState.Checked Then

                'OC00003243(4.5.11) Employee cant be active if they have opted out .

                'OC00003786 Paydata screen is blank if they have opted out 
                'Both in and Employee attempting to Opt Out
                'Send a warning !
                'You Cant enter an opt out date as they are not an active ae member
                'So if they are currently not ae active and we are trying to stop them being ae active
                'If we have an opt out date
                'Allow them and to set JBPensionActive to false
                'Dont allow the user to reset JBPensionActive to false if they have an opt out date
                'as when they click on the saved button , we cant find a ee opt out warning because they are no longer active
                'trying to sw7itch off ae active because they are active not because they have opted out.

                'Use a playroll date instead of Todays date 
                'If the staff has not Opted Out
                If .JobholderOptOut > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE And LatestAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment) = True Then

                    .ActiveAEPension = False
                Else
                    .ActiveAEPension = True
                End If
            Else
                .ActiveAEPension = False
            End If

            ' BF AE Already Paying Into Scheme
            If mecBFAlreadyPayingIntoAEScheme.Text = DateEmpty() Then
                .BFAlreadyPayingIntoAEScheme = DateNotDefined()
            Else
                .BFAlreadyPayingIntoAEScheme = CDate(mecBFAlreadyPayingIntoAEScheme.Text)
            End If

            'Already Paying Into Scheme
            If chkAlreadyInQualifyingScheme.CheckState = CheckState.Checked Then
                ' EmpInQualifyingSchemePriorToStaging is only set True here. Unticking the box
                ' does not clear it; the fund name check below does.
                .AlreadyInQualifyingScheme = True
                'Make Emp in QS flag  True so if EE is removed from QS, the PAYDATA and EEQS screens can be updated with ee left QS details
                .EmpInQualifyingSchemePriorToStaging = True
            Else
                .AlreadyInQualifyingScheme = False
            End If

            ' BF QS Already Paying Into Scheme
            If mecBFAlreadyPayingIntoQualifyingScheme.Text = DateEmpty() Then
                .BFAlreadyPayingIntoQualifyingScheme = DateNotDefined()
            Else
                .BFAlreadyPayingIntoQualifyingScheme = CDate(mecBFAlreadyPayingIntoQualifyingScheme.Text)
            End If

            ' Date Employer Ceased Contributions
            If mecDateEmpCeasedContribs.Text = DateEmpty() Then
                .DateEmpCeasedContribs = DateNotDefined()
            Else
                .DateEmpCeasedContribs = CDate(mecDateEmpCeasedContribs.Text)
            End If

            ' mecDateEmpLastOptedOut
            If mecDateEmpLastOptedOut.Text = DateEmpty() Then
                .DateEmpLastOptedOut = DateNotDefined()
            Else
                .DateEmpLastOptedOut = CDate(mecDateEmpLastOptedOut.Text)
            End If

            ' If Ee exits S and Sac then Flag sent to QS so when Pay rec is changed this field 
            ' can be updated 
            If _cboFundName_0.Text = "(None)" Then
                .EmpInQualifyingSchemePriorToStaging = False
            End If


            'before setting the portal row status, make sure the row is not marked to be newly created
            'so we dont try and  update a non existant row
            If .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
            Else
                'PortalRowStatus has no "not applicable" state to hold the row until a successful
                'save, so a row not yet on the portal is marked to be created
                .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate
            End If


            ' This tests the Subcontractor value copied from chkSubcontractor above. It runs
            ' after every AE assignment, so it overrides them all. It also removes AE pension
            ' funds and empties the postponement combo.
            If .Subcontractor = True Then
                .EmpPostponementEndDate = DateNotDefined()
                .WorkerPostponeDate = DateNotDefined()
                .DateEmpLastOptedOut = DateNotDefined()
                .JobholderOptOut = DateNotDefined()
                .DateEmpCeasedContribs = DateNotDefined()
                .AlreadyInQualifyingScheme = False
                .ActiveAEPension = False
                .OptoutRef = ""
                .JobholderOptOut = DateNotDefined()
                .OptInEnrolment = DateNotDefined()
                'If EE is Sub contractor force removal Pension Funds or Inelective EE cant be removed
                ClearPensionFund(qgPensionFundType.qgAEPension)
                cboPostponementDate.Items.Clear()
                cboPostponementDate.Text = DateEmpty()
                cboPostponementDate.Tag = ""
                .ContractualEnrolment = DateNotDefined()
            End If

            ' Lock and creation fields are only initialised on insert. An update just stamps
            ' ModificationDate.
            If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert Then
                .FKCompany = mlngPKCompany
                .Locked = False
                .LockedBy = ""
                .LockedDate = DateNotDefined()
                .CreationDate = Now
                .ModificationDate = DateNotDefined()

                ' A new employee has no PK yet, so the next payslip date comes from the pay
                ' frequency. An existing employee is looked up by PK instead.
                dtmNextPayPeriodEnds = ReturnNextPayslipDate(0, CInt(.FKLUPayFrequency))
            Else
                dtmNextPayPeriodEnds = ReturnNextPayslipDate(robjEmployee.PKEmployee, 0)
                .ModificationDate = Now
            End If

            'Does the nu of days to be paid effect the NI Code
            'Pay period end date should not be less than Join date
            If (CType(.JoinDate, Date) > dtmNextPayPeriodEnds) Then
                dtmNextPayPeriodEnds = CType(.JoinDate, Date)
            End If


            ' strNotes is reused to hold the first character of the NI letter combo text, and
            ' strAddressAreas is passed as an empty string.
            strNotes = Strings.Left(cboNICodeLetter.Text, 1)

            ' The NI letter is re-checked against age and apprenticeship as at the next pay period
            ' end. It needs DOB, Apprentice and ApprenticeshipEndDate already set above. When the
            ' check returns True, the code picked from cboNICodeLetter is replaced by
            ' lngOldNICode.
            If ChangeAgeRelatedNICodes(strNotes, lngOldNICode, .DOB, qgNICodeAgeCheckOperation.qgEmployee, strAddressAreas, "", dtmNextPayPeriodEnds, .Apprentice, .ApprenticeshipEndDate) = True Then
                .FKLUNICode = lngOldNICode
            End If


        End With

        ' The AE back-processing flags gathered above are acted on here, after the With block, so
        ' it sees the final employee values. It is skipped when the last pay status is leaver, and
        ' in that case mblnBackProcessAE stays True.
        If mblnBackProcessAE = True And gobjGlobalData.CurrentEmployee.LastPayStatus <> modEnums.qgPayStatus.qg_PS_Terminated Then
            objPay = New VELRERIX.clsPays

            If (gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), objPay)) Then

                ' This walks the pays from the end of the collection and handles only the first
                ' processed pay it finds, because of the Exit For below. If no pay is processed,
                ' nothing is back-processed.
                For intCount = objPay.Count To 1 Step -1
                    If objPay(intCount).PayStatus = modEnums.qgPayStatus.qgPayStatusProcessed Then


                        'OC00003472(5.7.1)
                        'Now processes with blnMaintainHist false as needed to run in other pay periods 
                        BackProcessAEPension(objPay(intCount).PKPay, 0, gobjGlobalData.CurrentEmployee.PKEmployee, robjEmployee, False, blnJobholderOptOut, enmReturnCode, robjEmployee.LastTaxWM, False)

                        ' Only funds flagged AEPension take the opted-out flag and opt-in status
                        ' returned by BackProcessAEPension. Other funds in
                        ' mcolEmployeePensionFunds are left as they were.
                        For Each objEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
                            If objEmployeePensionFund.AEPension Then
                                objEmployeePensionFund.OptedOut = blnJobholderOptOut
                                objEmployeePensionFund.OptIn = enmReturnCode
                            End If
                        Next

                        Exit For
                    End If

                Next

            End If

            mblnBackProcessAE = False

        End If

        objMain = Nothing

        Return True


ErrHandler:

        ' Errors whose source is NORSAVEL, in any case, are tagged with this method's name. All
        ' errors are re-raised, so a caller sees an exception rather than a False return.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.CopyControlsToEmployeeObject"
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Return CopyControlsToEmployeeObject

    End Function

#End Region

End Class
