' Sets which auto-enrolment, holiday, department costing, bank, addition and pension controls on
' the employee form can be edited, using the current employee, company and user data in
' gobjGlobalData. EnableAEContols reads the employee's auto-enrolment history and pay reference
' period to set two local flags. It then applies those flags, followed by company, date and fund
' overrides in a fixed order where later steps win. The holiday and costing methods switch
' controls between edit and display styles through ShowControlColourTextBox and
' ShowControlColourcbo, while the addition and pension methods follow the form state and then
' apply the user's company permissions. Every method except RelocatePostponementControls traps
' errors, renames an error source of NORSAVEL to its own name and raises the error again.
Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides which opt-in, opt-out, pension end and postponement controls are enabled. The
    ''' history scan sets mblnWithinWorkingDaysOfEndDate or mblnOutOfPostponment, and when neither
    ''' is set the opt-in received date becomes the editable field.
    ''' </summary>
    Private Sub EnableAEContols()

        ' Both flags start False, so an employee with no matching history record, or whose history
        ' or pay-date lookup returns False, falls through to the opt-in layout below.
        Dim mblnOutOfPostponment As Boolean = False
        Dim mblnWithinWorkingDaysOfEndDate As Boolean = False
        Dim mdtAEAssessDate As Date
        Dim mdtmPRPEndDate As Date
        Dim mdtmPRPStartDate As Date
        Dim pintPRPDefinition As Integer

        Dim mobjAEhistory As New VELRERIX.clsAutoEnrolHistorys
        Dim pdtmAssessDate As Date
        Dim pdtmPensionStart As Date
        Dim pdtmLastPayrollDateWM As Date

        Dim mlngLastPayWM As Long

        Dim mcolAEhistorys As New VELRERIX.clsAutoEnrolHistorys
        Dim mobjPay As New BRASAVEL.clsPay
        Dim mobjCompany As New BRASAVEL.clsCompany

        On Error GoTo ProcError

        ' The history records are read into mobjAEhistory; on a False return the scan is skipped
        ' and only the overrides further down apply.
        If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, mobjAEhistory, "") = True Then

            ' Walks from the highest index down and stops at the first record whose type belongs
            ' to either group below, so only that one record decides the flags; records of other
            ' types are passed over.
            For lngI = mobjAEhistory.Count To 1 Step -1

                ' First group: enrolment or assessment events, whose TypeDate is compared with the
                ' pay reference period around the employee's latest pay date. A prior-to-staging
                ' record counts only when QualTransferToAE is set.
                If mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAssessedAsNonEligibleJobholder Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EnrolmentOccurredAfterOptIn Or
                mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.DBTransitionalPeriodApplied Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolledAge22 Or (mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmpInQualifyingSchemePriorToStaging And gobjGlobalData.CurrentEmployee.QualTransferToAE) Then
                    pdtmAssessDate = (mobjAEhistory.Item(lngI).TypeDate)

                    If gobjVELRERIX.TorteTecSelectLatestPayDateForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, pdtmLastPayrollDateWM, gobjGlobalData.CurrentEmployee.LastPayWM) = True Then

                        ' A latest pay date before 1901 is replaced by a fixed date before it is
                        ' used to work out the pay reference period.
                        If CDate2Julian(pdtmLastPayrollDateWM) < CDate2Julian(#1/1/1901#) Then pdtmLastPayrollDateWM = CDate("06/04/2017")

                        Call mobjCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(pintPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
                        mlngLastPayWM = gobjGlobalData.CurrentEmployee.LastTaxWM

                        ' A last tax period of zero is passed as period 1; the second group below
                        ' passes LastTaxWM unchanged.
                        If mlngLastPayWM = 0 Then mlngLastPayWM = 1

                        ' Fills mdtmPRPStartDate and mdtmPRPEndDate for the period containing the
                        ' latest pay date, using the pay frequency and the company's PRP
                        ' definition fetched just above.
                        Call mobjPay.GetPayReferencePeriod(pdtmLastPayrollDateWM, mdtmPRPStartDate, mdtmPRPEndDate, gobjGlobalData.CurrentEmployee.FKLUPayFrequency, mlngLastPayWM, gobjGlobalData.CurrentEmployee.PKEmployee, pintPRPDefinition, gobjGlobalData.CurrentCompany.PKCompany)

                        'End Get PRP start and end dates

                        If CDate2Julian(pdtmAssessDate) < CDate2Julian(mdtmPRPStartDate) Then
                            ' A record dated before the period start allows opt-out and pension
                            ' end. Example: with converted start 100 and end 130, a record at 90
                            ' lands here, one at 110 goes to the in-period checks and one at 140
                            ' to the after-period checks.
                            mblnWithinWorkingDaysOfEndDate = True
                        Else

                            ' Inside the period the outcome depends on the last pay status: with
                            ' none, opt-out stays open; otherwise an actual enrolment marks
                            ' postponement as over.
                            If CDate2Julian(pdtmAssessDate) >= CDate2Julian(mdtmPRPStartDate) And CDate2Julian(pdtmAssessDate) <= CDate2Julian(mdtmPRPEndDate) Then

                                If gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusNone Then
                                    mblnWithinWorkingDaysOfEndDate = True

                                Else

                                    ' Enrolled, enrolled at 22, enrolled after opt-in, or
                                    ' prior-to-staging with QualTransferToAE set; the non-eligible
                                    ' and DB transitional types fall to the Else and keep the
                                    ' opt-in outcome.
                                    If (mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolledAge22 Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EnrolmentOccurredAfterOptIn Or (mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmpInQualifyingSchemePriorToStaging And gobjGlobalData.CurrentEmployee.QualTransferToAE)) Then
                                        mblnOutOfPostponment = True

                                    Else

                                        mblnWithinWorkingDaysOfEndDate = False

                                    End If

                                End If

                            Else

                                ' After the period end the last pay status is not consulted: the
                                ' enrolment types end postponement and the rest leave opt-in open.
                                If (mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolledAge22 Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EnrolmentOccurredAfterOptIn Or (mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmpInQualifyingSchemePriorToStaging And gobjGlobalData.CurrentEmployee.QualTransferToAE)) Then
                                    mblnOutOfPostponment = True
                                Else

                                    mblnWithinWorkingDaysOfEndDate = False

                                End If

                            End If

                        End If

                    End If

                    ' Leaves the loop even when the pay-date lookup returned False, so an older
                    ' record cannot decide instead.
                    Exit For

                End If
                ' Second group: contractual enrolment, enrolment after a ceased qualifying scheme,
                ' and the ending events (contributions ended, member terminated, opted out), each
                ' compared with the pay reference period.
                If mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeContractuallyEnrolled Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EnrolledAfterCeasedQualifyingScheme Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.PensionContributionsEnded Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.TerminatedMember Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment Then

                    If gobjVELRERIX.TorteTecSelectLatestPayDateForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, mdtAEAssessDate, gobjGlobalData.CurrentEmployee.LastPayWM) = True Then

                        'Get PRP end date

                        If CDate2Julian(mdtAEAssessDate) < CDate2Julian(#1/1/1901#) Then mdtAEAssessDate = CDate("06/04/2017")
                        ' The record's own date is tested against the period, while
                        ' mdtAEAssessDate holds the latest pay date the period is built around.
                        pdtmPensionStart = mobjAEhistory.Item(lngI).TypeDate

                        Call mobjCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(pintPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
                        Call mobjPay.GetPayReferencePeriod(mdtAEAssessDate, mdtmPRPStartDate, mdtmPRPEndDate, gobjGlobalData.CurrentEmployee.FKLUPayFrequency, gobjGlobalData.CurrentEmployee.LastTaxWM, gobjGlobalData.CurrentEmployee.PKEmployee, pintPRPDefinition, gobjGlobalData.CurrentCompany.PKCompany)

                        ' In this group a record dated before the period start never enables
                        ' opt-out.
                        If CDate2Julian(pdtmPensionStart) < CDate2Julian(mdtmPRPStartDate) Then
                            mblnWithinWorkingDaysOfEndDate = False
                        Else

                            If CDate2Julian(pdtmPensionStart) >= CDate2Julian(mdtmPRPStartDate) And CDate2Julian(pdtmPensionStart) <= CDate2Julian(mdtmPRPEndDate) Then
                                ' Within the period a terminated last pay status blocks opt-out;
                                ' otherwise only the two enrolment types enable it, and the three
                                ' ending events do not.
                                If gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qg_PS_Terminated Then
                                    mblnWithinWorkingDaysOfEndDate = False
                                Else

                                    If mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.PensionContributionsEnded Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.TerminatedMember Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment Then
                                        mblnWithinWorkingDaysOfEndDate = False
                                    Else
                                        mblnWithinWorkingDaysOfEndDate = True
                                    End If

                                End If
                            Else

                                ' After the period end, a contractual or after-ceased enrolment
                                ' with LastPayWM of zero keeps opt-out closed; with a nonzero
                                ' LastPayWM those two types enable it, and the ending events still
                                ' do not.
                                If gobjGlobalData.CurrentEmployee.LastPayWM = 0 And (mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeContractuallyEnrolled Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EnrolledAfterCeasedQualifyingScheme) Then
                                    mblnWithinWorkingDaysOfEndDate = False

                                Else

                                    If mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.PensionContributionsEnded Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.TerminatedMember Or mobjAEhistory.Item(lngI).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment Then
                                        mblnWithinWorkingDaysOfEndDate = False
                                    Else
                                        mblnWithinWorkingDaysOfEndDate = True
                                    End If

                                End If

                            End If

                        End If

                    End If

                    ' Same rule as the first group: the first matching record from the top ends
                    ' the scan.
                    Exit For

                End If
            Next

        End If

        'Check whether user previously defined a postponement date on the  Auto-enrol
        'If so, disable the Postponement combobox
        If DoesAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, GalneRen.AutoEnrolment.Enums.Activities.Opt_In, False, mdtmPRPStartDate) Then
            ' Any one of the four history types is enough, and the checks stop at the first that
            ' exists. mdtmPRPStartDate is whatever the scan left in it, which is the default Date
            ' value when no period was computed.
            cboPostponementDate.Enabled = False
        ElseIf DoesAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled, False, mdtmPRPStartDate) Then
            cboPostponementDate.Enabled = False
        ElseIf DoesAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, GalneRen.AutoEnrolment.Enums.Activities.EnrolmentOccurredAfterOptIn, False, mdtmPRPStartDate) Then
            cboPostponementDate.Enabled = False
        ElseIf DoesAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, GalneRen.AutoEnrolment.Enums.Activities.EmpInQualifyingSchemePriorToStaging, False, mdtmPRPStartDate) Then
            cboPostponementDate.Enabled = False
        End If

        ' The flags are applied in this order; the scan never sets both to True, so at most one of
        ' the first two branches applies.
        If mblnWithinWorkingDaysOfEndDate = True Then
            'enable OptOut Date
            mecOptOut.Enabled = True
            mecPensionEndDate.Enabled = True
            mecOptInReceived.Enabled = False
        ElseIf mblnOutOfPostponment = True Then

            ' Postponement is over: all three date fields are locked, and the postponement
            ' combobox as well when the employee has an active AE pension.
            mecOptInReceived.Enabled = False
            mecOptOut.Enabled = False
            mecPensionEndDate.Enabled = False
            If gobjGlobalData.CurrentEmployee.ActiveAEPension Then
                cboPostponementDate.Enabled = False
            End If

        ElseIf mblnWithinWorkingDaysOfEndDate = False Then

            'enable OptInGot

            mecOptInReceived.Enabled = True
            ' This branch is reached whenever neither flag is set, since its condition is then
            ' always True; only the opt-in received date is left editable.
            mecOptOut.Enabled = False
            mecPensionEndDate.Enabled = False
            If gobjGlobalData.CurrentEmployee.ActiveAEPension Then
                cboPostponementDate.Enabled = False
            End If

        End If

        ' When the company does not allow Talmevik to assess workers, opt-out, opt-in and the
        ' opt-out reference are reopened whatever the history decided.
        If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = False Then
            mecOptOut.Enabled = True
            mecOptInReceived.Enabled = True
            txtOptOutRef.Enabled = True
        End If

        ' A recorded ceased-contributions or opt-out date after 1901 locks the combobox; otherwise
        ' a recorded postponement end date locks the whole postponement group.
        If gobjGlobalData.CurrentEmployee.DateEmpCeasedContribs > #1/1/1901# Or gobjGlobalData.CurrentEmployee.DateEmpLastOptedOut > #1/1/1901# Then
            cboPostponementDate.Enabled = False
        ElseIf gobjGlobalData.CurrentEmployee.EmpPostponementEndDate > #1/1/1901# Then
            cboPostponementDate.Enabled = False
            dtpPostponement.Enabled = False
            ' A custom format of a single space shows the picker blank while it still holds a
            ' value.
            dtpPostponement.Format = DateTimePickerFormat.Custom
            dtpPostponement.CustomFormat = " "
            chkNoPostponement.Checked = True
            chkNoPostponement.Enabled = False
        End If
        ' These lines run on every call, so the combobox always ends disabled and hidden whatever
        ' was set above, and the date picker and no-postponement checkbox take its place.
        cboPostponementDate.Enabled = False
        cboPostponementDate.Visible = False
        dtpPostponement.Visible = True
        chkNoPostponement.Visible = True
        ' True selects the layout that positions the date picker rather than the combobox.
        Call RelocatePostponementControls(True)

        ' With no fund chosen, this block runs last and overrides everything above, including the
        ' Talmevik override. The no-postponement checkbox is enabled again even if the
        ' postponement-end step locked it.
        If cboAEFundName.Text = "(None)" Then
            cboPostponementDate.Enabled = False
            mecOptOut.Enabled = False
            mecOptInReceived.Enabled = False
            mecPensionEndDate.Enabled = False
            mecContractualEnrolment.Enabled = False
            chkDBTransitionalPeriod.Enabled = False
            chkNoPostponement.Enabled = True
        End If


        Exit Sub

' Errors from any step arrive here. A source of NORSAVEL, in any letter case, is replaced with
' this method's name, and the error is then raised again to the caller with its number and
' description.
ProcError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableAEContols"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
    ''' <summary>
    ''' Moves the postponement label, the picker or the combobox, and the DB transitional checkbox
    ''' to fixed pixel positions. True places the picker layout and leaves the combobox where it is;
    ''' False places the combobox layout and leaves the picker. The result is True on both paths,
    ''' even after an exception, which is shown through gobjMessage rather than raised.
    ''' </summary>
    Private Function RelocatePostponementControls(ByVal vblnNewControls As Boolean) As Object

        RelocatePostponementControls = True
        Try

            If vblnNewControls = True Then
                lblPostponmentEnd.Location = New System.Drawing.Point(233, 67)
                dtpPostponement.Location = New System.Drawing.Point(386, 63)
                chkDBTransitionalPeriod.Location = New System.Drawing.Point(232, 89)
            Else
                lblPostponmentEnd.Location = New System.Drawing.Point(231, 43)
                cboPostponementDate.Location = New System.Drawing.Point(372, 37)
                chkDBTransitionalPeriod.Location = New System.Drawing.Point(231, 63)
            End If

        Catch Excep As System.Exception

            gobjMessage.DisplayExceptionError(Excep)

        End Try

    End Function
    ''' <summary>
    ''' Enables the P45 e-file button from the payroll status text, then looks up the status record
    ''' and the company's tax district into local collections.
    ''' </summary>
    Private Sub ShowP45Part1()

        On Error GoTo ProcError

        Dim mcolLUPayrollStatuss As VELRERIX.clsLUPayrollStatuss
        Dim mcolTaxDistricts As New VELRERIX.clsTaxDistricts
        mcolLUPayrollStatuss = New VELRERIX.clsLUPayrollStatuss
        Dim mlngPayrollStatusCode As Long

        If gobjGlobalData.CurrentEmployee.FKLUPayrollStatus = modEnums.qgPayStatus.qgPayStatusNone Then
            'Do nothing

        End If

        ' The test uses the displayed text, so only the exact captions Deceased and Left enable
        ' e-filing.
        If cboPayrollStatus.Text = "Deceased" Or cboPayrollStatus.Text = "Left" Then
            cmdEfileP451.Enabled = True
        Else
            cmdEfileP451.Enabled = False
        End If

        ' A SelectedIndex of -1 means nothing is chosen, so the employee's stored payroll status
        ' key is used instead of an item ID.
        If cboPayrollStatus.SelectedIndex >= 0 Then
            Dim itmLookup As DataItem = cboPayrollStatus.Items(cboPayrollStatus.SelectedIndex)
            mlngPayrollStatusCode = itmLookup.ID
        Else
            mlngPayrollStatusCode = gobjGlobalData.CurrentEmployee.FKLUPayrollStatus
        End If

        If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", mlngPayrollStatusCode, mcolLUPayrollStatuss) = True Then


            ' The tax district is fetched only when the status lookup returns True.
            If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", gobjGlobalData.CurrentCompany.FKTaxDistrict, mcolTaxDistricts) = True Then
                ' Now have tax district and LU data

            End If

        End If

        Exit Sub

ProcError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ShowP45Part1"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
    ''' <summary>
    ''' Switches the holiday fields between edit and display styles. With vblnHolidayCredits True
    ''' the gross pay percentage is the editable input; with False, hours and allowance are editable
    ''' instead.
    ''' </summary>
    Private Sub EnableHolidayControls(ByVal vblnHolidayCredits As Boolean)

        Dim pblnNoPay As Boolean
        Dim mcolPays As New VELRERIX.clsPays

        On Error GoTo ProcError

        pblnNoPay = False
        ' pblnNoPay becomes True only when the form has an employee and the pay lookup returns at
        ' least one pay record; with no employee it stays False and the pay-dependent fields
        ' remain editable.
        If mobjEmployee IsNot Nothing Then

            If gobjVELRERIX.TorteTecSelectPayForEmployee(mobjEmployee.PKEmployee, mcolPays) = True Then

                If mcolPays.Count > 0 Then
                    pblnNoPay = True
                End If

            End If
        End If

        If vblnHolidayCredits = True Then
            Call ShowControlColourTextBox(txtHolidayGPPer, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourControl(chkHolidayHours, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(txtHolidayAllowance, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(txtHolidayTaken, qgControlTypeEnum.qgControlTypedisplay)

            ' The holiday pay credit fields stay editable only while the employee has no pay
            ' records.
            If pblnNoPay = False Then
                Call ShowControlColourTextBox(txtHolPayCredits, qgControlTypeEnum.qgControlTypeEdit)
                Call ShowControlColourTextBox(txtHolPayCreditsTD, qgControlTypeEnum.qgControlTypeEdit)
            Else
                Call ShowControlColourTextBox(txtHolPayCreditsTD, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(txtHolPayCredits, qgControlTypeEnum.qgControlTypedisplay)
            End If
        Else
            Call ShowControlColourTextBox(txtHolidayGPPer, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourControl(chkHolidayHours, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(txtHolidayAllowance, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(txtHolPayCredits, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(txtHolPayCreditsTD, qgControlTypeEnum.qgControlTypedisplay)
            ' In allowance mode the same rule governs holiday taken, which is editable only until
            ' the employee has pay records.
            If pblnNoPay = False Then
                Call ShowControlColourTextBox(txtHolidayTaken, qgControlTypeEnum.qgControlTypeEdit)
            Else
                Call ShowControlColourTextBox(txtHolidayTaken, qgControlTypeEnum.qgControlTypedisplay)
            End If

        End If

        Exit Sub

ProcError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableHolidayControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
    ''' <summary>
    ''' Opens department costing rows in a cascade: row 1 is always editable, and each following row
    ''' is editable only when the row before holds a value above zero. Example: a txtDeptCosting1 of
    ''' 40 opens row 2, 0 greys it out, and an empty box leaves row 2's style as it was.
    ''' </summary>
    Private Function EnableDeptCostings() As Boolean


        On Error GoTo ProcError

        Call ShowControlColourcbo(cboDepartmentCosting1, qgControlTypeEnum.qgControlTypeEdit)
        Call ShowControlColourTextBox(txtDeptCosting1, qgControlTypeEnum.qgControlTypeEdit)

        ' The length check keeps CDbl away from an empty box; text that is not a number still
        ' raises and goes to ProcError.
        If Len(txtDeptCosting1.Text) > 0 Then

            If CDbl(txtDeptCosting1.Text) > 0 Then
                Call ShowControlColourcbo(cboDepartmentCosting2, qgControlTypeEnum.qgControlTypeEdit)
                Call ShowControlColourTextBox(txtDeptCosting2, qgControlTypeEnum.qgControlTypeEdit)
            Else
                Call ShowControlColourcbo(cboDepartmentCosting2, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(txtDeptCosting2, qgControlTypeEnum.qgControlTypedisplay)
            End If

        End If

        ' Each step reads the current text rather than whether the previous row was opened, so a
        ' value left in a greyed row still opens the next one.
        If Len(txtDeptCosting2.Text) > 0 Then

            If CDbl(txtDeptCosting2.Text) > 0 Then
                Call ShowControlColourcbo(cboDepartmentCosting3, qgControlTypeEnum.qgControlTypeEdit)
                Call ShowControlColourTextBox(txtDeptCosting3, qgControlTypeEnum.qgControlTypeEdit)
            Else
                Call ShowControlColourcbo(cboDepartmentCosting3, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(txtDeptCosting3, qgControlTypeEnum.qgControlTypedisplay)
            End If

        End If

        If Len(txtDeptCosting3.Text) > 0 Then

            If CDbl(txtDeptCosting3.Text) > 0 Then
                Call ShowControlColourcbo(cboDepartmentCosting4, qgControlTypeEnum.qgControlTypeEdit)
                Call ShowControlColourTextBox(txtDeptCosting4, qgControlTypeEnum.qgControlTypeEdit)
            Else
                Call ShowControlColourcbo(cboDepartmentCosting4, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(txtDeptCosting4, qgControlTypeEnum.qgControlTypedisplay)
            End If

        End If

        If Len(txtDeptCosting4.Text) > 0 Then

            If CDbl(txtDeptCosting4.Text) > 0 Then
                Call ShowControlColourcbo(cboDepartmentCosting5, qgControlTypeEnum.qgControlTypeEdit)
                Call ShowControlColourTextBox(txtDeptCosting5, qgControlTypeEnum.qgControlTypeEdit)
            Else
                Call ShowControlColourcbo(cboDepartmentCosting5, qgControlTypeEnum.qgControlTypedisplay)
                Call ShowControlColourTextBox(txtDeptCosting5, qgControlTypeEnum.qgControlTypedisplay)
            End If

        End If

        ' True is returned only on the normal path; any error is raised again instead of returning
        ' False.
        Return True

ProcError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableDeptCostings"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Enables the bank details button only when BACSDeduction is True and the chosen payment
    ''' method is BACS.
    ''' </summary>
    Private Function EnableBankDetails() As Boolean

        Dim mintPKLUPaymentMethod As Integer

        On Error GoTo ProcError

        Dim pblnBACS As Boolean
        Dim mcolLUPaymentMethods As New VELRERIX.clsLUPaymentMethods

        ' The full payment method list is loaded so the combobox text can be matched to its key in
        ' mintPKLUPaymentMethod.
        Call SelectLUPaymentMethodRecords(mcolLUPaymentMethods)
        Call IdentifyLUPaymentMethodRecord((cboPayMethod.Text), mcolLUPaymentMethods, mintPKLUPaymentMethod)

        ' A fresh collection is used so that item 1 below is the single record fetched for that
        ' key, not the first entry of the full list.
        mcolLUPaymentMethods = New VELRERIX.clsLUPaymentMethods
        pblnBACS = gobjVELRERIX.TorteTecSelectEntity("LUPaymentMethod", mintPKLUPaymentMethod, mcolLUPaymentMethods)

        ' The fetched record's PaymentMethod must equal BACS exactly; the combobox caption itself
        ' is not compared.
        If BACSDeduction = True And mcolLUPaymentMethods(1).PaymentMethod = "BACS" Then
            cmdBankDetails.Enabled = True

        Else
            cmdBankDetails.Enabled = False
        End If

        Return True

ProcError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableBankDetails"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Sets the addition list and buttons for the form state, then removes add, save and delete
    ''' according to the user's company permissions, which therefore win over the state.
    ''' </summary>
    Private Sub EnableAdditionControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo ProcError

        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault

                With lvwAddition
                    .HideSelection = False
                    .Enabled = True
                End With

                cmdAddNewAddition.Enabled = True
                cmdDeleteAddition.Enabled = True
                cmdUndoAddition.Enabled = False
                cmdSaveAddition.Enabled = False
                ' The main save button follows the form's Dirty flag when no addition is being
                ' edited.
                cmdSave.Enabled = Dirty

            Case qgFormStateEnum.qgFormStateModification

                With lvwAddition
                    .FullRowSelect = True
                    ' While an addition is being edited, the list is disabled and hides its
                    ' selection so another row cannot be picked, and the main save is withheld
                    ' until the edit is saved or undone.
                    .HideSelection = True
                    .Enabled = False
                End With

                cmdAdditionMoveNext.TabStop = False
                cmdAdditionMoveNext.Enabled = False
                cmdAddNewAddition.Enabled = False
                cmdDeleteAddition.Enabled = False
                cmdUndoAddition.Enabled = True
                ' An empty description list leaves nothing to save, so the save button stays off.
                If cboAdditionDescription.Items.Count = 0 Then
                    cmdSaveAddition.Enabled = False
                Else
                    cmdSaveAddition.Enabled = True
                End If

                cmdSave.Enabled = False
        End Select

        ' Without a current user company no permission limits apply; a state other than the two
        ' handled leaves the buttons unchanged before this step.
        If Not gobjGlobalData.CurrentUserCompany Is Nothing Then

            If gobjGlobalData.CurrentUserCompany.EmployeeEdit = False Then
                cmdAddNewAddition.Enabled = False
                cmdSaveAddition.Enabled = False
            End If

            If gobjGlobalData.CurrentUserCompany.EmployeeDelete = False Then
                cmdDeleteAddition.Enabled = False
            End If

        End If

        Exit Sub

ProcError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableAdditionControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
    ''' <summary>
    ''' Same pattern for pensions: the buttons follow the form state, and then a user without
    ''' EmployeeEdit permission cannot save the pension.
    ''' </summary>
    Private Sub EnablePensionControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo ProcError

        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault

                cmdUndoPension.Enabled = False
                cmdSavePension.Enabled = False
                cmdSave.Enabled = Dirty

            Case qgFormStateEnum.qgFormStateModification

                cmdUndoPension.Enabled = True
                cmdSavePension.Enabled = True
                cmdSave.Enabled = False
                ' Moving to the next pension is blocked while a pension edit is open.
                cmdPensionMoveNext.TabStop = False
                cmdPensionMoveNext.Enabled = False

        End Select

        Dim penDisplay As qgControlTypeEnum

        If gobjGlobalData.CurrentUser.QPayMode Then
            penDisplay = qgControlTypeEnum.qgControlTypedisplay
        Else
            penDisplay = qgControlTypeEnum.qgControlTypeEdit
        End If

        If Not gobjGlobalData.CurrentUserCompany Is Nothing Then

            If gobjGlobalData.CurrentUserCompany.EmployeeEdit = False Then
                cmdSavePension.Enabled = False
            End If

        End If

        Exit Sub

ProcError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnablePensionControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

End Class
